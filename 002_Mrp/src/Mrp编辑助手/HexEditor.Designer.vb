Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HexEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HexEditor))
        Me.tsHex = New System.Windows.Forms.ToolStrip()
        Me.ts保存 = New System.Windows.Forms.ToolStripButton()
        Me.ts另存为 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsTpye = New System.Windows.Forms.ToolStripLabel()
        Me.tsCodeTpye = New System.Windows.Forms.ToolStripComboBox()
        Me.ts搜索文本 = New System.Windows.Forms.ToolStripTextBox()
        Me.ts查找 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ts查找文本 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts查找16进制数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts继续查找 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.VScbHex = New System.Windows.Forms.VScrollBar()
        Me.pctHex = New System.Windows.Forms.PictureBox()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.Status1 = New System.Windows.Forms.StatusBarPanel()
        Me.Status2 = New System.Windows.Forms.StatusBarPanel()
        Me.Status3 = New System.Windows.Forms.StatusBarPanel()
        Me.Status4 = New System.Windows.Forms.StatusBarPanel()
        Me.pctByte = New System.Windows.Forms.PictureBox()
        Me.pctText = New System.Windows.Forms.PictureBox()
        Me.pctByteOne = New System.Windows.Forms.PictureBox()
        Me.tsHex.SuspendLayout()
        CType(Me.pctHex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctByte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctByteOne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsHex
        '
        Me.tsHex.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts保存, Me.ts另存为, Me.toolStripSeparator, Me.tsTpye, Me.tsCodeTpye, Me.ts搜索文本, Me.ts查找, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.tsHex.Location = New System.Drawing.Point(0, 0)
        Me.tsHex.Name = "tsHex"
        Me.tsHex.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsHex.Size = New System.Drawing.Size(634, 25)
        Me.tsHex.TabIndex = 4
        Me.tsHex.Text = "ToolStrip1"
        '
        'ts保存
        '
        Me.ts保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts保存.Image = CType(resources.GetObject("ts保存.Image"), System.Drawing.Image)
        Me.ts保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts保存.Name = "ts保存"
        Me.ts保存.Size = New System.Drawing.Size(23, 22)
        Me.ts保存.Text = "保存(&S)"
        '
        'ts另存为
        '
        Me.ts另存为.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts另存为.Image = My.Resources.Resources.SaveAs
        Me.ts另存为.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts另存为.Name = "ts另存为"
        Me.ts另存为.Size = New System.Drawing.Size(23, 22)
        Me.ts另存为.Text = "另存为(&A)"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tsTpye
        '
        Me.tsTpye.Name = "tsTpye"
        Me.tsTpye.Size = New System.Drawing.Size(35, 22)
        Me.tsTpye.Text = "编码:"
        '
        'tsCodeTpye
        '
        Me.tsCodeTpye.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsCodeTpye.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.tsCodeTpye.Items.AddRange(New Object() {"ANSI", "BigEndianUnicode", "Unicode", "UTF-8", "UTF-7"})
        Me.tsCodeTpye.Name = "tsCodeTpye"
        Me.tsCodeTpye.Size = New System.Drawing.Size(120, 25)
        '
        'ts搜索文本
        '
        Me.ts搜索文本.Name = "ts搜索文本"
        Me.ts搜索文本.Size = New System.Drawing.Size(120, 25)
        '
        'ts查找
        '
        Me.ts查找.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts查找文本, Me.ts查找16进制数, Me.ToolStripMenuItem1, Me.ts继续查找})
        Me.ts查找.Image = My.Resources.Resources.search
        Me.ts查找.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts查找.Name = "ts查找"
        Me.ts查找.Size = New System.Drawing.Size(61, 22)
        Me.ts查找.Text = "查找"
        '
        'ts查找文本
        '
        Me.ts查找文本.Name = "ts查找文本"
        Me.ts查找文本.Size = New System.Drawing.Size(150, 22)
        Me.ts查找文本.Text = "查找文本"
        '
        'ts查找16进制数
        '
        Me.ts查找16进制数.Name = "ts查找16进制数"
        Me.ts查找16进制数.Size = New System.Drawing.Size(150, 22)
        Me.ts查找16进制数.Text = "查找16进制数"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(147, 6)
        '
        'ts继续查找
        '
        Me.ts继续查找.Name = "ts继续查找"
        Me.ts继续查找.Size = New System.Drawing.Size(150, 22)
        Me.ts继续查找.Text = "继续查找"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.Setting
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripButton2.Text = "替换文本/进制"
        '
        'VScbHex
        '
        Me.VScbHex.Dock = System.Windows.Forms.DockStyle.Right
        Me.VScbHex.LargeChange = 1
        Me.VScbHex.Location = New System.Drawing.Point(614, 25)
        Me.VScbHex.Maximum = 0
        Me.VScbHex.Name = "VScbHex"
        Me.VScbHex.Size = New System.Drawing.Size(20, 368)
        Me.VScbHex.TabIndex = 5
        '
        'pctHex
        '
        Me.pctHex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pctHex.Location = New System.Drawing.Point(0, 25)
        Me.pctHex.Name = "pctHex"
        Me.pctHex.Size = New System.Drawing.Size(614, 368)
        Me.pctHex.TabIndex = 6
        Me.pctHex.TabStop = False
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 393)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Status1, Me.Status2, Me.Status3, Me.Status4})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(634, 19)
        Me.StatusBar.TabIndex = 8
        Me.StatusBar.Text = "StatusBar1"
        '
        'Status1
        '
        Me.Status1.Name = "Status1"
        Me.Status1.Text = "总长度:"
        Me.Status1.Width = 160
        '
        'Status2
        '
        Me.Status2.Name = "Status2"
        Me.Status2.Text = "偏移:"
        Me.Status2.Width = 160
        '
        'Status3
        '
        Me.Status3.Name = "Status3"
        Me.Status3.Text = "当前值:"
        Me.Status3.Width = 120
        '
        'Status4
        '
        Me.Status4.Name = "Status4"
        Me.Status4.Text = "..."
        '
        'pctByte
        '
        Me.pctByte.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.pctByte.Location = New System.Drawing.Point(351, 205)
        Me.pctByte.Name = "pctByte"
        Me.pctByte.Size = New System.Drawing.Size(20, 14)
        Me.pctByte.TabIndex = 9
        Me.pctByte.TabStop = False
        '
        'pctText
        '
        Me.pctText.BackColor = System.Drawing.Color.CadetBlue
        Me.pctText.Location = New System.Drawing.Point(476, 246)
        Me.pctText.Name = "pctText"
        Me.pctText.Size = New System.Drawing.Size(10, 14)
        Me.pctText.TabIndex = 10
        Me.pctText.TabStop = False
        '
        'pctByteOne
        '
        Me.pctByteOne.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.pctByteOne.Location = New System.Drawing.Point(286, 197)
        Me.pctByteOne.Name = "pctByteOne"
        Me.pctByteOne.Size = New System.Drawing.Size(10, 14)
        Me.pctByteOne.TabIndex = 11
        Me.pctByteOne.TabStop = False
        Me.pctByteOne.Visible = False
        '
        'HexEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 412)
        Me.Controls.Add(Me.pctByteOne)
        Me.Controls.Add(Me.pctText)
        Me.Controls.Add(Me.pctByte)
        Me.Controls.Add(Me.pctHex)
        Me.Controls.Add(Me.VScbHex)
        Me.Controls.Add(Me.tsHex)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "HexEditor"
        Me.Text = "HexEdit"
        Me.tsHex.ResumeLayout(False)
        Me.tsHex.PerformLayout()
        CType(Me.pctHex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctByte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctByteOne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsHex As System.Windows.Forms.ToolStrip
    Friend WithEvents ts保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VScbHex As System.Windows.Forms.VScrollBar
    Friend WithEvents pctHex As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents Status1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Status2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Status3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Status4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pctByte As System.Windows.Forms.PictureBox
    Friend WithEvents pctText As System.Windows.Forms.PictureBox
    Friend WithEvents pctByteOne As System.Windows.Forms.PictureBox
    Friend WithEvents ts另存为 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts搜索文本 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsCodeTpye As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsTpye As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts查找 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ts查找文本 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts查找16进制数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts继续查找 As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
