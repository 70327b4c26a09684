Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Edit_Skp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Edit_Skp))
        Me.LblCc = New System.Windows.Forms.Label
        Me.LblXs = New System.Windows.Forms.Label
        Me.LblJs = New System.Windows.Forms.Label
        Me.txtCc1 = New System.Windows.Forms.TextBox
        Me.txtXs = New System.Windows.Forms.TextBox
        Me.txtJs = New System.Windows.Forms.TextBox
        Me.txtCc2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SplitSkp = New System.Windows.Forms.SplitContainer
        Me.LvSkp = New System.Windows.Forms.ListView
        Me.SkpHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SkpHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SkpHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SkpHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SkpHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SkpHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SkpHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SkpHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cssSkp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Skp提取图片 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp提取选中图片 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp提取全部图片 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp清除图片 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp清除选中图片 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp清空图片 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkpTs1 = New System.Windows.Forms.ToolStripSeparator
        Me.Skp编辑说明 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkpTs2 = New System.Windows.Forms.ToolStripSeparator
        Me.Skp图片上移 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp图片下移 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkpTs3 = New System.Windows.Forms.ToolStripSeparator
        Me.Skp自动播放 = New System.Windows.Forms.ToolStripMenuItem
        Me.SkpTs4 = New System.Windows.Forms.ToolStripSeparator
        Me.Skp全选 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp导入图片 = New System.Windows.Forms.ToolStripMenuItem
        Me.Skp合成 = New System.Windows.Forms.ToolStripMenuItem
        Me.gbReadMe = New System.Windows.Forms.GroupBox
        Me.txtSm = New System.Windows.Forms.TextBox
        Me.txtZj = New System.Windows.Forms.TextBox
        Me.btReadHide = New System.Windows.Forms.Button
        Me.btReadOk = New System.Windows.Forms.Button
        Me.LblSm = New System.Windows.Forms.Label
        Me.LblZj = New System.Windows.Forms.Label
        Me.pctSkp = New System.Windows.Forms.PictureBox
        Me.Status = New System.Windows.Forms.StatusStrip
        Me.tsLblShow = New System.Windows.Forms.ToolStripStatusLabel
        Me.LblLj = New System.Windows.Forms.Label
        Me.txtLj = New System.Windows.Forms.TextBox
        Me.btGg = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btOpen = New System.Windows.Forms.Button
        Me.btHead = New System.Windows.Forms.Button
        Me.btHeadRead = New System.Windows.Forms.Button
        Me.pnlHead = New System.Windows.Forms.Panel
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.SplitSkp.Panel1.SuspendLayout()
        Me.SplitSkp.Panel2.SuspendLayout()
        Me.SplitSkp.SuspendLayout()
        Me.cssSkp.SuspendLayout()
        Me.gbReadMe.SuspendLayout()
        CType(Me.pctSkp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status.SuspendLayout()
        Me.pnlHead.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblCc
        '
        Me.LblCc.AutoSize = True
        Me.LblCc.Location = New System.Drawing.Point(12, 13)
        Me.LblCc.Name = "LblCc"
        Me.LblCc.Size = New System.Drawing.Size(41, 12)
        Me.LblCc.TabIndex = 0
        Me.LblCc.Text = "尺寸："
        '
        'LblXs
        '
        Me.LblXs.AutoSize = True
        Me.LblXs.Location = New System.Drawing.Point(3, 49)
        Me.LblXs.Name = "LblXs"
        Me.LblXs.Size = New System.Drawing.Size(53, 12)
        Me.LblXs.TabIndex = 1
        Me.LblXs.Text = "显示名："
        '
        'LblJs
        '
        Me.LblJs.AutoSize = True
        Me.LblJs.Location = New System.Drawing.Point(288, 13)
        Me.LblJs.Name = "LblJs"
        Me.LblJs.Size = New System.Drawing.Size(41, 12)
        Me.LblJs.TabIndex = 2
        Me.LblJs.Text = "介绍："
        '
        'txtCc1
        '
        Me.txtCc1.Location = New System.Drawing.Point(49, 11)
        Me.txtCc1.MaxLength = 3
        Me.txtCc1.Name = "txtCc1"
        Me.txtCc1.Size = New System.Drawing.Size(67, 21)
        Me.txtCc1.TabIndex = 3
        Me.txtCc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCc1, "宽度")
        '
        'txtXs
        '
        Me.txtXs.AllowDrop = True
        Me.txtXs.Location = New System.Drawing.Point(49, 46)
        Me.txtXs.MaxLength = 255
        Me.txtXs.Name = "txtXs"
        Me.txtXs.Size = New System.Drawing.Size(168, 21)
        Me.txtXs.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtXs, "显示名")
        '
        'txtJs
        '
        Me.txtJs.AllowDrop = True
        Me.txtJs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtJs.Location = New System.Drawing.Point(320, 11)
        Me.txtJs.MaxLength = 255
        Me.txtJs.Multiline = True
        Me.txtJs.Name = "txtJs"
        Me.txtJs.Size = New System.Drawing.Size(368, 56)
        Me.txtJs.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtJs, "介绍")
        '
        'txtCc2
        '
        Me.txtCc2.Location = New System.Drawing.Point(145, 11)
        Me.txtCc2.MaxLength = 3
        Me.txtCc2.Name = "txtCc2"
        Me.txtCc2.Size = New System.Drawing.Size(72, 21)
        Me.txtCc2.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtCc2, "高度")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(122, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "×"
        '
        'SplitSkp
        '
        Me.SplitSkp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitSkp.Location = New System.Drawing.Point(0, 73)
        Me.SplitSkp.Name = "SplitSkp"
        '
        'SplitSkp.Panel1
        '
        Me.SplitSkp.Panel1.Controls.Add(Me.LvSkp)
        '
        'SplitSkp.Panel2
        '
        Me.SplitSkp.Panel2.Controls.Add(Me.gbReadMe)
        Me.SplitSkp.Panel2.Controls.Add(Me.pctSkp)
        Me.SplitSkp.Size = New System.Drawing.Size(694, 388)
        Me.SplitSkp.SplitterDistance = 308
        Me.SplitSkp.TabIndex = 8
        '
        'LvSkp
        '
        Me.LvSkp.AllowDrop = True
        Me.LvSkp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SkpHeader1, Me.SkpHeader2, Me.SkpHeader3, Me.SkpHeader4, Me.SkpHeader5, Me.SkpHeader6, Me.SkpHeader7, Me.SkpHeader8})
        Me.LvSkp.ContextMenuStrip = Me.cssSkp
        Me.LvSkp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvSkp.FullRowSelect = True
        Me.LvSkp.HideSelection = False
        Me.LvSkp.Location = New System.Drawing.Point(0, 0)
        Me.LvSkp.Name = "LvSkp"
        Me.LvSkp.Size = New System.Drawing.Size(308, 388)
        Me.LvSkp.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.LvSkp, "合成时请不要改变前三张图片。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "请确定拖入的是jpg格式图片。")
        Me.LvSkp.UseCompatibleStateImageBehavior = False
        Me.LvSkp.View = System.Windows.Forms.View.Details
        '
        'SkpHeader1
        '
        Me.SkpHeader1.Text = "序号"
        Me.SkpHeader1.Width = 40
        '
        'SkpHeader2
        '
        Me.SkpHeader2.Text = "图片尺寸"
        Me.SkpHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SkpHeader3
        '
        Me.SkpHeader3.Text = "偏移"
        Me.SkpHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SkpHeader4
        '
        Me.SkpHeader4.Text = "字节数"
        Me.SkpHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SkpHeader5
        '
        Me.SkpHeader5.Text = "注解"
        '
        'SkpHeader6
        '
        Me.SkpHeader6.Text = "注解长度"
        Me.SkpHeader6.Width = 0
        '
        'SkpHeader7
        '
        Me.SkpHeader7.Text = "说明"
        Me.SkpHeader7.Width = 120
        '
        'SkpHeader8
        '
        Me.SkpHeader8.Text = "说明长度"
        Me.SkpHeader8.Width = 0
        '
        'cssSkp
        '
        Me.cssSkp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Skp提取图片, Me.Skp清除图片, Me.SkpTs1, Me.Skp编辑说明, Me.SkpTs2, Me.Skp图片上移, Me.Skp图片下移, Me.SkpTs3, Me.Skp自动播放, Me.SkpTs4, Me.Skp全选, Me.Skp导入图片, Me.Skp合成})
        Me.cssSkp.Name = "cssSkp"
        Me.cssSkp.Size = New System.Drawing.Size(195, 248)
        '
        'Skp提取图片
        '
        Me.Skp提取图片.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Skp提取选中图片, Me.Skp提取全部图片})
        Me.Skp提取图片.Name = "Skp提取图片"
        Me.Skp提取图片.Size = New System.Drawing.Size(194, 22)
        Me.Skp提取图片.Text = "提取图片"
        '
        'Skp提取选中图片
        '
        Me.Skp提取选中图片.Name = "Skp提取选中图片"
        Me.Skp提取选中图片.Size = New System.Drawing.Size(148, 22)
        Me.Skp提取选中图片.Text = "提取选中图片"
        '
        'Skp提取全部图片
        '
        Me.Skp提取全部图片.Name = "Skp提取全部图片"
        Me.Skp提取全部图片.Size = New System.Drawing.Size(148, 22)
        Me.Skp提取全部图片.Text = "提取全部图片"
        '
        'Skp清除图片
        '
        Me.Skp清除图片.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Skp清除选中图片, Me.Skp清空图片})
        Me.Skp清除图片.Name = "Skp清除图片"
        Me.Skp清除图片.Size = New System.Drawing.Size(194, 22)
        Me.Skp清除图片.Text = "清除图片"
        '
        'Skp清除选中图片
        '
        Me.Skp清除选中图片.Name = "Skp清除选中图片"
        Me.Skp清除选中图片.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Skp清除选中图片.Size = New System.Drawing.Size(193, 22)
        Me.Skp清除选中图片.Text = "清除选中图片"
        '
        'Skp清空图片
        '
        Me.Skp清空图片.Image = Global.My.Resources.Resources.Empty
        Me.Skp清空图片.Name = "Skp清空图片"
        Me.Skp清空图片.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Skp清空图片.Size = New System.Drawing.Size(193, 22)
        Me.Skp清空图片.Text = "清空图片"
        '
        'SkpTs1
        '
        Me.SkpTs1.Name = "SkpTs1"
        Me.SkpTs1.Size = New System.Drawing.Size(191, 6)
        '
        'Skp编辑说明
        '
        Me.Skp编辑说明.Name = "Skp编辑说明"
        Me.Skp编辑说明.Size = New System.Drawing.Size(194, 22)
        Me.Skp编辑说明.Text = "查看/编辑说明"
        Me.Skp编辑说明.ToolTipText = "可在图片上双击！"
        '
        'SkpTs2
        '
        Me.SkpTs2.Name = "SkpTs2"
        Me.SkpTs2.Size = New System.Drawing.Size(191, 6)
        '
        'Skp图片上移
        '
        Me.Skp图片上移.Image = Global.My.Resources.Resources.Up
        Me.Skp图片上移.Name = "Skp图片上移"
        Me.Skp图片上移.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.Skp图片上移.Size = New System.Drawing.Size(194, 22)
        Me.Skp图片上移.Text = "图片上移"
        '
        'Skp图片下移
        '
        Me.Skp图片下移.Image = Global.My.Resources.Resources.Down
        Me.Skp图片下移.Name = "Skp图片下移"
        Me.Skp图片下移.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.Skp图片下移.Size = New System.Drawing.Size(194, 22)
        Me.Skp图片下移.Text = "图片下移"
        '
        'SkpTs3
        '
        Me.SkpTs3.Name = "SkpTs3"
        Me.SkpTs3.Size = New System.Drawing.Size(191, 6)
        '
        'Skp自动播放
        '
        Me.Skp自动播放.Name = "Skp自动播放"
        Me.Skp自动播放.Size = New System.Drawing.Size(194, 22)
        Me.Skp自动播放.Text = "自动播放图片"
        Me.Skp自动播放.ToolTipText = "从头到尾自动浏览图片"
        '
        'SkpTs4
        '
        Me.SkpTs4.Name = "SkpTs4"
        Me.SkpTs4.Size = New System.Drawing.Size(191, 6)
        Me.SkpTs4.Visible = False
        '
        'Skp全选
        '
        Me.Skp全选.Name = "Skp全选"
        Me.Skp全选.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Skp全选.Size = New System.Drawing.Size(194, 22)
        Me.Skp全选.Text = "全选"
        Me.Skp全选.Visible = False
        '
        'Skp导入图片
        '
        Me.Skp导入图片.Image = Global.My.Resources.Resources.Open
        Me.Skp导入图片.Name = "Skp导入图片"
        Me.Skp导入图片.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Skp导入图片.Size = New System.Drawing.Size(194, 22)
        Me.Skp导入图片.Text = "导入图片"
        '
        'Skp合成
        '
        Me.Skp合成.Image = Global.My.Resources.Resources.Save
        Me.Skp合成.Name = "Skp合成"
        Me.Skp合成.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Skp合成.Size = New System.Drawing.Size(194, 22)
        Me.Skp合成.Text = "合成Skp"
        '
        'gbReadMe
        '
        Me.gbReadMe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbReadMe.Controls.Add(Me.txtSm)
        Me.gbReadMe.Controls.Add(Me.txtZj)
        Me.gbReadMe.Controls.Add(Me.btReadHide)
        Me.gbReadMe.Controls.Add(Me.btReadOk)
        Me.gbReadMe.Controls.Add(Me.LblSm)
        Me.gbReadMe.Controls.Add(Me.LblZj)
        Me.gbReadMe.Location = New System.Drawing.Point(3, 297)
        Me.gbReadMe.Name = "gbReadMe"
        Me.gbReadMe.Size = New System.Drawing.Size(376, 88)
        Me.gbReadMe.TabIndex = 3
        Me.gbReadMe.TabStop = False
        Me.gbReadMe.Visible = False
        '
        'txtSm
        '
        Me.txtSm.AllowDrop = True
        Me.txtSm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSm.Location = New System.Drawing.Point(85, 38)
        Me.txtSm.MaxLength = 255
        Me.txtSm.Multiline = True
        Me.txtSm.Name = "txtSm"
        Me.txtSm.Size = New System.Drawing.Size(285, 47)
        Me.txtSm.TabIndex = 1
        '
        'txtZj
        '
        Me.txtZj.AllowDrop = True
        Me.txtZj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZj.Location = New System.Drawing.Point(85, 14)
        Me.txtZj.MaxLength = 255
        Me.txtZj.Name = "txtZj"
        Me.txtZj.Size = New System.Drawing.Size(285, 21)
        Me.txtZj.TabIndex = 2
        '
        'btReadHide
        '
        Me.btReadHide.Location = New System.Drawing.Point(9, 17)
        Me.btReadHide.Name = "btReadHide"
        Me.btReadHide.Size = New System.Drawing.Size(43, 21)
        Me.btReadHide.TabIndex = 6
        Me.btReadHide.Text = "隐藏"
        Me.btReadHide.UseVisualStyleBackColor = True
        '
        'btReadOk
        '
        Me.btReadOk.Location = New System.Drawing.Point(9, 58)
        Me.btReadOk.Name = "btReadOk"
        Me.btReadOk.Size = New System.Drawing.Size(70, 25)
        Me.btReadOk.TabIndex = 5
        Me.btReadOk.Text = "确定修改"
        Me.btReadOk.UseVisualStyleBackColor = True
        '
        'LblSm
        '
        Me.LblSm.AutoSize = True
        Me.LblSm.ForeColor = System.Drawing.Color.Blue
        Me.LblSm.Location = New System.Drawing.Point(55, 41)
        Me.LblSm.Name = "LblSm"
        Me.LblSm.Size = New System.Drawing.Size(35, 12)
        Me.LblSm.TabIndex = 4
        Me.LblSm.Text = "说明:"
        '
        'LblZj
        '
        Me.LblZj.AutoSize = True
        Me.LblZj.ForeColor = System.Drawing.Color.Blue
        Me.LblZj.Location = New System.Drawing.Point(55, 17)
        Me.LblZj.Name = "LblZj"
        Me.LblZj.Size = New System.Drawing.Size(35, 12)
        Me.LblZj.TabIndex = 3
        Me.LblZj.Text = "注解:"
        '
        'pctSkp
        '
        Me.pctSkp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pctSkp.Location = New System.Drawing.Point(0, 0)
        Me.pctSkp.Name = "pctSkp"
        Me.pctSkp.Size = New System.Drawing.Size(382, 388)
        Me.pctSkp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctSkp.TabIndex = 0
        Me.pctSkp.TabStop = False
        '
        'Status
        '
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblShow})
        Me.Status.Location = New System.Drawing.Point(0, 29)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(694, 22)
        Me.Status.TabIndex = 9
        Me.Status.Text = "StatusStrip1"
        '
        'tsLblShow
        '
        Me.tsLblShow.Name = "tsLblShow"
        Me.tsLblShow.Size = New System.Drawing.Size(679, 17)
        Me.tsLblShow.Spring = True
        Me.tsLblShow.Text = "就绪。。。"
        Me.tsLblShow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblLj
        '
        Me.LblLj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblLj.AutoSize = True
        Me.LblLj.Location = New System.Drawing.Point(3, 9)
        Me.LblLj.Name = "LblLj"
        Me.LblLj.Size = New System.Drawing.Size(95, 12)
        Me.LblLj.TabIndex = 10
        Me.LblLj.Text = "提取/合成路径："
        '
        'txtLj
        '
        Me.txtLj.AllowDrop = True
        Me.txtLj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLj.Location = New System.Drawing.Point(94, 6)
        Me.txtLj.Name = "txtLj"
        Me.txtLj.Size = New System.Drawing.Size(489, 21)
        Me.txtLj.TabIndex = 11
        '
        'btGg
        '
        Me.btGg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btGg.Location = New System.Drawing.Point(589, 3)
        Me.btGg.Name = "btGg"
        Me.btGg.Size = New System.Drawing.Size(49, 24)
        Me.btGg.TabIndex = 12
        Me.btGg.Text = "更改"
        Me.ToolTip1.SetToolTip(Me.btGg, "更改提取/打包路径。")
        Me.btGg.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.FileName = "OpenFileDialog1"
        Me.OpenFileDlg.Multiselect = True
        '
        'FolderDlg
        '
        Me.FolderDlg.Description = "请选择路径："
        '
        'btOpen
        '
        Me.btOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOpen.Location = New System.Drawing.Point(644, 3)
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(44, 24)
        Me.btOpen.TabIndex = 13
        Me.btOpen.Text = "打开"
        Me.ToolTip1.SetToolTip(Me.btOpen, "更改提取/打包路径。")
        Me.btOpen.UseVisualStyleBackColor = True
        '
        'btHead
        '
        Me.btHead.Location = New System.Drawing.Point(223, 39)
        Me.btHead.Name = "btHead"
        Me.btHead.Size = New System.Drawing.Size(85, 28)
        Me.btHead.TabIndex = 0
        Me.btHead.Text = "存储头部"
        Me.btHead.UseVisualStyleBackColor = True
        '
        'btHeadRead
        '
        Me.btHeadRead.Location = New System.Drawing.Point(223, 8)
        Me.btHeadRead.Name = "btHeadRead"
        Me.btHeadRead.Size = New System.Drawing.Size(59, 24)
        Me.btHeadRead.TabIndex = 16
        Me.btHeadRead.Text = "读取"
        Me.btHeadRead.UseVisualStyleBackColor = True
        '
        'pnlHead
        '
        Me.pnlHead.Controls.Add(Me.txtXs)
        Me.pnlHead.Controls.Add(Me.txtCc1)
        Me.pnlHead.Controls.Add(Me.txtJs)
        Me.pnlHead.Controls.Add(Me.txtCc2)
        Me.pnlHead.Controls.Add(Me.LblXs)
        Me.pnlHead.Controls.Add(Me.LblCc)
        Me.pnlHead.Controls.Add(Me.LblJs)
        Me.pnlHead.Controls.Add(Me.btHead)
        Me.pnlHead.Controls.Add(Me.Label4)
        Me.pnlHead.Controls.Add(Me.btHeadRead)
        Me.pnlHead.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHead.Location = New System.Drawing.Point(0, 0)
        Me.pnlHead.Name = "pnlHead"
        Me.pnlHead.Size = New System.Drawing.Size(694, 73)
        Me.pnlHead.TabIndex = 17
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.txtLj)
        Me.pnlStatus.Controls.Add(Me.btOpen)
        Me.pnlStatus.Controls.Add(Me.btGg)
        Me.pnlStatus.Controls.Add(Me.Status)
        Me.pnlStatus.Controls.Add(Me.LblLj)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Location = New System.Drawing.Point(0, 461)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(694, 51)
        Me.pnlStatus.TabIndex = 18
        '
        'Edit_Skp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 512)
        Me.Controls.Add(Me.SplitSkp)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.pnlHead)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(700, 540)
        Me.Name = "Edit_Skp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit_Skp"
        Me.SplitSkp.Panel1.ResumeLayout(False)
        Me.SplitSkp.Panel2.ResumeLayout(False)
        Me.SplitSkp.ResumeLayout(False)
        Me.cssSkp.ResumeLayout(False)
        Me.gbReadMe.ResumeLayout(False)
        Me.gbReadMe.PerformLayout()
        CType(Me.pctSkp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.pnlHead.ResumeLayout(False)
        Me.pnlHead.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblCc As System.Windows.Forms.Label
    Friend WithEvents LblXs As System.Windows.Forms.Label
    Friend WithEvents LblJs As System.Windows.Forms.Label
    Friend WithEvents txtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtXs As System.Windows.Forms.TextBox
    Friend WithEvents txtJs As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SplitSkp As System.Windows.Forms.SplitContainer
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents tsLblShow As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LvSkp As System.Windows.Forms.ListView
    Friend WithEvents SkpHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkpHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblLj As System.Windows.Forms.Label
    Friend WithEvents txtLj As System.Windows.Forms.TextBox
    Friend WithEvents btGg As System.Windows.Forms.Button
    Friend WithEvents SkpHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkpHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkpHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pctSkp As System.Windows.Forms.PictureBox
    Friend WithEvents cssSkp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Skp提取图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skp自动播放 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Skp清除图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtSm As System.Windows.Forms.TextBox
    Friend WithEvents Skp编辑说明 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SkpTs4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skp合成 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp导入图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btOpen As System.Windows.Forms.Button
    Friend WithEvents SkpHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkpHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SkpHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents gbReadMe As System.Windows.Forms.GroupBox
    Friend WithEvents txtZj As System.Windows.Forms.TextBox
    Friend WithEvents btReadOk As System.Windows.Forms.Button
    Friend WithEvents LblSm As System.Windows.Forms.Label
    Friend WithEvents LblZj As System.Windows.Forms.Label
    Friend WithEvents btReadHide As System.Windows.Forms.Button
    Friend WithEvents btHead As System.Windows.Forms.Button
    Friend WithEvents Skp提取选中图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp提取全部图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp清除选中图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp清空图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp图片上移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp图片下移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btHeadRead As System.Windows.Forms.Button
    Friend WithEvents pnlHead As System.Windows.Forms.Panel
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
End Class
End Namespace
