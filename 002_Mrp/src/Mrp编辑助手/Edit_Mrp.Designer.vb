Namespace Mrp编辑助手
Partial Class Edit_Mrp
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Edit_Mrp))
        Me.LblNb = New System.Windows.Forms.Label()
        Me.LblXs = New System.Windows.Forms.Label()
        Me.LblJs = New System.Windows.Forms.Label()
        Me.txtNb = New System.Windows.Forms.TextBox()
        Me.txtXs = New System.Windows.Forms.TextBox()
        Me.txtJs = New System.Windows.Forms.TextBox()
        Me.SplitMrp = New System.Windows.Forms.SplitContainer()
        Me.PanelMid = New System.Windows.Forms.Panel()
        Me.btPlay = New System.Windows.Forms.Button()
        Me.btStop = New System.Windows.Forms.Button()
        Me.LvMrp = New System.Windows.Forms.ListView()
        Me.E_MrpHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.E_MrpHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.E_MrpHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.E_MrpHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.E_MrpHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmsMrp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Mrp解压选中文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp解压到文件夹 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp解压并MiniHex = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp解压全部文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp提取选中文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp提取到文件夹 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp提取并MiniHex = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp读取文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ansi编码 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UTF8编码 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Unicode编码 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BigEnUni编码 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UTF7编码 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UTF32编码 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp进制编辑 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp文件更名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp超级查找替换 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp导入文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp图书引导 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp清除文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp清除选中文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp清空文件 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp移动选中 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp选中上移 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp选中下移 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MrpTs5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mrp打包 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp各文件分别打包 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mrp全选 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelWidth = New System.Windows.Forms.Panel()
        Me.btSmall = New System.Windows.Forms.Button()
        Me.btBig = New System.Windows.Forms.Button()
        Me.LblWidth = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.LblHeight = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.PanelBmp = New System.Windows.Forms.Panel()
        Me.btAddSource = New System.Windows.Forms.Button()
        Me.ckbLockWidth = New System.Windows.Forms.CheckBox()
        Me.btResume = New System.Windows.Forms.Button()
        Me.btMinus1 = New System.Windows.Forms.Button()
        Me.btAdd1 = New System.Windows.Forms.Button()
        Me.ckbSPR = New System.Windows.Forms.CheckBox()
        Me.btMinus4 = New System.Windows.Forms.Button()
        Me.btAdd4 = New System.Windows.Forms.Button()
        Me.btMinus16 = New System.Windows.Forms.Button()
        Me.bt176 = New System.Windows.Forms.Button()
        Me.btAdd16 = New System.Windows.Forms.Button()
        Me.bt240 = New System.Windows.Forms.Button()
        Me.PanelMrp = New System.Windows.Forms.Panel()
        Me.txtMrp = New System.Windows.Forms.TextBox()
        Me.ck自动换行 = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ts保存 = New System.Windows.Forms.ToolStripButton()
        Me.ts另存为 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ts剪切 = New System.Windows.Forms.ToolStripButton()
        Me.ts复制 = New System.Windows.Forms.ToolStripButton()
        Me.ts粘贴 = New System.Windows.Forms.ToolStripButton()
        Me.ts撤销 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.pctMrp = New System.Windows.Forms.PictureBox()
        Me.LblLj = New System.Windows.Forms.Label()
        Me.txtLj = New System.Windows.Forms.TextBox()
        Me.btGg = New System.Windows.Forms.Button()
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDlg = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btOpen = New System.Windows.Forms.Button()
        Me.btHead = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btHeadRead = New System.Windows.Forms.Button()
        Me.pnlHead = New System.Windows.Forms.Panel()
        Me.Status = New System.Windows.Forms.StatusStrip()
        Me.tsLblShow = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.pnlStatus = New System.Windows.Forms.Panel()
        Me.tmrLookFile = New System.Windows.Forms.Timer(Me.components)
        Me.SplitMrp.Panel1.SuspendLayout()
        Me.SplitMrp.Panel2.SuspendLayout()
        Me.SplitMrp.SuspendLayout()
        Me.PanelMid.SuspendLayout()
        Me.cmsMrp.SuspendLayout()
        Me.PanelWidth.SuspendLayout()
        Me.PanelBmp.SuspendLayout()
        Me.PanelMrp.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pctMrp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHead.SuspendLayout()
        Me.Status.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblNb
        '
        Me.LblNb.AutoSize = True
        Me.LblNb.Location = New System.Drawing.Point(12, 10)
        Me.LblNb.Name = "LblNb"
        Me.LblNb.Size = New System.Drawing.Size(53, 12)
        Me.LblNb.TabIndex = 0
        Me.LblNb.Text = "内部名："
        '
        'LblXs
        '
        Me.LblXs.AutoSize = True
        Me.LblXs.Location = New System.Drawing.Point(12, 38)
        Me.LblXs.Name = "LblXs"
        Me.LblXs.Size = New System.Drawing.Size(53, 12)
        Me.LblXs.TabIndex = 1
        Me.LblXs.Text = "显示名："
        '
        'LblJs
        '
        Me.LblJs.AutoSize = True
        Me.LblJs.Location = New System.Drawing.Point(288, 10)
        Me.LblJs.Name = "LblJs"
        Me.LblJs.Size = New System.Drawing.Size(41, 12)
        Me.LblJs.TabIndex = 2
        Me.LblJs.Text = "介绍："
        '
        'txtNb
        '
        Me.txtNb.AllowDrop = True
        Me.txtNb.Location = New System.Drawing.Point(61, 5)
        Me.txtNb.MaxLength = 11
        Me.txtNb.Name = "txtNb"
        Me.txtNb.Size = New System.Drawing.Size(157, 21)
        Me.txtNb.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.txtNb, "最多11个字节!")
        '
        'txtXs
        '
        Me.txtXs.AllowDrop = True
        Me.txtXs.Location = New System.Drawing.Point(61, 32)
        Me.txtXs.MaxLength = 23
        Me.txtXs.Name = "txtXs"
        Me.txtXs.Size = New System.Drawing.Size(157, 21)
        Me.txtXs.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.txtXs, "最多23个字节!")
        '
        'txtJs
        '
        Me.txtJs.AllowDrop = True
        Me.txtJs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJs.Location = New System.Drawing.Point(319, 3)
        Me.txtJs.MaxLength = 63
        Me.txtJs.Multiline = True
        Me.txtJs.Name = "txtJs"
        Me.txtJs.Size = New System.Drawing.Size(342, 56)
        Me.txtJs.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.txtJs, "最多63个字节!")
        '
        'SplitMrp
        '
        Me.SplitMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitMrp.Location = New System.Drawing.Point(0, 65)
        Me.SplitMrp.Name = "SplitMrp"
        '
        'SplitMrp.Panel1
        '
        Me.SplitMrp.Panel1.Controls.Add(Me.PanelMid)
        Me.SplitMrp.Panel1.Controls.Add(Me.LvMrp)
        '
        'SplitMrp.Panel2
        '
        Me.SplitMrp.Panel2.Controls.Add(Me.PanelWidth)
        Me.SplitMrp.Panel2.Controls.Add(Me.PanelBmp)
        Me.SplitMrp.Panel2.Controls.Add(Me.PanelMrp)
        Me.SplitMrp.Panel2.Controls.Add(Me.pctMrp)
        Me.SplitMrp.Size = New System.Drawing.Size(664, 384)
        Me.SplitMrp.SplitterDistance = 290
        Me.SplitMrp.TabIndex = 9
        '
        'PanelMid
        '
        Me.PanelMid.Controls.Add(Me.btPlay)
        Me.PanelMid.Controls.Add(Me.btStop)
        Me.PanelMid.Location = New System.Drawing.Point(137, 48)
        Me.PanelMid.Name = "PanelMid"
        Me.PanelMid.Size = New System.Drawing.Size(61, 90)
        Me.PanelMid.TabIndex = 12
        Me.PanelMid.Visible = False
        '
        'btPlay
        '
        Me.btPlay.Location = New System.Drawing.Point(0, 0)
        Me.btPlay.Name = "btPlay"
        Me.btPlay.Size = New System.Drawing.Size(60, 40)
        Me.btPlay.TabIndex = 32
        Me.btPlay.Text = "播放"
        Me.btPlay.UseVisualStyleBackColor = True
        '
        'btStop
        '
        Me.btStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btStop.Location = New System.Drawing.Point(0, 50)
        Me.btStop.Name = "btStop"
        Me.btStop.Size = New System.Drawing.Size(60, 40)
        Me.btStop.TabIndex = 33
        Me.btStop.Text = "停止"
        Me.btStop.UseVisualStyleBackColor = True
        '
        'LvMrp
        '
        Me.LvMrp.AllowDrop = True
        Me.LvMrp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.E_MrpHeader1, Me.E_MrpHeader2, Me.E_MrpHeader3, Me.E_MrpHeader4, Me.E_MrpHeader5})
        Me.LvMrp.ContextMenuStrip = Me.cmsMrp
        Me.LvMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvMrp.FullRowSelect = True
        Me.LvMrp.HideSelection = False
        Me.LvMrp.Location = New System.Drawing.Point(0, 0)
        Me.LvMrp.Name = "LvMrp"
        Me.LvMrp.ShowItemToolTips = True
        Me.LvMrp.Size = New System.Drawing.Size(290, 384)
        Me.LvMrp.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.LvMrp, "支持多文件拖入。")
        Me.LvMrp.UseCompatibleStateImageBehavior = False
        Me.LvMrp.View = System.Windows.Forms.View.Details
        '
        'E_MrpHeader1
        '
        Me.E_MrpHeader1.Text = "序号"
        Me.E_MrpHeader1.Width = 37
        '
        'E_MrpHeader2
        '
        Me.E_MrpHeader2.Text = "文件名"
        Me.E_MrpHeader2.Width = 99
        '
        'E_MrpHeader3
        '
        Me.E_MrpHeader3.Text = "偏移量"
        Me.E_MrpHeader3.Width = 76
        '
        'E_MrpHeader4
        '
        Me.E_MrpHeader4.Text = "长度"
        Me.E_MrpHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'E_MrpHeader5
        '
        Me.E_MrpHeader5.Text = "长度(导入)"
        Me.E_MrpHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.E_MrpHeader5.Width = 85
        '
        'cmsMrp
        '
        Me.cmsMrp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp解压选中文件, Me.Mrp解压全部文件, Me.Mrp提取选中文件, Me.MrpTs1, Me.Mrp读取文件, Me.Mrp进制编辑, Me.Mrp文件更名, Me.Mrp超级查找替换, Me.MrpTs3, Me.Mrp导入文件, Me.MrpTs2, Me.Mrp图书引导, Me.MrpTs4, Me.Mrp清除文件, Me.Mrp移动选中, Me.MrpTs5, Me.Mrp打包, Me.Mrp各文件分别打包, Me.Mrp全选})
        Me.cmsMrp.Name = "cmsMrp"
        Me.cmsMrp.Size = New System.Drawing.Size(192, 364)
        '
        'Mrp解压选中文件
        '
        Me.Mrp解压选中文件.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp解压到文件夹, Me.Mrp解压并MiniHex})
        Me.Mrp解压选中文件.Name = "Mrp解压选中文件"
        Me.Mrp解压选中文件.Size = New System.Drawing.Size(191, 22)
        Me.Mrp解压选中文件.Text = "解压选中文件"
        '
        'Mrp解压到文件夹
        '
        Me.Mrp解压到文件夹.Name = "Mrp解压到文件夹"
        Me.Mrp解压到文件夹.Size = New System.Drawing.Size(210, 22)
        Me.Mrp解压到文件夹.Text = "只解压到文件夹"
        '
        'Mrp解压并MiniHex
        '
        Me.Mrp解压并MiniHex.Name = "Mrp解压并MiniHex"
        Me.Mrp解压并MiniHex.Size = New System.Drawing.Size(210, 22)
        Me.Mrp解压并MiniHex.Text = "解压并16进制编辑器打开"
        Me.Mrp解压并MiniHex.ToolTipText = "如果已指定将使用指定16进制编辑器打开" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "如果未指定编辑器，使用本软件目录下MiniHex.exe软件！"
        '
        'Mrp解压全部文件
        '
        Me.Mrp解压全部文件.Name = "Mrp解压全部文件"
        Me.Mrp解压全部文件.Size = New System.Drawing.Size(191, 22)
        Me.Mrp解压全部文件.Text = "解压全部文件"
        '
        'Mrp提取选中文件
        '
        Me.Mrp提取选中文件.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp提取到文件夹, Me.Mrp提取并MiniHex})
        Me.Mrp提取选中文件.Name = "Mrp提取选中文件"
        Me.Mrp提取选中文件.Size = New System.Drawing.Size(191, 22)
        Me.Mrp提取选中文件.Text = "提取选中文件"
        Me.Mrp提取选中文件.ToolTipText = "只提取，不解压！"
        '
        'Mrp提取到文件夹
        '
        Me.Mrp提取到文件夹.Name = "Mrp提取到文件夹"
        Me.Mrp提取到文件夹.Size = New System.Drawing.Size(210, 22)
        Me.Mrp提取到文件夹.Text = "只提取到文件夹"
        '
        'Mrp提取并MiniHex
        '
        Me.Mrp提取并MiniHex.Name = "Mrp提取并MiniHex"
        Me.Mrp提取并MiniHex.Size = New System.Drawing.Size(210, 22)
        Me.Mrp提取并MiniHex.Text = "提取并16进制编辑器打开"
        Me.Mrp提取并MiniHex.ToolTipText = "如果已指定将使用指定16进制编辑器打开" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "如果未指定编辑器，使用本软件目录下MiniHex.exe软件！"
        '
        'MrpTs1
        '
        Me.MrpTs1.Name = "MrpTs1"
        Me.MrpTs1.Size = New System.Drawing.Size(188, 6)
        '
        'Mrp读取文件
        '
        Me.Mrp读取文件.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ansi编码, Me.UTF8编码, Me.Unicode编码, Me.BigEnUni编码, Me.UTF7编码, Me.UTF32编码})
        Me.Mrp读取文件.Image = My.Resources.Resources.ReadWrite
        Me.Mrp读取文件.Name = "Mrp读取文件"
        Me.Mrp读取文件.Size = New System.Drawing.Size(191, 22)
        Me.Mrp读取文件.Text = "读取文件"
        '
        'Ansi编码
        '
        Me.Ansi编码.Name = "Ansi编码"
        Me.Ansi编码.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.Ansi编码.Size = New System.Drawing.Size(169, 22)
        Me.Ansi编码.Text = "Ansi编码"
        '
        'UTF8编码
        '
        Me.UTF8编码.Name = "UTF8编码"
        Me.UTF8编码.Size = New System.Drawing.Size(169, 22)
        Me.UTF8编码.Text = "UTF-8编码"
        '
        'Unicode编码
        '
        Me.Unicode编码.Name = "Unicode编码"
        Me.Unicode编码.Size = New System.Drawing.Size(169, 22)
        Me.Unicode编码.Text = "Unicode编码"
        '
        'BigEnUni编码
        '
        Me.BigEnUni编码.Name = "BigEnUni编码"
        Me.BigEnUni编码.Size = New System.Drawing.Size(169, 22)
        Me.BigEnUni编码.Text = "BigEnUni编码"
        '
        'UTF7编码
        '
        Me.UTF7编码.Name = "UTF7编码"
        Me.UTF7编码.Size = New System.Drawing.Size(169, 22)
        Me.UTF7编码.Text = "UTF-7编码"
        '
        'UTF32编码
        '
        Me.UTF32编码.Name = "UTF32编码"
        Me.UTF32编码.Size = New System.Drawing.Size(169, 22)
        Me.UTF32编码.Text = "UTF-32编码"
        '
        'Mrp进制编辑
        '
        Me.Mrp进制编辑.Name = "Mrp进制编辑"
        Me.Mrp进制编辑.Size = New System.Drawing.Size(191, 22)
        Me.Mrp进制编辑.Text = "16进制编辑"
        '
        'Mrp文件更名
        '
        Me.Mrp文件更名.Name = "Mrp文件更名"
        Me.Mrp文件更名.Size = New System.Drawing.Size(191, 22)
        Me.Mrp文件更名.Text = "文件更名"
        Me.Mrp文件更名.ToolTipText = "也可以双击更名！"
        '
        'Mrp超级查找替换
        '
        Me.Mrp超级查找替换.Image = My.Resources.Resources.search
        Me.Mrp超级查找替换.Name = "Mrp超级查找替换"
        Me.Mrp超级查找替换.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.Mrp超级查找替换.Size = New System.Drawing.Size(191, 22)
        Me.Mrp超级查找替换.Text = "超级查找替换"
        Me.Mrp超级查找替换.ToolTipText = "以下面""解压/打包路径""查找替换。"
        '
        'MrpTs3
        '
        Me.MrpTs3.Name = "MrpTs3"
        Me.MrpTs3.Size = New System.Drawing.Size(188, 6)
        '
        'Mrp导入文件
        '
        Me.Mrp导入文件.Image = My.Resources.Resources.Open
        Me.Mrp导入文件.Name = "Mrp导入文件"
        Me.Mrp导入文件.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Mrp导入文件.Size = New System.Drawing.Size(191, 22)
        Me.Mrp导入文件.Text = "导入文件"
        '
        'MrpTs2
        '
        Me.MrpTs2.Name = "MrpTs2"
        Me.MrpTs2.Size = New System.Drawing.Size(188, 6)
        '
        'Mrp图书引导
        '
        Me.Mrp图书引导.CheckOnClick = True
        Me.Mrp图书引导.Enabled = False
        Me.Mrp图书引导.Name = "Mrp图书引导"
        Me.Mrp图书引导.Size = New System.Drawing.Size(191, 22)
        Me.Mrp图书引导.Text = "MRP图书制作引导"
        '
        'MrpTs4
        '
        Me.MrpTs4.Name = "MrpTs4"
        Me.MrpTs4.Size = New System.Drawing.Size(188, 6)
        '
        'Mrp清除文件
        '
        Me.Mrp清除文件.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp清除选中文件, Me.Mrp清空文件})
        Me.Mrp清除文件.Name = "Mrp清除文件"
        Me.Mrp清除文件.Size = New System.Drawing.Size(191, 22)
        Me.Mrp清除文件.Text = "清除文件"
        '
        'Mrp清除选中文件
        '
        Me.Mrp清除选中文件.Name = "Mrp清除选中文件"
        Me.Mrp清除选中文件.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Mrp清除选中文件.Size = New System.Drawing.Size(193, 22)
        Me.Mrp清除选中文件.Text = "清除选中文件"
        '
        'Mrp清空文件
        '
        Me.Mrp清空文件.Image = My.Resources.Resources.Empty
        Me.Mrp清空文件.Name = "Mrp清空文件"
        Me.Mrp清空文件.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Mrp清空文件.Size = New System.Drawing.Size(193, 22)
        Me.Mrp清空文件.Text = "清空文件"
        '
        'Mrp移动选中
        '
        Me.Mrp移动选中.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mrp选中上移, Me.Mrp选中下移})
        Me.Mrp移动选中.Name = "Mrp移动选中"
        Me.Mrp移动选中.Size = New System.Drawing.Size(191, 22)
        Me.Mrp移动选中.Text = "移动选中"
        '
        'Mrp选中上移
        '
        Me.Mrp选中上移.Image = My.Resources.Resources.Up
        Me.Mrp选中上移.Name = "Mrp选中上移"
        Me.Mrp选中上移.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.Mrp选中上移.Size = New System.Drawing.Size(211, 22)
        Me.Mrp选中上移.Text = "选中上移(U)"
        '
        'Mrp选中下移
        '
        Me.Mrp选中下移.Image = My.Resources.Resources.Down
        Me.Mrp选中下移.Name = "Mrp选中下移"
        Me.Mrp选中下移.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.Mrp选中下移.Size = New System.Drawing.Size(211, 22)
        Me.Mrp选中下移.Text = "选中下移(D)"
        '
        'MrpTs5
        '
        Me.MrpTs5.Name = "MrpTs5"
        Me.MrpTs5.Size = New System.Drawing.Size(188, 6)
        '
        'Mrp打包
        '
        Me.Mrp打包.Image = My.Resources.Resources.Save
        Me.Mrp打包.Name = "Mrp打包"
        Me.Mrp打包.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Mrp打包.Size = New System.Drawing.Size(191, 22)
        Me.Mrp打包.Text = "打包Mrp"
        '
        'Mrp各文件分别打包
        '
        Me.Mrp各文件分别打包.Name = "Mrp各文件分别打包"
        Me.Mrp各文件分别打包.Size = New System.Drawing.Size(191, 22)
        Me.Mrp各文件分别打包.Text = "各文件分别打包"
        '
        'Mrp全选
        '
        Me.Mrp全选.Name = "Mrp全选"
        Me.Mrp全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Mrp全选.Size = New System.Drawing.Size(191, 22)
        Me.Mrp全选.Text = "全选"
        Me.Mrp全选.Visible = False
        '
        'PanelWidth
        '
        Me.PanelWidth.BackColor = System.Drawing.SystemColors.Control
        Me.PanelWidth.Controls.Add(Me.btSmall)
        Me.PanelWidth.Controls.Add(Me.btBig)
        Me.PanelWidth.Controls.Add(Me.LblWidth)
        Me.PanelWidth.Controls.Add(Me.txtWidth)
        Me.PanelWidth.Controls.Add(Me.LblHeight)
        Me.PanelWidth.Controls.Add(Me.txtHeight)
        Me.PanelWidth.Location = New System.Drawing.Point(0, 0)
        Me.PanelWidth.Name = "PanelWidth"
        Me.PanelWidth.Size = New System.Drawing.Size(75, 126)
        Me.PanelWidth.TabIndex = 35
        Me.PanelWidth.Visible = False
        '
        'btSmall
        '
        Me.btSmall.Location = New System.Drawing.Point(3, 95)
        Me.btSmall.Name = "btSmall"
        Me.btSmall.Size = New System.Drawing.Size(68, 28)
        Me.btSmall.TabIndex = 16
        Me.btSmall.Text = "缩小"
        Me.btSmall.UseVisualStyleBackColor = True
        '
        'btBig
        '
        Me.btBig.Location = New System.Drawing.Point(3, 64)
        Me.btBig.Name = "btBig"
        Me.btBig.Size = New System.Drawing.Size(68, 28)
        Me.btBig.TabIndex = 15
        Me.btBig.Text = "放大"
        Me.btBig.UseVisualStyleBackColor = True
        '
        'LblWidth
        '
        Me.LblWidth.AutoSize = True
        Me.LblWidth.BackColor = System.Drawing.Color.Transparent
        Me.LblWidth.Location = New System.Drawing.Point(8, 9)
        Me.LblWidth.Name = "LblWidth"
        Me.LblWidth.Size = New System.Drawing.Size(23, 12)
        Me.LblWidth.TabIndex = 11
        Me.LblWidth.Text = "宽:"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(31, 6)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(41, 21)
        Me.txtWidth.TabIndex = 13
        Me.ToolTip.SetToolTip(Me.txtWidth, "输入数字按""Enter""确定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "也可用鼠标滚轮" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "或者↑、↓键" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "增加/减少宽度")
        '
        'LblHeight
        '
        Me.LblHeight.AutoSize = True
        Me.LblHeight.BackColor = System.Drawing.Color.Transparent
        Me.LblHeight.Location = New System.Drawing.Point(8, 36)
        Me.LblHeight.Name = "LblHeight"
        Me.LblHeight.Size = New System.Drawing.Size(23, 12)
        Me.LblHeight.TabIndex = 12
        Me.LblHeight.Text = "高:"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(31, 33)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.ReadOnly = True
        Me.txtHeight.Size = New System.Drawing.Size(41, 21)
        Me.txtHeight.TabIndex = 14
        Me.ToolTip.SetToolTip(Me.txtHeight, "获得焦点时" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可用鼠标滚轮" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "或者↑、↓键" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "放大/缩小图片")
        '
        'PanelBmp
        '
        Me.PanelBmp.BackColor = System.Drawing.SystemColors.Control
        Me.PanelBmp.Controls.Add(Me.btAddSource)
        Me.PanelBmp.Controls.Add(Me.ckbLockWidth)
        Me.PanelBmp.Controls.Add(Me.btResume)
        Me.PanelBmp.Controls.Add(Me.btMinus1)
        Me.PanelBmp.Controls.Add(Me.btAdd1)
        Me.PanelBmp.Controls.Add(Me.ckbSPR)
        Me.PanelBmp.Controls.Add(Me.btMinus4)
        Me.PanelBmp.Controls.Add(Me.btAdd4)
        Me.PanelBmp.Controls.Add(Me.btMinus16)
        Me.PanelBmp.Controls.Add(Me.bt176)
        Me.PanelBmp.Controls.Add(Me.btAdd16)
        Me.PanelBmp.Controls.Add(Me.bt240)
        Me.PanelBmp.Location = New System.Drawing.Point(78, 3)
        Me.PanelBmp.Name = "PanelBmp"
        Me.PanelBmp.Size = New System.Drawing.Size(271, 54)
        Me.PanelBmp.TabIndex = 34
        Me.PanelBmp.Visible = False
        '
        'btAddSource
        '
        Me.btAddSource.Location = New System.Drawing.Point(142, 29)
        Me.btAddSource.Name = "btAddSource"
        Me.btAddSource.Size = New System.Drawing.Size(53, 25)
        Me.btAddSource.TabIndex = 29
        Me.btAddSource.Text = "存入库"
        Me.ToolTip.SetToolTip(Me.btAddSource, "将对应处理过图片的长度与宽度对应存入宽度识别资源库。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "在设置窗口勾选启用宽度库，则按库显示宽度。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "宽度库将存于软件目录，可以自行按格式添加修改。")
        Me.btAddSource.UseVisualStyleBackColor = True
        '
        'ckbLockWidth
        '
        Me.ckbLockWidth.AutoSize = True
        Me.ckbLockWidth.Location = New System.Drawing.Point(3, 5)
        Me.ckbLockWidth.Name = "ckbLockWidth"
        Me.ckbLockWidth.Size = New System.Drawing.Size(72, 16)
        Me.ckbLockWidth.TabIndex = 22
        Me.ckbLockWidth.Text = "宽度锁定"
        Me.ckbLockWidth.UseVisualStyleBackColor = True
        '
        'btResume
        '
        Me.btResume.Location = New System.Drawing.Point(201, 31)
        Me.btResume.Name = "btResume"
        Me.btResume.Size = New System.Drawing.Size(67, 23)
        Me.btResume.TabIndex = 25
        Me.btResume.Text = "修复另存为"
        Me.btResume.UseVisualStyleBackColor = True
        '
        'btMinus1
        '
        Me.btMinus1.Location = New System.Drawing.Point(77, 2)
        Me.btMinus1.Name = "btMinus1"
        Me.btMinus1.Size = New System.Drawing.Size(28, 21)
        Me.btMinus1.TabIndex = 16
        Me.btMinus1.Text = "-1"
        Me.btMinus1.UseVisualStyleBackColor = True
        '
        'btAdd1
        '
        Me.btAdd1.Location = New System.Drawing.Point(108, 2)
        Me.btAdd1.Name = "btAdd1"
        Me.btAdd1.Size = New System.Drawing.Size(28, 21)
        Me.btAdd1.TabIndex = 15
        Me.btAdd1.Text = "+1"
        Me.btAdd1.UseVisualStyleBackColor = True
        '
        'ckbSPR
        '
        Me.ckbSPR.AutoSize = True
        Me.ckbSPR.Location = New System.Drawing.Point(77, 35)
        Me.ckbSPR.Name = "ckbSPR"
        Me.ckbSPR.Size = New System.Drawing.Size(66, 16)
        Me.ckbSPR.TabIndex = 28
        Me.ckbSPR.Text = "展讯MRP"
        Me.ckbSPR.UseVisualStyleBackColor = True
        '
        'btMinus4
        '
        Me.btMinus4.Location = New System.Drawing.Point(142, 2)
        Me.btMinus4.Name = "btMinus4"
        Me.btMinus4.Size = New System.Drawing.Size(28, 21)
        Me.btMinus4.TabIndex = 17
        Me.btMinus4.Text = "-4"
        Me.btMinus4.UseVisualStyleBackColor = True
        '
        'btAdd4
        '
        Me.btAdd4.Location = New System.Drawing.Point(170, 2)
        Me.btAdd4.Name = "btAdd4"
        Me.btAdd4.Size = New System.Drawing.Size(28, 21)
        Me.btAdd4.TabIndex = 18
        Me.btAdd4.Text = "+4"
        Me.btAdd4.UseVisualStyleBackColor = True
        '
        'btMinus16
        '
        Me.btMinus16.Location = New System.Drawing.Point(204, 2)
        Me.btMinus16.Name = "btMinus16"
        Me.btMinus16.Size = New System.Drawing.Size(32, 21)
        Me.btMinus16.TabIndex = 19
        Me.btMinus16.Text = "-16"
        Me.btMinus16.UseVisualStyleBackColor = True
        '
        'bt176
        '
        Me.bt176.Location = New System.Drawing.Point(41, 32)
        Me.bt176.Name = "bt176"
        Me.bt176.Size = New System.Drawing.Size(32, 21)
        Me.bt176.TabIndex = 27
        Me.bt176.Text = "176"
        Me.bt176.UseVisualStyleBackColor = True
        '
        'btAdd16
        '
        Me.btAdd16.Location = New System.Drawing.Point(236, 2)
        Me.btAdd16.Name = "btAdd16"
        Me.btAdd16.Size = New System.Drawing.Size(32, 21)
        Me.btAdd16.TabIndex = 20
        Me.btAdd16.Text = "+16"
        Me.btAdd16.UseVisualStyleBackColor = True
        '
        'bt240
        '
        Me.bt240.Location = New System.Drawing.Point(3, 32)
        Me.bt240.Name = "bt240"
        Me.bt240.Size = New System.Drawing.Size(32, 21)
        Me.bt240.TabIndex = 26
        Me.bt240.Text = "240"
        Me.bt240.UseVisualStyleBackColor = True
        '
        'PanelMrp
        '
        Me.PanelMrp.Controls.Add(Me.txtMrp)
        Me.PanelMrp.Controls.Add(Me.ck自动换行)
        Me.PanelMrp.Controls.Add(Me.ToolStrip1)
        Me.PanelMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMrp.Location = New System.Drawing.Point(0, 0)
        Me.PanelMrp.Name = "PanelMrp"
        Me.PanelMrp.Size = New System.Drawing.Size(370, 384)
        Me.PanelMrp.TabIndex = 7
        Me.PanelMrp.Visible = False
        '
        'txtMrp
        '
        Me.txtMrp.AllowDrop = True
        Me.txtMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMrp.Location = New System.Drawing.Point(0, 25)
        Me.txtMrp.MaxLength = 10240
        Me.txtMrp.Multiline = True
        Me.txtMrp.Name = "txtMrp"
        Me.txtMrp.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMrp.Size = New System.Drawing.Size(370, 359)
        Me.txtMrp.TabIndex = 2
        Me.ToolTip.SetToolTip(Me.txtMrp, "如果不是纯文本文件。请不要直接编辑保存，不然会出错！" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "支持拖入txt文本，请确保拖入的文本编码与你选择的编码一致，不然可能乱码！")
        Me.txtMrp.WordWrap = False
        '
        'ck自动换行
        '
        Me.ck自动换行.AutoSize = True
        Me.ck自动换行.Location = New System.Drawing.Point(206, 3)
        Me.ck自动换行.Name = "ck自动换行"
        Me.ck自动换行.Size = New System.Drawing.Size(72, 16)
        Me.ck自动换行.TabIndex = 1
        Me.ck自动换行.Text = "自动换行"
        Me.ck自动换行.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts保存, Me.ts另存为, Me.toolStripSeparator, Me.ts剪切, Me.ts复制, Me.ts粘贴, Me.ts撤销, Me.toolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(370, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ts保存
        '
        Me.ts保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts保存.Image = My.Resources.Resources.Save
        Me.ts保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts保存.Name = "ts保存"
        Me.ts保存.Size = New System.Drawing.Size(23, 22)
        Me.ts保存.Text = "保存(&S)"
        '
        'ts另存为
        '
        Me.ts另存为.Image = My.Resources.Resources.SaveAs
        Me.ts另存为.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts另存为.Name = "ts另存为"
        Me.ts另存为.Size = New System.Drawing.Size(64, 22)
        Me.ts另存为.Text = "另存为"
        Me.ts另存为.ToolTipText = "另存为(A)"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ts剪切
        '
        Me.ts剪切.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts剪切.Image = My.Resources.Resources.cut
        Me.ts剪切.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts剪切.Name = "ts剪切"
        Me.ts剪切.Size = New System.Drawing.Size(23, 22)
        Me.ts剪切.Text = "剪切(&U)"
        '
        'ts复制
        '
        Me.ts复制.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts复制.Image = My.Resources.Resources.copy
        Me.ts复制.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts复制.Name = "ts复制"
        Me.ts复制.Size = New System.Drawing.Size(23, 22)
        Me.ts复制.Text = "复制(&C)"
        '
        'ts粘贴
        '
        Me.ts粘贴.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts粘贴.Image = My.Resources.Resources.paste
        Me.ts粘贴.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts粘贴.Name = "ts粘贴"
        Me.ts粘贴.Size = New System.Drawing.Size(23, 22)
        Me.ts粘贴.Text = "粘贴(&P)"
        '
        'ts撤销
        '
        Me.ts撤销.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts撤销.Image = My.Resources.Resources.Undo
        Me.ts撤销.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts撤销.Name = "ts撤销"
        Me.ts撤销.Size = New System.Drawing.Size(23, 22)
        Me.ts撤销.Text = "撤销(&B)"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'pctMrp
        '
        Me.pctMrp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pctMrp.Location = New System.Drawing.Point(0, 0)
        Me.pctMrp.Name = "pctMrp"
        Me.pctMrp.Size = New System.Drawing.Size(370, 384)
        Me.pctMrp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctMrp.TabIndex = 21
        Me.pctMrp.TabStop = False
        '
        'LblLj
        '
        Me.LblLj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblLj.AutoSize = True
        Me.LblLj.Location = New System.Drawing.Point(10, 10)
        Me.LblLj.Name = "LblLj"
        Me.LblLj.Size = New System.Drawing.Size(95, 12)
        Me.LblLj.TabIndex = 10
        Me.LblLj.Text = "解压/打包目录："
        '
        'txtLj
        '
        Me.txtLj.AllowDrop = True
        Me.txtLj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLj.Location = New System.Drawing.Point(101, 6)
        Me.txtLj.Name = "txtLj"
        Me.txtLj.Size = New System.Drawing.Size(428, 21)
        Me.txtLj.TabIndex = 11
        '
        'btGg
        '
        Me.btGg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btGg.Location = New System.Drawing.Point(539, 5)
        Me.btGg.Name = "btGg"
        Me.btGg.Size = New System.Drawing.Size(71, 21)
        Me.btGg.TabIndex = 0
        Me.btGg.Text = "更改"
        Me.ToolTip.SetToolTip(Me.btGg, "更改存储路径")
        Me.btGg.UseVisualStyleBackColor = True
        '
        'FolderDlg
        '
        Me.FolderDlg.Description = "请选择文件夹:"
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.FileName = "OpenFileDialog1"
        Me.OpenFileDlg.Filter = "所有文件(*.*)|*.*"
        Me.OpenFileDlg.Multiselect = True
        '
        'SaveFileDlg
        '
        Me.SaveFileDlg.Filter = "所有文件（*.*）|*.*"
        '
        'btOpen
        '
        Me.btOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOpen.Location = New System.Drawing.Point(612, 5)
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(47, 21)
        Me.btOpen.TabIndex = 13
        Me.btOpen.Text = "打开"
        Me.ToolTip.SetToolTip(Me.btOpen, "更改存储路径")
        Me.btOpen.UseVisualStyleBackColor = True
        '
        'btHead
        '
        Me.btHead.Location = New System.Drawing.Point(228, 30)
        Me.btHead.Name = "btHead"
        Me.btHead.Size = New System.Drawing.Size(85, 28)
        Me.btHead.TabIndex = 14
        Me.btHead.Text = "存储头部"
        Me.ToolTip.SetToolTip(Me.btHead, "新建Mrp时将使用当前文件头部！")
        Me.btHead.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 40)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "播放"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(0, 50)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 40)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = "停止"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btHeadRead
        '
        Me.btHeadRead.Location = New System.Drawing.Point(228, 2)
        Me.btHeadRead.Name = "btHeadRead"
        Me.btHeadRead.Size = New System.Drawing.Size(59, 24)
        Me.btHeadRead.TabIndex = 15
        Me.btHeadRead.Text = "读取"
        Me.btHeadRead.UseVisualStyleBackColor = True
        '
        'pnlHead
        '
        Me.pnlHead.Controls.Add(Me.txtJs)
        Me.pnlHead.Controls.Add(Me.txtNb)
        Me.pnlHead.Controls.Add(Me.LblJs)
        Me.pnlHead.Controls.Add(Me.btHeadRead)
        Me.pnlHead.Controls.Add(Me.btHead)
        Me.pnlHead.Controls.Add(Me.txtXs)
        Me.pnlHead.Controls.Add(Me.LblNb)
        Me.pnlHead.Controls.Add(Me.LblXs)
        Me.pnlHead.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHead.Location = New System.Drawing.Point(0, 0)
        Me.pnlHead.Name = "pnlHead"
        Me.pnlHead.Size = New System.Drawing.Size(664, 65)
        Me.pnlHead.TabIndex = 16
        '
        'Status
        '
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblShow})
        Me.Status.Location = New System.Drawing.Point(0, 31)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(664, 22)
        Me.Status.TabIndex = 17
        Me.Status.Text = "StatusStrip1"
        '
        'tsLblShow
        '
        Me.tsLblShow.Name = "tsLblShow"
        Me.tsLblShow.Size = New System.Drawing.Size(649, 17)
        Me.tsLblShow.Spring = True
        Me.tsLblShow.Text = "就绪。。。"
        Me.tsLblShow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSearch
        '
        Me.txtSearch.AllowDrop = True
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.ForeColor = System.Drawing.Color.Gray
        Me.txtSearch.Location = New System.Drawing.Point(574, 32)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(88, 21)
        Me.txtSearch.TabIndex = 18
        Me.txtSearch.Text = "搜索"
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.btOpen)
        Me.pnlStatus.Controls.Add(Me.btGg)
        Me.pnlStatus.Controls.Add(Me.txtLj)
        Me.pnlStatus.Controls.Add(Me.txtSearch)
        Me.pnlStatus.Controls.Add(Me.LblLj)
        Me.pnlStatus.Controls.Add(Me.Status)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Location = New System.Drawing.Point(0, 449)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(664, 53)
        Me.pnlStatus.TabIndex = 19
        '
        'tmrLookFile
        '
        Me.tmrLookFile.Interval = 500
        '
        'Edit_Mrp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 502)
        Me.Controls.Add(Me.SplitMrp)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.pnlHead)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(680, 540)
        Me.Name = "Edit_Mrp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit_Mrp"
        Me.ToolTip.SetToolTip(Me, "将原来存储的头部信息读取到当前。")
        Me.SplitMrp.Panel1.ResumeLayout(False)
        Me.SplitMrp.Panel2.ResumeLayout(False)
        Me.SplitMrp.ResumeLayout(False)
        Me.PanelMid.ResumeLayout(False)
        Me.cmsMrp.ResumeLayout(False)
        Me.PanelWidth.ResumeLayout(False)
        Me.PanelWidth.PerformLayout()
        Me.PanelBmp.ResumeLayout(False)
        Me.PanelBmp.PerformLayout()
        Me.PanelMrp.ResumeLayout(False)
        Me.PanelMrp.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pctMrp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHead.ResumeLayout(False)
        Me.pnlHead.PerformLayout()
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
