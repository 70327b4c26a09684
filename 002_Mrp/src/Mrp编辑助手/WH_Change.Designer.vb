Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WH_Change
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblWidth = New System.Windows.Forms.Label()
        Me.LblHeight = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.cmbExt = New System.Windows.Forms.ComboBox()
        Me.LblExt = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.LblLj = New System.Windows.Forms.Label()
        Me.btChange = New System.Windows.Forms.Button()
        Me.txtLj = New System.Windows.Forms.TextBox()
        Me.btOpen = New System.Windows.Forms.Button()
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblSpecial = New System.Windows.Forms.Label()
        Me.cmbSpecial = New System.Windows.Forms.ComboBox()
        Me.pctWH = New System.Windows.Forms.PictureBox()
        CType(Me.pctWH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblWidth
        '
        Me.LblWidth.AutoSize = True
        Me.LblWidth.Location = New System.Drawing.Point(12, 16)
        Me.LblWidth.Name = "LblWidth"
        Me.LblWidth.Size = New System.Drawing.Size(35, 12)
        Me.LblWidth.TabIndex = 0
        Me.LblWidth.Text = "宽度:"
        '
        'LblHeight
        '
        Me.LblHeight.AutoSize = True
        Me.LblHeight.Location = New System.Drawing.Point(12, 58)
        Me.LblHeight.Name = "LblHeight"
        Me.LblHeight.Size = New System.Drawing.Size(35, 12)
        Me.LblHeight.TabIndex = 1
        Me.LblHeight.Text = "高度:"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(52, 13)
        Me.txtWidth.MaxLength = 3
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(88, 21)
        Me.txtWidth.TabIndex = 2
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(52, 55)
        Me.txtHeight.MaxLength = 3
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(88, 21)
        Me.txtHeight.TabIndex = 3
        '
        'cmbExt
        '
        Me.cmbExt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExt.FormattingEnabled = True
        Me.cmbExt.Items.AddRange(New Object() {"bmp", "jpg", "png", "gif"})
        Me.cmbExt.Location = New System.Drawing.Point(14, 196)
        Me.cmbExt.Name = "cmbExt"
        Me.cmbExt.Size = New System.Drawing.Size(126, 20)
        Me.cmbExt.TabIndex = 4
        '
        'LblExt
        '
        Me.LblExt.AutoSize = True
        Me.LblExt.Location = New System.Drawing.Point(12, 181)
        Me.LblExt.Name = "LblExt"
        Me.LblExt.Size = New System.Drawing.Size(35, 12)
        Me.LblExt.TabIndex = 5
        Me.LblExt.Text = "格式:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(17, 236)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(110, 37)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(17, 303)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(110, 37)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Location = New System.Drawing.Point(53, 134)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(87, 30)
        Me.btnView.TabIndex = 9
        Me.btnView.Text = "预览"
        Me.btnView.UseVisualStyleBackColor = True
        '
        'LblLj
        '
        Me.LblLj.AutoSize = True
        Me.LblLj.Location = New System.Drawing.Point(12, 358)
        Me.LblLj.Name = "LblLj"
        Me.LblLj.Size = New System.Drawing.Size(59, 12)
        Me.LblLj.TabIndex = 10
        Me.LblLj.Text = "存储目录:"
        '
        'btChange
        '
        Me.btChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btChange.Location = New System.Drawing.Point(349, 352)
        Me.btChange.Name = "btChange"
        Me.btChange.Size = New System.Drawing.Size(67, 25)
        Me.btChange.TabIndex = 12
        Me.btChange.Text = "更改"
        Me.btChange.UseVisualStyleBackColor = True
        '
        'txtLj
        '
        Me.txtLj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLj.Location = New System.Drawing.Point(66, 355)
        Me.txtLj.Name = "txtLj"
        Me.txtLj.Size = New System.Drawing.Size(277, 21)
        Me.txtLj.TabIndex = 11
        '
        'btOpen
        '
        Me.btOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOpen.Location = New System.Drawing.Point(422, 352)
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(43, 25)
        Me.btOpen.TabIndex = 13
        Me.btOpen.Text = "打开"
        Me.btOpen.UseVisualStyleBackColor = True
        '
        'FolderDlg
        '
        Me.FolderDlg.Description = "请选择文件夹:"
        '
        'lblSpecial
        '
        Me.lblSpecial.AutoSize = True
        Me.lblSpecial.Location = New System.Drawing.Point(15, 93)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(59, 12)
        Me.lblSpecial.TabIndex = 15
        Me.lblSpecial.Text = "特殊效果:"
        '
        'cmbSpecial
        '
        Me.cmbSpecial.FormattingEnabled = True
        Me.cmbSpecial.Items.AddRange(New Object() {"(无)", "马赛克", "浮雕", "锐化", "柔化"})
        Me.cmbSpecial.Location = New System.Drawing.Point(14, 108)
        Me.cmbSpecial.Name = "cmbSpecial"
        Me.cmbSpecial.Size = New System.Drawing.Size(126, 20)
        Me.cmbSpecial.TabIndex = 16
        Me.cmbSpecial.Text = "(无)"
        '
        'pctWH
        '
        Me.pctWH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctWH.Location = New System.Drawing.Point(146, 12)
        Me.pctWH.Name = "pctWH"
        Me.pctWH.Size = New System.Drawing.Size(324, 328)
        Me.pctWH.TabIndex = 6
        Me.pctWH.TabStop = False
        '
        'WH_Change
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 382)
        Me.Controls.Add(Me.cmbSpecial)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.btOpen)
        Me.Controls.Add(Me.btChange)
        Me.Controls.Add(Me.txtLj)
        Me.Controls.Add(Me.LblLj)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pctWH)
        Me.Controls.Add(Me.LblExt)
        Me.Controls.Add(Me.cmbExt)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.LblHeight)
        Me.Controls.Add(Me.LblWidth)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "WH_Change"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WH_Change"
        CType(Me.pctWH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblWidth As System.Windows.Forms.Label
    Friend WithEvents LblHeight As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents cmbExt As System.Windows.Forms.ComboBox
    Friend WithEvents LblExt As System.Windows.Forms.Label
    Friend WithEvents pctWH As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents LblLj As System.Windows.Forms.Label
    Friend WithEvents btChange As System.Windows.Forms.Button
    Friend WithEvents txtLj As System.Windows.Forms.TextBox
    Friend WithEvents btOpen As System.Windows.Forms.Button
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblSpecial As System.Windows.Forms.Label
    Friend WithEvents cmbSpecial As System.Windows.Forms.ComboBox
End Class
End Namespace
