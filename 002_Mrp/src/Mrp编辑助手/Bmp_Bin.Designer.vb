Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bmp_Bin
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bmp_Bin))
    Me.btnOK = New System.Windows.Forms.Button
    Me.txtLj = New System.Windows.Forms.TextBox
    Me.LblInfo = New System.Windows.Forms.Label
    Me.btnResume = New System.Windows.Forms.Button
    Me.LblColorNum = New System.Windows.Forms.Label
    Me.ckbTranCor = New System.Windows.Forms.CheckBox
    Me.tltBin = New System.Windows.Forms.ToolTip(Me.components)
    Me.btnTran = New System.Windows.Forms.Button
    Me.cmbNotUse = New System.Windows.Forms.ComboBox
    Me.btnBackTran = New System.Windows.Forms.Button
    Me.pnlBin = New System.Windows.Forms.Panel
    Me.LblLj = New System.Windows.Forms.Label
    Me.btnChange = New System.Windows.Forms.Button
    Me.btnOpen = New System.Windows.Forms.Button
    Me.ColorDlg = New System.Windows.Forms.ColorDialog
    Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog
    Me.LblTip = New System.Windows.Forms.Label
    Me.LblTrueNum = New System.Windows.Forms.Label
    Me.pctBin = New System.Windows.Forms.PictureBox
    Me.PctBmp = New System.Windows.Forms.PictureBox
    CType(Me.pctBin, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PctBmp, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btnOK
    '
    Me.btnOK.Location = New System.Drawing.Point(350, 347)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(119, 28)
    Me.btnOK.TabIndex = 2
    Me.btnOK.Text = "开始转换"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'txtLj
    '
    Me.txtLj.Location = New System.Drawing.Point(71, 399)
    Me.txtLj.Name = "txtLj"
    Me.txtLj.Size = New System.Drawing.Size(413, 21)
    Me.txtLj.TabIndex = 3
    '
    'LblInfo
    '
    Me.LblInfo.AutoSize = True
    Me.LblInfo.Location = New System.Drawing.Point(12, 9)
    Me.LblInfo.Name = "LblInfo"
    Me.LblInfo.Size = New System.Drawing.Size(65, 12)
    Me.LblInfo.TabIndex = 5
    Me.LblInfo.Text = "位图位数："
    '
    'btnResume
    '
    Me.btnResume.Location = New System.Drawing.Point(154, 5)
    Me.btnResume.Name = "btnResume"
    Me.btnResume.Size = New System.Drawing.Size(81, 40)
    Me.btnResume.TabIndex = 6
    Me.btnResume.Text = "图像还原"
    Me.btnResume.UseVisualStyleBackColor = True
    '
    'LblColorNum
    '
    Me.LblColorNum.Location = New System.Drawing.Point(574, 338)
    Me.LblColorNum.Name = "LblColorNum"
    Me.LblColorNum.Size = New System.Drawing.Size(32, 32)
    Me.LblColorNum.TabIndex = 7
    Me.LblColorNum.Text = "1"
    Me.tltBin.SetToolTip(Me.LblColorNum, "透明色" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数字为转换后透明索引！")
    '
    'ckbTranCor
    '
    Me.ckbTranCor.AutoSize = True
    Me.ckbTranCor.Checked = True
    Me.ckbTranCor.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ckbTranCor.Enabled = False
    Me.ckbTranCor.Location = New System.Drawing.Point(478, 359)
    Me.ckbTranCor.Name = "ckbTranCor"
    Me.ckbTranCor.Size = New System.Drawing.Size(84, 16)
    Me.ckbTranCor.TabIndex = 8
    Me.ckbTranCor.Text = "启用透明色"
    Me.tltBin.SetToolTip(Me.ckbTranCor, "实际颜色数256一定要启用透明" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "256色以下可选择是否透明!")
    Me.ckbTranCor.UseVisualStyleBackColor = True
    '
    'btnTran
    '
    Me.btnTran.Location = New System.Drawing.Point(350, 317)
    Me.btnTran.Name = "btnTran"
    Me.btnTran.Size = New System.Drawing.Size(119, 24)
    Me.btnTran.TabIndex = 13
    Me.btnTran.Text = "透明预览"
    Me.tltBin.SetToolTip(Me.btnTran, "鼠标移入透明预览" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "移出按钮则不预览")
    Me.btnTran.UseVisualStyleBackColor = True
    '
    'cmbNotUse
    '
    Me.cmbNotUse.FormattingEnabled = True
    Me.cmbNotUse.Location = New System.Drawing.Point(485, 12)
    Me.cmbNotUse.Name = "cmbNotUse"
    Me.cmbNotUse.Size = New System.Drawing.Size(120, 20)
    Me.cmbNotUse.TabIndex = 16
    Me.cmbNotUse.Text = "未使用的颜色索引"
    Me.tltBin.SetToolTip(Me.cmbNotUse, "对8位bmp可用做无透明色！")
    '
    'btnBackTran
    '
    Me.btnBackTran.Location = New System.Drawing.Point(478, 317)
    Me.btnBackTran.Name = "btnBackTran"
    Me.btnBackTran.Size = New System.Drawing.Size(90, 24)
    Me.btnBackTran.TabIndex = 17
    Me.btnBackTran.Text = "还原默认透明"
    Me.tltBin.SetToolTip(Me.btnBackTran, "默认使用左上角的索引")
    Me.btnBackTran.UseVisualStyleBackColor = True
    '
    'pnlBin
    '
    Me.pnlBin.Cursor = System.Windows.Forms.Cursors.Default
    Me.pnlBin.Location = New System.Drawing.Point(350, 55)
    Me.pnlBin.Name = "pnlBin"
    Me.pnlBin.Size = New System.Drawing.Size(256, 256)
    Me.pnlBin.TabIndex = 9
    '
    'LblLj
    '
    Me.LblLj.AutoSize = True
    Me.LblLj.Location = New System.Drawing.Point(12, 402)
    Me.LblLj.Name = "LblLj"
    Me.LblLj.Size = New System.Drawing.Size(65, 12)
    Me.LblLj.TabIndex = 10
    Me.LblLj.Text = "保存路径："
    '
    'btnChange
    '
    Me.btnChange.Location = New System.Drawing.Point(490, 397)
    Me.btnChange.Name = "btnChange"
    Me.btnChange.Size = New System.Drawing.Size(55, 23)
    Me.btnChange.TabIndex = 11
    Me.btnChange.Text = "更改"
    Me.btnChange.UseVisualStyleBackColor = True
    '
    'btnOpen
    '
    Me.btnOpen.Location = New System.Drawing.Point(551, 397)
    Me.btnOpen.Name = "btnOpen"
    Me.btnOpen.Size = New System.Drawing.Size(55, 23)
    Me.btnOpen.TabIndex = 12
    Me.btnOpen.Text = "打开"
    Me.btnOpen.UseVisualStyleBackColor = True
    '
    'ColorDlg
    '
    Me.ColorDlg.AnyColor = True
    Me.ColorDlg.FullOpen = True
    '
    'FolderDlg
    '
    Me.FolderDlg.Description = "请选择保存路径"
    '
    'LblTip
    '
    Me.LblTip.AutoSize = True
    Me.LblTip.ForeColor = System.Drawing.Color.DarkBlue
    Me.LblTip.Location = New System.Drawing.Point(348, 9)
    Me.LblTip.Name = "LblTip"
    Me.LblTip.Size = New System.Drawing.Size(89, 36)
    Me.LblTip.TabIndex = 15
    Me.LblTip.Text = "颜色表中颜色" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右击选择透明色" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "双击改变颜色"
    '
    'LblTrueNum
    '
    Me.LblTrueNum.AutoSize = True
    Me.LblTrueNum.Location = New System.Drawing.Point(483, 40)
    Me.LblTrueNum.Name = "LblTrueNum"
    Me.LblTrueNum.Size = New System.Drawing.Size(71, 12)
    Me.LblTrueNum.TabIndex = 18
    Me.LblTrueNum.Text = "使用颜色数:"
    '
    'pctBin
    '
    Me.pctBin.Cursor = System.Windows.Forms.Cursors.Default
    Me.pctBin.Location = New System.Drawing.Point(12, 55)
    Me.pctBin.Name = "pctBin"
    Me.pctBin.Size = New System.Drawing.Size(320, 320)
    Me.pctBin.TabIndex = 14
    Me.pctBin.TabStop = False
    Me.pctBin.Visible = False
    '
    'PctBmp
    '
    Me.PctBmp.Cursor = System.Windows.Forms.Cursors.Default
    Me.PctBmp.Location = New System.Drawing.Point(12, 55)
    Me.PctBmp.Name = "PctBmp"
    Me.PctBmp.Size = New System.Drawing.Size(320, 320)
    Me.PctBmp.TabIndex = 0
    Me.PctBmp.TabStop = False
    '
    'Bmp_Bin
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(623, 428)
    Me.Controls.Add(Me.LblTrueNum)
    Me.Controls.Add(Me.btnBackTran)
    Me.Controls.Add(Me.cmbNotUse)
    Me.Controls.Add(Me.LblTip)
    Me.Controls.Add(Me.pctBin)
    Me.Controls.Add(Me.btnTran)
    Me.Controls.Add(Me.btnOpen)
    Me.Controls.Add(Me.btnChange)
    Me.Controls.Add(Me.pnlBin)
    Me.Controls.Add(Me.ckbTranCor)
    Me.Controls.Add(Me.LblColorNum)
    Me.Controls.Add(Me.btnResume)
    Me.Controls.Add(Me.LblInfo)
    Me.Controls.Add(Me.txtLj)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.PctBmp)
    Me.Controls.Add(Me.LblLj)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "Bmp_Bin"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Bmp_Bin"
    CType(Me.pctBin, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PctBmp, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents PctBmp As System.Windows.Forms.PictureBox
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents txtLj As System.Windows.Forms.TextBox
  Friend WithEvents LblInfo As System.Windows.Forms.Label
  Friend WithEvents btnResume As System.Windows.Forms.Button
  Friend WithEvents LblColorNum As System.Windows.Forms.Label
  Friend WithEvents ckbTranCor As System.Windows.Forms.CheckBox
  Friend WithEvents tltBin As System.Windows.Forms.ToolTip
  Friend WithEvents pnlBin As System.Windows.Forms.Panel
  Friend WithEvents LblLj As System.Windows.Forms.Label
  Friend WithEvents btnChange As System.Windows.Forms.Button
  Friend WithEvents btnOpen As System.Windows.Forms.Button
  Friend WithEvents ColorDlg As System.Windows.Forms.ColorDialog
  Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
  Friend WithEvents btnTran As System.Windows.Forms.Button
  Friend WithEvents pctBin As System.Windows.Forms.PictureBox
  Friend WithEvents LblTip As System.Windows.Forms.Label
  Friend WithEvents cmbNotUse As System.Windows.Forms.ComboBox
  Friend WithEvents btnBackTran As System.Windows.Forms.Button
  Friend WithEvents LblTrueNum As System.Windows.Forms.Label
End Class
End Namespace
