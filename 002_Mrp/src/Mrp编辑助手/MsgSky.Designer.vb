Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsgSky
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
        Me.btResume = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.btOK = New System.Windows.Forms.Button
        Me.txtJs = New System.Windows.Forms.TextBox
        Me.txtZz = New System.Windows.Forms.TextBox
        Me.txtXs = New System.Windows.Forms.TextBox
        Me.txtBh = New System.Windows.Forms.TextBox
        Me.txtLj = New System.Windows.Forms.TextBox
        Me.txtWj = New System.Windows.Forms.TextBox
        Me.LblJs = New System.Windows.Forms.Label
        Me.LblZz = New System.Windows.Forms.Label
        Me.LblXs = New System.Windows.Forms.Label
        Me.LblBh = New System.Windows.Forms.Label
        Me.LblLj = New System.Windows.Forms.Label
        Me.LblWj = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btResume
        '
        Me.btResume.Location = New System.Drawing.Point(229, 77)
        Me.btResume.Name = "btResume"
        Me.btResume.Size = New System.Drawing.Size(94, 30)
        Me.btResume.TabIndex = 2
        Me.btResume.Text = "恢复"
        Me.btResume.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(229, 250)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(94, 30)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "取消"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(83, 250)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(94, 30)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "确定修改"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'txtJs
        '
        Me.txtJs.Location = New System.Drawing.Point(83, 146)
        Me.txtJs.MaxLength = 63
        Me.txtJs.Multiline = True
        Me.txtJs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtJs.Name = "txtJs"
        Me.txtJs.Size = New System.Drawing.Size(241, 98)
        Me.txtJs.TabIndex = 9
        '
        'txtZz
        '
        Me.txtZz.Location = New System.Drawing.Point(83, 119)
        Me.txtZz.MaxLength = 23
        Me.txtZz.Name = "txtZz"
        Me.txtZz.Size = New System.Drawing.Size(117, 21)
        Me.txtZz.TabIndex = 8
        '
        'txtXs
        '
        Me.txtXs.Location = New System.Drawing.Point(83, 92)
        Me.txtXs.MaxLength = 11
        Me.txtXs.Name = "txtXs"
        Me.txtXs.Size = New System.Drawing.Size(117, 21)
        Me.txtXs.TabIndex = 7
        '
        'txtBh
        '
        Me.txtBh.Location = New System.Drawing.Point(83, 65)
        Me.txtBh.ReadOnly = True
        Me.txtBh.Name = "txtBh"
        Me.txtBh.Size = New System.Drawing.Size(117, 21)
        Me.txtBh.TabIndex = 6
        '
        'txtLj
        '
        Me.txtLj.Location = New System.Drawing.Point(83, 38)
        Me.txtLj.ReadOnly = True
        Me.txtLj.Name = "txtLj"
        Me.txtLj.Size = New System.Drawing.Size(240, 21)
        Me.txtLj.TabIndex = 5
        '
        'txtWj
        '
        Me.txtWj.Location = New System.Drawing.Point(83, 11)
        Me.txtWj.ReadOnly = True
        Me.txtWj.Name = "txtWj"
        Me.txtWj.Size = New System.Drawing.Size(117, 21)
        Me.txtWj.TabIndex = 4
        '
        'LblJs
        '
        Me.LblJs.AutoSize = True
        Me.LblJs.Location = New System.Drawing.Point(35, 176)
        Me.LblJs.Name = "LblJs"
        Me.LblJs.Size = New System.Drawing.Size(41, 12)
        Me.LblJs.TabIndex = 15
        Me.LblJs.Text = "介绍："
        '
        'LblZz
        '
        Me.LblZz.AutoSize = True
        Me.LblZz.Location = New System.Drawing.Point(35, 122)
        Me.LblZz.Name = "LblZz"
        Me.LblZz.Size = New System.Drawing.Size(41, 12)
        Me.LblZz.TabIndex = 14
        Me.LblZz.Text = "作者："
        '
        'LblXs
        '
        Me.LblXs.AutoSize = True
        Me.LblXs.Location = New System.Drawing.Point(24, 95)
        Me.LblXs.Name = "LblXs"
        Me.LblXs.Size = New System.Drawing.Size(53, 12)
        Me.LblXs.TabIndex = 13
        Me.LblXs.Text = "显示名："
        '
        'LblBh
        '
        Me.LblBh.AutoSize = True
        Me.LblBh.Location = New System.Drawing.Point(35, 68)
        Me.LblBh.Name = "LblBh"
        Me.LblBh.Size = New System.Drawing.Size(41, 12)
        Me.LblBh.TabIndex = 12
        Me.LblBh.Text = "编号："
        '
        'LblLj
        '
        Me.LblLj.AutoSize = True
        Me.LblLj.Location = New System.Drawing.Point(12, 41)
        Me.LblLj.Name = "LblLj"
        Me.LblLj.Size = New System.Drawing.Size(65, 12)
        Me.LblLj.TabIndex = 11
        Me.LblLj.Text = "文件路径："
        '
        'LblWj
        '
        Me.LblWj.AutoSize = True
        Me.LblWj.Location = New System.Drawing.Point(23, 14)
        Me.LblWj.Name = "LblWj"
        Me.LblWj.Size = New System.Drawing.Size(53, 12)
        Me.LblWj.TabIndex = 10
        Me.LblWj.Text = "文件名："
        '
        'MsgSky
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 297)
        Me.Controls.Add(Me.btResume)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.txtJs)
        Me.Controls.Add(Me.txtZz)
        Me.Controls.Add(Me.txtXs)
        Me.Controls.Add(Me.txtBh)
        Me.Controls.Add(Me.txtLj)
        Me.Controls.Add(Me.txtWj)
        Me.Controls.Add(Me.LblJs)
        Me.Controls.Add(Me.LblZz)
        Me.Controls.Add(Me.LblXs)
        Me.Controls.Add(Me.LblBh)
        Me.Controls.Add(Me.LblLj)
        Me.Controls.Add(Me.LblWj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MsgSky"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MsgSky"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btResume As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents txtJs As System.Windows.Forms.TextBox
    Friend WithEvents txtZz As System.Windows.Forms.TextBox
    Friend WithEvents txtXs As System.Windows.Forms.TextBox
    Friend WithEvents txtBh As System.Windows.Forms.TextBox
    Friend WithEvents txtLj As System.Windows.Forms.TextBox
    Friend WithEvents txtWj As System.Windows.Forms.TextBox
    Friend WithEvents LblJs As System.Windows.Forms.Label
    Friend WithEvents LblZz As System.Windows.Forms.Label
    Friend WithEvents LblXs As System.Windows.Forms.Label
    Friend WithEvents LblBh As System.Windows.Forms.Label
    Friend WithEvents LblLj As System.Windows.Forms.Label
    Friend WithEvents LblWj As System.Windows.Forms.Label
End Class
End Namespace
