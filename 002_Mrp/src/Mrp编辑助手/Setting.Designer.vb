Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setting
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setting))
        Me.LblSetting = New System.Windows.Forms.Label
        Me.pnlSetting = New System.Windows.Forms.Panel
        Me.btnFileLink = New System.Windows.Forms.Button
        Me.btnDestop = New System.Windows.Forms.Button
        Me.txtHope = New System.Windows.Forms.TextBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.lblHope = New System.Windows.Forms.Label
        Me.TabSetting = New System.Windows.Forms.TabControl
        Me.GroupSetMain = New System.Windows.Forms.TabPage
        Me.ckbEncodeCkS = New System.Windows.Forms.CheckBox
        Me.ckbICOAuto = New System.Windows.Forms.CheckBox
        Me.ckbSameReName = New System.Windows.Forms.CheckBox
        Me.ckbItemDrag = New System.Windows.Forms.CheckBox
        Me.ckbResource = New System.Windows.Forms.CheckBox
        Me.ckbSPR = New System.Windows.Forms.CheckBox
        Me.ckbGridLine = New System.Windows.Forms.CheckBox
        Me.ckbSaveImage = New System.Windows.Forms.CheckBox
        Me.ckbFileLength = New System.Windows.Forms.CheckBox
        Me.ckbCreatTime = New System.Windows.Forms.CheckBox
        Me.ckbAddDirSearch = New System.Windows.Forms.CheckBox
        Me.ckbAddClear = New System.Windows.Forms.CheckBox
        Me.ckbTopSearch = New System.Windows.Forms.CheckBox
        Me.ckbTop = New System.Windows.Forms.CheckBox
        Me.GroupEdit_MRP = New System.Windows.Forms.TabPage
        Me.txtMrp = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtMRPHex = New System.Windows.Forms.TextBox
        Me.MRPbtChange = New System.Windows.Forms.Button
        Me.ckbMRPTh = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ckbMRPJs = New System.Windows.Forms.CheckBox
        Me.ckbMRPName = New System.Windows.Forms.CheckBox
        Me.ckbHexCloseSave = New System.Windows.Forms.CheckBox
        Me.GroupEdit_SKY = New System.Windows.Forms.TabPage
        Me.txtSky = New System.Windows.Forms.TextBox
        Me.ckbSkyNext = New System.Windows.Forms.CheckBox
        Me.ckbSkyAuto = New System.Windows.Forms.CheckBox
        Me.ckbSKYName = New System.Windows.Forms.CheckBox
        Me.ckbSKYJs = New System.Windows.Forms.CheckBox
        Me.ckbSKYNight = New System.Windows.Forms.CheckBox
        Me.GroupMRPBook = New System.Windows.Forms.TabPage
        Me.txtMBook = New System.Windows.Forms.TextBox
        Me.ckbMBookNext = New System.Windows.Forms.CheckBox
        Me.ckbMBookAuto = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog
        Me.pnlSetting.SuspendLayout()
        Me.TabSetting.SuspendLayout()
        Me.GroupSetMain.SuspendLayout()
        Me.GroupEdit_MRP.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupEdit_SKY.SuspendLayout()
        Me.GroupMRPBook.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblSetting
        '
        Me.LblSetting.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LblSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblSetting.Font = New System.Drawing.Font("幼圆", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblSetting.Location = New System.Drawing.Point(0, 0)
        Me.LblSetting.Name = "LblSetting"
        Me.LblSetting.Size = New System.Drawing.Size(470, 25)
        Me.LblSetting.TabIndex = 0
        Me.LblSetting.Text = "设置"
        Me.LblSetting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSetting
        '
        Me.pnlSetting.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlSetting.Controls.Add(Me.btnFileLink)
        Me.pnlSetting.Controls.Add(Me.btnDestop)
        Me.pnlSetting.Controls.Add(Me.txtHope)
        Me.pnlSetting.Controls.Add(Me.OK_Button)
        Me.pnlSetting.Controls.Add(Me.lblHope)
        Me.pnlSetting.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSetting.Location = New System.Drawing.Point(0, 268)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(470, 75)
        Me.pnlSetting.TabIndex = 1
        '
        'btnFileLink
        '
        Me.btnFileLink.Location = New System.Drawing.Point(182, 46)
        Me.btnFileLink.Name = "btnFileLink"
        Me.btnFileLink.Size = New System.Drawing.Size(118, 26)
        Me.btnFileLink.TabIndex = 11
        Me.btnFileLink.Text = "文件关联"
        Me.ToolTip1.SetToolTip(Me.btnFileLink, "关联mrp、sky、skp、mwl文件!")
        Me.btnFileLink.UseVisualStyleBackColor = True
        '
        'btnDestop
        '
        Me.btnDestop.Location = New System.Drawing.Point(3, 46)
        Me.btnDestop.Name = "btnDestop"
        Me.btnDestop.Size = New System.Drawing.Size(128, 26)
        Me.btnDestop.TabIndex = 10
        Me.btnDestop.Text = "创建桌面快捷方式"
        Me.btnDestop.UseVisualStyleBackColor = True
        '
        'txtHope
        '
        Me.txtHope.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHope.Location = New System.Drawing.Point(53, 6)
        Me.txtHope.Name = "txtHope"
        Me.txtHope.Size = New System.Drawing.Size(412, 21)
        Me.txtHope.TabIndex = 9
        Me.txtHope.Text = "祝新的一年，新的生活，新的气象，收获多多，欢乐多多。。。"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(398, 46)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 26)
        Me.OK_Button.TabIndex = 8
        Me.OK_Button.Text = "确定"
        '
        'lblHope
        '
        Me.lblHope.AutoSize = True
        Me.lblHope.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHope.Location = New System.Drawing.Point(7, 11)
        Me.lblHope.Name = "lblHope"
        Me.lblHope.Size = New System.Drawing.Size(53, 12)
        Me.lblHope.TabIndex = 7
        Me.lblHope.Text = "祝福语："
        '
        'TabSetting
        '
        Me.TabSetting.Controls.Add(Me.GroupSetMain)
        Me.TabSetting.Controls.Add(Me.GroupEdit_MRP)
        Me.TabSetting.Controls.Add(Me.GroupEdit_SKY)
        Me.TabSetting.Controls.Add(Me.GroupMRPBook)
        Me.TabSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSetting.Location = New System.Drawing.Point(0, 25)
        Me.TabSetting.Name = "TabSetting"
        Me.TabSetting.SelectedIndex = 0
        Me.TabSetting.Size = New System.Drawing.Size(470, 243)
        Me.TabSetting.TabIndex = 2
        '
        'GroupSetMain
        '
        Me.GroupSetMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupSetMain.Controls.Add(Me.ckbEncodeCkS)
        Me.GroupSetMain.Controls.Add(Me.ckbICOAuto)
        Me.GroupSetMain.Controls.Add(Me.ckbSameReName)
        Me.GroupSetMain.Controls.Add(Me.ckbItemDrag)
        Me.GroupSetMain.Controls.Add(Me.ckbResource)
        Me.GroupSetMain.Controls.Add(Me.ckbSPR)
        Me.GroupSetMain.Controls.Add(Me.ckbGridLine)
        Me.GroupSetMain.Controls.Add(Me.ckbSaveImage)
        Me.GroupSetMain.Controls.Add(Me.ckbFileLength)
        Me.GroupSetMain.Controls.Add(Me.ckbCreatTime)
        Me.GroupSetMain.Controls.Add(Me.ckbAddDirSearch)
        Me.GroupSetMain.Controls.Add(Me.ckbAddClear)
        Me.GroupSetMain.Controls.Add(Me.ckbTopSearch)
        Me.GroupSetMain.Controls.Add(Me.ckbTop)
        Me.GroupSetMain.Location = New System.Drawing.Point(4, 22)
        Me.GroupSetMain.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupSetMain.Name = "GroupSetMain"
        Me.GroupSetMain.Size = New System.Drawing.Size(462, 217)
        Me.GroupSetMain.TabIndex = 0
        Me.GroupSetMain.Text = "主窗口及全局设置"
        Me.GroupSetMain.UseVisualStyleBackColor = True
        '
        'ckbEncodeCkS
        '
        Me.ckbEncodeCkS.AutoSize = True
        Me.ckbEncodeCkS.Checked = True
        Me.ckbEncodeCkS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEncodeCkS.Location = New System.Drawing.Point(277, 175)
        Me.ckbEncodeCkS.Name = "ckbEncodeCkS"
        Me.ckbEncodeCkS.Size = New System.Drawing.Size(144, 16)
        Me.ckbEncodeCkS.TabIndex = 27
        Me.ckbEncodeCkS.Text = "保存字符转换勾选信息"
        Me.ToolTip1.SetToolTip(Me.ckbEncodeCkS, "那些监视剪贴板、启用拖拽等勾选信息！")
        Me.ckbEncodeCkS.UseVisualStyleBackColor = True
        '
        'ckbICOAuto
        '
        Me.ckbICOAuto.AutoSize = True
        Me.ckbICOAuto.Checked = True
        Me.ckbICOAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbICOAuto.Location = New System.Drawing.Point(301, 135)
        Me.ckbICOAuto.Name = "ckbICOAuto"
        Me.ckbICOAuto.Size = New System.Drawing.Size(120, 16)
        Me.ckbICOAuto.TabIndex = 26
        Me.ckbICOAuto.Text = "冒泡图标宽高适应"
        Me.ToolTip1.SetToolTip(Me.ckbICOAuto, "将图片缩放到40*40再转换")
        Me.ckbICOAuto.UseVisualStyleBackColor = True
        '
        'ckbSameReName
        '
        Me.ckbSameReName.AutoSize = True
        Me.ckbSameReName.Checked = True
        Me.ckbSameReName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSameReName.Location = New System.Drawing.Point(24, 175)
        Me.ckbSameReName.Name = "ckbSameReName"
        Me.ckbSameReName.Size = New System.Drawing.Size(132, 16)
        Me.ckbSameReName.TabIndex = 25
        Me.ckbSameReName.Text = "打包成后同名改名_N"
        Me.ToolTip1.SetToolTip(Me.ckbSameReName, "打包/制作/合成将以文件名后加_N作区分，否则将直接覆盖同名文件。")
        Me.ckbSameReName.UseVisualStyleBackColor = True
        '
        'ckbItemDrag
        '
        Me.ckbItemDrag.AutoSize = True
        Me.ckbItemDrag.Location = New System.Drawing.Point(126, 135)
        Me.ckbItemDrag.Name = "ckbItemDrag"
        Me.ckbItemDrag.Size = New System.Drawing.Size(144, 16)
        Me.ckbItemDrag.TabIndex = 24
        Me.ckbItemDrag.Text = "拖拽项解压/导出/提取"
        Me.ToolTip1.SetToolTip(Me.ckbItemDrag, "即在三个窗口拖移选中项目相当于 解压/导出/提取 操作~")
        Me.ckbItemDrag.UseVisualStyleBackColor = True
        '
        'ckbResource
        '
        Me.ckbResource.AutoSize = True
        Me.ckbResource.Checked = True
        Me.ckbResource.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbResource.Location = New System.Drawing.Point(24, 135)
        Me.ckbResource.Name = "ckbResource"
        Me.ckbResource.Size = New System.Drawing.Size(84, 16)
        Me.ckbResource.TabIndex = 23
        Me.ckbResource.Text = "启用宽度库"
        Me.ToolTip1.SetToolTip(Me.ckbResource, "宽度库文件存在于软件目录下的""Mrper\Mrper.rs""文件" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可自行用记事本打开添加修改")
        Me.ckbResource.UseVisualStyleBackColor = True
        '
        'ckbSPR
        '
        Me.ckbSPR.AutoSize = True
        Me.ckbSPR.Location = New System.Drawing.Point(24, 95)
        Me.ckbSPR.Name = "ckbSPR"
        Me.ckbSPR.Size = New System.Drawing.Size(66, 16)
        Me.ckbSPR.TabIndex = 22
        Me.ckbSPR.Text = "展讯MRP"
        Me.ToolTip1.SetToolTip(Me.ckbSPR, "只是对BMP图片查看和处理有影响。（全局）")
        Me.ckbSPR.UseVisualStyleBackColor = True
        '
        'ckbGridLine
        '
        Me.ckbGridLine.AutoSize = True
        Me.ckbGridLine.Location = New System.Drawing.Point(24, 55)
        Me.ckbGridLine.Name = "ckbGridLine"
        Me.ckbGridLine.Size = New System.Drawing.Size(72, 16)
        Me.ckbGridLine.TabIndex = 21
        Me.ckbGridLine.Text = "显示网格"
        Me.ToolTip1.SetToolTip(Me.ckbGridLine, "显示网格线。（对全部窗口列表）")
        Me.ckbGridLine.UseVisualStyleBackColor = True
        '
        'ckbSaveImage
        '
        Me.ckbSaveImage.AutoSize = True
        Me.ckbSaveImage.Checked = True
        Me.ckbSaveImage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSaveImage.Location = New System.Drawing.Point(126, 95)
        Me.ckbSaveImage.Name = "ckbSaveImage"
        Me.ckbSaveImage.Size = New System.Drawing.Size(144, 16)
        Me.ckbSaveImage.TabIndex = 20
        Me.ckbSaveImage.Text = "保存自定义的图形界面"
        Me.ToolTip1.SetToolTip(Me.ckbSaveImage, "双击图形界面图标替换图片，是否退出程序是保存。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "有配置文件时加入。")
        Me.ckbSaveImage.UseVisualStyleBackColor = True
        '
        'ckbFileLength
        '
        Me.ckbFileLength.AutoSize = True
        Me.ckbFileLength.Checked = True
        Me.ckbFileLength.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbFileLength.Location = New System.Drawing.Point(301, 15)
        Me.ckbFileLength.Name = "ckbFileLength"
        Me.ckbFileLength.Size = New System.Drawing.Size(120, 16)
        Me.ckbFileLength.TabIndex = 19
        Me.ckbFileLength.Text = "显示加入文件大小"
        Me.ToolTip1.SetToolTip(Me.ckbFileLength, "显示添加进去的文件大小（主窗口全部列表）")
        Me.ckbFileLength.UseVisualStyleBackColor = True
        '
        'ckbCreatTime
        '
        Me.ckbCreatTime.AutoSize = True
        Me.ckbCreatTime.Location = New System.Drawing.Point(301, 55)
        Me.ckbCreatTime.Name = "ckbCreatTime"
        Me.ckbCreatTime.Size = New System.Drawing.Size(120, 16)
        Me.ckbCreatTime.TabIndex = 18
        Me.ckbCreatTime.Text = "显示文件创建时间"
        Me.ToolTip1.SetToolTip(Me.ckbCreatTime, "显示添加进去的文件创建时间（主窗口全部列表）")
        Me.ckbCreatTime.UseVisualStyleBackColor = True
        '
        'ckbAddDirSearch
        '
        Me.ckbAddDirSearch.AutoSize = True
        Me.ckbAddDirSearch.Location = New System.Drawing.Point(126, 55)
        Me.ckbAddDirSearch.Name = "ckbAddDirSearch"
        Me.ckbAddDirSearch.Size = New System.Drawing.Size(144, 16)
        Me.ckbAddDirSearch.TabIndex = 17
        Me.ckbAddDirSearch.Text = "添加文件夹搜索子目录"
        Me.ToolTip1.SetToolTip(Me.ckbAddDirSearch, "否则只搜索里面的文件。")
        Me.ckbAddDirSearch.UseVisualStyleBackColor = True
        '
        'ckbAddClear
        '
        Me.ckbAddClear.AutoSize = True
        Me.ckbAddClear.Location = New System.Drawing.Point(126, 15)
        Me.ckbAddClear.Name = "ckbAddClear"
        Me.ckbAddClear.Size = New System.Drawing.Size(144, 16)
        Me.ckbAddClear.TabIndex = 16
        Me.ckbAddClear.Text = "添加文件之前清空列表"
        Me.ToolTip1.SetToolTip(Me.ckbAddClear, "否则不清空（对主窗口的列表）")
        Me.ckbAddClear.UseVisualStyleBackColor = True
        '
        'ckbTopSearch
        '
        Me.ckbTopSearch.AutoSize = True
        Me.ckbTopSearch.Location = New System.Drawing.Point(301, 95)
        Me.ckbTopSearch.Name = "ckbTopSearch"
        Me.ckbTopSearch.Size = New System.Drawing.Size(108, 16)
        Me.ckbTopSearch.TabIndex = 15
        Me.ckbTopSearch.Text = "隐藏顶部搜索栏"
        Me.ToolTip1.SetToolTip(Me.ckbTopSearch, "隐藏顶部的搜索栏，更显清爽。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "也可通过点击主窗口""时间""切换")
        Me.ckbTopSearch.UseVisualStyleBackColor = True
        '
        'ckbTop
        '
        Me.ckbTop.AutoSize = True
        Me.ckbTop.Location = New System.Drawing.Point(24, 15)
        Me.ckbTop.Name = "ckbTop"
        Me.ckbTop.Size = New System.Drawing.Size(72, 16)
        Me.ckbTop.TabIndex = 14
        Me.ckbTop.Text = "程序置顶"
        Me.ToolTip1.SetToolTip(Me.ckbTop, "使主窗口置顶显示")
        Me.ckbTop.UseVisualStyleBackColor = True
        '
        'GroupEdit_MRP
        '
        Me.GroupEdit_MRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupEdit_MRP.Controls.Add(Me.txtMrp)
        Me.GroupEdit_MRP.Controls.Add(Me.Panel1)
        Me.GroupEdit_MRP.Controls.Add(Me.ckbMRPTh)
        Me.GroupEdit_MRP.Controls.Add(Me.Label1)
        Me.GroupEdit_MRP.Controls.Add(Me.ckbMRPJs)
        Me.GroupEdit_MRP.Controls.Add(Me.ckbMRPName)
        Me.GroupEdit_MRP.Controls.Add(Me.ckbHexCloseSave)
        Me.GroupEdit_MRP.Location = New System.Drawing.Point(4, 22)
        Me.GroupEdit_MRP.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupEdit_MRP.Name = "GroupEdit_MRP"
        Me.GroupEdit_MRP.Size = New System.Drawing.Size(466, 221)
        Me.GroupEdit_MRP.TabIndex = 1
        Me.GroupEdit_MRP.Text = "Mrp解压/打包窗口"
        Me.GroupEdit_MRP.UseVisualStyleBackColor = True
        '
        'txtMrp
        '
        Me.txtMrp.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtMrp.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtMrp.Location = New System.Drawing.Point(164, 0)
        Me.txtMrp.Margin = New System.Windows.Forms.Padding(0)
        Me.txtMrp.Multiline = True
        Me.txtMrp.Name = "txtMrp"
        Me.txtMrp.ReadOnly = True
        Me.txtMrp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMrp.Size = New System.Drawing.Size(300, 190)
        Me.txtMrp.TabIndex = 12
        Me.txtMrp.Text = resources.GetString("txtMrp.Text")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtMRPHex)
        Me.Panel1.Controls.Add(Me.MRPbtChange)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 190)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(464, 29)
        Me.Panel1.TabIndex = 19
        '
        'txtMRPHex
        '
        Me.txtMRPHex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMRPHex.Location = New System.Drawing.Point(4, 4)
        Me.txtMRPHex.Margin = New System.Windows.Forms.Padding(0)
        Me.txtMRPHex.Name = "txtMRPHex"
        Me.txtMRPHex.Size = New System.Drawing.Size(390, 21)
        Me.txtMRPHex.TabIndex = 16
        '
        'MRPbtChange
        '
        Me.MRPbtChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MRPbtChange.Location = New System.Drawing.Point(397, 4)
        Me.MRPbtChange.Name = "MRPbtChange"
        Me.MRPbtChange.Size = New System.Drawing.Size(64, 22)
        Me.MRPbtChange.TabIndex = 17
        Me.MRPbtChange.Text = "更换"
        Me.MRPbtChange.UseVisualStyleBackColor = True
        '
        'ckbMRPTh
        '
        Me.ckbMRPTh.AutoSize = True
        Me.ckbMRPTh.Checked = True
        Me.ckbMRPTh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMRPTh.Location = New System.Drawing.Point(4, 80)
        Me.ckbMRPTh.Name = "ckbMRPTh"
        Me.ckbMRPTh.Size = New System.Drawing.Size(96, 16)
        Me.ckbMRPTh.TabIndex = 18
        Me.ckbMRPTh.Text = "同名替换提示"
        Me.ToolTip1.SetToolTip(Me.ckbMRPTh, "否则拖入同名文件将直接替换，不再提示！")
        Me.ckbMRPTh.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "指定16进制编辑器:"
        '
        'ckbMRPJs
        '
        Me.ckbMRPJs.AutoSize = True
        Me.ckbMRPJs.Checked = True
        Me.ckbMRPJs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMRPJs.Location = New System.Drawing.Point(4, 45)
        Me.ckbMRPJs.Name = "ckbMRPJs"
        Me.ckbMRPJs.Size = New System.Drawing.Size(96, 16)
        Me.ckbMRPJs.TabIndex = 14
        Me.ckbMRPJs.Text = "顶部显示介绍"
        Me.ToolTip1.SetToolTip(Me.ckbMRPJs, "顶部是否显示介绍，显示名，内部名等信息。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "再次打开""MRP解压\打包""" & _
                "窗口生效有效。")
        Me.ckbMRPJs.UseVisualStyleBackColor = True
        '
        'ckbMRPName
        '
        Me.ckbMRPName.AutoSize = True
        Me.ckbMRPName.Checked = True
        Me.ckbMRPName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMRPName.Location = New System.Drawing.Point(4, 10)
        Me.ckbMRPName.Name = "ckbMRPName"
        Me.ckbMRPName.Size = New System.Drawing.Size(96, 16)
        Me.ckbMRPName.TabIndex = 13
        Me.ckbMRPName.Text = "原文件名命名"
        Me.ToolTip1.SetToolTip(Me.ckbMRPName, "否则使用内部名命名打包文件。")
        Me.ckbMRPName.UseVisualStyleBackColor = True
        '
        'ckbHexCloseSave
        '
        Me.ckbHexCloseSave.AutoSize = True
        Me.ckbHexCloseSave.Location = New System.Drawing.Point(3, 114)
        Me.ckbHexCloseSave.Name = "ckbHexCloseSave"
        Me.ckbHexCloseSave.Size = New System.Drawing.Size(144, 16)
        Me.ckbHexCloseSave.TabIndex = 20
        Me.ckbHexCloseSave.Text = "16进制编辑器关闭保存"
        Me.ToolTip1.SetToolTip(Me.ckbHexCloseSave, "勾选后将在16进制编辑器关闭的时候，保存解压的文件添加到打包列表！" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "注意：此时软件也将暂停直到编" & _
                "辑器关闭！")
        Me.ckbHexCloseSave.UseVisualStyleBackColor = True
        '
        'GroupEdit_SKY
        '
        Me.GroupEdit_SKY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupEdit_SKY.Controls.Add(Me.txtSky)
        Me.GroupEdit_SKY.Controls.Add(Me.ckbSkyNext)
        Me.GroupEdit_SKY.Controls.Add(Me.ckbSkyAuto)
        Me.GroupEdit_SKY.Controls.Add(Me.ckbSKYName)
        Me.GroupEdit_SKY.Controls.Add(Me.ckbSKYJs)
        Me.GroupEdit_SKY.Controls.Add(Me.ckbSKYNight)
        Me.GroupEdit_SKY.Location = New System.Drawing.Point(4, 22)
        Me.GroupEdit_SKY.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupEdit_SKY.Name = "GroupEdit_SKY"
        Me.GroupEdit_SKY.Size = New System.Drawing.Size(466, 221)
        Me.GroupEdit_SKY.TabIndex = 2
        Me.GroupEdit_SKY.Text = "Sky导出/制作窗口"
        Me.GroupEdit_SKY.UseVisualStyleBackColor = True
        '
        'txtSky
        '
        Me.txtSky.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtSky.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtSky.Location = New System.Drawing.Point(164, 0)
        Me.txtSky.Multiline = True
        Me.txtSky.Name = "txtSky"
        Me.txtSky.ReadOnly = True
        Me.txtSky.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSky.Size = New System.Drawing.Size(300, 219)
        Me.txtSky.TabIndex = 13
        Me.txtSky.Text = resources.GetString("txtSky.Text")
        '
        'ckbSkyNext
        '
        Me.ckbSkyNext.AutoSize = True
        Me.ckbSkyNext.Location = New System.Drawing.Point(4, 115)
        Me.ckbSkyNext.Name = "ckbSkyNext"
        Me.ckbSkyNext.Size = New System.Drawing.Size(144, 16)
        Me.ckbSkyNext.TabIndex = 18
        Me.ckbSkyNext.Text = "保存后自动编辑下一章"
        Me.ckbSkyNext.UseVisualStyleBackColor = True
        '
        'ckbSkyAuto
        '
        Me.ckbSkyAuto.AutoSize = True
        Me.ckbSkyAuto.Checked = True
        Me.ckbSkyAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSkyAuto.Location = New System.Drawing.Point(4, 80)
        Me.ckbSkyAuto.Name = "ckbSkyAuto"
        Me.ckbSkyAuto.Size = New System.Drawing.Size(114, 16)
        Me.ckbSkyAuto.TabIndex = 17
        Me.ckbSkyAuto.Text = "拖入txt自动保存"
        Me.ckbSkyAuto.UseVisualStyleBackColor = True
        '
        'ckbSKYName
        '
        Me.ckbSKYName.AutoSize = True
        Me.ckbSKYName.Checked = True
        Me.ckbSKYName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSKYName.Location = New System.Drawing.Point(4, 10)
        Me.ckbSKYName.Name = "ckbSKYName"
        Me.ckbSKYName.Size = New System.Drawing.Size(96, 16)
        Me.ckbSKYName.TabIndex = 16
        Me.ckbSKYName.Text = "原文件名命名"
        Me.ToolTip1.SetToolTip(Me.ckbSKYName, "否则以显示名命名")
        Me.ckbSKYName.UseVisualStyleBackColor = True
        '
        'ckbSKYJs
        '
        Me.ckbSKYJs.AutoSize = True
        Me.ckbSKYJs.Checked = True
        Me.ckbSKYJs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSKYJs.Location = New System.Drawing.Point(4, 45)
        Me.ckbSKYJs.Name = "ckbSKYJs"
        Me.ckbSKYJs.Size = New System.Drawing.Size(96, 16)
        Me.ckbSKYJs.TabIndex = 15
        Me.ckbSKYJs.Text = "顶部显示简介"
        Me.ToolTip1.SetToolTip(Me.ckbSKYJs, "顶部是否显示简介，显示名，作者等信息。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "再次打开""SKY导出\制作""窗口生效有效。")
        Me.ckbSKYJs.UseVisualStyleBackColor = True
        '
        'ckbSKYNight
        '
        Me.ckbSKYNight.AutoSize = True
        Me.ckbSKYNight.Location = New System.Drawing.Point(4, 150)
        Me.ckbSKYNight.Name = "ckbSKYNight"
        Me.ckbSKYNight.Size = New System.Drawing.Size(144, 16)
        Me.ckbSKYNight.TabIndex = 14
        Me.ckbSKYNight.Text = "夜间模式打开阅读模式"
        Me.ckbSKYNight.UseVisualStyleBackColor = True
        '
        'GroupMRPBook
        '
        Me.GroupMRPBook.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupMRPBook.Controls.Add(Me.txtMBook)
        Me.GroupMRPBook.Controls.Add(Me.ckbMBookNext)
        Me.GroupMRPBook.Controls.Add(Me.ckbMBookAuto)
        Me.GroupMRPBook.Location = New System.Drawing.Point(4, 22)
        Me.GroupMRPBook.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupMRPBook.Name = "GroupMRPBook"
        Me.GroupMRPBook.Size = New System.Drawing.Size(466, 221)
        Me.GroupMRPBook.TabIndex = 3
        Me.GroupMRPBook.Text = "Mrp电子书引导窗口"
        Me.GroupMRPBook.UseVisualStyleBackColor = True
        '
        'txtMBook
        '
        Me.txtMBook.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtMBook.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtMBook.Location = New System.Drawing.Point(164, 0)
        Me.txtMBook.Multiline = True
        Me.txtMBook.Name = "txtMBook"
        Me.txtMBook.ReadOnly = True
        Me.txtMBook.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMBook.Size = New System.Drawing.Size(300, 219)
        Me.txtMBook.TabIndex = 13
        Me.txtMBook.Text = resources.GetString("txtMBook.Text")
        '
        'ckbMBookNext
        '
        Me.ckbMBookNext.AutoSize = True
        Me.ckbMBookNext.Location = New System.Drawing.Point(4, 45)
        Me.ckbMBookNext.Name = "ckbMBookNext"
        Me.ckbMBookNext.Size = New System.Drawing.Size(132, 16)
        Me.ckbMBookNext.TabIndex = 15
        Me.ckbMBookNext.Text = "保存自动编辑下一章"
        Me.ckbMBookNext.UseVisualStyleBackColor = True
        '
        'ckbMBookAuto
        '
        Me.ckbMBookAuto.AutoSize = True
        Me.ckbMBookAuto.Checked = True
        Me.ckbMBookAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMBookAuto.Location = New System.Drawing.Point(4, 10)
        Me.ckbMBookAuto.Name = "ckbMBookAuto"
        Me.ckbMBookAuto.Size = New System.Drawing.Size(120, 16)
        Me.ckbMBookAuto.TabIndex = 14
        Me.ckbMBookAuto.Text = "添加文件自动保存"
        Me.ckbMBookAuto.UseVisualStyleBackColor = True
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.FileName = "OpenFileDialog1"
        Me.OpenFileDlg.Filter = "16进制编辑器(*.exe)|*.exe"
        '
        'Setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 343)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabSetting)
        Me.Controls.Add(Me.pnlSetting)
        Me.Controls.Add(Me.LblSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Setting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  "
        Me.pnlSetting.ResumeLayout(False)
        Me.pnlSetting.PerformLayout()
        Me.TabSetting.ResumeLayout(False)
        Me.GroupSetMain.ResumeLayout(False)
        Me.GroupSetMain.PerformLayout()
        Me.GroupEdit_MRP.ResumeLayout(False)
        Me.GroupEdit_MRP.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupEdit_SKY.ResumeLayout(False)
        Me.GroupEdit_SKY.PerformLayout()
        Me.GroupMRPBook.ResumeLayout(False)
        Me.GroupMRPBook.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblSetting As System.Windows.Forms.Label
    Friend WithEvents pnlSetting As System.Windows.Forms.Panel
    Friend WithEvents TabSetting As System.Windows.Forms.TabControl
    Friend WithEvents GroupSetMain As System.Windows.Forms.TabPage
    Friend WithEvents GroupEdit_MRP As System.Windows.Forms.TabPage
    Friend WithEvents GroupEdit_SKY As System.Windows.Forms.TabPage
    Friend WithEvents GroupMRPBook As System.Windows.Forms.TabPage
    Friend WithEvents txtHope As System.Windows.Forms.TextBox
    Friend WithEvents lblHope As System.Windows.Forms.Label
    Friend WithEvents txtMrp As System.Windows.Forms.TextBox
    Friend WithEvents txtSky As System.Windows.Forms.TextBox
    Friend WithEvents txtMBook As System.Windows.Forms.TextBox
    Friend WithEvents btnFileLink As System.Windows.Forms.Button
    Friend WithEvents btnDestop As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ckbICOAuto As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSameReName As System.Windows.Forms.CheckBox
    Friend WithEvents ckbItemDrag As System.Windows.Forms.CheckBox
    Friend WithEvents ckbResource As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSPR As System.Windows.Forms.CheckBox
    Friend WithEvents ckbGridLine As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSaveImage As System.Windows.Forms.CheckBox
    Friend WithEvents ckbFileLength As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCreatTime As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAddDirSearch As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAddClear As System.Windows.Forms.CheckBox
    Friend WithEvents ckbTopSearch As System.Windows.Forms.CheckBox
    Friend WithEvents ckbTop As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMRPTh As System.Windows.Forms.CheckBox
    Friend WithEvents MRPbtChange As System.Windows.Forms.Button
    Friend WithEvents txtMRPHex As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckbMRPJs As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMRPName As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSkyNext As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSkyAuto As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSKYName As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSKYJs As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSKYNight As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMBookNext As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMBookAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ckbEncodeCkS As System.Windows.Forms.CheckBox
    Friend WithEvents ckbHexCloseSave As System.Windows.Forms.CheckBox
End Class
End Namespace
