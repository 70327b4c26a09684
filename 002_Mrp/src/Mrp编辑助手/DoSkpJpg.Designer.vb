Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoSkpJpg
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
        Me.btToSkp = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.LblWidth = New System.Windows.Forms.Label
        Me.LblHeight = New System.Windows.Forms.Label
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.btToFolder = New System.Windows.Forms.Button
        Me.LblLj = New System.Windows.Forms.Label
        Me.txtLj = New System.Windows.Forms.TextBox
        Me.btChange = New System.Windows.Forms.Button
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.LblQuality = New System.Windows.Forms.Label
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btToSkp
        '
        Me.btToSkp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btToSkp.Location = New System.Drawing.Point(311, 83)
        Me.btToSkp.Name = "btToSkp"
        Me.btToSkp.Size = New System.Drawing.Size(132, 32)
        Me.btToSkp.TabIndex = 0
        Me.btToSkp.Text = "并处理至Skp合成窗口"
        '
        'btCancel
        '
        Me.btCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(14, 83)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(142, 32)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "取消"
        '
        'LblWidth
        '
        Me.LblWidth.AutoSize = True
        Me.LblWidth.Location = New System.Drawing.Point(12, 27)
        Me.LblWidth.Name = "LblWidth"
        Me.LblWidth.Size = New System.Drawing.Size(59, 12)
        Me.LblWidth.TabIndex = 1
        Me.LblWidth.Text = "设定宽度:"
        '
        'LblHeight
        '
        Me.LblHeight.AutoSize = True
        Me.LblHeight.Location = New System.Drawing.Point(12, 59)
        Me.LblHeight.Name = "LblHeight"
        Me.LblHeight.Size = New System.Drawing.Size(59, 12)
        Me.LblHeight.TabIndex = 2
        Me.LblHeight.Text = "设定高度:"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(77, 24)
        Me.txtWidth.MaxLength = 3
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(79, 21)
        Me.txtWidth.TabIndex = 3
        Me.txtWidth.Text = "240"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(77, 56)
        Me.txtHeight.MaxLength = 3
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(79, 21)
        Me.txtHeight.TabIndex = 4
        Me.txtHeight.Text = "320"
        '
        'btToFolder
        '
        Me.btToFolder.Location = New System.Drawing.Point(168, 83)
        Me.btToFolder.Name = "btToFolder"
        Me.btToFolder.Size = New System.Drawing.Size(132, 32)
        Me.btToFolder.TabIndex = 5
        Me.btToFolder.Text = "只处理至文件夹"
        Me.btToFolder.UseVisualStyleBackColor = True
        '
        'LblLj
        '
        Me.LblLj.AutoSize = True
        Me.LblLj.Location = New System.Drawing.Point(12, 138)
        Me.LblLj.Name = "LblLj"
        Me.LblLj.Size = New System.Drawing.Size(59, 12)
        Me.LblLj.TabIndex = 6
        Me.LblLj.Text = "处理路径:"
        '
        'txtLj
        '
        Me.txtLj.Location = New System.Drawing.Point(77, 135)
        Me.txtLj.Name = "txtLj"
        Me.txtLj.Size = New System.Drawing.Size(295, 21)
        Me.txtLj.TabIndex = 7
        '
        'btChange
        '
        Me.btChange.Location = New System.Drawing.Point(385, 132)
        Me.btChange.Name = "btChange"
        Me.btChange.Size = New System.Drawing.Size(58, 25)
        Me.btChange.TabIndex = 8
        Me.btChange.Text = "更改"
        Me.btChange.UseVisualStyleBackColor = True
        '
        'FolderDlg
        '
        Me.FolderDlg.Description = "请选择更改文件夹："
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Location = New System.Drawing.Point(162, 47)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(281, 24)
        Me.TrackBar1.TabIndex = 9
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar1.Value = 60
        '
        'LblQuality
        '
        Me.LblQuality.AutoSize = True
        Me.LblQuality.Location = New System.Drawing.Point(166, 24)
        Me.LblQuality.Name = "LblQuality"
        Me.LblQuality.Size = New System.Drawing.Size(77, 12)
        Me.LblQuality.TabIndex = 10
        Me.LblQuality.Text = "图片质量：60"
        '
        'DoSkpJpg
        '
        Me.AcceptButton = Me.btToSkp
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(455, 166)
        Me.Controls.Add(Me.LblQuality)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.btChange)
        Me.Controls.Add(Me.txtLj)
        Me.Controls.Add(Me.LblLj)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btToSkp)
        Me.Controls.Add(Me.btToFolder)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.LblHeight)
        Me.Controls.Add(Me.LblWidth)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DoSkpJpg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Skp规格jpg处理"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btToSkp As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents LblWidth As System.Windows.Forms.Label
    Friend WithEvents LblHeight As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents btToFolder As System.Windows.Forms.Button
    Friend WithEvents LblLj As System.Windows.Forms.Label
    Friend WithEvents txtLj As System.Windows.Forms.TextBox
    Friend WithEvents btChange As System.Windows.Forms.Button
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents LblQuality As System.Windows.Forms.Label
End Class
End Namespace
