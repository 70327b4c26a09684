' A splash and about form that, on its first display (beforeUse False), hides Main, creates the
' Mrper folders, routes a command-line file or folder to Main's matching handler, restores saved
' settings into Setting and Main, then arms tmrFirst. When tmrFirst ticks, me_Hide shows Main and
' hides this form. On later displays it only shows the about text, and losing focus or OK hides
' it. While the form is visible, tmrOpr fades it in and tmrRun scrolls the label, hiding the form
' on the 102nd tick. VisibleChanged resets the shared RunStr and RunTime before each showing.
Namespace Mrp编辑助手
Public NotInheritable Class AboutMe
    ''' <summary>
    ''' Label text for tmrRun to scroll, reset from the label whenever the form becomes visible.
    ''' </summary>
    Dim RunStr As String
    ''' <summary>
    ''' Counts tmrRun ticks since the form was last shown.
    ''' </summary>
    Dim RunTime As Short

    Private Sub AboutMe_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Only later about-box displays close on losing focus, so the startup splash stays up
        ' until tmrFirst or OK.
        If beforeUse Then Call me_Hide(Nothing, Nothing)
    End Sub

    Private Sub AboutMe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts fully transparent so tmrOpr can fade the form in.
        Me.Opacity = 0
        Me.LabelVersion.Text = String.Format("版本 {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Main.Hide()
        BmpHead = My.Resources.bmphead
        If Not beforeUse Then
            Call creatDir(Application.StartupPath & "\Mrper")
            Call creatDir(System.IO.Path.GetTempPath & "\Mrper")
            Dim c As String = Command()
            ' Quotes are stripped so a quoted argument such as "C:\a b.mrp" tests as a plain path.
            c = Replace(c, """", "")
            If c = "" Then
                Me.LabelCompanyName.Text = "  正在打开程序，请稍候。。。"
                Main.PicBtMRP.BackColor = Color.DodgerBlue
            Else
                Me.LabelCompanyName.Text = "  正在处理，请稍候。。。"
                Me.LinkMore.Text = "Lumen欢迎您的使用！"
                ' A file opens in Main on the tab for its type, and a folder is added to txtLj and
                ' searched. Any other extension or a missing path does nothing.
                If System.IO.File.Exists(c) Then
                    Dim abFile As String = c
                    Dim nmFile As String = System.IO.Path.GetFileName(abFile)
                    ' The extension test ignores case, so ".MRP" opens as ".mrp".
                    Dim ext As String = LCase(System.IO.Path.GetExtension(abFile))
                    If ext = ".mrp" Then
                        Main.PicBtMRP.BackColor = Color.DodgerBlue
                        Call Main.AppMrp(abFile, nmFile)
                    ElseIf ext = ".sky" Then
                        Main.PicBtSKY.BackColor = Color.DodgerBlue
                        Main.Tab.SelectTab(1)
                        Call Main.AppSky(abFile, nmFile)
                    ElseIf ext = ".skp" Then
                        Main.PicBtSKP.BackColor = Color.DodgerBlue
                        Main.Tab.SelectTab(2)
                        Call Main.AppSkp(abFile, nmFile)
                    ElseIf ext = ".mwl" Then
                        Main.PicBtWord.BackColor = Color.DodgerBlue
                        Main.Tab.SelectTab(5)
                        Call Main.ReadMWL(abFile)
                    End If
                ElseIf System.IO.Directory.Exists(c) Then
                    Main.txtLj.Items.Add(c)
                    Main.txtLj.Text = c
                    Call Main.tsFind_Click(Nothing, Nothing)
                End If
            End If
            Try
                ' Room for 46 lines; a longer file raises an index error, which lands in the Catch
                ' below like a missing file.
                Dim arrAllValue(45) As String
                Dim arrAllName(45) As String
                ' A missing ini file throws here, so the Catch shows the first-use message and
                ' sets a longer splash time.
                Dim sr As New System.IO.StreamReader(New System.IO.FileStream(Application.StartupPath & "\Mrper\Mrper.ini", IO.FileMode.Open, IO.FileAccess.Read))
                Dim lineNo As Integer = 0
                Do While sr.Peek > 0
                    arrAllValue(lineNo) = sr.ReadLine
                    ' The name is the first piece and the value the last, so "txtHope=abc" gives
                    ' txtHope and abc. A line with no "=" gives the same text for both.
                    Dim arrMrpInfo() As String = Split(arrAllValue(lineNo), "=")
                    arrAllName(lineNo) = arrMrpInfo(LBound(arrMrpInfo))
                    arrAllValue(lineNo) = arrMrpInfo(UBound(arrMrpInfo))
                    lineNo += 1
                Loop
                sr.Close()
                ' Only the first 37 entries are matched here; slots past the end of a shorter file
                ' are Nothing and match no control.
                For i = 0 To 36
                    Dim cbTemp As CheckBox
                    For Each cbTemp In Setting.GroupSetMain.Controls
                        If cbTemp.Name = arrAllName(i) Then cbTemp.Checked = CBool(arrAllValue(i))
                    Next
                    If Setting.txtHope.Name = arrAllName(i) Then
                        Setting.txtHope.Text = arrAllValue(i)
                    ElseIf Setting.ckbMRPName.Name = arrAllName(i) Then
                        Setting.ckbMRPName.Checked = CBool(arrAllValue(i))
                    ElseIf Setting.ckbMRPJs.Name = arrAllName(i) Then
                        Setting.ckbMRPJs.Checked = CBool(arrAllValue(i))
                    ElseIf Setting.ckbMRPTh.Name = arrAllName(i) Then
                        Setting.ckbMRPTh.Checked = CBool(arrAllValue(i))
                    ElseIf Setting.ckbHexCloseSave.Name = arrAllName(i) Then
                        Setting.ckbHexCloseSave.Checked = CBool(arrAllValue(i))
                    ElseIf Setting.txtMRPHex.Name = arrAllName(i) Then
                        Setting.txtMRPHex.Text = arrAllValue(i)
                    Else
                        ' Both loops start at index 1, so the control at index 0 of each group is
                        ' never restored.
                        For j = 1 To Setting.GroupEdit_SKY.Controls.Count - 1
                            cbTemp = Setting.GroupEdit_SKY.Controls(j)
                            If cbTemp.Name = arrAllName(i) Then cbTemp.Checked = CBool(arrAllValue(i))
                        Next
                        For j = 1 To Setting.GroupMRPBook.Controls.Count - 1
                            cbTemp = Setting.GroupMRPBook.Controls(j)
                            If cbTemp.Name = arrAllName(i) Then cbTemp.Checked = CBool(arrAllValue(i))
                        Next
                    End If
                Next
                ' Runs after the check boxes are restored, so it sees the loaded settings.
                Call SetType()
                If Setting.ckbSaveImage.Checked Then
                    Dim n As Integer = 0
                    ' Saved images must appear in the same order as ToolImage's even-indexed
                    ' items. Each match advances n, for example a name matching Items(0) fills
                    ' Items(0), and the next entry is compared with Items(2), for at most 7
                    ' images.
                    For i = 24 To 40
                        If n = 7 Then Exit For
                        If arrAllName(i) = Main.ToolImage.Items(2 * n).Name Then
                            n += 1
                            ' A missing file still advances n, leaving that item's image and Tag
                            ' unchanged.
                            If Not System.IO.File.Exists(arrAllValue(i)) Then Continue For
                            ' Copying into a new Bitmap lets the file be released when img is
                            ' disposed.
                            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(arrAllValue(i))
                                Main.ToolImage.Items(2 * (n - 1)).Image = New Bitmap(img)
                            End Using
                            Main.ToolImage.Items(2 * (n - 1)).Tag = arrAllValue(i)
                        End If
                    Next
                End If
                If Setting.ckbEncodeCkS.Checked Then
                    Dim n As Integer = 0
                    ' Restores the first four check boxes in TabCode, which must match in order
                    ' among entries 24–45.
                    For i = 24 To 45
                        If n = 4 Then Exit For
                        Dim cbTemp As CheckBox = Main.TabCode.Controls(n)
                        If arrAllName(i) = cbTemp.Name Then
                            n += 1
                            cbTemp.Checked = CBool(arrAllValue(i))
                        End If
                    Next
                End If
                tmrFirst.Interval = 1800
            Catch ex As Exception
                Me.LabelCompanyName.Text = "  您是第一次使用本软件，正在处理，请稍候。。。"
                tmrFirst.Interval = 3500
            End Try
            ' The startup folder is added last and becomes txtLj's text, even after a folder from
            ' the command line.
            Call Main.txtLj.Items.Add(Application.StartupPath)
            Main.txtLj.Text = Application.StartupPath
            Main.txtLj.ToolTipText = Main.txtLj.Text
            Me.tmrFirst.Enabled = True
        Else
            Me.tmrFirst.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each tick drops the first character, and an empty string restarts from the company name, so
    ''' "ABC" shows "BC", "C", "", then "ABC" again.
    ''' </summary>
    Private Sub tmrRun_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRun.Tick
        If RunStr.Length <> 0 Then
            RunStr = Mid(RunStr, 2)
        Else
            RunStr = My.Application.Info.CompanyName
        End If
        Me.LabelCompanyName.Text = RunStr
        If RunTime > 100 Then
            Call me_Hide(Nothing, Nothing)
        Else
            RunTime += 1
        End If
    End Sub

    ''' <summary>
    ''' Scrolling resumes from wherever RunStr was when the mouse entered.
    ''' </summary>
    Private Sub LabelCompanyName_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCompanyName.MouseLeave
        Me.tmrRun.Start()
    End Sub

    ''' <summary>
    ''' Hovering freezes the scroll and shows the full company name.
    ''' </summary>
    Private Sub LabelCompanyName_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelCompanyName.MouseMove
        Me.tmrRun.Stop()
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    ''' <summary>
    ''' Shared by the OK button and tmrFirst, so the startup splash ends either way and both timers
    ''' stop.
    ''' </summary>
    Private Sub me_Hide(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click, tmrFirst.Tick
        Main.Show()
        Me.Hide()
        Me.tmrFirst.Enabled = False
        Me.tmrRun.Enabled = False
    End Sub

    Private Sub AboutMe_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            If beforeUse Then
                Me.LinkMore.Text = "了解更多，请联系我！"
                Me.LabelCompanyName.Text = My.Application.Info.CompanyName
            Else
                Me.LinkMore.Text = "Lumen欢迎您的使用！"
            End If
            ' Resetting here makes each showing scroll from the full label and get a fresh
            ' 102-tick lifetime.
            RunStr = Me.LabelCompanyName.Text
            RunTime = 0
            Me.tmrOpr.Start()
            Me.tmrRun.Start()
        Else
            Me.Opacity = 0
            Me.tmrOpr.Enabled = False
            Me.tmrRun.Enabled = False
        End If
    End Sub

    Private Sub tmrOpr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOpr.Tick
        ' Opacity rises 0.08 per tick. The form clamps 1.04 to 1 on the 13th tick, which lets the
        ' exact comparison end the fade.
        If Me.Opacity <> 1 Then
            Me.Opacity += 0.08
        Else
            Me.tmrOpr.Enabled = False
        End If
    End Sub

    Private Sub LinkMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMore.LinkClicked
        ' Opens the address in the default browser through the shell.
        System.Diagnostics.Process.Start("http://mrphelper.example/")
    End Sub

    Private Sub LabelCompanyName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCompanyName.Click
        System.Diagnostics.Process.Start("http://mrphelper.example/")
    End Sub
End Class
End Namespace
