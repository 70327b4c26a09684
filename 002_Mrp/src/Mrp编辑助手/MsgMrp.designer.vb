Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsgMrp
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
        Me.LblNb = New System.Windows.Forms.Label
        Me.LblXs = New System.Windows.Forms.Label
        Me.LblBh = New System.Windows.Forms.Label
        Me.LblBb = New System.Windows.Forms.Label
        Me.LblZz = New System.Windows.Forms.Label
        Me.LblJs = New System.Windows.Forms.Label
        Me.txtBh = New System.Windows.Forms.TextBox
        Me.txtNb = New System.Windows.Forms.TextBox
        Me.txtBb = New System.Windows.Forms.TextBox
        Me.txtXs = New System.Windows.Forms.TextBox
        Me.txtZz = New System.Windows.Forms.TextBox
        Me.txtJs = New System.Windows.Forms.TextBox
        Me.btResume = New System.Windows.Forms.Button
        Me.btOK = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtLj = New System.Windows.Forms.TextBox
        Me.LblLj = New System.Windows.Forms.Label
        Me.ckbNotView = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'LblNb
        '
        Me.LblNb.AutoSize = True
        Me.LblNb.Location = New System.Drawing.Point(146, 46)
        Me.LblNb.Name = "LblNb"
        Me.LblNb.Size = New System.Drawing.Size(53, 12)
        Me.LblNb.TabIndex = 1
        Me.LblNb.Text = "内部名："
        '
        'LblXs
        '
        Me.LblXs.AutoSize = True
        Me.LblXs.Location = New System.Drawing.Point(146, 73)
        Me.LblXs.Name = "LblXs"
        Me.LblXs.Size = New System.Drawing.Size(53, 12)
        Me.LblXs.TabIndex = 2
        Me.LblXs.Text = "显示名："
        '
        'LblBh
        '
        Me.LblBh.AutoSize = True
        Me.LblBh.Location = New System.Drawing.Point(24, 46)
        Me.LblBh.Name = "LblBh"
        Me.LblBh.Size = New System.Drawing.Size(41, 12)
        Me.LblBh.TabIndex = 3
        Me.LblBh.Text = "编号："
        '
        'LblBb
        '
        Me.LblBb.AutoSize = True
        Me.LblBb.Location = New System.Drawing.Point(24, 73)
        Me.LblBb.Name = "LblBb"
        Me.LblBb.Size = New System.Drawing.Size(41, 12)
        Me.LblBb.TabIndex = 4
        Me.LblBb.Text = "版本："
        '
        'LblZz
        '
        Me.LblZz.AutoSize = True
        Me.LblZz.Location = New System.Drawing.Point(24, 100)
        Me.LblZz.Name = "LblZz"
        Me.LblZz.Size = New System.Drawing.Size(41, 12)
        Me.LblZz.TabIndex = 5
        Me.LblZz.Text = "作者："
        '
        'LblJs
        '
        Me.LblJs.AutoSize = True
        Me.LblJs.Location = New System.Drawing.Point(24, 127)
        Me.LblJs.Name = "LblJs"
        Me.LblJs.Size = New System.Drawing.Size(41, 12)
        Me.LblJs.TabIndex = 6
        Me.LblJs.Text = "介绍："
        '
        'txtBh
        '
        Me.txtBh.Location = New System.Drawing.Point(71, 43)
        Me.txtBh.MaxLength = 8
        Me.txtBh.Name = "txtBh"
        Me.txtBh.Size = New System.Drawing.Size(69, 21)
        Me.txtBh.TabIndex = 7
        '
        'txtNb
        '
        Me.txtNb.Location = New System.Drawing.Point(196, 43)
        Me.txtNb.MaxLength = 11
        Me.txtNb.Name = "txtNb"
        Me.txtNb.Size = New System.Drawing.Size(151, 21)
        Me.txtNb.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtNb, "显示内部文件名称。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最多11字节！")
        '
        'txtBb
        '
        Me.txtBb.Location = New System.Drawing.Point(71, 70)
        Me.txtBb.MaxLength = 8
        Me.txtBb.Name = "txtBb"
        Me.txtBb.Size = New System.Drawing.Size(69, 21)
        Me.txtBb.TabIndex = 9
        '
        'txtXs
        '
        Me.txtXs.Location = New System.Drawing.Point(196, 70)
        Me.txtXs.MaxLength = 23
        Me.txtXs.Name = "txtXs"
        Me.txtXs.Size = New System.Drawing.Size(151, 21)
        Me.txtXs.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtXs, "文件在列表的显示名称。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最多23字节！")
        '
        'txtZz
        '
        Me.txtZz.Location = New System.Drawing.Point(71, 97)
        Me.txtZz.MaxLength = 39
        Me.txtZz.Name = "txtZz"
        Me.txtZz.Size = New System.Drawing.Size(128, 21)
        Me.txtZz.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtZz, "最多39个字节！")
        '
        'txtJs
        '
        Me.txtJs.Location = New System.Drawing.Point(71, 124)
        Me.txtJs.MaxLength = 63
        Me.txtJs.Multiline = True
        Me.txtJs.Name = "txtJs"
        Me.txtJs.Size = New System.Drawing.Size(276, 63)
        Me.txtJs.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtJs, "最多63字节！")
        '
        'btResume
        '
        Me.btResume.Location = New System.Drawing.Point(71, 193)
        Me.btResume.Name = "btResume"
        Me.btResume.Size = New System.Drawing.Size(69, 26)
        Me.btResume.TabIndex = 13
        Me.btResume.Text = "恢复"
        Me.btResume.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(174, 193)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(69, 26)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "确定"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(278, 193)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(69, 26)
        Me.btCancel.TabIndex = 15
        Me.btCancel.Text = "取消"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'txtLj
        '
        Me.txtLj.Location = New System.Drawing.Point(71, 12)
        Me.txtLj.MaxLength = 40
        Me.txtLj.Name = "txtLj"
        Me.txtLj.ReadOnly = True
        Me.txtLj.Size = New System.Drawing.Size(276, 21)
        Me.txtLj.TabIndex = 17
        '
        'LblLj
        '
        Me.LblLj.AutoSize = True
        Me.LblLj.Location = New System.Drawing.Point(24, 15)
        Me.LblLj.Name = "LblLj"
        Me.LblLj.Size = New System.Drawing.Size(41, 12)
        Me.LblLj.TabIndex = 16
        Me.LblLj.Text = "路径："
        '
        'ckbNotView
        '
        Me.ckbNotView.AutoSize = True
        Me.ckbNotView.Location = New System.Drawing.Point(239, 99)
        Me.ckbNotView.Name = "ckbNotView"
        Me.ckbNotView.Size = New System.Drawing.Size(108, 16)
        Me.ckbNotView.TabIndex = 18
        Me.ckbNotView.Text = "应用列表不可见"
        Me.ckbNotView.UseVisualStyleBackColor = True
        '
        'MsgMrp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 231)
        Me.Controls.Add(Me.ckbNotView)
        Me.Controls.Add(Me.txtLj)
        Me.Controls.Add(Me.LblLj)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.btResume)
        Me.Controls.Add(Me.txtJs)
        Me.Controls.Add(Me.txtZz)
        Me.Controls.Add(Me.txtXs)
        Me.Controls.Add(Me.txtBb)
        Me.Controls.Add(Me.txtNb)
        Me.Controls.Add(Me.txtBh)
        Me.Controls.Add(Me.LblJs)
        Me.Controls.Add(Me.LblZz)
        Me.Controls.Add(Me.LblBb)
        Me.Controls.Add(Me.LblBh)
        Me.Controls.Add(Me.LblXs)
        Me.Controls.Add(Me.LblNb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MsgMrp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MsgMrp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblNb As System.Windows.Forms.Label
    Friend WithEvents LblXs As System.Windows.Forms.Label
    Friend WithEvents LblBh As System.Windows.Forms.Label
    Friend WithEvents LblBb As System.Windows.Forms.Label
    Friend WithEvents LblZz As System.Windows.Forms.Label
    Friend WithEvents LblJs As System.Windows.Forms.Label
    Friend WithEvents txtBh As System.Windows.Forms.TextBox
    Friend WithEvents txtNb As System.Windows.Forms.TextBox
    Friend WithEvents txtBb As System.Windows.Forms.TextBox
    Friend WithEvents txtXs As System.Windows.Forms.TextBox
    Friend WithEvents txtZz As System.Windows.Forms.TextBox
    Friend WithEvents txtJs As System.Windows.Forms.TextBox
    Friend WithEvents btResume As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtLj As System.Windows.Forms.TextBox
    Friend WithEvents LblLj As System.Windows.Forms.Label
    Friend WithEvents ckbNotView As System.Windows.Forms.CheckBox
End Class
End Namespace
