Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MRPBook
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsLblBh = New System.Windows.Forms.ToolStripLabel
        Me.tsTxtBh = New System.Windows.Forms.ToolStripTextBox
        Me.LblTitle = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.LvMBook = New System.Windows.Forms.ListView
        Me.ChPage = New System.Windows.Forms.ColumnHeader
        Me.ChTitle = New System.Windows.Forms.ColumnHeader
        Me.ChBody = New System.Windows.Forms.ColumnHeader
        Me.txtNr = New System.Windows.Forms.TextBox
        Me.MBookts打开 = New System.Windows.Forms.ToolStripButton
        Me.MBookts保存 = New System.Windows.Forms.ToolStripButton
        Me.MBookts写回 = New System.Windows.Forms.ToolStripButton
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblBh, Me.tsTxtBh, Me.MBookts打开, Me.MBookts保存, Me.MBookts写回})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(560, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsLblBh
        '
        Me.tsLblBh.Name = "tsLblBh"
        Me.tsLblBh.Text = "APPID："
        '
        'tsTxtBh
        '
        Me.tsTxtBh.Name = "tsTxtBh"
        Me.tsTxtBh.Size = New System.Drawing.Size(100, 25)
        '
        'MBookts打开
        '
        Me.MBookts打开.Name = "MBookts打开"
        Me.MBookts打开.Text = "打开(&O)"
        Me.MBookts打开.ToolTipText = "打开文本文件替换本页内容。只支持ANSI编码。"
        '
        'MBookts保存
        '
        Me.MBookts保存.Name = "MBookts保存"
        Me.MBookts保存.Text = "保存(&S)"
        Me.MBookts保存.ToolTipText = "保存本页内容。"
        '
        'MBookts写回
        '
        Me.MBookts写回.Name = "MBookts写回"
        Me.MBookts写回.Text = "写回Mrp(&W)"
        Me.MBookts写回.ToolTipText = "将各页、APPID和书名写回Mrp解压/打包列表。"
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Location = New System.Drawing.Point(6, 33)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Text = "书名："
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(50, 30)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(250, 21)
        Me.txtTitle.TabIndex = 1
        '
        'LvMBook
        '
        Me.LvMBook.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ChPage, Me.ChTitle, Me.ChBody})
        Me.LvMBook.FullRowSelect = True
        Me.LvMBook.HideSelection = False
        Me.LvMBook.Location = New System.Drawing.Point(6, 57)
        Me.LvMBook.MultiSelect = False
        Me.LvMBook.Name = "LvMBook"
        Me.LvMBook.Size = New System.Drawing.Size(200, 300)
        Me.LvMBook.TabIndex = 2
        Me.LvMBook.View = System.Windows.Forms.View.Details
        '
        'ChPage
        '
        Me.ChPage.Text = "页码"
        Me.ChPage.Width = 40
        '
        'ChTitle
        '
        Me.ChTitle.Text = "标题"
        Me.ChTitle.Width = 140
        '
        'ChBody
        '
        Me.ChBody.Text = "正文"
        Me.ChBody.Width = 0
        '
        'txtNr
        '
        Me.txtNr.Location = New System.Drawing.Point(212, 57)
        Me.txtNr.Multiline = True
        Me.txtNr.Name = "txtNr"
        Me.txtNr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNr.Size = New System.Drawing.Size(340, 300)
        Me.txtNr.TabIndex = 3
        '
        'MRPBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 365)
        Me.Controls.Add(Me.txtNr)
        Me.Controls.Add(Me.LvMBook)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "MRPBook"
        Me.Text = "MRPBook"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsLblBh As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsTxtBh As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents LvMBook As System.Windows.Forms.ListView
    Friend WithEvents ChPage As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChBody As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents MBookts打开 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MBookts保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MBookts写回 As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
End Class
End Namespace
