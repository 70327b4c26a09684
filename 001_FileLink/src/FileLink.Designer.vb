<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileLink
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileLink))
        Me.btnFileLink = New System.Windows.Forms.Button
        Me.txtName = New System.Windows.Forms.TextBox
        Me.LblName = New System.Windows.Forms.Label
        Me.ckbMrp = New System.Windows.Forms.CheckBox
        Me.ckbSky = New System.Windows.Forms.CheckBox
        Me.ckbSkp = New System.Windows.Forms.CheckBox
        Me.ckbMwl = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'btnFileLink
        '
        Me.btnFileLink.Location = New System.Drawing.Point(395, 65)
        Me.btnFileLink.Name = "btnFileLink"
        Me.btnFileLink.Size = New System.Drawing.Size(95, 30)
        Me.btnFileLink.TabIndex = 0
        Me.btnFileLink.Text = "设置关联"
        Me.btnFileLink.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(73, 27)
        Me.txtName.MaxLength = 255
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(417, 21)
        Me.txtName.TabIndex = 2
        Me.txtName.Text = "Mrp编辑助手"
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.Location = New System.Drawing.Point(12, 30)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(65, 12)
        Me.LblName.TabIndex = 3
        Me.LblName.Text = "软件路径："
        '
        'ckbMrp
        '
        Me.ckbMrp.AutoSize = True
        Me.ckbMrp.Checked = True
        Me.ckbMrp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMrp.Location = New System.Drawing.Point(14, 73)
        Me.ckbMrp.Name = "ckbMrp"
        Me.ckbMrp.Size = New System.Drawing.Size(42, 16)
        Me.ckbMrp.TabIndex = 4
        Me.ckbMrp.Text = "mrp"
        Me.ckbMrp.UseVisualStyleBackColor = True
        '
        'ckbSky
        '
        Me.ckbSky.AutoSize = True
        Me.ckbSky.Checked = True
        Me.ckbSky.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSky.Location = New System.Drawing.Point(73, 73)
        Me.ckbSky.Name = "ckbSky"
        Me.ckbSky.Size = New System.Drawing.Size(42, 16)
        Me.ckbSky.TabIndex = 5
        Me.ckbSky.Text = "sky"
        Me.ckbSky.UseVisualStyleBackColor = True
        '
        'ckbSkp
        '
        Me.ckbSkp.AutoSize = True
        Me.ckbSkp.Checked = True
        Me.ckbSkp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSkp.Location = New System.Drawing.Point(133, 73)
        Me.ckbSkp.Name = "ckbSkp"
        Me.ckbSkp.Size = New System.Drawing.Size(42, 16)
        Me.ckbSkp.TabIndex = 6
        Me.ckbSkp.Text = "skp"
        Me.ckbSkp.UseVisualStyleBackColor = True
        '
        'ckbMwl
        '
        Me.ckbMwl.AutoSize = True
        Me.ckbMwl.Checked = True
        Me.ckbMwl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMwl.Location = New System.Drawing.Point(198, 73)
        Me.ckbMwl.Name = "ckbMwl"
        Me.ckbMwl.Size = New System.Drawing.Size(42, 16)
        Me.ckbMwl.TabIndex = 7
        Me.ckbMwl.Text = "mwl"
        Me.ckbMwl.UseVisualStyleBackColor = True
        '
        'FileLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 117)
        Me.Controls.Add(Me.ckbMwl)
        Me.Controls.Add(Me.ckbSkp)
        Me.Controls.Add(Me.ckbSky)
        Me.Controls.Add(Me.ckbMrp)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.btnFileLink)
        Me.Controls.Add(Me.LblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FileLink"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "mrp/sky/skp/mwl文件关联"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFileLink As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents ckbMrp As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSky As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSkp As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMwl As System.Windows.Forms.CheckBox

End Class
