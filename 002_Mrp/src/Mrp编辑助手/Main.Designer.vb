Namespace Mrp编辑助手
Partial Class Main
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsLblShow = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabMrp = New System.Windows.Forms.TabPage()
        Me.LvMrp = New System.Windows.Forms.ListView()
        Me.cHeadMrp1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadMrp11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsMrp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Mrp添加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp新建 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp新建Mrp电子书 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp清除选中 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp清空列表 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp文件命名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp显示名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp内部名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp自定义名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.去掉后缀ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp文件操作 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp移动文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp复制文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp删除文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp删除生成的文件夹 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp一键快速编辑 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp一键显示名更改 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp显示名2文件名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp一键编号更改 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp输入编号 = New System.Windows.Forms.ToolStripTextBox()
        Me.Mrp一键列表可见切换 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp编辑信息 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp解压打包 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp打开文件目录 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp设置 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp关于 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp全选 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabSky = New System.Windows.Forms.TabPage()
        Me.LvSky = New System.Windows.Forms.ListView()
        Me.cHeadSky1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadSky2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadSky3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadSky4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadSky5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadSky6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadSky7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsSky = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Sky添加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky新建 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyTs1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sky清除选中 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky清空列表 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyTs2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sky文件命名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky显示名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky编号名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky自定义名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky文件操作 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky移动文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky复制文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky删除文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyTs3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sky一键快速编辑 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky一键显示名更换 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky显示名2文件名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky编辑信息 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky导出制作 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyTs4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sky全本导出 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky全部导出 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyTs5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sky打开文件目录 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyTs6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sky设置 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky关于 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sky全选 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabSkp = New System.Windows.Forms.TabPage()
        Me.LvSkp = New System.Windows.Forms.ListView()
        Me.cHeaderSkp1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeaderSkp2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeaderSkp3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeaderSkp4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeaderSkp5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeaderSkp6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeaderSkp7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeaderSkp8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsSkp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Skp添加文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp新建 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkpTs1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Skp清除选中 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp清空列表 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkpTs2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Skp文件命名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp显示名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp自定义名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp文件操作 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp移动文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp复制文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp删除文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkpTs3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Skp编辑信息 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp提取合成 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkpTs4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Skp全部释放图片 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp打开文件目录 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkpTs5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Skp设置 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp关于 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Skp全选 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabBmp = New System.Windows.Forms.TabPage()
        Me.btOpen = New System.Windows.Forms.Button()
        Me.btBmpChangeDir = New System.Windows.Forms.Button()
        Me.ckb路径锁定 = New System.Windows.Forms.CheckBox()
        Me.txtBmpLj = New System.Windows.Forms.TextBox()
        Me.LblBmpLj = New System.Windows.Forms.Label()
        Me.PanelBmp = New System.Windows.Forms.Panel()
        Me.btSaveV5 = New System.Windows.Forms.Button()
        Me.btSmall = New System.Windows.Forms.Button()
        Me.btBig = New System.Windows.Forms.Button()
        Me.GroupWidth = New System.Windows.Forms.GroupBox()
        Me.btResource = New System.Windows.Forms.Button()
        Me.ckbLockWidth = New System.Windows.Forms.CheckBox()
        Me.btAdd16 = New System.Windows.Forms.Button()
        Me.btResume = New System.Windows.Forms.Button()
        Me.btMinus16 = New System.Windows.Forms.Button()
        Me.btAdd4 = New System.Windows.Forms.Button()
        Me.btMinus4 = New System.Windows.Forms.Button()
        Me.btAdd1 = New System.Windows.Forms.Button()
        Me.btMinus1 = New System.Windows.Forms.Button()
        Me.bt176 = New System.Windows.Forms.Button()
        Me.bt240 = New System.Windows.Forms.Button()
        Me.ckbSPR = New System.Windows.Forms.CheckBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.LblHeight = New System.Windows.Forms.Label()
        Me.LblWidth = New System.Windows.Forms.Label()
        Me.pctMrp = New System.Windows.Forms.PictureBox()
        Me.LvBmp = New System.Windows.Forms.ListView()
        Me.cHeadBmp1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadBmp2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadBmp3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadBmp4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadBmp5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadBmp6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadBmp7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsBmp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Bmp添加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BmpTs1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bmp处理选中 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp处理至文件夹 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp处理至Mrp窗口 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp处理全部 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BmpTtyy歌手 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp小屏 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp大屏 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp原图一致 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BmpTs2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bmp处理Bin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp8位Bin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp灰度处理Bin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp冒泡v5图标 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp输入V5编号 = New System.Windows.Forms.ToolStripTextBox()
        Me.Bmp转换图片格式 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp转换格式 = New System.Windows.Forms.ToolStripComboBox()
        Me.Bmp主题图片制作 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp主题类PNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.BmpTs3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bmp高宽调整 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp处理成Skp = New System.Windows.Forms.ToolStripMenuItem()
        Me.BmpTs4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bmp文件操作 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp删除文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BmpTs5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bmp移除选中项 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp清空列表 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BmpTs6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bmp设置 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp关于 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bmp全选 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabCode = New System.Windows.Forms.TabPage()
        Me.ckbAllowDrop = New System.Windows.Forms.CheckBox()
        Me.ckbClip = New System.Windows.Forms.CheckBox()
        Me.ckbChangeS = New System.Windows.Forms.CheckBox()
        Me.ckbShowX = New System.Windows.Forms.CheckBox()
        Me.btCal = New System.Windows.Forms.Button()
        Me.LblError = New System.Windows.Forms.Label()
        Me.txtUTF7 = New System.Windows.Forms.TextBox()
        Me.txtUTF8 = New System.Windows.Forms.TextBox()
        Me.txtBigEnUni = New System.Windows.Forms.TextBox()
        Me.txtUni = New System.Windows.Forms.TextBox()
        Me.txtAnsi = New System.Windows.Forms.TextBox()
        Me.txtWb = New System.Windows.Forms.TextBox()
        Me.LblUTF7 = New System.Windows.Forms.Label()
        Me.LblUTF8 = New System.Windows.Forms.Label()
        Me.LblBigEnUni = New System.Windows.Forms.Label()
        Me.LblUni = New System.Windows.Forms.Label()
        Me.LblANSI = New System.Windows.Forms.Label()
        Me.LblWb = New System.Windows.Forms.Label()
        Me.BtUTF7 = New System.Windows.Forms.Button()
        Me.btUTF8 = New System.Windows.Forms.Button()
        Me.btBigEnUni = New System.Windows.Forms.Button()
        Me.btUni = New System.Windows.Forms.Button()
        Me.btAnsi = New System.Windows.Forms.Button()
        Me.btWb = New System.Windows.Forms.Button()
        Me.TabWord = New System.Windows.Forms.TabPage()
        Me.LvWordTmp = New System.Windows.Forms.ListView()
        Me.cHeaderWordTmp1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnWordTmpClr = New System.Windows.Forms.Button()
        Me.btnWordAddTmp = New System.Windows.Forms.Button()
        Me.btnWordTmpDel = New System.Windows.Forms.Button()
        Me.cmbWordTmp = New System.Windows.Forms.ComboBox()
        Me.LblWordCode = New System.Windows.Forms.Label()
        Me.cmbWordCode = New System.Windows.Forms.ComboBox()
        Me.btnWordSaveList = New System.Windows.Forms.Button()
        Me.ckbWordClear = New System.Windows.Forms.CheckBox()
        Me.btnWordAddList = New System.Windows.Forms.Button()
        Me.btnWordAddMrp = New System.Windows.Forms.Button()
        Me.ckb匹配大小写 = New System.Windows.Forms.CheckBox()
        Me.btnWordClear = New System.Windows.Forms.Button()
        Me.btnWordDown = New System.Windows.Forms.Button()
        Me.btnWordUp = New System.Windows.Forms.Button()
        Me.btnDelWord = New System.Windows.Forms.Button()
        Me.LvWordChange = New System.Windows.Forms.ListView()
        Me.cHeadWordCh1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadWordCh2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadWordCh3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LvWordSource = New System.Windows.Forms.ListView()
        Me.cHeadWordRs1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadWordRs2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cHeadWordRs3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnWordOK = New System.Windows.Forms.Button()
        Me.txtWordChange = New System.Windows.Forms.TextBox()
        Me.txtWordSource = New System.Windows.Forms.TextBox()
        Me.LblWordChange = New System.Windows.Forms.Label()
        Me.LblWordSource = New System.Windows.Forms.Label()
        Me.btnWordOpen = New System.Windows.Forms.Button()
        Me.btnWordGg = New System.Windows.Forms.Button()
        Me.txtWordLj = New System.Windows.Forms.TextBox()
        Me.LblWordLj = New System.Windows.Forms.Label()
        Me.btnFileChange = New System.Windows.Forms.Button()
        Me.txtFileLj = New System.Windows.Forms.TextBox()
        Me.LblFileLj = New System.Windows.Forms.Label()
        Me.ckbWordAddTmp = New System.Windows.Forms.CheckBox()
        Me.TabMidi = New System.Windows.Forms.TabPage()
        Me.LblPlayList = New System.Windows.Forms.Label()
        Me.ckbMidAuto = New System.Windows.Forms.CheckBox()
        Me.txtMidLength = New System.Windows.Forms.TextBox()
        Me.LblMidLength = New System.Windows.Forms.Label()
        Me.txtMidProgress = New System.Windows.Forms.TextBox()
        Me.LblMidProgress = New System.Windows.Forms.Label()
        Me.btMidStop = New System.Windows.Forms.Button()
        Me.btMidPause = New System.Windows.Forms.Button()
        Me.btMidPaly = New System.Windows.Forms.Button()
        Me.lstMid = New System.Windows.Forms.ListBox()
        Me.cmsMid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Mid添加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mid添加文件夹 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MidTs1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mid清除选中 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mid清空列表 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mid全选 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtMidLj = New System.Windows.Forms.TextBox()
        Me.LblPalyNow = New System.Windows.Forms.Label()
        Me.progressMid = New System.Windows.Forms.ProgressBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.TmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.tsLblLj = New System.Windows.Forms.ToolStripLabel()
        Me.txtLj = New System.Windows.Forms.ToolStripComboBox()
        Me.tsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolSearch = New System.Windows.Forms.ToolStrip()
        Me.tsOpenFolder = New System.Windows.Forms.ToolStripButton()
        Me.tsFind = New System.Windows.Forms.ToolStripButton()
        Me.tsAbout = New System.Windows.Forms.ToolStripButton()
        Me.txtSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.tsSet = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDlg = New System.Windows.Forms.SaveFileDialog()
        Me.TmrMid = New System.Windows.Forms.Timer(Me.components)
        Me.TmrTopText = New System.Windows.Forms.Timer(Me.components)
        Me.ToolImage = New System.Windows.Forms.ToolStrip()
        Me.PicBtMRP = New System.Windows.Forms.ToolStripButton()
        Me.ToolHomePage = New System.Windows.Forms.ToolStripSeparator()
        Me.PicBtSKY = New System.Windows.Forms.ToolStripButton()
        Me.ToolSysShow = New System.Windows.Forms.ToolStripSeparator()
        Me.PicBtSKP = New System.Windows.Forms.ToolStripButton()
        Me.ToolTitleShow = New System.Windows.Forms.ToolStripSeparator()
        Me.PicBtBMP = New System.Windows.Forms.ToolStripButton()
        Me.ToolExit = New System.Windows.Forms.ToolStripSeparator()
        Me.PicBtEncode = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PicBtWord = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PicBtMid = New System.Windows.Forms.ToolStripButton()
        Me.TmrClip = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabMrp.SuspendLayout()
        Me.cmsMrp.SuspendLayout()
        Me.TabSky.SuspendLayout()
        Me.cmsSky.SuspendLayout()
        Me.TabSkp.SuspendLayout()
        Me.cmsSkp.SuspendLayout()
        Me.TabBmp.SuspendLayout()
        Me.PanelBmp.SuspendLayout()
        Me.GroupWidth.SuspendLayout()
        CType(Me.pctMrp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsBmp.SuspendLayout()
        Me.TabCode.SuspendLayout()
        Me.TabWord.SuspendLayout()
        Me.TabMidi.SuspendLayout()
        Me.cmsMid.SuspendLayout()
        Me.ToolSearch.SuspendLayout()
        Me.ToolImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblShow, Me.tsTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(669, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsLblShow
        '
        Me.tsLblShow.Name = "tsLblShow"
        Me.tsLblShow.Size = New System.Drawing.Size(598, 17)
        Me.tsLblShow.Spring = True
        Me.tsLblShow.Text = "就绪。。。作者 Author 网盘http://pan.example/"
        Me.tsLblShow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsLblShow.ToolTipText = "显示信息。当为路径时候点击进入文件所在目录。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "含作者网址时进入网盘！"
        '
        'tsTime
        '
        Me.tsTime.Name = "tsTime"
        Me.tsTime.Size = New System.Drawing.Size(56, 17)
        Me.tsTime.Text = "时间显示"
        Me.tsTime.ToolTipText = "单击显示/隐藏搜索栏！"
        '
        'Tab
        '
        Me.Tab.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.Tab.AllowDrop = True
        Me.Tab.Controls.Add(Me.TabMrp)
        Me.Tab.Controls.Add(Me.TabSky)
        Me.Tab.Controls.Add(Me.TabSkp)
        Me.Tab.Controls.Add(Me.TabBmp)
        Me.Tab.Controls.Add(Me.TabCode)
        Me.Tab.Controls.Add(Me.TabWord)
        Me.Tab.Controls.Add(Me.TabMidi)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.ItemSize = New System.Drawing.Size(90, 19)
        Me.Tab.Location = New System.Drawing.Point(0, 87)
        Me.Tab.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab.Multiline = True
        Me.Tab.Name = "Tab"
        Me.Tab.Padding = New System.Drawing.Point(0, 0)
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(669, 375)
        Me.Tab.TabIndex = 2
        Me.Tab.Tag = ""
        '
        'TabMrp
        '
        Me.TabMrp.Controls.Add(Me.LvMrp)
        Me.TabMrp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabMrp.Location = New System.Drawing.Point(4, 4)
        Me.TabMrp.Margin = New System.Windows.Forms.Padding(0)
        Me.TabMrp.Name = "TabMrp"
        Me.TabMrp.Size = New System.Drawing.Size(661, 348)
        Me.TabMrp.TabIndex = 0
        Me.TabMrp.Text = "MRP文件编辑器"
        Me.TabMrp.UseVisualStyleBackColor = True
        '
        'LvMrp
        '
        Me.LvMrp.AllowColumnReorder = True
        Me.LvMrp.AllowDrop = True
        Me.LvMrp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHeadMrp1, Me.cHeadMrp2, Me.cHeadMrp3, Me.cHeadMrp4, Me.cHeadMrp5, Me.cHeadMrp6, Me.cHeadMrp7, Me.cHeadMrp8, Me.cHeadMrp9, Me.cHeadMrp10, Me.cHeadMrp11})
        Me.LvMrp.ContextMenuStrip = Me.cmsMrp
        Me.LvMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvMrp.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LvMrp.FullRowSelect = True
        Me.LvMrp.HideSelection = False
        Me.LvMrp.Location = New System.Drawing.Point(0, 0)
        Me.LvMrp.Margin = New System.Windows.Forms.Padding(0)
        Me.LvMrp.Name = "LvMrp"
        Me.LvMrp.ShowItemToolTips = True
        Me.LvMrp.Size = New System.Drawing.Size(661, 348)
        Me.LvMrp.TabIndex = 0
        Me.LvMrp.Tag = "mrp编辑列表"
        Me.LvMrp.UseCompatibleStateImageBehavior = False
        Me.LvMrp.View = System.Windows.Forms.View.Details
        '
        'cHeadMrp1
        '
        Me.cHeadMrp1.Text = "文件名"
        Me.cHeadMrp1.Width = 84
        '
        'cHeadMrp2
        '
        Me.cHeadMrp2.Text = "内部名"
        Me.cHeadMrp2.Width = 66
        '
        'cHeadMrp3
        '
        Me.cHeadMrp3.Text = "显示名"
        Me.cHeadMrp3.Width = 95
        '
        'cHeadMrp4
        '
        Me.cHeadMrp4.Text = "编号"
        '
        'cHeadMrp5
        '
        Me.cHeadMrp5.Text = "版本"
        '
        'cHeadMrp6
        '
        Me.cHeadMrp6.Text = "作者"
        Me.cHeadMrp6.Width = 77
        '
        'cHeadMrp7
        '
        Me.cHeadMrp7.Text = "文件大小"
        Me.cHeadMrp7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeadMrp7.Width = 0
        '
        'cHeadMrp8
        '
        Me.cHeadMrp8.Text = "创建时间"
        Me.cHeadMrp8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeadMrp8.Width = 0
        '
        'cHeadMrp9
        '
        Me.cHeadMrp9.Text = "介绍"
        Me.cHeadMrp9.Width = 165
        '
        'cHeadMrp10
        '
        Me.cHeadMrp10.Text = "列表可见"
        Me.cHeadMrp10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cHeadMrp11
        '
        Me.cHeadMrp11.Text = "CPU数"
        Me.cHeadMrp11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeadMrp11.Width = 0
        '
        'cmsMrp
        '
        Me.cmsMrp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp添加, Me.Mrp新建, Me.Mrp新建Mrp电子书, Me.MrpTs1, Me.Mrp清除选中, Me.Mrp清空列表, Me.MrpTs2, Me.Mrp文件命名, Me.Mrp文件操作, Me.MrpTs3, Me.Mrp一键快速编辑, Me.Mrp编辑信息, Me.Mrp解压打包, Me.MrpTs4, Me.Mrp打开文件目录, Me.MrpTs5, Me.Mrp设置, Me.Mrp关于, Me.Mrp全选})
        Me.cmsMrp.Name = "cmsMrp"
        Me.cmsMrp.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmsMrp.Size = New System.Drawing.Size(207, 342)
        '
        'Mrp添加
        '
        Me.Mrp添加.Image = My.Resources.Resources.Open
        Me.Mrp添加.Name = "Mrp添加"
        Me.Mrp添加.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Mrp添加.Size = New System.Drawing.Size(206, 22)
        Me.Mrp添加.Text = "添加Mrp"
        '
        'Mrp新建
        '
        Me.Mrp新建.Image = My.Resources.Resources.NewFile
        Me.Mrp新建.Name = "Mrp新建"
        Me.Mrp新建.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.Mrp新建.Size = New System.Drawing.Size(206, 22)
        Me.Mrp新建.Text = "新建Mrp"
        '
        'Mrp新建Mrp电子书
        '
        Me.Mrp新建Mrp电子书.Name = "Mrp新建Mrp电子书"
        Me.Mrp新建Mrp电子书.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.Mrp新建Mrp电子书.Size = New System.Drawing.Size(206, 22)
        Me.Mrp新建Mrp电子书.Text = "新建Mrp电子书"
        '
        'MrpTs1
        '
        Me.MrpTs1.Name = "MrpTs1"
        Me.MrpTs1.Size = New System.Drawing.Size(203, 6)
        '
        'Mrp清除选中
        '
        Me.Mrp清除选中.Name = "Mrp清除选中"
        Me.Mrp清除选中.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Mrp清除选中.Size = New System.Drawing.Size(206, 22)
        Me.Mrp清除选中.Text = "清除选中"
        '
        'Mrp清空列表
        '
        Me.Mrp清空列表.Image = My.Resources.Resources.Empty
        Me.Mrp清空列表.Name = "Mrp清空列表"
        Me.Mrp清空列表.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Mrp清空列表.Size = New System.Drawing.Size(206, 22)
        Me.Mrp清空列表.Text = "清空列表"
        '
        'MrpTs2
        '
        Me.MrpTs2.Name = "MrpTs2"
        Me.MrpTs2.Size = New System.Drawing.Size(203, 6)
        '
        'Mrp文件命名
        '
        Me.Mrp文件命名.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp显示名, Me.Mrp内部名, Me.Mrp自定义名, Me.去掉后缀ToolStripMenuItem})
        Me.Mrp文件命名.Name = "Mrp文件命名"
        Me.Mrp文件命名.Size = New System.Drawing.Size(206, 22)
        Me.Mrp文件命名.Text = "文件命名"
        '
        'Mrp显示名
        '
        Me.Mrp显示名.Name = "Mrp显示名"
        Me.Mrp显示名.Size = New System.Drawing.Size(124, 22)
        Me.Mrp显示名.Text = "显示名"
        '
        'Mrp内部名
        '
        Me.Mrp内部名.Name = "Mrp内部名"
        Me.Mrp内部名.Size = New System.Drawing.Size(124, 22)
        Me.Mrp内部名.Text = "内部名"
        '
        'Mrp自定义名
        '
        Me.Mrp自定义名.Name = "Mrp自定义名"
        Me.Mrp自定义名.Size = New System.Drawing.Size(124, 22)
        Me.Mrp自定义名.Text = "自定义名"
        '
        '去掉后缀ToolStripMenuItem
        '
        Me.去掉后缀ToolStripMenuItem.Name = "去掉后缀ToolStripMenuItem"
        Me.去掉后缀ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.去掉后缀ToolStripMenuItem.Text = "去掉后缀"
        '
        'Mrp文件操作
        '
        Me.Mrp文件操作.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp移动文件, Me.Mrp复制文件, Me.Mrp删除文件, Me.Mrp删除生成的文件夹})
        Me.Mrp文件操作.Name = "Mrp文件操作"
        Me.Mrp文件操作.Size = New System.Drawing.Size(206, 22)
        Me.Mrp文件操作.Text = "文件操作"
        '
        'Mrp移动文件
        '
        Me.Mrp移动文件.Image = My.Resources.Resources.SaveAs
        Me.Mrp移动文件.Name = "Mrp移动文件"
        Me.Mrp移动文件.Size = New System.Drawing.Size(172, 22)
        Me.Mrp移动文件.Text = "移动文件"
        '
        'Mrp复制文件
        '
        Me.Mrp复制文件.Image = My.Resources.Resources.copy
        Me.Mrp复制文件.Name = "Mrp复制文件"
        Me.Mrp复制文件.Size = New System.Drawing.Size(172, 22)
        Me.Mrp复制文件.Text = "复制文件"
        '
        'Mrp删除文件
        '
        Me.Mrp删除文件.Image = My.Resources.Resources.Delete
        Me.Mrp删除文件.Name = "Mrp删除文件"
        Me.Mrp删除文件.Size = New System.Drawing.Size(172, 22)
        Me.Mrp删除文件.Text = "删除文件"
        '
        'Mrp删除生成的文件夹
        '
        Me.Mrp删除生成的文件夹.Name = "Mrp删除生成的文件夹"
        Me.Mrp删除生成的文件夹.Size = New System.Drawing.Size(172, 22)
        Me.Mrp删除生成的文件夹.Text = "删除生成的文件夹"
        '
        'MrpTs3
        '
        Me.MrpTs3.Name = "MrpTs3"
        Me.MrpTs3.Size = New System.Drawing.Size(203, 6)
        '
        'Mrp一键快速编辑
        '
        Me.Mrp一键快速编辑.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp一键显示名更改, Me.Mrp一键编号更改, Me.Mrp一键列表可见切换})
        Me.Mrp一键快速编辑.Name = "Mrp一键快速编辑"
        Me.Mrp一键快速编辑.Size = New System.Drawing.Size(206, 22)
        Me.Mrp一键快速编辑.Text = "一键快速编辑"
        '
        'Mrp一键显示名更改
        '
        Me.Mrp一键显示名更改.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp显示名2文件名})
        Me.Mrp一键显示名更改.Name = "Mrp一键显示名更改"
        Me.Mrp一键显示名更改.Size = New System.Drawing.Size(148, 22)
        Me.Mrp一键显示名更改.Text = "显示名更改"
        '
        'Mrp显示名2文件名
        '
        Me.Mrp显示名2文件名.Name = "Mrp显示名2文件名"
        Me.Mrp显示名2文件名.Size = New System.Drawing.Size(168, 22)
        Me.Mrp显示名2文件名.Text = "文件名(不含后缀)"
        '
        'Mrp一键编号更改
        '
        Me.Mrp一键编号更改.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp输入编号})
        Me.Mrp一键编号更改.Name = "Mrp一键编号更改"
        Me.Mrp一键编号更改.Size = New System.Drawing.Size(148, 22)
        Me.Mrp一键编号更改.Text = "编号更改"
        '
        'Mrp输入编号
        '
        Me.Mrp输入编号.MaxLength = 7
        Me.Mrp输入编号.Name = "Mrp输入编号"
        Me.Mrp输入编号.Size = New System.Drawing.Size(100, 23)
        Me.Mrp输入编号.Text = "在此输入编号"
        '
        'Mrp一键列表可见切换
        '
        Me.Mrp一键列表可见切换.Name = "Mrp一键列表可见切换"
        Me.Mrp一键列表可见切换.Size = New System.Drawing.Size(148, 22)
        Me.Mrp一键列表可见切换.Text = "列表可见切换"
        '
        'Mrp编辑信息
        '
        Me.Mrp编辑信息.Name = "Mrp编辑信息"
        Me.Mrp编辑信息.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.Mrp编辑信息.Size = New System.Drawing.Size(206, 22)
        Me.Mrp编辑信息.Text = "编辑信息"
        '
        'Mrp解压打包
        '
        Me.Mrp解压打包.Image = My.Resources.Resources.InOut
        Me.Mrp解压打包.Name = "Mrp解压打包"
        Me.Mrp解压打包.Size = New System.Drawing.Size(206, 22)
        Me.Mrp解压打包.Text = "解压/打包Mrp"
        '
        'MrpTs4
        '
        Me.MrpTs4.Name = "MrpTs4"
        Me.MrpTs4.Size = New System.Drawing.Size(203, 6)
        '
        'Mrp打开文件目录
        '
        Me.Mrp打开文件目录.Name = "Mrp打开文件目录"
        Me.Mrp打开文件目录.Size = New System.Drawing.Size(206, 22)
        Me.Mrp打开文件目录.Text = "打开文件所在目录"
        '
        'MrpTs5
        '
        Me.MrpTs5.Name = "MrpTs5"
        Me.MrpTs5.Size = New System.Drawing.Size(203, 6)
        '
        'Mrp设置
        '
        Me.Mrp设置.Image = My.Resources.Resources.Setting
        Me.Mrp设置.Name = "Mrp设置"
        Me.Mrp设置.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Mrp设置.Size = New System.Drawing.Size(206, 22)
        Me.Mrp设置.Text = "设置(&S)"
        '
        'Mrp关于
        '
        Me.Mrp关于.Image = My.Resources.Resources.about
        Me.Mrp关于.Name = "Mrp关于"
        Me.Mrp关于.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Mrp关于.Size = New System.Drawing.Size(206, 22)
        Me.Mrp关于.Text = "关于(&A)"
        '
        'Mrp全选
        '
        Me.Mrp全选.Name = "Mrp全选"
        Me.Mrp全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Mrp全选.Size = New System.Drawing.Size(206, 22)
        Me.Mrp全选.Text = "全选"
        Me.Mrp全选.Visible = False
        '
        'TabSky
        '
        Me.TabSky.Controls.Add(Me.LvSky)
        Me.TabSky.Location = New System.Drawing.Point(4, 4)
        Me.TabSky.Margin = New System.Windows.Forms.Padding(0)
        Me.TabSky.Name = "TabSky"
        Me.TabSky.Size = New System.Drawing.Size(661, 348)
        Me.TabSky.TabIndex = 1
        Me.TabSky.Text = "Sky电子书编辑器"
        Me.TabSky.UseVisualStyleBackColor = True
        '
        'LvSky
        '
        Me.LvSky.AllowColumnReorder = True
        Me.LvSky.AllowDrop = True
        Me.LvSky.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHeadSky1, Me.cHeadSky2, Me.cHeadSky3, Me.cHeadSky4, Me.cHeadSky5, Me.cHeadSky6, Me.cHeadSky7})
        Me.LvSky.ContextMenuStrip = Me.cmsSky
        Me.LvSky.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvSky.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LvSky.FullRowSelect = True
        Me.LvSky.Location = New System.Drawing.Point(0, 0)
        Me.LvSky.Margin = New System.Windows.Forms.Padding(0)
        Me.LvSky.Name = "LvSky"
        Me.LvSky.ShowItemToolTips = True
        Me.LvSky.Size = New System.Drawing.Size(661, 348)
        Me.LvSky.TabIndex = 0
        Me.LvSky.Tag = "sky编辑列表"
        Me.ToolTip1.SetToolTip(Me.LvSky, "进行SKY格式编辑、导出、制作。")
        Me.LvSky.UseCompatibleStateImageBehavior = False
        Me.LvSky.View = System.Windows.Forms.View.Details
        '
        'cHeadSky1
        '
        Me.cHeadSky1.Text = "文件名"
        Me.cHeadSky1.Width = 72
        '
        'cHeadSky2
        '
        Me.cHeadSky2.Text = "编号"
        '
        'cHeadSky3
        '
        Me.cHeadSky3.Text = "显示名"
        Me.cHeadSky3.Width = 79
        '
        'cHeadSky4
        '
        Me.cHeadSky4.Text = "作者"
        Me.cHeadSky4.Width = 75
        '
        'cHeadSky5
        '
        Me.cHeadSky5.Text = "文件大小"
        Me.cHeadSky5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeadSky5.Width = 63
        '
        'cHeadSky6
        '
        Me.cHeadSky6.Text = "创建时间"
        Me.cHeadSky6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cHeadSky7
        '
        Me.cHeadSky7.Text = "简介"
        Me.cHeadSky7.Width = 222
        '
        'cmsSky
        '
        Me.cmsSky.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky添加, Me.Sky新建, Me.SkyTs1, Me.Sky清除选中, Me.Sky清空列表, Me.SkyTs2, Me.Sky文件命名, Me.Sky文件操作, Me.SkyTs3, Me.Sky一键快速编辑, Me.Sky编辑信息, Me.Sky导出制作, Me.SkyTs4, Me.Sky全本导出, Me.Sky全部导出, Me.SkyTs5, Me.Sky打开文件目录, Me.SkyTs6, Me.Sky设置, Me.Sky关于, Me.Sky全选})
        Me.cmsSky.Name = "cmsSky"
        Me.cmsSky.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmsSky.Size = New System.Drawing.Size(183, 370)
        '
        'Sky添加
        '
        Me.Sky添加.Image = My.Resources.Resources.Open
        Me.Sky添加.Name = "Sky添加"
        Me.Sky添加.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Sky添加.Size = New System.Drawing.Size(182, 22)
        Me.Sky添加.Text = "添加Sky"
        '
        'Sky新建
        '
        Me.Sky新建.Image = My.Resources.Resources.NewFile
        Me.Sky新建.Name = "Sky新建"
        Me.Sky新建.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.Sky新建.Size = New System.Drawing.Size(182, 22)
        Me.Sky新建.Text = "新建Sky"
        '
        'SkyTs1
        '
        Me.SkyTs1.Name = "SkyTs1"
        Me.SkyTs1.Size = New System.Drawing.Size(179, 6)
        '
        'Sky清除选中
        '
        Me.Sky清除选中.Name = "Sky清除选中"
        Me.Sky清除选中.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Sky清除选中.Size = New System.Drawing.Size(182, 22)
        Me.Sky清除选中.Text = "清除选中"
        '
        'Sky清空列表
        '
        Me.Sky清空列表.Image = My.Resources.Resources.Empty
        Me.Sky清空列表.Name = "Sky清空列表"
        Me.Sky清空列表.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Sky清空列表.Size = New System.Drawing.Size(182, 22)
        Me.Sky清空列表.Text = "清空列表"
        '
        'SkyTs2
        '
        Me.SkyTs2.Name = "SkyTs2"
        Me.SkyTs2.Size = New System.Drawing.Size(179, 6)
        '
        'Sky文件命名
        '
        Me.Sky文件命名.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky显示名, Me.Sky编号名, Me.Sky自定义名})
        Me.Sky文件命名.Name = "Sky文件命名"
        Me.Sky文件命名.Size = New System.Drawing.Size(182, 22)
        Me.Sky文件命名.Text = "文件命名"
        '
        'Sky显示名
        '
        Me.Sky显示名.Name = "Sky显示名"
        Me.Sky显示名.Size = New System.Drawing.Size(124, 22)
        Me.Sky显示名.Text = "显示名"
        '
        'Sky编号名
        '
        Me.Sky编号名.Name = "Sky编号名"
        Me.Sky编号名.Size = New System.Drawing.Size(124, 22)
        Me.Sky编号名.Text = "编号名"
        '
        'Sky自定义名
        '
        Me.Sky自定义名.Name = "Sky自定义名"
        Me.Sky自定义名.Size = New System.Drawing.Size(124, 22)
        Me.Sky自定义名.Text = "自定义名"
        '
        'Sky文件操作
        '
        Me.Sky文件操作.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky移动文件, Me.Sky复制文件, Me.Sky删除文件})
        Me.Sky文件操作.Name = "Sky文件操作"
        Me.Sky文件操作.Size = New System.Drawing.Size(182, 22)
        Me.Sky文件操作.Text = "文件操作"
        '
        'Sky移动文件
        '
        Me.Sky移动文件.Image = My.Resources.Resources.SaveAs
        Me.Sky移动文件.Name = "Sky移动文件"
        Me.Sky移动文件.Size = New System.Drawing.Size(124, 22)
        Me.Sky移动文件.Text = "移动文件"
        '
        'Sky复制文件
        '
        Me.Sky复制文件.Image = My.Resources.Resources.copy
        Me.Sky复制文件.Name = "Sky复制文件"
        Me.Sky复制文件.Size = New System.Drawing.Size(124, 22)
        Me.Sky复制文件.Text = "复制文件"
        '
        'Sky删除文件
        '
        Me.Sky删除文件.Image = My.Resources.Resources.Delete
        Me.Sky删除文件.Name = "Sky删除文件"
        Me.Sky删除文件.Size = New System.Drawing.Size(124, 22)
        Me.Sky删除文件.Text = "删除文件"
        '
        'SkyTs3
        '
        Me.SkyTs3.Name = "SkyTs3"
        Me.SkyTs3.Size = New System.Drawing.Size(179, 6)
        '
        'Sky一键快速编辑
        '
        Me.Sky一键快速编辑.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky一键显示名更换})
        Me.Sky一键快速编辑.Name = "Sky一键快速编辑"
        Me.Sky一键快速编辑.Size = New System.Drawing.Size(182, 22)
        Me.Sky一键快速编辑.Text = "一键快速编辑"
        '
        'Sky一键显示名更换
        '
        Me.Sky一键显示名更换.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky显示名2文件名})
        Me.Sky一键显示名更换.Name = "Sky一键显示名更换"
        Me.Sky一键显示名更换.Size = New System.Drawing.Size(136, 22)
        Me.Sky一键显示名更换.Text = "显示名更换"
        '
        'Sky显示名2文件名
        '
        Me.Sky显示名2文件名.Name = "Sky显示名2文件名"
        Me.Sky显示名2文件名.Size = New System.Drawing.Size(168, 22)
        Me.Sky显示名2文件名.Text = "文件名(不含后缀)"
        '
        'Sky编辑信息
        '
        Me.Sky编辑信息.Name = "Sky编辑信息"
        Me.Sky编辑信息.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.Sky编辑信息.Size = New System.Drawing.Size(182, 22)
        Me.Sky编辑信息.Text = "编辑信息"
        '
        'Sky导出制作
        '
        Me.Sky导出制作.Image = My.Resources.Resources.InOut
        Me.Sky导出制作.Name = "Sky导出制作"
        Me.Sky导出制作.Size = New System.Drawing.Size(182, 22)
        Me.Sky导出制作.Text = "导出/制作Sky"
        '
        'SkyTs4
        '
        Me.SkyTs4.Name = "SkyTs4"
        Me.SkyTs4.Size = New System.Drawing.Size(179, 6)
        '
        'Sky全本导出
        '
        Me.Sky全本导出.Name = "Sky全本导出"
        Me.Sky全本导出.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.Sky全本导出.Size = New System.Drawing.Size(182, 22)
        Me.Sky全本导出.Text = "全本导出txt"
        '
        'Sky全部导出
        '
        Me.Sky全部导出.Name = "Sky全部导出"
        Me.Sky全部导出.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.Sky全部导出.Size = New System.Drawing.Size(182, 22)
        Me.Sky全部导出.Text = "全部导出txt"
        '
        'SkyTs5
        '
        Me.SkyTs5.Name = "SkyTs5"
        Me.SkyTs5.Size = New System.Drawing.Size(179, 6)
        '
        'Sky打开文件目录
        '
        Me.Sky打开文件目录.Name = "Sky打开文件目录"
        Me.Sky打开文件目录.Size = New System.Drawing.Size(182, 22)
        Me.Sky打开文件目录.Text = "打开文件所在目录"
        '
        'SkyTs6
        '
        Me.SkyTs6.Name = "SkyTs6"
        Me.SkyTs6.Size = New System.Drawing.Size(179, 6)
        '
        'Sky设置
        '
        Me.Sky设置.Image = My.Resources.Resources.Setting
        Me.Sky设置.Name = "Sky设置"
        Me.Sky设置.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Sky设置.Size = New System.Drawing.Size(182, 22)
        Me.Sky设置.Text = "设置(&S)"
        '
        'Sky关于
        '
        Me.Sky关于.Image = My.Resources.Resources.about
        Me.Sky关于.Name = "Sky关于"
        Me.Sky关于.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Sky关于.Size = New System.Drawing.Size(182, 22)
        Me.Sky关于.Text = "关于(&A)"
        '
        'Sky全选
        '
        Me.Sky全选.Name = "Sky全选"
        Me.Sky全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Sky全选.Size = New System.Drawing.Size(182, 22)
        Me.Sky全选.Text = "全选"
        Me.Sky全选.Visible = False
        '
        'TabSkp
        '
        Me.TabSkp.Controls.Add(Me.LvSkp)
        Me.TabSkp.Location = New System.Drawing.Point(4, 4)
        Me.TabSkp.Margin = New System.Windows.Forms.Padding(0)
        Me.TabSkp.Name = "TabSkp"
        Me.TabSkp.Size = New System.Drawing.Size(661, 348)
        Me.TabSkp.TabIndex = 2
        Me.TabSkp.Text = "Skp图片编辑器"
        Me.TabSkp.UseVisualStyleBackColor = True
        '
        'LvSkp
        '
        Me.LvSkp.AllowColumnReorder = True
        Me.LvSkp.AllowDrop = True
        Me.LvSkp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHeaderSkp1, Me.cHeaderSkp2, Me.cHeaderSkp3, Me.cHeaderSkp4, Me.cHeaderSkp5, Me.cHeaderSkp6, Me.cHeaderSkp7, Me.cHeaderSkp8})
        Me.LvSkp.ContextMenuStrip = Me.cmsSkp
        Me.LvSkp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvSkp.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LvSkp.FullRowSelect = True
        Me.LvSkp.Location = New System.Drawing.Point(0, 0)
        Me.LvSkp.Margin = New System.Windows.Forms.Padding(0)
        Me.LvSkp.Name = "LvSkp"
        Me.LvSkp.ShowItemToolTips = True
        Me.LvSkp.Size = New System.Drawing.Size(661, 348)
        Me.LvSkp.TabIndex = 0
        Me.LvSkp.Tag = "skp编辑列表"
        Me.ToolTip1.SetToolTip(Me.LvSkp, "编辑Skp图片信息，提取其中图片等！")
        Me.LvSkp.UseCompatibleStateImageBehavior = False
        Me.LvSkp.View = System.Windows.Forms.View.Details
        '
        'cHeaderSkp1
        '
        Me.cHeaderSkp1.Text = "文件名"
        Me.cHeaderSkp1.Width = 83
        '
        'cHeaderSkp2
        '
        Me.cHeaderSkp2.Text = "尺寸"
        Me.cHeaderSkp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeaderSkp2.Width = 76
        '
        'cHeaderSkp3
        '
        Me.cHeaderSkp3.Text = "显示名"
        Me.cHeaderSkp3.Width = 91
        '
        'cHeaderSkp4
        '
        Me.cHeaderSkp4.Text = "文件大小"
        Me.cHeaderSkp4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeaderSkp4.Width = 64
        '
        'cHeaderSkp5
        '
        Me.cHeaderSkp5.Text = "创建时间"
        Me.cHeaderSkp5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeaderSkp5.Width = 100
        '
        'cHeaderSkp6
        '
        Me.cHeaderSkp6.Text = "介绍"
        Me.cHeaderSkp6.Width = 273
        '
        'cHeaderSkp7
        '
        Me.cHeaderSkp7.Text = "图片数量"
        '
        'cHeaderSkp8
        '
        Me.cHeaderSkp8.Text = "数量位置"
        Me.cHeaderSkp8.Width = 0
        '
        'cmsSkp
        '
        Me.cmsSkp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Skp添加文件, Me.Skp新建, Me.SkpTs1, Me.Skp清除选中, Me.Skp清空列表, Me.SkpTs2, Me.Skp文件命名, Me.Skp文件操作, Me.SkpTs3, Me.Skp编辑信息, Me.Skp提取合成, Me.SkpTs4, Me.Skp全部释放图片, Me.Skp打开文件目录, Me.SkpTs5, Me.Skp设置, Me.Skp关于, Me.Skp全选})
        Me.cmsSkp.Name = "cmsSkp"
        Me.cmsSkp.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.cmsSkp.Size = New System.Drawing.Size(174, 320)
        '
        'Skp添加文件
        '
        Me.Skp添加文件.Image = My.Resources.Resources.Open
        Me.Skp添加文件.Name = "Skp添加文件"
        Me.Skp添加文件.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Skp添加文件.Size = New System.Drawing.Size(173, 22)
        Me.Skp添加文件.Text = "添加Skp"
        '
        'Skp新建
        '
        Me.Skp新建.Image = My.Resources.Resources.NewFile
        Me.Skp新建.Name = "Skp新建"
        Me.Skp新建.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.Skp新建.Size = New System.Drawing.Size(173, 22)
        Me.Skp新建.Text = "新建Skp"
        '
        'SkpTs1
        '
        Me.SkpTs1.Name = "SkpTs1"
        Me.SkpTs1.Size = New System.Drawing.Size(170, 6)
        '
        'Skp清除选中
        '
        Me.Skp清除选中.Name = "Skp清除选中"
        Me.Skp清除选中.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Skp清除选中.Size = New System.Drawing.Size(173, 22)
        Me.Skp清除选中.Text = "清除选中"
        '
        'Skp清空列表
        '
        Me.Skp清空列表.Image = My.Resources.Resources.Empty
        Me.Skp清空列表.Name = "Skp清空列表"
        Me.Skp清空列表.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Skp清空列表.Size = New System.Drawing.Size(173, 22)
        Me.Skp清空列表.Text = "清空列表"
        '
        'SkpTs2
        '
        Me.SkpTs2.Name = "SkpTs2"
        Me.SkpTs2.Size = New System.Drawing.Size(170, 6)
        '
        'Skp文件命名
        '
        Me.Skp文件命名.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Skp显示名, Me.Skp自定义名})
        Me.Skp文件命名.Name = "Skp文件命名"
        Me.Skp文件命名.Size = New System.Drawing.Size(173, 22)
        Me.Skp文件命名.Text = "文件命名"
        '
        'Skp显示名
        '
        Me.Skp显示名.Name = "Skp显示名"
        Me.Skp显示名.Size = New System.Drawing.Size(124, 22)
        Me.Skp显示名.Text = "显示名"
        '
        'Skp自定义名
        '
        Me.Skp自定义名.Name = "Skp自定义名"
        Me.Skp自定义名.Size = New System.Drawing.Size(124, 22)
        Me.Skp自定义名.Text = "自定义名"
        '
        'Skp文件操作
        '
        Me.Skp文件操作.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Skp移动文件, Me.Skp复制文件, Me.Skp删除文件})
        Me.Skp文件操作.Name = "Skp文件操作"
        Me.Skp文件操作.Size = New System.Drawing.Size(173, 22)
        Me.Skp文件操作.Text = "文件操作"
        '
        'Skp移动文件
        '
        Me.Skp移动文件.Image = My.Resources.Resources.SaveAs
        Me.Skp移动文件.Name = "Skp移动文件"
        Me.Skp移动文件.Size = New System.Drawing.Size(124, 22)
        Me.Skp移动文件.Text = "移动文件"
        '
        'Skp复制文件
        '
        Me.Skp复制文件.Image = My.Resources.Resources.copy
        Me.Skp复制文件.Name = "Skp复制文件"
        Me.Skp复制文件.Size = New System.Drawing.Size(124, 22)
        Me.Skp复制文件.Text = "复制文件"
        '
        'Skp删除文件
        '
        Me.Skp删除文件.Image = My.Resources.Resources.Delete
        Me.Skp删除文件.Name = "Skp删除文件"
        Me.Skp删除文件.Size = New System.Drawing.Size(124, 22)
        Me.Skp删除文件.Text = "删除文件"
        '
        'SkpTs3
        '
        Me.SkpTs3.Name = "SkpTs3"
        Me.SkpTs3.Size = New System.Drawing.Size(170, 6)
        '
        'Skp编辑信息
        '
        Me.Skp编辑信息.Name = "Skp编辑信息"
        Me.Skp编辑信息.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.Skp编辑信息.Size = New System.Drawing.Size(173, 22)
        Me.Skp编辑信息.Text = "编辑信息"
        '
        'Skp提取合成
        '
        Me.Skp提取合成.Image = My.Resources.Resources.InOut
        Me.Skp提取合成.Name = "Skp提取合成"
        Me.Skp提取合成.Size = New System.Drawing.Size(173, 22)
        Me.Skp提取合成.Text = "提取/合成Skp"
        '
        'SkpTs4
        '
        Me.SkpTs4.Name = "SkpTs4"
        Me.SkpTs4.Size = New System.Drawing.Size(170, 6)
        '
        'Skp全部释放图片
        '
        Me.Skp全部释放图片.Name = "Skp全部释放图片"
        Me.Skp全部释放图片.Size = New System.Drawing.Size(173, 22)
        Me.Skp全部释放图片.Text = "全部提取图片"
        '
        'Skp打开文件目录
        '
        Me.Skp打开文件目录.Name = "Skp打开文件目录"
        Me.Skp打开文件目录.Size = New System.Drawing.Size(173, 22)
        Me.Skp打开文件目录.Text = "打开文件目录"
        '
        'SkpTs5
        '
        Me.SkpTs5.Name = "SkpTs5"
        Me.SkpTs5.Size = New System.Drawing.Size(170, 6)
        '
        'Skp设置
        '
        Me.Skp设置.Image = My.Resources.Resources.Setting
        Me.Skp设置.Name = "Skp设置"
        Me.Skp设置.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Skp设置.Size = New System.Drawing.Size(173, 22)
        Me.Skp设置.Text = "设置(&S)"
        '
        'Skp关于
        '
        Me.Skp关于.Image = My.Resources.Resources.about
        Me.Skp关于.Name = "Skp关于"
        Me.Skp关于.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Skp关于.Size = New System.Drawing.Size(173, 22)
        Me.Skp关于.Text = "关于(&A)"
        '
        'Skp全选
        '
        Me.Skp全选.Name = "Skp全选"
        Me.Skp全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Skp全选.Size = New System.Drawing.Size(173, 22)
        Me.Skp全选.Text = "全选"
        Me.Skp全选.Visible = False
        '
        'TabBmp
        '
        Me.TabBmp.Controls.Add(Me.btOpen)
        Me.TabBmp.Controls.Add(Me.btBmpChangeDir)
        Me.TabBmp.Controls.Add(Me.ckb路径锁定)
        Me.TabBmp.Controls.Add(Me.txtBmpLj)
        Me.TabBmp.Controls.Add(Me.LblBmpLj)
        Me.TabBmp.Controls.Add(Me.PanelBmp)
        Me.TabBmp.Controls.Add(Me.LvBmp)
        Me.TabBmp.Location = New System.Drawing.Point(4, 4)
        Me.TabBmp.Margin = New System.Windows.Forms.Padding(0)
        Me.TabBmp.Name = "TabBmp"
        Me.TabBmp.Size = New System.Drawing.Size(661, 348)
        Me.TabBmp.TabIndex = 6
        Me.TabBmp.Text = "Bmp图片处理"
        Me.TabBmp.UseVisualStyleBackColor = True
        '
        'btOpen
        '
        Me.btOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOpen.Location = New System.Drawing.Point(612, 319)
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(46, 21)
        Me.btOpen.TabIndex = 6
        Me.btOpen.Text = "打开"
        Me.btOpen.UseVisualStyleBackColor = True
        '
        'btBmpChangeDir
        '
        Me.btBmpChangeDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btBmpChangeDir.Location = New System.Drawing.Point(547, 319)
        Me.btBmpChangeDir.Name = "btBmpChangeDir"
        Me.btBmpChangeDir.Size = New System.Drawing.Size(62, 21)
        Me.btBmpChangeDir.TabIndex = 4
        Me.btBmpChangeDir.Text = "更改"
        Me.btBmpChangeDir.UseVisualStyleBackColor = True
        '
        'ckb路径锁定
        '
        Me.ckb路径锁定.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckb路径锁定.AutoSize = True
        Me.ckb路径锁定.Location = New System.Drawing.Point(502, 323)
        Me.ckb路径锁定.Name = "ckb路径锁定"
        Me.ckb路径锁定.Size = New System.Drawing.Size(48, 16)
        Me.ckb路径锁定.TabIndex = 5
        Me.ckb路径锁定.Text = "锁定"
        Me.ckb路径锁定.UseVisualStyleBackColor = True
        '
        'txtBmpLj
        '
        Me.txtBmpLj.AllowDrop = True
        Me.txtBmpLj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBmpLj.Location = New System.Drawing.Point(88, 319)
        Me.txtBmpLj.Name = "txtBmpLj"
        Me.txtBmpLj.Size = New System.Drawing.Size(408, 21)
        Me.txtBmpLj.TabIndex = 3
        '
        'LblBmpLj
        '
        Me.LblBmpLj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblBmpLj.AutoSize = True
        Me.LblBmpLj.Location = New System.Drawing.Point(3, 323)
        Me.LblBmpLj.Name = "LblBmpLj"
        Me.LblBmpLj.Size = New System.Drawing.Size(89, 12)
        Me.LblBmpLj.TabIndex = 2
        Me.LblBmpLj.Text = "处理后存放在："
        '
        'PanelBmp
        '
        Me.PanelBmp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelBmp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBmp.Controls.Add(Me.btSaveV5)
        Me.PanelBmp.Controls.Add(Me.btSmall)
        Me.PanelBmp.Controls.Add(Me.btBig)
        Me.PanelBmp.Controls.Add(Me.GroupWidth)
        Me.PanelBmp.Controls.Add(Me.ckbSPR)
        Me.PanelBmp.Controls.Add(Me.txtHeight)
        Me.PanelBmp.Controls.Add(Me.txtWidth)
        Me.PanelBmp.Controls.Add(Me.LblHeight)
        Me.PanelBmp.Controls.Add(Me.LblWidth)
        Me.PanelBmp.Controls.Add(Me.pctMrp)
        Me.PanelBmp.Location = New System.Drawing.Point(288, 0)
        Me.PanelBmp.Name = "PanelBmp"
        Me.PanelBmp.Size = New System.Drawing.Size(370, 310)
        Me.PanelBmp.TabIndex = 1
        '
        'btSaveV5
        '
        Me.btSaveV5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btSaveV5.Location = New System.Drawing.Point(9, 282)
        Me.btSaveV5.Name = "btSaveV5"
        Me.btSaveV5.Size = New System.Drawing.Size(73, 23)
        Me.btSaveV5.TabIndex = 13
        Me.btSaveV5.Text = "图片另存"
        Me.btSaveV5.UseVisualStyleBackColor = True
        Me.btSaveV5.Visible = False
        '
        'btSmall
        '
        Me.btSmall.Location = New System.Drawing.Point(9, 102)
        Me.btSmall.Name = "btSmall"
        Me.btSmall.Size = New System.Drawing.Size(73, 23)
        Me.btSmall.TabIndex = 12
        Me.btSmall.Text = "缩小"
        Me.btSmall.UseVisualStyleBackColor = True
        Me.btSmall.Visible = False
        '
        'btBig
        '
        Me.btBig.Location = New System.Drawing.Point(9, 77)
        Me.btBig.Name = "btBig"
        Me.btBig.Size = New System.Drawing.Size(73, 23)
        Me.btBig.TabIndex = 11
        Me.btBig.Text = "放大"
        Me.btBig.UseVisualStyleBackColor = True
        Me.btBig.Visible = False
        '
        'GroupWidth
        '
        Me.GroupWidth.BackColor = System.Drawing.Color.White
        Me.GroupWidth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupWidth.Controls.Add(Me.btResource)
        Me.GroupWidth.Controls.Add(Me.ckbLockWidth)
        Me.GroupWidth.Controls.Add(Me.btAdd16)
        Me.GroupWidth.Controls.Add(Me.btResume)
        Me.GroupWidth.Controls.Add(Me.btMinus16)
        Me.GroupWidth.Controls.Add(Me.btAdd4)
        Me.GroupWidth.Controls.Add(Me.btMinus4)
        Me.GroupWidth.Controls.Add(Me.btAdd1)
        Me.GroupWidth.Controls.Add(Me.btMinus1)
        Me.GroupWidth.Controls.Add(Me.bt176)
        Me.GroupWidth.Controls.Add(Me.bt240)
        Me.GroupWidth.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupWidth.Location = New System.Drawing.Point(86, -2)
        Me.GroupWidth.Name = "GroupWidth"
        Me.GroupWidth.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupWidth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupWidth.Size = New System.Drawing.Size(270, 60)
        Me.GroupWidth.TabIndex = 5
        Me.GroupWidth.TabStop = False
        Me.GroupWidth.Visible = False
        '
        'btResource
        '
        Me.btResource.Location = New System.Drawing.Point(80, 32)
        Me.btResource.Name = "btResource"
        Me.btResource.Size = New System.Drawing.Size(65, 23)
        Me.btResource.TabIndex = 11
        Me.btResource.Text = "存入库"
        Me.ToolTip1.SetToolTip(Me.btResource, "将对应文件长度和宽度对应存入宽度库文件" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "再设置""启用宽度库""可按文件长度启用宽度.")
        Me.btResource.UseVisualStyleBackColor = True
        '
        'ckbLockWidth
        '
        Me.ckbLockWidth.AutoSize = True
        Me.ckbLockWidth.Location = New System.Drawing.Point(4, 11)
        Me.ckbLockWidth.Name = "ckbLockWidth"
        Me.ckbLockWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbLockWidth.Size = New System.Drawing.Size(72, 16)
        Me.ckbLockWidth.TabIndex = 10
        Me.ckbLockWidth.Text = "宽度锁定"
        Me.ckbLockWidth.UseVisualStyleBackColor = True
        '
        'btAdd16
        '
        Me.btAdd16.Location = New System.Drawing.Point(226, 9)
        Me.btAdd16.Name = "btAdd16"
        Me.btAdd16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btAdd16.Size = New System.Drawing.Size(35, 21)
        Me.btAdd16.TabIndex = 7
        Me.btAdd16.Text = "+16"
        Me.btAdd16.UseVisualStyleBackColor = True
        '
        'btResume
        '
        Me.btResume.Location = New System.Drawing.Point(187, 33)
        Me.btResume.Name = "btResume"
        Me.btResume.Size = New System.Drawing.Size(74, 23)
        Me.btResume.TabIndex = 8
        Me.btResume.Text = "修复另存"
        Me.btResume.UseVisualStyleBackColor = True
        '
        'btMinus16
        '
        Me.btMinus16.Location = New System.Drawing.Point(186, 9)
        Me.btMinus16.Name = "btMinus16"
        Me.btMinus16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btMinus16.Size = New System.Drawing.Size(35, 21)
        Me.btMinus16.TabIndex = 6
        Me.btMinus16.Text = "-16"
        Me.btMinus16.UseVisualStyleBackColor = True
        '
        'btAdd4
        '
        Me.btAdd4.Location = New System.Drawing.Point(151, 33)
        Me.btAdd4.Name = "btAdd4"
        Me.btAdd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btAdd4.Size = New System.Drawing.Size(30, 21)
        Me.btAdd4.TabIndex = 5
        Me.btAdd4.Text = "+4"
        Me.btAdd4.UseVisualStyleBackColor = True
        '
        'btMinus4
        '
        Me.btMinus4.Location = New System.Drawing.Point(151, 9)
        Me.btMinus4.Name = "btMinus4"
        Me.btMinus4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btMinus4.Size = New System.Drawing.Size(30, 21)
        Me.btMinus4.TabIndex = 4
        Me.btMinus4.Text = "-4"
        Me.btMinus4.UseVisualStyleBackColor = True
        '
        'btAdd1
        '
        Me.btAdd1.Location = New System.Drawing.Point(116, 9)
        Me.btAdd1.Name = "btAdd1"
        Me.btAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btAdd1.Size = New System.Drawing.Size(30, 21)
        Me.btAdd1.TabIndex = 3
        Me.btAdd1.Text = "+1"
        Me.btAdd1.UseVisualStyleBackColor = True
        '
        'btMinus1
        '
        Me.btMinus1.Location = New System.Drawing.Point(80, 9)
        Me.btMinus1.Name = "btMinus1"
        Me.btMinus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btMinus1.Size = New System.Drawing.Size(30, 21)
        Me.btMinus1.TabIndex = 2
        Me.btMinus1.Text = "-1"
        Me.btMinus1.UseVisualStyleBackColor = True
        '
        'bt176
        '
        Me.bt176.Location = New System.Drawing.Point(40, 33)
        Me.bt176.Name = "bt176"
        Me.bt176.Size = New System.Drawing.Size(35, 21)
        Me.bt176.TabIndex = 1
        Me.bt176.Text = "176"
        Me.bt176.UseVisualStyleBackColor = True
        '
        'bt240
        '
        Me.bt240.Location = New System.Drawing.Point(4, 33)
        Me.bt240.Name = "bt240"
        Me.bt240.Size = New System.Drawing.Size(35, 21)
        Me.bt240.TabIndex = 0
        Me.bt240.Text = "240"
        Me.bt240.UseVisualStyleBackColor = True
        '
        'ckbSPR
        '
        Me.ckbSPR.AutoSize = True
        Me.ckbSPR.Location = New System.Drawing.Point(9, 59)
        Me.ckbSPR.Name = "ckbSPR"
        Me.ckbSPR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckbSPR.Size = New System.Drawing.Size(66, 16)
        Me.ckbSPR.TabIndex = 10
        Me.ckbSPR.Text = "展讯MRP"
        Me.ckbSPR.UseVisualStyleBackColor = True
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(45, 33)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.ReadOnly = True
        Me.txtHeight.Size = New System.Drawing.Size(37, 21)
        Me.txtHeight.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtHeight, "获得焦点时" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可用鼠标滚轮" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "或者↑、↓键" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "放大/缩小图片")
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(45, 7)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(37, 21)
        Me.txtWidth.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtWidth, "输入数字按""Enter""确定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "也可用鼠标滚轮" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "或者↑、↓键" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "增加/减少宽度")
        '
        'LblHeight
        '
        Me.LblHeight.AutoSize = True
        Me.LblHeight.Location = New System.Drawing.Point(7, 36)
        Me.LblHeight.Name = "LblHeight"
        Me.LblHeight.Size = New System.Drawing.Size(41, 12)
        Me.LblHeight.TabIndex = 1
        Me.LblHeight.Text = "高度："
        '
        'LblWidth
        '
        Me.LblWidth.AutoSize = True
        Me.LblWidth.Location = New System.Drawing.Point(7, 10)
        Me.LblWidth.Name = "LblWidth"
        Me.LblWidth.Size = New System.Drawing.Size(41, 12)
        Me.LblWidth.TabIndex = 0
        Me.LblWidth.Text = "宽度："
        '
        'pctMrp
        '
        Me.pctMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pctMrp.Location = New System.Drawing.Point(0, 0)
        Me.pctMrp.Name = "pctMrp"
        Me.pctMrp.Size = New System.Drawing.Size(368, 308)
        Me.pctMrp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctMrp.TabIndex = 4
        Me.pctMrp.TabStop = False
        '
        'LvBmp
        '
        Me.LvBmp.AllowColumnReorder = True
        Me.LvBmp.AllowDrop = True
        Me.LvBmp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LvBmp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHeadBmp1, Me.cHeadBmp2, Me.cHeadBmp3, Me.cHeadBmp4, Me.cHeadBmp5, Me.cHeadBmp6, Me.cHeadBmp7})
        Me.LvBmp.ContextMenuStrip = Me.cmsBmp
        Me.LvBmp.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LvBmp.FullRowSelect = True
        Me.LvBmp.HideSelection = False
        Me.LvBmp.Location = New System.Drawing.Point(0, 0)
        Me.LvBmp.Margin = New System.Windows.Forms.Padding(0)
        Me.LvBmp.Name = "LvBmp"
        Me.LvBmp.ShowItemToolTips = True
        Me.LvBmp.Size = New System.Drawing.Size(286, 310)
        Me.LvBmp.TabIndex = 0
        Me.LvBmp.UseCompatibleStateImageBehavior = False
        Me.LvBmp.View = System.Windows.Forms.View.Details
        '
        'cHeadBmp1
        '
        Me.cHeadBmp1.Text = "图片名"
        Me.cHeadBmp1.Width = 88
        '
        'cHeadBmp2
        '
        Me.cHeadBmp2.Text = "状态"
        Me.cHeadBmp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cHeadBmp2.Width = 40
        '
        'cHeadBmp3
        '
        Me.cHeadBmp3.Text = "文件大小"
        Me.cHeadBmp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cHeadBmp3.Width = 70
        '
        'cHeadBmp4
        '
        Me.cHeadBmp4.Text = "创建时间"
        Me.cHeadBmp4.Width = 0
        '
        'cHeadBmp5
        '
        Me.cHeadBmp5.Text = "源图片路径"
        Me.cHeadBmp5.Width = 120
        '
        'cHeadBmp6
        '
        Me.cHeadBmp6.Text = "宽度"
        Me.cHeadBmp6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cHeadBmp7
        '
        Me.cHeadBmp7.Text = "高度"
        '
        'cmsBmp
        '
        Me.cmsBmp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp添加, Me.BmpTs1, Me.Bmp处理选中, Me.Bmp处理全部, Me.BmpTtyy歌手, Me.BmpTs2, Me.Bmp处理Bin, Me.Bmp冒泡v5图标, Me.Bmp转换图片格式, Me.Bmp主题图片制作, Me.BmpTs3, Me.Bmp高宽调整, Me.Bmp处理成Skp, Me.BmpTs4, Me.Bmp文件操作, Me.BmpTs5, Me.Bmp移除选中项, Me.Bmp清空列表, Me.BmpTs6, Me.Bmp设置, Me.Bmp关于, Me.Bmp全选})
        Me.cmsBmp.Name = "cmsBmp"
        Me.cmsBmp.Size = New System.Drawing.Size(197, 392)
        '
        'Bmp添加
        '
        Me.Bmp添加.Image = My.Resources.Resources.Open
        Me.Bmp添加.Name = "Bmp添加"
        Me.Bmp添加.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Bmp添加.Size = New System.Drawing.Size(196, 22)
        Me.Bmp添加.Text = "添加图片"
        '
        'BmpTs1
        '
        Me.BmpTs1.Name = "BmpTs1"
        Me.BmpTs1.Size = New System.Drawing.Size(193, 6)
        '
        'Bmp处理选中
        '
        Me.Bmp处理选中.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp处理至文件夹, Me.Bmp处理至Mrp窗口})
        Me.Bmp处理选中.Name = "Bmp处理选中"
        Me.Bmp处理选中.Size = New System.Drawing.Size(196, 22)
        Me.Bmp处理选中.Text = "处理(加密)选中项"
        '
        'Bmp处理至文件夹
        '
        Me.Bmp处理至文件夹.Name = "Bmp处理至文件夹"
        Me.Bmp处理至文件夹.Size = New System.Drawing.Size(161, 22)
        Me.Bmp处理至文件夹.Text = "处理至文件夹"
        '
        'Bmp处理至Mrp窗口
        '
        Me.Bmp处理至Mrp窗口.Name = "Bmp处理至Mrp窗口"
        Me.Bmp处理至Mrp窗口.Size = New System.Drawing.Size(161, 22)
        Me.Bmp处理至Mrp窗口.Text = "至Mrp打包窗口"
        Me.Bmp处理至Mrp窗口.ToolTipText = "如果已经打开MRP解压/打包窗口，处理后还将添加至打包列表。"
        '
        'Bmp处理全部
        '
        Me.Bmp处理全部.Name = "Bmp处理全部"
        Me.Bmp处理全部.Size = New System.Drawing.Size(196, 22)
        Me.Bmp处理全部.Text = "处理(加密)全部"
        '
        'BmpTtyy歌手
        '
        Me.BmpTtyy歌手.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp小屏, Me.Bmp大屏, Me.Bmp原图一致})
        Me.BmpTtyy歌手.Name = "BmpTtyy歌手"
        Me.BmpTtyy歌手.Size = New System.Drawing.Size(196, 22)
        Me.BmpTtyy歌手.Text = "ttyy歌手图片"
        '
        'Bmp小屏
        '
        Me.Bmp小屏.Name = "Bmp小屏"
        Me.Bmp小屏.Size = New System.Drawing.Size(155, 22)
        Me.Bmp小屏.Text = "小屏(96*96)"
        '
        'Bmp大屏
        '
        Me.Bmp大屏.Name = "Bmp大屏"
        Me.Bmp大屏.Size = New System.Drawing.Size(155, 22)
        Me.Bmp大屏.Text = "大屏(160*160)"
        '
        'Bmp原图一致
        '
        Me.Bmp原图一致.Name = "Bmp原图一致"
        Me.Bmp原图一致.Size = New System.Drawing.Size(155, 22)
        Me.Bmp原图一致.Text = "原图一致"
        '
        'BmpTs2
        '
        Me.BmpTs2.Name = "BmpTs2"
        Me.BmpTs2.Size = New System.Drawing.Size(193, 6)
        '
        'Bmp处理Bin
        '
        Me.Bmp处理Bin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp8位Bin, Me.Bmp灰度处理Bin})
        Me.Bmp处理Bin.Name = "Bmp处理Bin"
        Me.Bmp处理Bin.Size = New System.Drawing.Size(196, 22)
        Me.Bmp处理Bin.Text = "bin处理"
        Me.Bmp处理Bin.ToolTipText = "处理成QQ2010中的bin图片格式"
        '
        'Bmp8位Bin
        '
        Me.Bmp8位Bin.Name = "Bmp8位Bin"
        Me.Bmp8位Bin.Size = New System.Drawing.Size(146, 22)
        Me.Bmp8位Bin.Text = "8位以下Bmp"
        Me.Bmp8位Bin.ToolTipText = "只可处理8位(含)以下bmp图片有效！"
        '
        'Bmp灰度处理Bin
        '
        Me.Bmp灰度处理Bin.Name = "Bmp灰度处理Bin"
        Me.Bmp灰度处理Bin.Size = New System.Drawing.Size(146, 22)
        Me.Bmp灰度处理Bin.Text = "灰度处理"
        Me.Bmp灰度处理Bin.ToolTipText = "对所有图片有效！"
        '
        'Bmp冒泡v5图标
        '
        Me.Bmp冒泡v5图标.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp输入V5编号})
        Me.Bmp冒泡v5图标.Name = "Bmp冒泡v5图标"
        Me.Bmp冒泡v5图标.Size = New System.Drawing.Size(196, 22)
        Me.Bmp冒泡v5图标.Text = "冒泡v5图标"
        Me.Bmp冒泡v5图标.ToolTipText = "注意：现冒泡v5只有49*58和40*40两种规格图标！"
        '
        'Bmp输入V5编号
        '
        Me.Bmp输入V5编号.MaxLength = 8
        Me.Bmp输入V5编号.Name = "Bmp输入V5编号"
        Me.Bmp输入V5编号.Size = New System.Drawing.Size(80, 23)
        Me.Bmp输入V5编号.Text = "请输入编号"
        Me.Bmp输入V5编号.ToolTipText = "你想要替换的应用编号！" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "按""Enter""键确定。"
        '
        'Bmp转换图片格式
        '
        Me.Bmp转换图片格式.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp转换格式})
        Me.Bmp转换图片格式.Name = "Bmp转换图片格式"
        Me.Bmp转换图片格式.Size = New System.Drawing.Size(196, 22)
        Me.Bmp转换图片格式.Text = "转换图片格式"
        '
        'Bmp转换格式
        '
        Me.Bmp转换格式.Items.AddRange(New Object() {"gif", "gif(Web)", "jpg", "bmp", "png"})
        Me.Bmp转换格式.Name = "Bmp转换格式"
        Me.Bmp转换格式.Size = New System.Drawing.Size(121, 25)
        Me.Bmp转换格式.Text = "请选择图片格式"
        Me.Bmp转换格式.ToolTipText = "转gif格式暂不支持透明图片！"
        '
        'Bmp主题图片制作
        '
        Me.Bmp主题图片制作.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp主题类PNG})
        Me.Bmp主题图片制作.Name = "Bmp主题图片制作"
        Me.Bmp主题图片制作.Size = New System.Drawing.Size(196, 22)
        Me.Bmp主题图片制作.Text = "主题图片制作"
        '
        'Bmp主题类PNG
        '
        Me.Bmp主题类PNG.Name = "Bmp主题类PNG"
        Me.Bmp主题类PNG.Size = New System.Drawing.Size(138, 22)
        Me.Bmp主题类PNG.Text = "类PNG形式"
        Me.Bmp主题类PNG.ToolTipText = "较新版的主题图形式！"
        '
        'BmpTs3
        '
        Me.BmpTs3.Name = "BmpTs3"
        Me.BmpTs3.Size = New System.Drawing.Size(193, 6)
        '
        'Bmp高宽调整
        '
        Me.Bmp高宽调整.Name = "Bmp高宽调整"
        Me.Bmp高宽调整.Size = New System.Drawing.Size(196, 22)
        Me.Bmp高宽调整.Text = "高、宽调整，特效处理"
        '
        'Bmp处理成Skp
        '
        Me.Bmp处理成Skp.Name = "Bmp处理成Skp"
        Me.Bmp处理成Skp.Size = New System.Drawing.Size(196, 22)
        Me.Bmp处理成Skp.Text = "Skp规格处理"
        '
        'BmpTs4
        '
        Me.BmpTs4.Name = "BmpTs4"
        Me.BmpTs4.Size = New System.Drawing.Size(193, 6)
        '
        'Bmp文件操作
        '
        Me.Bmp文件操作.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bmp删除文件})
        Me.Bmp文件操作.Name = "Bmp文件操作"
        Me.Bmp文件操作.Size = New System.Drawing.Size(196, 22)
        Me.Bmp文件操作.Text = "文件操作"
        '
        'Bmp删除文件
        '
        Me.Bmp删除文件.Image = My.Resources.Resources.Delete
        Me.Bmp删除文件.Name = "Bmp删除文件"
        Me.Bmp删除文件.Size = New System.Drawing.Size(124, 22)
        Me.Bmp删除文件.Text = "删除文件"
        '
        'BmpTs5
        '
        Me.BmpTs5.Name = "BmpTs5"
        Me.BmpTs5.Size = New System.Drawing.Size(193, 6)
        '
        'Bmp移除选中项
        '
        Me.Bmp移除选中项.Name = "Bmp移除选中项"
        Me.Bmp移除选中项.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Bmp移除选中项.Size = New System.Drawing.Size(196, 22)
        Me.Bmp移除选中项.Text = "移除选中项"
        '
        'Bmp清空列表
        '
        Me.Bmp清空列表.Image = My.Resources.Resources.Empty
        Me.Bmp清空列表.Name = "Bmp清空列表"
        Me.Bmp清空列表.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Bmp清空列表.Size = New System.Drawing.Size(196, 22)
        Me.Bmp清空列表.Text = "清空列表(E)"
        '
        'BmpTs6
        '
        Me.BmpTs6.Name = "BmpTs6"
        Me.BmpTs6.Size = New System.Drawing.Size(193, 6)
        '
        'Bmp设置
        '
        Me.Bmp设置.Image = My.Resources.Resources.Setting
        Me.Bmp设置.Name = "Bmp设置"
        Me.Bmp设置.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Bmp设置.Size = New System.Drawing.Size(196, 22)
        Me.Bmp设置.Text = "设置(&S)"
        '
        'Bmp关于
        '
        Me.Bmp关于.Image = My.Resources.Resources.about
        Me.Bmp关于.Name = "Bmp关于"
        Me.Bmp关于.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Bmp关于.Size = New System.Drawing.Size(196, 22)
        Me.Bmp关于.Text = "关于(&A)"
        '
        'Bmp全选
        '
        Me.Bmp全选.Name = "Bmp全选"
        Me.Bmp全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Bmp全选.Size = New System.Drawing.Size(196, 22)
        Me.Bmp全选.Text = "全选"
        Me.Bmp全选.Visible = False
        '
        'TabCode
        '
        Me.TabCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabCode.Controls.Add(Me.ckbAllowDrop)
        Me.TabCode.Controls.Add(Me.ckbClip)
        Me.TabCode.Controls.Add(Me.ckbChangeS)
        Me.TabCode.Controls.Add(Me.ckbShowX)
        Me.TabCode.Controls.Add(Me.btCal)
        Me.TabCode.Controls.Add(Me.LblError)
        Me.TabCode.Controls.Add(Me.txtUTF7)
        Me.TabCode.Controls.Add(Me.txtUTF8)
        Me.TabCode.Controls.Add(Me.txtBigEnUni)
        Me.TabCode.Controls.Add(Me.txtUni)
        Me.TabCode.Controls.Add(Me.txtAnsi)
        Me.TabCode.Controls.Add(Me.txtWb)
        Me.TabCode.Controls.Add(Me.LblUTF7)
        Me.TabCode.Controls.Add(Me.LblUTF8)
        Me.TabCode.Controls.Add(Me.LblBigEnUni)
        Me.TabCode.Controls.Add(Me.LblUni)
        Me.TabCode.Controls.Add(Me.LblANSI)
        Me.TabCode.Controls.Add(Me.LblWb)
        Me.TabCode.Controls.Add(Me.BtUTF7)
        Me.TabCode.Controls.Add(Me.btUTF8)
        Me.TabCode.Controls.Add(Me.btBigEnUni)
        Me.TabCode.Controls.Add(Me.btUni)
        Me.TabCode.Controls.Add(Me.btAnsi)
        Me.TabCode.Controls.Add(Me.btWb)
        Me.TabCode.Location = New System.Drawing.Point(4, 4)
        Me.TabCode.Margin = New System.Windows.Forms.Padding(0)
        Me.TabCode.Name = "TabCode"
        Me.TabCode.Size = New System.Drawing.Size(661, 348)
        Me.TabCode.TabIndex = 4
        Me.TabCode.Text = "字符编码转换器"
        Me.TabCode.UseVisualStyleBackColor = True
        '
        'ckbAllowDrop
        '
        Me.ckbAllowDrop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckbAllowDrop.AutoSize = True
        Me.ckbAllowDrop.Checked = True
        Me.ckbAllowDrop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbAllowDrop.Location = New System.Drawing.Point(198, 321)
        Me.ckbAllowDrop.Name = "ckbAllowDrop"
        Me.ckbAllowDrop.Size = New System.Drawing.Size(72, 16)
        Me.ckbAllowDrop.TabIndex = 23
        Me.ckbAllowDrop.Text = "启用拖拽"
        Me.ToolTip1.SetToolTip(Me.ckbAllowDrop, "启用拖拽后，右键拖动选中文本拖入拖出！")
        Me.ckbAllowDrop.UseVisualStyleBackColor = True
        '
        'ckbClip
        '
        Me.ckbClip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckbClip.AutoSize = True
        Me.ckbClip.Location = New System.Drawing.Point(289, 321)
        Me.ckbClip.Name = "ckbClip"
        Me.ckbClip.Size = New System.Drawing.Size(84, 16)
        Me.ckbClip.TabIndex = 22
        Me.ckbClip.Text = "监视剪贴板"
        Me.ToolTip1.SetToolTip(Me.ckbClip, "启用后将根据剪贴板内容变更字符文本框内容！")
        Me.ckbClip.UseVisualStyleBackColor = True
        '
        'ckbChangeS
        '
        Me.ckbChangeS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckbChangeS.AutoSize = True
        Me.ckbChangeS.Location = New System.Drawing.Point(395, 321)
        Me.ckbChangeS.Name = "ckbChangeS"
        Me.ckbChangeS.Size = New System.Drawing.Size(132, 16)
        Me.ckbChangeS.TabIndex = 21
        Me.ckbChangeS.Text = "16进制数大小写切换"
        Me.ToolTip1.SetToolTip(Me.ckbChangeS, "勾选使用小写，不选使用大写！")
        Me.ckbChangeS.UseVisualStyleBackColor = True
        '
        'ckbShowX
        '
        Me.ckbShowX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckbShowX.AutoSize = True
        Me.ckbShowX.Checked = True
        Me.ckbShowX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbShowX.Location = New System.Drawing.Point(545, 321)
        Me.ckbShowX.Name = "ckbShowX"
        Me.ckbShowX.Size = New System.Drawing.Size(108, 16)
        Me.ckbShowX.TabIndex = 20
        Me.ckbShowX.Text = "16进制数前加\x"
        Me.ToolTip1.SetToolTip(Me.ckbShowX, "主要为配合mrp开发！")
        Me.ckbShowX.UseVisualStyleBackColor = True
        '
        'btCal
        '
        Me.btCal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btCal.Location = New System.Drawing.Point(3, 309)
        Me.btCal.Name = "btCal"
        Me.btCal.Size = New System.Drawing.Size(153, 34)
        Me.btCal.TabIndex = 19
        Me.btCal.Text = "打开计算器"
        Me.ToolTip1.SetToolTip(Me.btCal, "打开系统自带计算器！")
        Me.btCal.UseVisualStyleBackColor = True
        '
        'LblError
        '
        Me.LblError.AutoSize = True
        Me.LblError.ForeColor = System.Drawing.Color.Red
        Me.LblError.Location = New System.Drawing.Point(35, 71)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(173, 12)
        Me.LblError.TabIndex = 18
        Me.LblError.Text = "☞☞出错，含有非16进制数☜☜"
        Me.LblError.Visible = False
        '
        'txtUTF7
        '
        Me.txtUTF7.AllowDrop = True
        Me.txtUTF7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUTF7.BackColor = System.Drawing.SystemColors.Menu
        Me.txtUTF7.Location = New System.Drawing.Point(108, 270)
        Me.txtUTF7.Name = "txtUTF7"
        Me.txtUTF7.Size = New System.Drawing.Size(477, 21)
        Me.txtUTF7.TabIndex = 11
        '
        'txtUTF8
        '
        Me.txtUTF8.AllowDrop = True
        Me.txtUTF8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUTF8.BackColor = System.Drawing.SystemColors.Menu
        Me.txtUTF8.Location = New System.Drawing.Point(108, 228)
        Me.txtUTF8.Name = "txtUTF8"
        Me.txtUTF8.Size = New System.Drawing.Size(477, 21)
        Me.txtUTF8.TabIndex = 10
        '
        'txtBigEnUni
        '
        Me.txtBigEnUni.AllowDrop = True
        Me.txtBigEnUni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBigEnUni.BackColor = System.Drawing.SystemColors.Menu
        Me.txtBigEnUni.Location = New System.Drawing.Point(108, 186)
        Me.txtBigEnUni.Name = "txtBigEnUni"
        Me.txtBigEnUni.Size = New System.Drawing.Size(477, 21)
        Me.txtBigEnUni.TabIndex = 9
        '
        'txtUni
        '
        Me.txtUni.AllowDrop = True
        Me.txtUni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUni.BackColor = System.Drawing.SystemColors.Menu
        Me.txtUni.Location = New System.Drawing.Point(108, 144)
        Me.txtUni.Name = "txtUni"
        Me.txtUni.Size = New System.Drawing.Size(477, 21)
        Me.txtUni.TabIndex = 8
        '
        'txtAnsi
        '
        Me.txtAnsi.AllowDrop = True
        Me.txtAnsi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnsi.BackColor = System.Drawing.SystemColors.Menu
        Me.txtAnsi.Location = New System.Drawing.Point(108, 102)
        Me.txtAnsi.Name = "txtAnsi"
        Me.txtAnsi.Size = New System.Drawing.Size(477, 21)
        Me.txtAnsi.TabIndex = 7
        '
        'txtWb
        '
        Me.txtWb.AllowDrop = True
        Me.txtWb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWb.BackColor = System.Drawing.SystemColors.Menu
        Me.txtWb.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtWb.Location = New System.Drawing.Point(108, 11)
        Me.txtWb.Multiline = True
        Me.txtWb.Name = "txtWb"
        Me.txtWb.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtWb.Size = New System.Drawing.Size(477, 70)
        Me.txtWb.TabIndex = 6
        '
        'LblUTF7
        '
        Me.LblUTF7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblUTF7.AutoSize = True
        Me.LblUTF7.Location = New System.Drawing.Point(69, 273)
        Me.LblUTF7.Name = "LblUTF7"
        Me.LblUTF7.Size = New System.Drawing.Size(41, 12)
        Me.LblUTF7.TabIndex = 5
        Me.LblUTF7.Text = "UTF-7:"
        '
        'LblUTF8
        '
        Me.LblUTF8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblUTF8.AutoSize = True
        Me.LblUTF8.Location = New System.Drawing.Point(69, 231)
        Me.LblUTF8.Name = "LblUTF8"
        Me.LblUTF8.Size = New System.Drawing.Size(41, 12)
        Me.LblUTF8.TabIndex = 4
        Me.LblUTF8.Text = "UTF-8:"
        '
        'LblBigEnUni
        '
        Me.LblBigEnUni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblBigEnUni.AutoSize = True
        Me.LblBigEnUni.Location = New System.Drawing.Point(3, 189)
        Me.LblBigEnUni.Name = "LblBigEnUni"
        Me.LblBigEnUni.Size = New System.Drawing.Size(107, 12)
        Me.LblBigEnUni.TabIndex = 3
        Me.LblBigEnUni.Text = "BigEndianUnicode:"
        '
        'LblUni
        '
        Me.LblUni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblUni.AutoSize = True
        Me.LblUni.Location = New System.Drawing.Point(57, 147)
        Me.LblUni.Name = "LblUni"
        Me.LblUni.Size = New System.Drawing.Size(53, 12)
        Me.LblUni.TabIndex = 2
        Me.LblUni.Text = "Unicode:"
        '
        'LblANSI
        '
        Me.LblANSI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblANSI.AutoSize = True
        Me.LblANSI.Location = New System.Drawing.Point(75, 105)
        Me.LblANSI.Name = "LblANSI"
        Me.LblANSI.Size = New System.Drawing.Size(35, 12)
        Me.LblANSI.TabIndex = 1
        Me.LblANSI.Text = "ANSI:"
        '
        'LblWb
        '
        Me.LblWb.AutoSize = True
        Me.LblWb.Location = New System.Drawing.Point(51, 24)
        Me.LblWb.Name = "LblWb"
        Me.LblWb.Size = New System.Drawing.Size(59, 12)
        Me.LblWb.TabIndex = 0
        Me.LblWb.Text = "字符文本:"
        '
        'BtUTF7
        '
        Me.BtUTF7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtUTF7.Location = New System.Drawing.Point(603, 264)
        Me.BtUTF7.Name = "BtUTF7"
        Me.BtUTF7.Size = New System.Drawing.Size(50, 30)
        Me.BtUTF7.TabIndex = 17
        Me.BtUTF7.Text = "复制"
        Me.ToolTip1.SetToolTip(Me.BtUTF7, "复制UTF-7编码内容到剪贴板。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可鼠标右键拖出选中复制！")
        Me.BtUTF7.UseVisualStyleBackColor = True
        '
        'btUTF8
        '
        Me.btUTF8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btUTF8.Location = New System.Drawing.Point(603, 222)
        Me.btUTF8.Name = "btUTF8"
        Me.btUTF8.Size = New System.Drawing.Size(50, 30)
        Me.btUTF8.TabIndex = 16
        Me.btUTF8.Text = "复制"
        Me.ToolTip1.SetToolTip(Me.btUTF8, "复制UTF-8编码内容到剪贴板。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可鼠标右键拖出选中复制！")
        Me.btUTF8.UseVisualStyleBackColor = True
        '
        'btBigEnUni
        '
        Me.btBigEnUni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btBigEnUni.Location = New System.Drawing.Point(603, 180)
        Me.btBigEnUni.Name = "btBigEnUni"
        Me.btBigEnUni.Size = New System.Drawing.Size(50, 30)
        Me.btBigEnUni.TabIndex = 15
        Me.btBigEnUni.Text = "复制"
        Me.ToolTip1.SetToolTip(Me.btBigEnUni, "复制BigEndianUnicode编码内容到剪贴板。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可鼠标右键拖出选中复制！")
        Me.btBigEnUni.UseVisualStyleBackColor = True
        '
        'btUni
        '
        Me.btUni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btUni.Location = New System.Drawing.Point(603, 138)
        Me.btUni.Name = "btUni"
        Me.btUni.Size = New System.Drawing.Size(50, 30)
        Me.btUni.TabIndex = 14
        Me.btUni.Text = "复制"
        Me.ToolTip1.SetToolTip(Me.btUni, "复制Unicode编码内容到剪贴板。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可鼠标右键拖出选中复制！")
        Me.btUni.UseVisualStyleBackColor = True
        '
        'btAnsi
        '
        Me.btAnsi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAnsi.Location = New System.Drawing.Point(603, 96)
        Me.btAnsi.Name = "btAnsi"
        Me.btAnsi.Size = New System.Drawing.Size(50, 30)
        Me.btAnsi.TabIndex = 13
        Me.btAnsi.Text = "复制"
        Me.ToolTip1.SetToolTip(Me.btAnsi, "复制ANSI编码内容到剪贴板。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可鼠标右键拖出选中复制！")
        Me.btAnsi.UseVisualStyleBackColor = True
        '
        'btWb
        '
        Me.btWb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btWb.Location = New System.Drawing.Point(603, 15)
        Me.btWb.Name = "btWb"
        Me.btWb.Size = New System.Drawing.Size(50, 30)
        Me.btWb.TabIndex = 12
        Me.btWb.Text = "复制"
        Me.ToolTip1.SetToolTip(Me.btWb, "复制字符文本内容到剪贴板。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可鼠标右键拖出选中复制！")
        Me.btWb.UseVisualStyleBackColor = True
        '
        'TabWord
        '
        Me.TabWord.BackColor = System.Drawing.Color.White
        Me.TabWord.Controls.Add(Me.LvWordTmp)
        Me.TabWord.Controls.Add(Me.btnWordTmpClr)
        Me.TabWord.Controls.Add(Me.btnWordAddTmp)
        Me.TabWord.Controls.Add(Me.btnWordTmpDel)
        Me.TabWord.Controls.Add(Me.cmbWordTmp)
        Me.TabWord.Controls.Add(Me.LblWordCode)
        Me.TabWord.Controls.Add(Me.cmbWordCode)
        Me.TabWord.Controls.Add(Me.btnWordSaveList)
        Me.TabWord.Controls.Add(Me.ckbWordClear)
        Me.TabWord.Controls.Add(Me.btnWordAddList)
        Me.TabWord.Controls.Add(Me.btnWordAddMrp)
        Me.TabWord.Controls.Add(Me.ckb匹配大小写)
        Me.TabWord.Controls.Add(Me.btnWordClear)
        Me.TabWord.Controls.Add(Me.btnWordDown)
        Me.TabWord.Controls.Add(Me.btnWordUp)
        Me.TabWord.Controls.Add(Me.btnDelWord)
        Me.TabWord.Controls.Add(Me.LvWordChange)
        Me.TabWord.Controls.Add(Me.LvWordSource)
        Me.TabWord.Controls.Add(Me.btnWordOK)
        Me.TabWord.Controls.Add(Me.txtWordChange)
        Me.TabWord.Controls.Add(Me.txtWordSource)
        Me.TabWord.Controls.Add(Me.LblWordChange)
        Me.TabWord.Controls.Add(Me.LblWordSource)
        Me.TabWord.Controls.Add(Me.btnWordOpen)
        Me.TabWord.Controls.Add(Me.btnWordGg)
        Me.TabWord.Controls.Add(Me.txtWordLj)
        Me.TabWord.Controls.Add(Me.LblWordLj)
        Me.TabWord.Controls.Add(Me.btnFileChange)
        Me.TabWord.Controls.Add(Me.txtFileLj)
        Me.TabWord.Controls.Add(Me.LblFileLj)
        Me.TabWord.Controls.Add(Me.ckbWordAddTmp)
        Me.TabWord.Location = New System.Drawing.Point(4, 4)
        Me.TabWord.Margin = New System.Windows.Forms.Padding(0)
        Me.TabWord.Name = "TabWord"
        Me.TabWord.Size = New System.Drawing.Size(661, 348)
        Me.TabWord.TabIndex = 5
        Me.TabWord.Text = "文字替换"
        Me.TabWord.UseVisualStyleBackColor = True
        '
        'LvWordTmp
        '
        Me.LvWordTmp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHeaderWordTmp1})
        Me.LvWordTmp.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LvWordTmp.Location = New System.Drawing.Point(126, 47)
        Me.LvWordTmp.Margin = New System.Windows.Forms.Padding(0)
        Me.LvWordTmp.Name = "LvWordTmp"
        Me.LvWordTmp.Size = New System.Drawing.Size(147, 110)
        Me.LvWordTmp.TabIndex = 37
        Me.LvWordTmp.UseCompatibleStateImageBehavior = False
        Me.LvWordTmp.View = System.Windows.Forms.View.Details
        Me.LvWordTmp.Visible = False
        '
        'btnWordTmpClr
        '
        Me.btnWordTmpClr.Location = New System.Drawing.Point(231, 58)
        Me.btnWordTmpClr.Name = "btnWordTmpClr"
        Me.btnWordTmpClr.Size = New System.Drawing.Size(59, 23)
        Me.btnWordTmpClr.TabIndex = 36
        Me.btnWordTmpClr.Text = "清空"
        Me.btnWordTmpClr.UseVisualStyleBackColor = True
        '
        'btnWordAddTmp
        '
        Me.btnWordAddTmp.Location = New System.Drawing.Point(19, 31)
        Me.btnWordAddTmp.Name = "btnWordAddTmp"
        Me.btnWordAddTmp.Size = New System.Drawing.Size(101, 22)
        Me.btnWordAddTmp.TabIndex = 35
        Me.btnWordAddTmp.Text = "加入临时列表："
        Me.btnWordAddTmp.UseVisualStyleBackColor = True
        '
        'btnWordTmpDel
        '
        Me.btnWordTmpDel.Location = New System.Drawing.Point(231, 29)
        Me.btnWordTmpDel.Name = "btnWordTmpDel"
        Me.btnWordTmpDel.Size = New System.Drawing.Size(59, 23)
        Me.btnWordTmpDel.TabIndex = 34
        Me.btnWordTmpDel.Text = "删除"
        Me.btnWordTmpDel.UseVisualStyleBackColor = True
        '
        'cmbWordTmp
        '
        Me.cmbWordTmp.FormattingEnabled = True
        Me.cmbWordTmp.Location = New System.Drawing.Point(126, 32)
        Me.cmbWordTmp.Name = "cmbWordTmp"
        Me.cmbWordTmp.Size = New System.Drawing.Size(96, 20)
        Me.cmbWordTmp.TabIndex = 33
        Me.cmbWordTmp.Text = "空"
        '
        'LblWordCode
        '
        Me.LblWordCode.AutoSize = True
        Me.LblWordCode.Location = New System.Drawing.Point(308, 36)
        Me.LblWordCode.Name = "LblWordCode"
        Me.LblWordCode.Size = New System.Drawing.Size(95, 12)
        Me.LblWordCode.TabIndex = 31
        Me.LblWordCode.Text = "请选择文字编码:"
        '
        'cmbWordCode
        '
        Me.cmbWordCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWordCode.FormattingEnabled = True
        Me.cmbWordCode.Items.AddRange(New Object() {"ANSI", "Unicode", "BigEndianUnicode", "UTF-8", "UTF-7"})
        Me.cmbWordCode.Location = New System.Drawing.Point(409, 33)
        Me.cmbWordCode.Name = "cmbWordCode"
        Me.cmbWordCode.Size = New System.Drawing.Size(130, 20)
        Me.cmbWordCode.TabIndex = 30
        '
        'btnWordSaveList
        '
        Me.btnWordSaveList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWordSaveList.Location = New System.Drawing.Point(101, 287)
        Me.btnWordSaveList.Name = "btnWordSaveList"
        Me.btnWordSaveList.Size = New System.Drawing.Size(66, 22)
        Me.btnWordSaveList.TabIndex = 24
        Me.btnWordSaveList.Text = "保存列表"
        Me.ToolTip1.SetToolTip(Me.btnWordSaveList, "保存为本软件自定义列表文件，后缀mwl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "存储在软件目录下\Mrper文件夹里")
        Me.btnWordSaveList.UseVisualStyleBackColor = True
        '
        'ckbWordClear
        '
        Me.ckbWordClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckbWordClear.AutoSize = True
        Me.ckbWordClear.Checked = True
        Me.ckbWordClear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbWordClear.Location = New System.Drawing.Point(245, 291)
        Me.ckbWordClear.Name = "ckbWordClear"
        Me.ckbWordClear.Size = New System.Drawing.Size(84, 16)
        Me.ckbWordClear.TabIndex = 26
        Me.ckbWordClear.Text = "导入前清空"
        Me.ckbWordClear.UseVisualStyleBackColor = True
        '
        'btnWordAddList
        '
        Me.btnWordAddList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWordAddList.Location = New System.Drawing.Point(173, 287)
        Me.btnWordAddList.Name = "btnWordAddList"
        Me.btnWordAddList.Size = New System.Drawing.Size(66, 22)
        Me.btnWordAddList.TabIndex = 25
        Me.btnWordAddList.Text = "导入列表"
        Me.ToolTip1.SetToolTip(Me.btnWordAddList, "也可将mwl列表文件拖入两列表导入！")
        Me.btnWordAddList.UseVisualStyleBackColor = True
        '
        'btnWordAddMrp
        '
        Me.btnWordAddMrp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWordAddMrp.Location = New System.Drawing.Point(485, 287)
        Me.btnWordAddMrp.Name = "btnWordAddMrp"
        Me.btnWordAddMrp.Size = New System.Drawing.Size(144, 26)
        Me.btnWordAddMrp.TabIndex = 23
        Me.btnWordAddMrp.Text = "并添加至Mrp打包窗口"
        Me.btnWordAddMrp.UseVisualStyleBackColor = True
        '
        'ckb匹配大小写
        '
        Me.ckb匹配大小写.AutoSize = True
        Me.ckb匹配大小写.Location = New System.Drawing.Point(545, 35)
        Me.ckb匹配大小写.Name = "ckb匹配大小写"
        Me.ckb匹配大小写.Size = New System.Drawing.Size(84, 16)
        Me.ckb匹配大小写.TabIndex = 22
        Me.ckb匹配大小写.Text = "匹配大小写"
        Me.ckb匹配大小写.UseVisualStyleBackColor = True
        '
        'btnWordClear
        '
        Me.btnWordClear.Location = New System.Drawing.Point(296, 151)
        Me.btnWordClear.Name = "btnWordClear"
        Me.btnWordClear.Size = New System.Drawing.Size(61, 30)
        Me.btnWordClear.TabIndex = 21
        Me.btnWordClear.Text = "列表清空"
        Me.btnWordClear.UseVisualStyleBackColor = True
        '
        'btnWordDown
        '
        Me.btnWordDown.Enabled = False
        Me.btnWordDown.Location = New System.Drawing.Point(296, 252)
        Me.btnWordDown.Name = "btnWordDown"
        Me.btnWordDown.Size = New System.Drawing.Size(61, 30)
        Me.btnWordDown.TabIndex = 20
        Me.btnWordDown.Text = "选中下移"
        Me.btnWordDown.UseVisualStyleBackColor = True
        '
        'btnWordUp
        '
        Me.btnWordUp.Enabled = False
        Me.btnWordUp.Location = New System.Drawing.Point(296, 216)
        Me.btnWordUp.Name = "btnWordUp"
        Me.btnWordUp.Size = New System.Drawing.Size(61, 30)
        Me.btnWordUp.TabIndex = 19
        Me.btnWordUp.Text = "选中上移"
        Me.btnWordUp.UseVisualStyleBackColor = True
        '
        'btnDelWord
        '
        Me.btnDelWord.Enabled = False
        Me.btnDelWord.Location = New System.Drawing.Point(296, 115)
        Me.btnDelWord.Name = "btnDelWord"
        Me.btnDelWord.Size = New System.Drawing.Size(61, 30)
        Me.btnDelWord.TabIndex = 18
        Me.btnDelWord.Text = "删除选中"
        Me.btnDelWord.UseVisualStyleBackColor = True
        '
        'LvWordChange
        '
        Me.LvWordChange.AllowDrop = True
        Me.LvWordChange.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LvWordChange.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHeadWordCh1, Me.cHeadWordCh2, Me.cHeadWordCh3})
        Me.LvWordChange.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LvWordChange.FullRowSelect = True
        Me.LvWordChange.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LvWordChange.HideSelection = False
        Me.LvWordChange.Location = New System.Drawing.Point(363, 115)
        Me.LvWordChange.Margin = New System.Windows.Forms.Padding(0)
        Me.LvWordChange.Name = "LvWordChange"
        Me.LvWordChange.ShowItemToolTips = True
        Me.LvWordChange.Size = New System.Drawing.Size(266, 166)
        Me.LvWordChange.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.LvWordChange, "<替换文字列表>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可拖入mwl列表文件！")
        Me.LvWordChange.UseCompatibleStateImageBehavior = False
        Me.LvWordChange.View = System.Windows.Forms.View.Details
        '
        'cHeadWordCh1
        '
        Me.cHeadWordCh1.Text = "序号"
        Me.cHeadWordCh1.Width = 30
        '
        'cHeadWordCh2
        '
        Me.cHeadWordCh2.Text = "替换内容"
        Me.cHeadWordCh2.Width = 210
        '
        'cHeadWordCh3
        '
        Me.cHeadWordCh3.Text = "长度"
        Me.cHeadWordCh3.Width = 0
        '
        'LvWordSource
        '
        Me.LvWordSource.AllowDrop = True
        Me.LvWordSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LvWordSource.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cHeadWordRs1, Me.cHeadWordRs2, Me.cHeadWordRs3})
        Me.LvWordSource.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LvWordSource.FullRowSelect = True
        Me.LvWordSource.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LvWordSource.HideSelection = False
        Me.LvWordSource.Location = New System.Drawing.Point(19, 115)
        Me.LvWordSource.Margin = New System.Windows.Forms.Padding(0)
        Me.LvWordSource.Name = "LvWordSource"
        Me.LvWordSource.ShowItemToolTips = True
        Me.LvWordSource.Size = New System.Drawing.Size(271, 166)
        Me.LvWordSource.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.LvWordSource, "<原文字列表>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可拖入mwl列表文件！")
        Me.LvWordSource.UseCompatibleStateImageBehavior = False
        Me.LvWordSource.View = System.Windows.Forms.View.Details
        '
        'cHeadWordRs1
        '
        Me.cHeadWordRs1.Text = "序号"
        Me.cHeadWordRs1.Width = 30
        '
        'cHeadWordRs2
        '
        Me.cHeadWordRs2.Text = "原文字内容"
        Me.cHeadWordRs2.Width = 210
        '
        'cHeadWordRs3
        '
        Me.cHeadWordRs3.Text = "长度"
        Me.cHeadWordRs3.Width = 0
        '
        'btnWordOK
        '
        Me.btnWordOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWordOK.Location = New System.Drawing.Point(363, 287)
        Me.btnWordOK.Name = "btnWordOK"
        Me.btnWordOK.Size = New System.Drawing.Size(104, 26)
        Me.btnWordOK.TabIndex = 15
        Me.btnWordOK.Text = "开始查找替换"
        Me.btnWordOK.UseVisualStyleBackColor = True
        '
        'txtWordChange
        '
        Me.txtWordChange.AllowDrop = True
        Me.txtWordChange.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWordChange.Location = New System.Drawing.Point(363, 88)
        Me.txtWordChange.Name = "txtWordChange"
        Me.txtWordChange.Size = New System.Drawing.Size(266, 21)
        Me.txtWordChange.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtWordChange, "按Enter键加入替换列表")
        '
        'txtWordSource
        '
        Me.txtWordSource.AllowDrop = True
        Me.txtWordSource.Location = New System.Drawing.Point(19, 88)
        Me.txtWordSource.Name = "txtWordSource"
        Me.txtWordSource.Size = New System.Drawing.Size(271, 21)
        Me.txtWordSource.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtWordSource, "按Enter键加入原文字列表")
        '
        'LblWordChange
        '
        Me.LblWordChange.AutoSize = True
        Me.LblWordChange.Location = New System.Drawing.Point(361, 73)
        Me.LblWordChange.Name = "LblWordChange"
        Me.LblWordChange.Size = New System.Drawing.Size(209, 12)
        Me.LblWordChange.TabIndex = 10
        Me.LblWordChange.Text = "替换文字为(需不大于原文字字节数)："
        '
        'LblWordSource
        '
        Me.LblWordSource.AutoSize = True
        Me.LblWordSource.Location = New System.Drawing.Point(17, 73)
        Me.LblWordSource.Name = "LblWordSource"
        Me.LblWordSource.Size = New System.Drawing.Size(191, 12)
        Me.LblWordSource.TabIndex = 9
        Me.LblWordSource.Text = "原文件中文字(Enter键加入列表)："
        '
        'btnWordOpen
        '
        Me.btnWordOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWordOpen.Location = New System.Drawing.Point(607, 316)
        Me.btnWordOpen.Name = "btnWordOpen"
        Me.btnWordOpen.Size = New System.Drawing.Size(54, 24)
        Me.btnWordOpen.TabIndex = 6
        Me.btnWordOpen.Text = "打开"
        Me.btnWordOpen.UseVisualStyleBackColor = True
        '
        'btnWordGg
        '
        Me.btnWordGg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWordGg.Location = New System.Drawing.Point(535, 316)
        Me.btnWordGg.Name = "btnWordGg"
        Me.btnWordGg.Size = New System.Drawing.Size(66, 24)
        Me.btnWordGg.TabIndex = 5
        Me.btnWordGg.Text = "更改"
        Me.btnWordGg.UseVisualStyleBackColor = True
        '
        'txtWordLj
        '
        Me.txtWordLj.AllowDrop = True
        Me.txtWordLj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWordLj.Location = New System.Drawing.Point(101, 319)
        Me.txtWordLj.Name = "txtWordLj"
        Me.txtWordLj.Size = New System.Drawing.Size(428, 21)
        Me.txtWordLj.TabIndex = 4
        '
        'LblWordLj
        '
        Me.LblWordLj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblWordLj.AutoSize = True
        Me.LblWordLj.Location = New System.Drawing.Point(17, 322)
        Me.LblWordLj.Name = "LblWordLj"
        Me.LblWordLj.Size = New System.Drawing.Size(89, 12)
        Me.LblWordLj.TabIndex = 3
        Me.LblWordLj.Text = "替换后保存在："
        '
        'btnFileChange
        '
        Me.btnFileChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFileChange.Location = New System.Drawing.Point(563, 0)
        Me.btnFileChange.Name = "btnFileChange"
        Me.btnFileChange.Size = New System.Drawing.Size(66, 24)
        Me.btnFileChange.TabIndex = 2
        Me.btnFileChange.Text = "选择"
        Me.btnFileChange.UseVisualStyleBackColor = True
        '
        'txtFileLj
        '
        Me.txtFileLj.AllowDrop = True
        Me.txtFileLj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileLj.Location = New System.Drawing.Point(137, 3)
        Me.txtFileLj.Name = "txtFileLj"
        Me.txtFileLj.Size = New System.Drawing.Size(424, 21)
        Me.txtFileLj.TabIndex = 1
        '
        'LblFileLj
        '
        Me.LblFileLj.AutoSize = True
        Me.LblFileLj.Location = New System.Drawing.Point(17, 6)
        Me.LblFileLj.Name = "LblFileLj"
        Me.LblFileLj.Size = New System.Drawing.Size(125, 12)
        Me.LblFileLj.TabIndex = 0
        Me.LblFileLj.Text = "被替换文件(可拖入)："
        '
        'ckbWordAddTmp
        '
        Me.ckbWordAddTmp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckbWordAddTmp.AutoSize = True
        Me.ckbWordAddTmp.Checked = True
        Me.ckbWordAddTmp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbWordAddTmp.Location = New System.Drawing.Point(19, 292)
        Me.ckbWordAddTmp.Name = "ckbWordAddTmp"
        Me.ckbWordAddTmp.Size = New System.Drawing.Size(84, 16)
        Me.ckbWordAddTmp.TabIndex = 23
        Me.ckbWordAddTmp.Text = "含临时列表"
        Me.ckbWordAddTmp.UseVisualStyleBackColor = True
        '
        'TabMidi
        '
        Me.TabMidi.Controls.Add(Me.LblPlayList)
        Me.TabMidi.Controls.Add(Me.ckbMidAuto)
        Me.TabMidi.Controls.Add(Me.txtMidLength)
        Me.TabMidi.Controls.Add(Me.LblMidLength)
        Me.TabMidi.Controls.Add(Me.txtMidProgress)
        Me.TabMidi.Controls.Add(Me.LblMidProgress)
        Me.TabMidi.Controls.Add(Me.btMidStop)
        Me.TabMidi.Controls.Add(Me.btMidPause)
        Me.TabMidi.Controls.Add(Me.btMidPaly)
        Me.TabMidi.Controls.Add(Me.lstMid)
        Me.TabMidi.Controls.Add(Me.txtMidLj)
        Me.TabMidi.Controls.Add(Me.LblPalyNow)
        Me.TabMidi.Controls.Add(Me.progressMid)
        Me.TabMidi.Location = New System.Drawing.Point(4, 4)
        Me.TabMidi.Margin = New System.Windows.Forms.Padding(0)
        Me.TabMidi.Name = "TabMidi"
        Me.TabMidi.Size = New System.Drawing.Size(661, 348)
        Me.TabMidi.TabIndex = 7
        Me.TabMidi.Text = "MIDI播放剪切"
        Me.TabMidi.UseVisualStyleBackColor = True
        '
        'LblPlayList
        '
        Me.LblPlayList.AutoSize = True
        Me.LblPlayList.Location = New System.Drawing.Point(307, 13)
        Me.LblPlayList.Name = "LblPlayList"
        Me.LblPlayList.Size = New System.Drawing.Size(59, 12)
        Me.LblPlayList.TabIndex = 12
        Me.LblPlayList.Text = "播放列表:"
        '
        'ckbMidAuto
        '
        Me.ckbMidAuto.AutoSize = True
        Me.ckbMidAuto.Location = New System.Drawing.Point(294, 88)
        Me.ckbMidAuto.Name = "ckbMidAuto"
        Me.ckbMidAuto.Size = New System.Drawing.Size(72, 16)
        Me.ckbMidAuto.TabIndex = 4
        Me.ckbMidAuto.Text = "自动播放"
        Me.ckbMidAuto.UseVisualStyleBackColor = True
        '
        'txtMidLength
        '
        Me.txtMidLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMidLength.Location = New System.Drawing.Point(575, 269)
        Me.txtMidLength.Name = "txtMidLength"
        Me.txtMidLength.ReadOnly = True
        Me.txtMidLength.Size = New System.Drawing.Size(78, 21)
        Me.txtMidLength.TabIndex = 10
        '
        'LblMidLength
        '
        Me.LblMidLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMidLength.AutoSize = True
        Me.LblMidLength.Location = New System.Drawing.Point(528, 272)
        Me.LblMidLength.Name = "LblMidLength"
        Me.LblMidLength.Size = New System.Drawing.Size(53, 12)
        Me.LblMidLength.TabIndex = 9
        Me.LblMidLength.Text = "总长度："
        '
        'txtMidProgress
        '
        Me.txtMidProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMidProgress.Location = New System.Drawing.Point(66, 306)
        Me.txtMidProgress.Name = "txtMidProgress"
        Me.txtMidProgress.ReadOnly = True
        Me.txtMidProgress.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMidProgress.Size = New System.Drawing.Size(54, 21)
        Me.txtMidProgress.TabIndex = 8
        Me.txtMidProgress.Text = "0"
        '
        'LblMidProgress
        '
        Me.LblMidProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblMidProgress.AutoSize = True
        Me.LblMidProgress.Location = New System.Drawing.Point(8, 309)
        Me.LblMidProgress.Name = "LblMidProgress"
        Me.LblMidProgress.Size = New System.Drawing.Size(125, 12)
        Me.LblMidProgress.TabIndex = 7
        Me.LblMidProgress.Text = "当前进度：         %"
        '
        'btMidStop
        '
        Me.btMidStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btMidStop.Location = New System.Drawing.Point(264, 153)
        Me.btMidStop.Name = "btMidStop"
        Me.btMidStop.Size = New System.Drawing.Size(102, 33)
        Me.btMidStop.TabIndex = 2
        Me.btMidStop.Text = "停止"
        Me.btMidStop.UseVisualStyleBackColor = True
        '
        'btMidPause
        '
        Me.btMidPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btMidPause.Location = New System.Drawing.Point(138, 153)
        Me.btMidPause.Name = "btMidPause"
        Me.btMidPause.Size = New System.Drawing.Size(102, 33)
        Me.btMidPause.TabIndex = 1
        Me.btMidPause.Text = "暂停"
        Me.btMidPause.UseVisualStyleBackColor = True
        Me.btMidPause.Visible = False
        '
        'btMidPaly
        '
        Me.btMidPaly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btMidPaly.Location = New System.Drawing.Point(8, 153)
        Me.btMidPaly.Name = "btMidPaly"
        Me.btMidPaly.Size = New System.Drawing.Size(102, 33)
        Me.btMidPaly.TabIndex = 0
        Me.btMidPaly.Text = "播放"
        Me.btMidPaly.UseVisualStyleBackColor = True
        '
        'lstMid
        '
        Me.lstMid.AllowDrop = True
        Me.lstMid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMid.ContextMenuStrip = Me.cmsMid
        Me.lstMid.FormattingEnabled = True
        Me.lstMid.HorizontalScrollbar = True
        Me.lstMid.ItemHeight = 12
        Me.lstMid.Location = New System.Drawing.Point(372, 3)
        Me.lstMid.Name = "lstMid"
        Me.lstMid.Size = New System.Drawing.Size(289, 256)
        Me.lstMid.TabIndex = 3
        '
        'cmsMid
        '
        Me.cmsMid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mid添加, Me.Mid添加文件夹, Me.MidTs1, Me.Mid清除选中, Me.Mid清空列表, Me.Mid全选})
        Me.cmsMid.Name = "cmsMid"
        Me.cmsMid.Size = New System.Drawing.Size(173, 120)
        '
        'Mid添加
        '
        Me.Mid添加.Image = My.Resources.Resources.Open
        Me.Mid添加.Name = "Mid添加"
        Me.Mid添加.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Mid添加.Size = New System.Drawing.Size(172, 22)
        Me.Mid添加.Text = "添加MID"
        '
        'Mid添加文件夹
        '
        Me.Mid添加文件夹.Image = My.Resources.Resources.Forder
        Me.Mid添加文件夹.Name = "Mid添加文件夹"
        Me.Mid添加文件夹.Size = New System.Drawing.Size(172, 22)
        Me.Mid添加文件夹.Text = "添加文件夹"
        '
        'MidTs1
        '
        Me.MidTs1.Name = "MidTs1"
        Me.MidTs1.Size = New System.Drawing.Size(169, 6)
        '
        'Mid清除选中
        '
        Me.Mid清除选中.Name = "Mid清除选中"
        Me.Mid清除选中.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Mid清除选中.Size = New System.Drawing.Size(172, 22)
        Me.Mid清除选中.Text = "清除选中"
        '
        'Mid清空列表
        '
        Me.Mid清空列表.Image = My.Resources.Resources.Empty
        Me.Mid清空列表.Name = "Mid清空列表"
        Me.Mid清空列表.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Mid清空列表.Size = New System.Drawing.Size(172, 22)
        Me.Mid清空列表.Text = "清空列表"
        '
        'Mid全选
        '
        Me.Mid全选.Name = "Mid全选"
        Me.Mid全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Mid全选.Size = New System.Drawing.Size(172, 22)
        Me.Mid全选.Text = "全选"
        Me.Mid全选.Visible = False
        '
        'txtMidLj
        '
        Me.txtMidLj.Location = New System.Drawing.Point(8, 47)
        Me.txtMidLj.Name = "txtMidLj"
        Me.txtMidLj.ReadOnly = True
        Me.txtMidLj.Size = New System.Drawing.Size(358, 21)
        Me.txtMidLj.TabIndex = 2
        '
        'LblPalyNow
        '
        Me.LblPalyNow.AutoSize = True
        Me.LblPalyNow.Location = New System.Drawing.Point(7, 32)
        Me.LblPalyNow.Name = "LblPalyNow"
        Me.LblPalyNow.Size = New System.Drawing.Size(125, 12)
        Me.LblPalyNow.TabIndex = 1
        Me.LblPalyNow.Text = "当前播放的MIDI音乐："
        '
        'progressMid
        '
        Me.progressMid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progressMid.Location = New System.Drawing.Point(8, 265)
        Me.progressMid.Name = "progressMid"
        Me.progressMid.Size = New System.Drawing.Size(515, 26)
        Me.progressMid.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 1000
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.UseAnimation = False
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.FileName = "OpenFileDialog1"
        Me.OpenFileDlg.Multiselect = True
        '
        'TmrTime
        '
        Me.TmrTime.Enabled = True
        Me.TmrTime.Interval = 1000
        '
        'tsLblLj
        '
        Me.tsLblLj.Name = "tsLblLj"
        Me.tsLblLj.Size = New System.Drawing.Size(71, 22)
        Me.tsLblLj.Text = "文件夹路径:"
        '
        'txtLj
        '
        Me.txtLj.AutoSize = False
        Me.txtLj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.txtLj.Name = "txtLj"
        Me.txtLj.Size = New System.Drawing.Size(300, 25)
        '
        'tsSeparator1
        '
        Me.tsSeparator1.Name = "tsSeparator1"
        Me.tsSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsSeparator2
        '
        Me.tsSeparator2.Name = "tsSeparator2"
        Me.tsSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolSearch
        '
        Me.ToolSearch.BackColor = System.Drawing.Color.Transparent
        Me.ToolSearch.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblLj, Me.txtLj, Me.tsOpenFolder, Me.tsFind, Me.tsSeparator1, Me.tsAbout, Me.tsSeparator2, Me.txtSearch, Me.tsSet})
        Me.ToolSearch.Location = New System.Drawing.Point(0, 0)
        Me.ToolSearch.Name = "ToolSearch"
        Me.ToolSearch.Size = New System.Drawing.Size(669, 25)
        Me.ToolSearch.TabIndex = 1
        Me.ToolSearch.Text = "ToolStrip1"
        '
        'tsOpenFolder
        '
        Me.tsOpenFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOpenFolder.Image = My.Resources.Resources.Forder
        Me.tsOpenFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOpenFolder.Name = "tsOpenFolder"
        Me.tsOpenFolder.Size = New System.Drawing.Size(23, 22)
        Me.tsOpenFolder.Text = "更改(&C)"
        Me.tsOpenFolder.ToolTipText = "更改文件夹路径"
        '
        'tsFind
        '
        Me.tsFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFind.Image = My.Resources.Resources.search
        Me.tsFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFind.Name = "tsFind"
        Me.tsFind.Size = New System.Drawing.Size(23, 22)
        Me.tsFind.Text = "查找(&F)"
        Me.tsFind.ToolTipText = "开始查找，自动识别三种格式添加对应列表。"
        '
        'tsAbout
        '
        Me.tsAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAbout.Image = My.Resources.Resources.about
        Me.tsAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAbout.Name = "tsAbout"
        Me.tsAbout.Size = New System.Drawing.Size(23, 22)
        Me.tsAbout.Text = "关于(&A)"
        Me.tsAbout.ToolTipText = "关于"
        '
        'txtSearch
        '
        Me.txtSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtSearch.ForeColor = System.Drawing.Color.Gray
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearch.Size = New System.Drawing.Size(100, 25)
        Me.txtSearch.Text = "搜索"
        '
        'tsSet
        '
        Me.tsSet.Image = My.Resources.Resources.Setting
        Me.tsSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSet.Name = "tsSet"
        Me.tsSet.Size = New System.Drawing.Size(67, 22)
        Me.tsSet.Text = "设置(&S)"
        '
        'TmrTopText
        '
        Me.TmrTopText.Enabled = True
        Me.TmrTopText.Interval = 300
        '
        'ToolImage
        '
        Me.ToolImage.AutoSize = False
        Me.ToolImage.BackColor = System.Drawing.SystemColors.Control
        Me.ToolImage.BackgroundImage = CType(resources.GetObject("ToolImage.BackgroundImage"), System.Drawing.Image)
        Me.ToolImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolImage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolImage.ImageScalingSize = New System.Drawing.Size(40, 60)
        Me.ToolImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PicBtMRP, Me.ToolHomePage, Me.PicBtSKY, Me.ToolSysShow, Me.PicBtSKP, Me.ToolTitleShow, Me.PicBtBMP, Me.ToolExit, Me.PicBtEncode, Me.ToolSeparator5, Me.PicBtWord, Me.ToolSeparator6, Me.PicBtMid})
        Me.ToolImage.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolImage.Location = New System.Drawing.Point(0, 25)
        Me.ToolImage.Name = "ToolImage"
        Me.ToolImage.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolImage.Size = New System.Drawing.Size(669, 62)
        Me.ToolImage.Stretch = True
        Me.ToolImage.TabIndex = 0
        Me.ToolImage.Text = "ToolHelpImage"
        '
        'PicBtMRP
        '
        Me.PicBtMRP.AutoSize = False
        Me.PicBtMRP.BackColor = System.Drawing.Color.Transparent
        Me.PicBtMRP.DoubleClickEnabled = True
        Me.PicBtMRP.Image = My.Resources.Resources.MRP
        Me.PicBtMRP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PicBtMRP.Name = "PicBtMRP"
        Me.PicBtMRP.Size = New System.Drawing.Size(90, 60)
        Me.PicBtMRP.Text = "MRP编辑"
        Me.PicBtMRP.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.PicBtMRP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PicBtMRP.ToolTipText = "MRP编辑、解压、查看、打包"
        '
        'ToolHomePage
        '
        Me.ToolHomePage.Name = "ToolHomePage"
        Me.ToolHomePage.Size = New System.Drawing.Size(6, 23)
        '
        'PicBtSKY
        '
        Me.PicBtSKY.AutoSize = False
        Me.PicBtSKY.BackColor = System.Drawing.Color.Transparent
        Me.PicBtSKY.DoubleClickEnabled = True
        Me.PicBtSKY.Image = My.Resources.Resources.SKY
        Me.PicBtSKY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PicBtSKY.Name = "PicBtSKY"
        Me.PicBtSKY.Size = New System.Drawing.Size(90, 60)
        Me.PicBtSKY.Text = "SKY编辑"
        Me.PicBtSKY.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.PicBtSKY.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PicBtSKY.ToolTipText = "SKY电子书编辑、导出、制作"
        '
        'ToolSysShow
        '
        Me.ToolSysShow.Name = "ToolSysShow"
        Me.ToolSysShow.Size = New System.Drawing.Size(6, 23)
        '
        'PicBtSKP
        '
        Me.PicBtSKP.AutoSize = False
        Me.PicBtSKP.BackColor = System.Drawing.Color.Transparent
        Me.PicBtSKP.DoubleClickEnabled = True
        Me.PicBtSKP.Image = My.Resources.Resources.SKP
        Me.PicBtSKP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PicBtSKP.Name = "PicBtSKP"
        Me.PicBtSKP.Size = New System.Drawing.Size(90, 60)
        Me.PicBtSKP.Text = "SKP编辑"
        Me.PicBtSKP.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.PicBtSKP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PicBtSKP.ToolTipText = "SKP图片编辑、提取、合成"
        '
        'ToolTitleShow
        '
        Me.ToolTitleShow.Name = "ToolTitleShow"
        Me.ToolTitleShow.Size = New System.Drawing.Size(6, 23)
        '
        'PicBtBMP
        '
        Me.PicBtBMP.AutoSize = False
        Me.PicBtBMP.BackColor = System.Drawing.Color.Transparent
        Me.PicBtBMP.DoubleClickEnabled = True
        Me.PicBtBMP.Image = My.Resources.Resources.BMP
        Me.PicBtBMP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PicBtBMP.Name = "PicBtBMP"
        Me.PicBtBMP.Size = New System.Drawing.Size(90, 60)
        Me.PicBtBMP.Text = "图片处理"
        Me.PicBtBMP.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.PicBtBMP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PicBtBMP.ToolTipText = "BMP图片处理(加/解密)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "冒泡v5图标读取制作" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "图片格式转换" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bin图片处理" &
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "skp图片制作"
        '
        'ToolExit
        '
        Me.ToolExit.Name = "ToolExit"
        Me.ToolExit.Size = New System.Drawing.Size(6, 23)
        '
        'PicBtEncode
        '
        Me.PicBtEncode.AutoSize = False
        Me.PicBtEncode.BackColor = System.Drawing.Color.Transparent
        Me.PicBtEncode.DoubleClickEnabled = True
        Me.PicBtEncode.Image = My.Resources.Resources.Encode
        Me.PicBtEncode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PicBtEncode.Name = "PicBtEncode"
        Me.PicBtEncode.Size = New System.Drawing.Size(90, 60)
        Me.PicBtEncode.Text = "字符转换"
        Me.PicBtEncode.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.PicBtEncode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PicBtEncode.ToolTipText = "强力字符转换" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ANSI，Unicode，BigEnUni，UTF-8，UTF-7"
        '
        'ToolSeparator5
        '
        Me.ToolSeparator5.Name = "ToolSeparator5"
        Me.ToolSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'PicBtWord
        '
        Me.PicBtWord.AutoSize = False
        Me.PicBtWord.BackColor = System.Drawing.Color.Transparent
        Me.PicBtWord.DoubleClickEnabled = True
        Me.PicBtWord.Image = My.Resources.Resources.Word
        Me.PicBtWord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PicBtWord.Name = "PicBtWord"
        Me.PicBtWord.Size = New System.Drawing.Size(90, 60)
        Me.PicBtWord.Text = "文字替换"
        Me.PicBtWord.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.PicBtWord.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PicBtWord.ToolTipText = "文字替换！" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "替换加入文件中的文字！"
        '
        'ToolSeparator6
        '
        Me.ToolSeparator6.Name = "ToolSeparator6"
        Me.ToolSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'PicBtMid
        '
        Me.PicBtMid.AutoSize = False
        Me.PicBtMid.BackColor = System.Drawing.Color.Transparent
        Me.PicBtMid.DoubleClickEnabled = True
        Me.PicBtMid.Image = My.Resources.Resources.Midi
        Me.PicBtMid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PicBtMid.Name = "PicBtMid"
        Me.PicBtMid.Size = New System.Drawing.Size(90, 60)
        Me.PicBtMid.Text = "MIDI播放"
        Me.PicBtMid.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.PicBtMid.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PicBtMid.ToolTipText = "MIDI播放" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "播放mid、mp3、wma"
        '
        'TmrClip
        '
        Me.TmrClip.Interval = 800
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(669, 462)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.ToolImage)
        Me.Controls.Add(Me.ToolSearch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(685, 500)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mrp编辑助手（祝新的一年，新的生活，新的气象，收获多多，欢乐多多。。。）"
        Me.ToolTip1.SetToolTip(Me, "对MRP编辑、解压、打包。")
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabMrp.ResumeLayout(False)
        Me.cmsMrp.ResumeLayout(False)
        Me.TabSky.ResumeLayout(False)
        Me.cmsSky.ResumeLayout(False)
        Me.TabSkp.ResumeLayout(False)
        Me.cmsSkp.ResumeLayout(False)
        Me.TabBmp.ResumeLayout(False)
        Me.TabBmp.PerformLayout()
        Me.PanelBmp.ResumeLayout(False)
        Me.PanelBmp.PerformLayout()
        Me.GroupWidth.ResumeLayout(False)
        Me.GroupWidth.PerformLayout()
        CType(Me.pctMrp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsBmp.ResumeLayout(False)
        Me.TabCode.ResumeLayout(False)
        Me.TabCode.PerformLayout()
        Me.TabWord.ResumeLayout(False)
        Me.TabWord.PerformLayout()
        Me.TabMidi.ResumeLayout(False)
        Me.TabMidi.PerformLayout()
        Me.cmsMid.ResumeLayout(False)
        Me.ToolSearch.ResumeLayout(False)
        Me.ToolSearch.PerformLayout()
        Me.ToolImage.ResumeLayout(False)
        Me.ToolImage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
