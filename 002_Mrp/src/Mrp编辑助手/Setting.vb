' Settings dialog whose OK button applies the choices through SetType and then closes. Other
' buttons pick a file path into txtMRPHex, place a desktop shortcut to the running executable, and
' unpack and run a bundled FileLink.exe. The check boxes act at once by changing controls on the
' Main and Edit_Mrp forms, so those forms share their state with this dialog.
Imports System.IO

Namespace Mrp编辑助手
Public Class Setting

#Region "确认，修改祝福语，创建桌面快捷方式，文件关联"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SetType()
        Me.Close()
    End Sub

#End Region

#Region "更换MRP 16制制器路径"

    Private Sub MRPbtChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MRPbtChange.Click
        ' Seeding FileName makes the dialog open on the current path, and a cancel leaves the text
        ' box unchanged.
        OpenFileDlg.FileName = txtMRPHex.Text
        If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtMRPHex.Text = OpenFileDlg.FileName
        End If
    End Sub

    Private Sub btnDestop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDestop.Click
        Dim path As String = System.Windows.Forms.Application.ExecutablePath
        ' If the executable path does not exist, the method returns without any message.
        If Not File.Exists(path) Then Return
        Try
            creatDir(Application.StartupPath & "\Mrper")
            ' The shell object is late-bound, so its members resolve only at run time, and any
            ' failure falls into the Catch and is shown as a message box.
            Dim shell As Object = CreateObject("WScript.Shell")
            Dim desktop As String = shell.SpecialFolders("Desktop")
            ' Saving to an existing .lnk of this name overwrites it.
            Dim objShortCut As Object = shell.CreateShortcut(desktop & "\Mrp编辑助手.lnk")
            objShortCut.TargetPath = path
            '1用标准大小的窗口打开 3用最大化方式打开 7用最小化方式打开
            objShortCut.WindowStyle = 1
            objShortCut.Description = "Mrp编辑助手，一站式Mrp编辑工具。。。"
            objShortCut.Save()
            MessageBox.Show("桌面快捷方式创建成功！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Public Sub btnFileLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileLink.Click
        Try
            ' The helper is unpacked only once, and later clicks reuse the copy on disk; the write
            ' needs the Mrper folder to exist, or the Catch reports the error.
            If Not File.Exists(Application.StartupPath & "\Mrper\FileLink.exe") Then
                Dim Ftxt As Byte() = CType(Edit_Mrp.Mrp解压(My.Resources.FileLink_exe), Byte())
                File.WriteAllBytes(Application.StartupPath & "\Mrper\FileLink.exe", Ftxt)
            End If
            Dim p1 As New System.Diagnostics.ProcessStartInfo(Application.StartupPath & "\Mrper\FileLink.exe")
            p1.WindowStyle = ProcessWindowStyle.Normal
            Dim pp As Process = Process.Start(p1)
            ' WaitForExit blocks this dialog's thread until the helper process ends.
            pp.WaitForExit()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "设置一些主窗口列表属性"
    Private Sub ckbTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbTop.CheckedChanged
        TopSet(ckbTop.Checked)
    End Sub

    Private Sub ckbFileLength_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbFileLength.CheckedChanged
        If ckbFileLength.Checked Then
            ' A width of 80 shows column 2 and a width of 0 hides it; column 3 below works the
            ' same way.
            ColumnsShow(2, 80)
        Else
            ColumnsShow(2, 0)
        End If
    End Sub

    Private Sub ckbCreatTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbCreatTime.CheckedChanged
        If ckbCreatTime.Checked Then
            ColumnsShow(3, 80)
        Else
            ColumnsShow(3, 0)
        End If
    End Sub

    Private Sub ckbTopSearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbTopSearch.CheckedChanged
        ' The logic is inverted, so ticking the box hides the main window's search tool.
        Main.ToolSearch.Visible = Not ckbTopSearch.Checked
    End Sub

    Private Sub ckbGridLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbGridLine.CheckedChanged
        GridLines(ckbGridLine.Checked)
    End Sub

    Private Sub ckbSPR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbSPR.CheckedChanged
        ' Mirrors the choice onto both other forms so all three check boxes agree.
        Main.ckbSPR.Checked = ckbSPR.Checked
        Edit_Mrp.ckbSPR.Checked = ckbSPR.Checked
    End Sub

#End Region

End Class
End Namespace
