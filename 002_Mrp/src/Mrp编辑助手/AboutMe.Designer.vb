Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutMe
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
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.LabelProductName = New System.Windows.Forms.Label
        Me.LabelCompanyName = New System.Windows.Forms.Label
        Me.LabelCopyright = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelEnglishName = New System.Windows.Forms.Label
        Me.LblAboutMrper = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.LinkMore = New System.Windows.Forms.LinkLabel
        Me.tmrRun = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFirst = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOpr = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 3
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.86381!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.1751!))
        Me.TableLayoutPanel.Controls.Add(Me.LogoPictureBox, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.LabelProductName, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.LabelCompanyName, 1, 5)
        Me.TableLayoutPanel.Controls.Add(Me.LabelCopyright, 1, 4)
        Me.TableLayoutPanel.Controls.Add(Me.LabelVersion, 1, 3)
        Me.TableLayoutPanel.Controls.Add(Me.Label1, 1, 2)
        Me.TableLayoutPanel.Controls.Add(Me.LabelEnglishName, 1, 1)
        Me.TableLayoutPanel.Controls.Add(Me.LblAboutMrper, 1, 6)
        Me.TableLayoutPanel.Controls.Add(Me.OKButton, 2, 7)
        Me.TableLayoutPanel.Controls.Add(Me.LinkMore, 1, 7)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 8
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.92598!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.950652!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.950652!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.950652!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.950652!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.950652!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.35435!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.96641!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(514, 290)
        Me.TableLayoutPanel.TabIndex = 1
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoPictureBox.Image = My.Resources.Resources.image_logo
        Me.LogoPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.TableLayoutPanel.SetRowSpan(Me.LogoPictureBox, 8)
        Me.LogoPictureBox.Size = New System.Drawing.Size(148, 284)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'LabelProductName
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.LabelProductName, 2)
        Me.LabelProductName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelProductName.Font = New System.Drawing.Font("幼圆", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelProductName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelProductName.Location = New System.Drawing.Point(160, 10)
        Me.LabelProductName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelProductName.MaximumSize = New System.Drawing.Size(0, 24)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(351, 24)
        Me.LabelProductName.TabIndex = 0
        Me.LabelProductName.Text = "Mrp编辑助手"
        Me.LabelProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCompanyName
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.LabelCompanyName, 2)
        Me.LabelCompanyName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelCompanyName.Font = New System.Drawing.Font("幼圆", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCompanyName.ForeColor = System.Drawing.Color.Yellow
        Me.LabelCompanyName.Location = New System.Drawing.Point(160, 133)
        Me.LabelCompanyName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCompanyName.MaximumSize = New System.Drawing.Size(0, 18)
        Me.LabelCompanyName.Name = "LabelCompanyName"
        Me.LabelCompanyName.Size = New System.Drawing.Size(351, 16)
        Me.LabelCompanyName.TabIndex = 0
        Me.LabelCompanyName.Text = "公司名称"
        Me.LabelCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCopyright
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.LabelCopyright, 2)
        Me.LabelCopyright.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelCopyright.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCopyright.ForeColor = System.Drawing.Color.Cyan
        Me.LabelCopyright.Location = New System.Drawing.Point(160, 110)
        Me.LabelCopyright.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCopyright.MaximumSize = New System.Drawing.Size(0, 16)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(351, 16)
        Me.LabelCopyright.TabIndex = 0
        Me.LabelCopyright.Text = "版权"
        Me.LabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelVersion
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.LabelVersion, 2)
        Me.LabelVersion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelVersion.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelVersion.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.LabelVersion.Location = New System.Drawing.Point(160, 87)
        Me.LabelVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelVersion.MaximumSize = New System.Drawing.Size(0, 16)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(351, 16)
        Me.LabelVersion.TabIndex = 0
        Me.LabelVersion.Text = "版本"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Cyan
        Me.Label1.Location = New System.Drawing.Point(160, 64)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.Label1.MaximumSize = New System.Drawing.Size(0, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(351, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "作者 Lumen (QQ：12345678)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEnglishName
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.LabelEnglishName, 2)
        Me.LabelEnglishName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelEnglishName.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelEnglishName.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.LabelEnglishName.Location = New System.Drawing.Point(160, 41)
        Me.LabelEnglishName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelEnglishName.MaximumSize = New System.Drawing.Size(0, 16)
        Me.LabelEnglishName.Name = "LabelEnglishName"
        Me.LabelEnglishName.Size = New System.Drawing.Size(351, 16)
        Me.LabelEnglishName.TabIndex = 1
        Me.LabelEnglishName.Text = "英文名 Mrper (Mrp Edit Helper)"
        Me.LabelEnglishName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAboutMrper
        '
        Me.LblAboutMrper.AutoEllipsis = True
        Me.TableLayoutPanel.SetColumnSpan(Me.LblAboutMrper, 2)
        Me.LblAboutMrper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblAboutMrper.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblAboutMrper.ForeColor = System.Drawing.Color.LavenderBlush
        Me.LblAboutMrper.Location = New System.Drawing.Point(160, 161)
        Me.LblAboutMrper.Margin = New System.Windows.Forms.Padding(6, 12, 3, 0)
        Me.LblAboutMrper.Name = "LblAboutMrper"
        Me.LblAboutMrper.Size = New System.Drawing.Size(351, 96)
        Me.LblAboutMrper.TabIndex = 3
        Me.LblAboutMrper.Text = "简介：" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    正式版本，图形界面。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    提供Mrp解压打包、Sky导出制作、Ski" & _
            "p提取合成、图片处理（加密解密，冒泡V5图标，Skp规格，bin处理等）、字符转换、文字替换。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    其他功能逐步加入。。。"
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(444, 265)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(0)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(70, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "确定(&O)"
        '
        'LinkMore
        '
        Me.LinkMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkMore.AutoSize = True
        Me.LinkMore.Font = New System.Drawing.Font("幼圆", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkMore.Location = New System.Drawing.Point(157, 270)
        Me.LinkMore.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.LinkMore.Name = "LinkMore"
        Me.LinkMore.Size = New System.Drawing.Size(147, 14)
        Me.LinkMore.TabIndex = 4
        Me.LinkMore.TabStop = True
        Me.LinkMore.Text = "了解更多，请联系我！"
        Me.LinkMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrRun
        '
        Me.tmrRun.Interval = 300
        '
        'tmrFirst
        '
        Me.tmrFirst.Enabled = True
        Me.tmrFirst.Interval = 5000
        '
        'tmrOpr
        '
        Me.tmrOpr.Enabled = True
        Me.tmrOpr.Interval = 50
        '
        'AboutMe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(514, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutMe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents LabelCompanyName As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelEnglishName As System.Windows.Forms.Label
    Friend WithEvents LblAboutMrper As System.Windows.Forms.Label
    Friend WithEvents tmrRun As System.Windows.Forms.Timer
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents LinkMore As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrFirst As System.Windows.Forms.Timer
    Friend WithEvents tmrOpr As System.Windows.Forms.Timer

End Class
End Namespace
