Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Edit_Sky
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Edit_Sky))
        Me.SkyTs3 = New System.Windows.Forms.ToolStripSeparator
        Me.Sky导入文件 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky清除章节 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky清除选中章节 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky清除全部章节 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky导出章节 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky导出选中章节 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky导出全部章节 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkyTs1 = New System.Windows.Forms.ToolStripSeparator
        Me.SkyTs4 = New System.Windows.Forms.ToolStripSeparator
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.Sky制作 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsSky = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Sky新增 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkyTs2 = New System.Windows.Forms.ToolStripSeparator
        Me.Sky章节移动 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky章节上移 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky章节下移 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky第N章命名 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky按顺序命N = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky全部命名N = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky内容清空 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky选中内容清空 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky所有清空 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sky阅读模式 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkyTs5 = New System.Windows.Forms.ToolStripSeparator
        Me.Sky全选 = New System.Windows.Forms.ToolStripMenuItem
        Me.E_SkyHeader3 = New System.Windows.Forms.ColumnHeader
        Me.E_SkyHeader2 = New System.Windows.Forms.ColumnHeader
        Me.SplitSky = New System.Windows.Forms.SplitContainer
        Me.LvSky = New System.Windows.Forms.ListView
        Me.E_SkyHeader1 = New System.Windows.Forms.ColumnHeader
        Me.PanelRead = New System.Windows.Forms.Panel
        Me.ckbReadNext = New System.Windows.Forms.CheckBox
        Me.ckbWarp = New System.Windows.Forms.CheckBox
        Me.txtNr = New System.Windows.Forms.TextBox
        Me.tsWrite = New System.Windows.Forms.ToolStrip
        Me.Skyts打开 = New System.Windows.Forms.ToolStripButton
        Me.Skyts保存 = New System.Windows.Forms.ToolStripButton
        Me.tsSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Skyts撤销 = New System.Windows.Forms.ToolStripButton
        Me.tsSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Skyts全选 = New System.Windows.Forms.ToolStripButton
        Me.tsSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.Skyts语音朗读 = New System.Windows.Forms.ToolStripButton
        Me.Skyts朗读选项 = New System.Windows.Forms.ToolStripSplitButton
        Me.Voits停止朗读 = New System.Windows.Forms.ToolStripMenuItem
        Me.Voits朗读人 = New System.Windows.Forms.ToolStripComboBox
        Me.Voits音频格式 = New System.Windows.Forms.ToolStripComboBox
        Me.Voits保存为WAV = New System.Windows.Forms.ToolStripMenuItem
        Me.tsSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ckbAutoRun = New System.Windows.Forms.CheckBox
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.tsSetShow = New System.Windows.Forms.StatusStrip
        Me.ts阅读设置 = New System.Windows.Forms.ToolStripDropDownButton
        Me.字体设置 = New System.Windows.Forms.ToolStripMenuItem
        Me.背景设置 = New System.Windows.Forms.ToolStripMenuItem
        Me.夜间模式 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.上一章 = New System.Windows.Forms.ToolStripMenuItem
        Me.下一章 = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelLvShow = New System.Windows.Forms.Panel
        Me.btLvShow = New System.Windows.Forms.Button
        Me.txtBt = New System.Windows.Forms.TextBox
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDlg = New System.Windows.Forms.ColorDialog
        Me.FontDlg = New System.Windows.Forms.FontDialog
        Me.TimerRead = New System.Windows.Forms.Timer(Me.components)
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.btOpen = New System.Windows.Forms.Button
        Me.btGg = New System.Windows.Forms.Button
        Me.txtLj = New System.Windows.Forms.TextBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.LblLj = New System.Windows.Forms.Label
        Me.Status = New System.Windows.Forms.StatusStrip
        Me.tsLblShow = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlHead = New System.Windows.Forms.Panel
        Me.txtJj = New System.Windows.Forms.TextBox
        Me.txtXs = New System.Windows.Forms.TextBox
        Me.LblJj = New System.Windows.Forms.Label
        Me.btHeadRead = New System.Windows.Forms.Button
        Me.btHead = New System.Windows.Forms.Button
        Me.txtZz = New System.Windows.Forms.TextBox
        Me.LblNb = New System.Windows.Forms.Label
        Me.LblZz = New System.Windows.Forms.Label
        Me.SaveFileDlg = New System.Windows.Forms.SaveFileDialog
        Me.TimerVioce = New System.Windows.Forms.Timer(Me.components)
        Me.cmsSky.SuspendLayout()
        Me.SplitSky.Panel1.SuspendLayout()
        Me.SplitSky.Panel2.SuspendLayout()
        Me.SplitSky.SuspendLayout()
        Me.PanelRead.SuspendLayout()
        Me.tsWrite.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsSetShow.SuspendLayout()
        Me.PanelLvShow.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.Status.SuspendLayout()
        Me.pnlHead.SuspendLayout()
        Me.SuspendLayout()
        '
        'SkyTs3
        '
        Me.SkyTs3.Name = "SkyTs3"
        Me.SkyTs3.Size = New System.Drawing.Size(168, 6)
        '
        'Sky导入文件
        '
        Me.Sky导入文件.Image = My.Resources.Resources.Open
        Me.Sky导入文件.Name = "Sky导入文件"
        Me.Sky导入文件.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Sky导入文件.Size = New System.Drawing.Size(171, 22)
        Me.Sky导入文件.Text = "导入txt"
        '
        'Sky清除章节
        '
        Me.Sky清除章节.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky清除选中章节, Me.Sky清除全部章节})
        Me.Sky清除章节.Name = "Sky清除章节"
        Me.Sky清除章节.Size = New System.Drawing.Size(171, 22)
        Me.Sky清除章节.Text = "清除章节"
        '
        'Sky清除选中章节
        '
        Me.Sky清除选中章节.Name = "Sky清除选中章节"
        Me.Sky清除选中章节.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Sky清除选中章节.Size = New System.Drawing.Size(193, 22)
        Me.Sky清除选中章节.Text = "清除选中章节"
        '
        'Sky清除全部章节
        '
        Me.Sky清除全部章节.Image = My.Resources.Resources.Empty
        Me.Sky清除全部章节.Name = "Sky清除全部章节"
        Me.Sky清除全部章节.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Sky清除全部章节.Size = New System.Drawing.Size(193, 22)
        Me.Sky清除全部章节.Text = "清空章节"
        '
        'Sky导出章节
        '
        Me.Sky导出章节.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky导出选中章节, Me.Sky导出全部章节})
        Me.Sky导出章节.Name = "Sky导出章节"
        Me.Sky导出章节.Size = New System.Drawing.Size(171, 22)
        Me.Sky导出章节.Text = "导出章节"
        '
        'Sky导出选中章节
        '
        Me.Sky导出选中章节.Name = "Sky导出选中章节"
        Me.Sky导出选中章节.Size = New System.Drawing.Size(194, 22)
        Me.Sky导出选中章节.Text = "导出选中章节"
        '
        'Sky导出全部章节
        '
        Me.Sky导出全部章节.Name = "Sky导出全部章节"
        Me.Sky导出全部章节.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.Sky导出全部章节.Size = New System.Drawing.Size(194, 22)
        Me.Sky导出全部章节.Text = "导出全部章节"
        '
        'SkyTs1
        '
        Me.SkyTs1.Name = "SkyTs1"
        Me.SkyTs1.Size = New System.Drawing.Size(168, 6)
        '
        'SkyTs4
        '
        Me.SkyTs4.Name = "SkyTs4"
        Me.SkyTs4.Size = New System.Drawing.Size(168, 6)
        '
        'FolderDlg
        '
        Me.FolderDlg.Description = "请选择文件夹:"
        '
        'Sky制作
        '
        Me.Sky制作.Image = My.Resources.Resources.Save
        Me.Sky制作.Name = "Sky制作"
        Me.Sky制作.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Sky制作.Size = New System.Drawing.Size(171, 22)
        Me.Sky制作.Text = "制作Sky"
        '
        'cmsSky
        '
        Me.cmsSky.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky导出章节, Me.Sky清除章节, Me.SkyTs1, Me.Sky导入文件, Me.Sky新增, Me.SkyTs2, Me.Sky章节移动, Me.SkyTs3, Me.Sky第N章命名, Me.Sky内容清空, Me.SkyTs4, Me.Sky阅读模式, Me.SkyTs5, Me.Sky制作, Me.Sky全选})
        Me.cmsSky.Name = "cmsMrp"
        Me.cmsSky.Size = New System.Drawing.Size(172, 254)
        '
        'Sky新增
        '
        Me.Sky新增.Image = My.Resources.Resources.NewFile
        Me.Sky新增.Name = "Sky新增"
        Me.Sky新增.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.Sky新增.Size = New System.Drawing.Size(171, 22)
        Me.Sky新增.Text = "新增章节"
        '
        'SkyTs2
        '
        Me.SkyTs2.Name = "SkyTs2"
        Me.SkyTs2.Size = New System.Drawing.Size(168, 6)
        '
        'Sky章节移动
        '
        Me.Sky章节移动.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky章节上移, Me.Sky章节下移})
        Me.Sky章节移动.Name = "Sky章节移动"
        Me.Sky章节移动.Size = New System.Drawing.Size(171, 22)
        Me.Sky章节移动.Text = "章节移动"
        '
        'Sky章节上移
        '
        Me.Sky章节上移.Image = My.Resources.Resources.Up
        Me.Sky章节上移.Name = "Sky章节上移"
        Me.Sky章节上移.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.Sky章节上移.Size = New System.Drawing.Size(194, 22)
        Me.Sky章节上移.Text = "章节上移"
        '
        'Sky章节下移
        '
        Me.Sky章节下移.Image = My.Resources.Resources.Down
        Me.Sky章节下移.Name = "Sky章节下移"
        Me.Sky章节下移.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.Sky章节下移.Size = New System.Drawing.Size(194, 22)
        Me.Sky章节下移.Text = "章节下移"
        '
        'Sky第N章命名
        '
        Me.Sky第N章命名.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky按顺序命N, Me.Sky全部命名N})
        Me.Sky第N章命名.Name = "Sky第N章命名"
        Me.Sky第N章命名.Size = New System.Drawing.Size(171, 22)
        Me.Sky第N章命名.Text = """第N章""命名"
        Me.Sky第N章命名.ToolTipText = "将对应章节改成类似""第1章""""第2章""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可自定义填补N以外字符"
        '
        'Sky按顺序命N
        '
        Me.Sky按顺序命N.Name = "Sky按顺序命N"
        Me.Sky按顺序命N.Size = New System.Drawing.Size(174, 22)
        Me.Sky按顺序命N.Text = "选中按顺序命名N"
        Me.Sky按顺序命N.ToolTipText = "N对应选中的章节序列。"
        '
        'Sky全部命名N
        '
        Me.Sky全部命名N.Name = "Sky全部命名N"
        Me.Sky全部命名N.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.Sky全部命名N.Size = New System.Drawing.Size(174, 22)
        Me.Sky全部命名N.Text = "全部命名N"
        Me.Sky全部命名N.ToolTipText = "N对应章节序号"
        '
        'Sky内容清空
        '
        Me.Sky内容清空.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sky选中内容清空, Me.Sky所有清空})
        Me.Sky内容清空.Name = "Sky内容清空"
        Me.Sky内容清空.Size = New System.Drawing.Size(171, 22)
        Me.Sky内容清空.Text = "内容清空"
        '
        'Sky选中内容清空
        '
        Me.Sky选中内容清空.Name = "Sky选中内容清空"
        Me.Sky选中内容清空.Size = New System.Drawing.Size(202, 22)
        Me.Sky选中内容清空.Text = "选中内容清空"
        '
        'Sky所有清空
        '
        Me.Sky所有清空.Name = "Sky所有清空"
        Me.Sky所有清空.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Sky所有清空.Size = New System.Drawing.Size(202, 22)
        Me.Sky所有清空.Text = "全部清空"
        '
        'Sky阅读模式
        '
        Me.Sky阅读模式.Image = My.Resources.Resources.ReadWrite
        Me.Sky阅读模式.Name = "Sky阅读模式"
        Me.Sky阅读模式.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.Sky阅读模式.Size = New System.Drawing.Size(171, 22)
        Me.Sky阅读模式.Text = "阅读模式"
        '
        'SkyTs5
        '
        Me.SkyTs5.Name = "SkyTs5"
        Me.SkyTs5.Size = New System.Drawing.Size(168, 6)
        '
        'Sky全选
        '
        Me.Sky全选.Name = "Sky全选"
        Me.Sky全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Sky全选.Size = New System.Drawing.Size(171, 22)
        Me.Sky全选.Text = "全选"
        Me.Sky全选.Visible = False
        '
        'E_SkyHeader3
        '
        Me.E_SkyHeader3.Text = "内容"
        Me.E_SkyHeader3.Width = 188
        '
        'E_SkyHeader2
        '
        Me.E_SkyHeader2.Text = "章节名"
        Me.E_SkyHeader2.Width = 120
        '
        'SplitSky
        '
        Me.SplitSky.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitSky.Location = New System.Drawing.Point(0, 65)
        Me.SplitSky.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitSky.Name = "SplitSky"
        '
        'SplitSky.Panel1
        '
        Me.SplitSky.Panel1.Controls.Add(Me.LvSky)
        '
        'SplitSky.Panel2
        '
        Me.SplitSky.Panel2.Controls.Add(Me.PanelRead)
        Me.SplitSky.Panel2.Controls.Add(Me.PanelLvShow)
        Me.SplitSky.Panel2.Controls.Add(Me.txtBt)
        Me.SplitSky.Size = New System.Drawing.Size(744, 384)
        Me.SplitSky.SplitterDistance = 251
        Me.SplitSky.TabIndex = 21
        '
        'LvSky
        '
        Me.LvSky.AllowDrop = True
        Me.LvSky.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LvSky.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.E_SkyHeader1, Me.E_SkyHeader2, Me.E_SkyHeader3})
        Me.LvSky.ContextMenuStrip = Me.cmsSky
        Me.LvSky.FullRowSelect = True
        Me.LvSky.HideSelection = False
        Me.LvSky.Location = New System.Drawing.Point(0, 0)
        Me.LvSky.Margin = New System.Windows.Forms.Padding(0)
        Me.LvSky.Name = "LvSky"
        Me.LvSky.Size = New System.Drawing.Size(251, 385)
        Me.LvSky.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.LvSky, "支持从txt文本（ANSI编码）拖入成一个章节。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "导入文件名为标题。")
        Me.LvSky.UseCompatibleStateImageBehavior = False
        Me.LvSky.View = System.Windows.Forms.View.Details
        '
        'E_SkyHeader1
        '
        Me.E_SkyHeader1.Text = "序号"
        Me.E_SkyHeader1.Width = 40
        '
        'PanelRead
        '
        Me.PanelRead.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRead.Controls.Add(Me.ckbReadNext)
        Me.PanelRead.Controls.Add(Me.ckbWarp)
        Me.PanelRead.Controls.Add(Me.txtNr)
        Me.PanelRead.Controls.Add(Me.tsWrite)
        Me.PanelRead.Controls.Add(Me.ckbAutoRun)
        Me.PanelRead.Controls.Add(Me.TrackBar1)
        Me.PanelRead.Controls.Add(Me.tsSetShow)
        Me.PanelRead.Location = New System.Drawing.Point(17, 26)
        Me.PanelRead.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelRead.Name = "PanelRead"
        Me.PanelRead.Size = New System.Drawing.Size(472, 354)
        Me.PanelRead.TabIndex = 10
        '
        'ckbReadNext
        '
        Me.ckbReadNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckbReadNext.AutoSize = True
        Me.ckbReadNext.Location = New System.Drawing.Point(283, 339)
        Me.ckbReadNext.Name = "ckbReadNext"
        Me.ckbReadNext.Size = New System.Drawing.Size(108, 16)
        Me.ckbReadNext.TabIndex = 11
        Me.ckbReadNext.Text = "自动读取下一章"
        Me.ToolTip1.SetToolTip(Me.ckbReadNext, "只对自动滚动有效。")
        Me.ckbReadNext.UseVisualStyleBackColor = True
        '
        'ckbWarp
        '
        Me.ckbWarp.AutoSize = True
        Me.ckbWarp.Checked = True
        Me.ckbWarp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbWarp.Location = New System.Drawing.Point(395, 4)
        Me.ckbWarp.Name = "ckbWarp"
        Me.ckbWarp.Size = New System.Drawing.Size(72, 16)
        Me.ckbWarp.TabIndex = 9
        Me.ckbWarp.Text = "自动换行"
        Me.ckbWarp.UseVisualStyleBackColor = True
        '
        'txtNr
        '
        Me.txtNr.AllowDrop = True
        Me.txtNr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNr.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtNr.Location = New System.Drawing.Point(0, 22)
        Me.txtNr.MaxLength = 102400
        Me.txtNr.Multiline = True
        Me.txtNr.Name = "txtNr"
        Me.txtNr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNr.Size = New System.Drawing.Size(472, 312)
        Me.txtNr.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtNr, "支持从txt文本（ANSI编码）拖入成一个章节。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "导入文件名为标题。拖入记得""保存章节""")
        '
        'tsWrite
        '
        Me.tsWrite.AutoSize = False
        Me.tsWrite.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Skyts打开, Me.Skyts保存, Me.tsSeparator1, Me.Skyts撤销, Me.tsSeparator2, Me.Skyts全选, Me.tsSeparator3, Me.Skyts语音朗读, Me.Skyts朗读选项, Me.tsSeparator4})
        Me.tsWrite.Location = New System.Drawing.Point(0, 0)
        Me.tsWrite.Name = "tsWrite"
        Me.tsWrite.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsWrite.Size = New System.Drawing.Size(472, 22)
        Me.tsWrite.TabIndex = 10
        Me.tsWrite.Text = "ToolStrip1"
        '
        'Skyts打开
        '
        Me.Skyts打开.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Skyts打开.Image = My.Resources.Resources.Open
        Me.Skyts打开.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Skyts打开.Name = "Skyts打开"
        Me.Skyts打开.Size = New System.Drawing.Size(23, 19)
        Me.Skyts打开.Text = "打开(&O)"
        Me.Skyts打开.ToolTipText = "打开文本文件添加到内容。只支持ANSI编码。"
        '
        'Skyts保存
        '
        Me.Skyts保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Skyts保存.Image = My.Resources.Resources.Save
        Me.Skyts保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Skyts保存.Name = "Skyts保存"
        Me.Skyts保存.Size = New System.Drawing.Size(23, 19)
        Me.Skyts保存.Text = "保存(&S)"
        Me.Skyts保存.ToolTipText = "保存本章节标题和文本。"
        '
        'tsSeparator1
        '
        Me.tsSeparator1.Name = "tsSeparator1"
        Me.tsSeparator1.Size = New System.Drawing.Size(6, 22)
        '
        'Skyts撤销
        '
        Me.Skyts撤销.Image = My.Resources.Resources.Undo
        Me.Skyts撤销.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Skyts撤销.Name = "Skyts撤销"
        Me.Skyts撤销.Size = New System.Drawing.Size(68, 19)
        Me.Skyts撤销.Text = "撤销(&B)"
        '
        'tsSeparator2
        '
        Me.tsSeparator2.Name = "tsSeparator2"
        Me.tsSeparator2.Size = New System.Drawing.Size(6, 22)
        '
        'Skyts全选
        '
        Me.Skyts全选.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Skyts全选.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Skyts全选.Name = "Skyts全选"
        Me.Skyts全选.Size = New System.Drawing.Size(36, 19)
        Me.Skyts全选.Text = "全选"
        '
        'tsSeparator3
        '
        Me.tsSeparator3.Name = "tsSeparator3"
        Me.tsSeparator3.Size = New System.Drawing.Size(6, 22)
        '
        'Skyts语音朗读
        '
        Me.Skyts语音朗读.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Skyts语音朗读.Image = CType(resources.GetObject("Skyts语音朗读.Image"), System.Drawing.Image)
        Me.Skyts语音朗读.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Skyts语音朗读.Name = "Skyts语音朗读"
        Me.Skyts语音朗读.Size = New System.Drawing.Size(60, 19)
        Me.Skyts语音朗读.Text = "语音朗读"
        '
        'Skyts朗读选项
        '
        Me.Skyts朗读选项.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Voits停止朗读, Me.Voits朗读人, Me.Voits音频格式, Me.Voits保存为WAV})
        Me.Skyts朗读选项.Name = "Skyts朗读选项"
        Me.Skyts朗读选项.Size = New System.Drawing.Size(72, 19)
        Me.Skyts朗读选项.Text = "朗读选项"
        '
        'Voits停止朗读
        '
        Me.Voits停止朗读.Enabled = False
        Me.Voits停止朗读.Name = "Voits停止朗读"
        Me.Voits停止朗读.Size = New System.Drawing.Size(188, 22)
        Me.Voits停止朗读.Text = "停止朗读"
        '
        'Voits朗读人
        '
        Me.Voits朗读人.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Voits朗读人.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.Voits朗读人.Name = "Voits朗读人"
        Me.Voits朗读人.Size = New System.Drawing.Size(121, 25)
        '
        'Voits音频格式
        '
        Me.Voits音频格式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Voits音频格式.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.Voits音频格式.Name = "Voits音频格式"
        Me.Voits音频格式.Size = New System.Drawing.Size(121, 25)
        '
        'Voits保存为WAV
        '
        Me.Voits保存为WAV.Name = "Voits保存为WAV"
        Me.Voits保存为WAV.Size = New System.Drawing.Size(188, 22)
        Me.Voits保存为WAV.Text = "保存语音为WAV文件"
        '
        'tsSeparator4
        '
        Me.tsSeparator4.Name = "tsSeparator4"
        Me.tsSeparator4.Size = New System.Drawing.Size(6, 22)
        '
        'ckbAutoRun
        '
        Me.ckbAutoRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckbAutoRun.AutoSize = True
        Me.ckbAutoRun.Location = New System.Drawing.Point(3, 339)
        Me.ckbAutoRun.Name = "ckbAutoRun"
        Me.ckbAutoRun.Size = New System.Drawing.Size(114, 16)
        Me.ckbAutoRun.TabIndex = 7
        Me.ckbAutoRun.Text = "自动滚动  滚速:"
        Me.ckbAutoRun.UseVisualStyleBackColor = True
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Location = New System.Drawing.Point(111, 338)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(166, 20)
        Me.TrackBar1.TabIndex = 8
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar1.Value = 15
        '
        'tsSetShow
        '
        Me.tsSetShow.AutoSize = False
        Me.tsSetShow.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsSetShow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts阅读设置})
        Me.tsSetShow.Location = New System.Drawing.Point(0, 334)
        Me.tsSetShow.Name = "tsSetShow"
        Me.tsSetShow.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tsSetShow.Size = New System.Drawing.Size(472, 20)
        Me.tsSetShow.TabIndex = 6
        Me.tsSetShow.Text = "StatusStrip2"
        '
        'ts阅读设置
        '
        Me.ts阅读设置.BackColor = System.Drawing.SystemColors.Control
        Me.ts阅读设置.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ts阅读设置.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.字体设置, Me.背景设置, Me.夜间模式, Me.tsSeparator, Me.上一章, Me.下一章})
        Me.ts阅读设置.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts阅读设置.Name = "ts阅读设置"
        Me.ts阅读设置.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ts阅读设置.Size = New System.Drawing.Size(69, 18)
        Me.ts阅读设置.Text = "阅读设置"
        '
        '字体设置
        '
        Me.字体设置.Name = "字体设置"
        Me.字体设置.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.字体设置.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.字体设置.Size = New System.Drawing.Size(179, 22)
        Me.字体设置.Text = "文字设置"
        '
        '背景设置
        '
        Me.背景设置.Name = "背景设置"
        Me.背景设置.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.背景设置.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.背景设置.Size = New System.Drawing.Size(179, 22)
        Me.背景设置.Text = "背景设置"
        '
        '夜间模式
        '
        Me.夜间模式.Name = "夜间模式"
        Me.夜间模式.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.夜间模式.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.夜间模式.Size = New System.Drawing.Size(179, 22)
        Me.夜间模式.Text = "夜间模式"
        '
        'tsSeparator
        '
        Me.tsSeparator.Name = "tsSeparator"
        Me.tsSeparator.Size = New System.Drawing.Size(176, 6)
        '
        '上一章
        '
        Me.上一章.Name = "上一章"
        Me.上一章.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.上一章.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.上一章.Size = New System.Drawing.Size(179, 22)
        Me.上一章.Text = "上一章"
        Me.上一章.ToolTipText = "还可在内容文本框中使用Ctrl+←"
        '
        '下一章
        '
        Me.下一章.Name = "下一章"
        Me.下一章.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.下一章.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.下一章.Size = New System.Drawing.Size(179, 22)
        Me.下一章.Text = "下一章"
        Me.下一章.ToolTipText = "还可在内容文本框中使用Ctrl+→"
        '
        'PanelLvShow
        '
        Me.PanelLvShow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelLvShow.Controls.Add(Me.btLvShow)
        Me.PanelLvShow.Location = New System.Drawing.Point(0, 2)
        Me.PanelLvShow.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLvShow.Name = "PanelLvShow"
        Me.PanelLvShow.Size = New System.Drawing.Size(16, 382)
        Me.PanelLvShow.TabIndex = 5
        '
        'btLvShow
        '
        Me.btLvShow.Font = New System.Drawing.Font("宋体", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btLvShow.Location = New System.Drawing.Point(0, 70)
        Me.btLvShow.Name = "btLvShow"
        Me.btLvShow.Size = New System.Drawing.Size(16, 200)
        Me.btLvShow.TabIndex = 0
        Me.btLvShow.Text = ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<"
        Me.btLvShow.UseVisualStyleBackColor = True
        '
        'txtBt
        '
        Me.txtBt.AllowDrop = True
        Me.txtBt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBt.Location = New System.Drawing.Point(17, 3)
        Me.txtBt.Name = "txtBt"
        Me.txtBt.Size = New System.Drawing.Size(472, 21)
        Me.txtBt.TabIndex = 0
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.FileName = "OpenFileDialog1"
        Me.OpenFileDlg.Multiselect = True
        '
        'FontDlg
        '
        Me.FontDlg.ShowColor = True
        '
        'TimerRead
        '
        Me.TimerRead.Interval = 1000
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
        Me.pnlStatus.Size = New System.Drawing.Size(744, 53)
        Me.pnlStatus.TabIndex = 32
        '
        'btOpen
        '
        Me.btOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOpen.Location = New System.Drawing.Point(692, 5)
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(47, 21)
        Me.btOpen.TabIndex = 13
        Me.btOpen.Text = "打开"
        Me.btOpen.UseVisualStyleBackColor = True
        '
        'btGg
        '
        Me.btGg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btGg.Location = New System.Drawing.Point(619, 5)
        Me.btGg.Name = "btGg"
        Me.btGg.Size = New System.Drawing.Size(71, 21)
        Me.btGg.TabIndex = 0
        Me.btGg.Text = "更改"
        Me.btGg.UseVisualStyleBackColor = True
        '
        'txtLj
        '
        Me.txtLj.AllowDrop = True
        Me.txtLj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLj.Location = New System.Drawing.Point(101, 6)
        Me.txtLj.Name = "txtLj"
        Me.txtLj.Size = New System.Drawing.Size(508, 21)
        Me.txtLj.TabIndex = 11
        '
        'txtSearch
        '
        Me.txtSearch.AllowDrop = True
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.ForeColor = System.Drawing.Color.Gray
        Me.txtSearch.Location = New System.Drawing.Point(654, 32)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(88, 21)
        Me.txtSearch.TabIndex = 18
        Me.txtSearch.Text = "搜索"
        '
        'LblLj
        '
        Me.LblLj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblLj.AutoSize = True
        Me.LblLj.Location = New System.Drawing.Point(10, 10)
        Me.LblLj.Name = "LblLj"
        Me.LblLj.Size = New System.Drawing.Size(95, 12)
        Me.LblLj.TabIndex = 10
        Me.LblLj.Text = "导出/制作路径："
        '
        'Status
        '
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblShow})
        Me.Status.Location = New System.Drawing.Point(0, 31)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(744, 22)
        Me.Status.TabIndex = 17
        Me.Status.Text = "StatusStrip1"
        '
        'tsLblShow
        '
        Me.tsLblShow.Name = "tsLblShow"
        Me.tsLblShow.Size = New System.Drawing.Size(729, 17)
        Me.tsLblShow.Spring = True
        Me.tsLblShow.Text = "就绪。。。"
        Me.tsLblShow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlHead
        '
        Me.pnlHead.Controls.Add(Me.txtJj)
        Me.pnlHead.Controls.Add(Me.txtXs)
        Me.pnlHead.Controls.Add(Me.LblJj)
        Me.pnlHead.Controls.Add(Me.btHeadRead)
        Me.pnlHead.Controls.Add(Me.btHead)
        Me.pnlHead.Controls.Add(Me.txtZz)
        Me.pnlHead.Controls.Add(Me.LblNb)
        Me.pnlHead.Controls.Add(Me.LblZz)
        Me.pnlHead.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHead.Location = New System.Drawing.Point(0, 0)
        Me.pnlHead.Name = "pnlHead"
        Me.pnlHead.Size = New System.Drawing.Size(744, 65)
        Me.pnlHead.TabIndex = 33
        '
        'txtJj
        '
        Me.txtJj.AllowDrop = True
        Me.txtJj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJj.Location = New System.Drawing.Point(335, 3)
        Me.txtJj.MaxLength = 63
        Me.txtJj.Multiline = True
        Me.txtJj.Name = "txtJj"
        Me.txtJj.Size = New System.Drawing.Size(406, 56)
        Me.txtJj.TabIndex = 5
        '
        'txtXs
        '
        Me.txtXs.AllowDrop = True
        Me.txtXs.Location = New System.Drawing.Point(61, 5)
        Me.txtXs.MaxLength = 11
        Me.txtXs.Name = "txtXs"
        Me.txtXs.Size = New System.Drawing.Size(177, 21)
        Me.txtXs.TabIndex = 3
        '
        'LblJj
        '
        Me.LblJj.AutoSize = True
        Me.LblJj.Location = New System.Drawing.Point(304, 11)
        Me.LblJj.Name = "LblJj"
        Me.LblJj.Size = New System.Drawing.Size(41, 12)
        Me.LblJj.TabIndex = 2
        Me.LblJj.Text = "简介："
        '
        'btHeadRead
        '
        Me.btHeadRead.Location = New System.Drawing.Point(244, 3)
        Me.btHeadRead.Name = "btHeadRead"
        Me.btHeadRead.Size = New System.Drawing.Size(59, 24)
        Me.btHeadRead.TabIndex = 15
        Me.btHeadRead.Text = "读取"
        Me.btHeadRead.UseVisualStyleBackColor = True
        '
        'btHead
        '
        Me.btHead.Location = New System.Drawing.Point(244, 29)
        Me.btHead.Name = "btHead"
        Me.btHead.Size = New System.Drawing.Size(85, 28)
        Me.btHead.TabIndex = 14
        Me.btHead.Text = "存储头部"
        Me.btHead.UseVisualStyleBackColor = True
        '
        'txtZz
        '
        Me.txtZz.AllowDrop = True
        Me.txtZz.Location = New System.Drawing.Point(61, 34)
        Me.txtZz.MaxLength = 23
        Me.txtZz.Name = "txtZz"
        Me.txtZz.Size = New System.Drawing.Size(177, 21)
        Me.txtZz.TabIndex = 4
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
        'LblZz
        '
        Me.LblZz.AutoSize = True
        Me.LblZz.Location = New System.Drawing.Point(24, 40)
        Me.LblZz.Name = "LblZz"
        Me.LblZz.Size = New System.Drawing.Size(41, 12)
        Me.LblZz.TabIndex = 1
        Me.LblZz.Text = "作者："
        '
        'Edit_Sky
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 502)
        Me.Controls.Add(Me.SplitSky)
        Me.Controls.Add(Me.pnlHead)
        Me.Controls.Add(Me.pnlStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(760, 540)
        Me.Name = "Edit_Sky"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit_Sky"
        Me.cmsSky.ResumeLayout(False)
        Me.SplitSky.Panel1.ResumeLayout(False)
        Me.SplitSky.Panel2.ResumeLayout(False)
        Me.SplitSky.Panel2.PerformLayout()
        Me.SplitSky.ResumeLayout(False)
        Me.PanelRead.ResumeLayout(False)
        Me.PanelRead.PerformLayout()
        Me.tsWrite.ResumeLayout(False)
        Me.tsWrite.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsSetShow.ResumeLayout(False)
        Me.tsSetShow.PerformLayout()
        Me.PanelLvShow.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.pnlHead.ResumeLayout(False)
        Me.pnlHead.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SkyTs3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky导入文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky清除章节 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky导出章节 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SkyTs4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Sky制作 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSky As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents E_SkyHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents E_SkyHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitSky As System.Windows.Forms.SplitContainer
    Friend WithEvents LvSky As System.Windows.Forms.ListView
    Friend WithEvents E_SkyHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtBt As System.Windows.Forms.TextBox
    Friend WithEvents Sky新增 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Sky阅读模式 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky导出选中章节 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky导出全部章节 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky清除选中章节 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky清除全部章节 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky第N章命名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky按顺序命N As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky全部命名N As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelLvShow As System.Windows.Forms.Panel
    Friend WithEvents btLvShow As System.Windows.Forms.Button
    Friend WithEvents tsSetShow As System.Windows.Forms.StatusStrip
    Friend WithEvents ts阅读设置 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents 字体设置 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 夜间模式 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 上一章 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下一章 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景设置 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDlg As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDlg As System.Windows.Forms.FontDialog
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents ckbAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents TimerRead As System.Windows.Forms.Timer
    Friend WithEvents ckbWarp As System.Windows.Forms.CheckBox
    Friend WithEvents PanelRead As System.Windows.Forms.Panel
    Friend WithEvents tsWrite As System.Windows.Forms.ToolStrip
    Friend WithEvents Skyts打开 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Skyts保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skyts撤销 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ckbReadNext As System.Windows.Forms.CheckBox
    Friend WithEvents Sky章节移动 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky章节上移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky章节下移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky内容清空 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky选中内容清空 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky所有清空 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skyts全选 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents btOpen As System.Windows.Forms.Button
    Friend WithEvents btGg As System.Windows.Forms.Button
    Friend WithEvents txtLj As System.Windows.Forms.TextBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents LblLj As System.Windows.Forms.Label
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents tsLblShow As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pnlHead As System.Windows.Forms.Panel
    Friend WithEvents txtJj As System.Windows.Forms.TextBox
    Friend WithEvents txtXs As System.Windows.Forms.TextBox
    Friend WithEvents LblJj As System.Windows.Forms.Label
    Friend WithEvents btHeadRead As System.Windows.Forms.Button
    Friend WithEvents btHead As System.Windows.Forms.Button
    Friend WithEvents txtZz As System.Windows.Forms.TextBox
    Friend WithEvents LblNb As System.Windows.Forms.Label
    Friend WithEvents LblZz As System.Windows.Forms.Label
    Friend WithEvents Skyts语音朗读 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFileDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Skyts朗读选项 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Voits朗读人 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Voits保存为WAV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Voits音频格式 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TimerVioce As System.Windows.Forms.Timer
    Friend WithEvents Voits停止朗读 As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
