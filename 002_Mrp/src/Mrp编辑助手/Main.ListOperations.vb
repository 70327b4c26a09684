' Manages the main form's lists of mrp, sky, skp and image files. Files come in through the
' open-file dialog or drag-and-drop, and the lists can be cleared, pruned, moved, copied, renamed,
' shown in Explorer or opened in the editing windows. Most handlers are shared by several menu
' items and pick their ListView from the first three characters of the sender's name, falling back
' to LvMrp. They treat an item's Tag as the file's full path and its Text as the file name, so
' moves and renames update both. Closing the form writes the settings to an ini file and empties
' the temporary Mrper folder.
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Imaging
Namespace Mrp编辑助手
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Bmp添加文件"

    ''' <summary>
    ''' Adds one row per image file in a fixed column order: decode mark, size, creation time, path,
    ''' width and height. A file that cannot be opened or decoded gets "×" and two blank size cells
    ''' instead, so every row has the same column count.
    ''' </summary>
    Public Sub AppBmp(ByVal FilePt As String, ByVal FileTt As String)
        Dim LvItem As New ListViewItem(FileTt)
        Dim FiFO As FileInfo = New FileInfo(FilePt)
        LvBmp.Items.Add(LvItem)
        Try
            Dim Bm As Bitmap
            ' The stream is opened read-only and closed at End Using. A file that is not a
            ' readable image throws from FromStream, which sends the row to the Catch branch.
            Using Fs As FileStream = New FileStream(FilePt, FileMode.Open, FileAccess.Read)
                Bm = Bitmap.FromStream(Fs)
            End Using
            LvItem.SubItems.Add("√")
            ' Integer division truncates, so a 5000-byte file shows as 5000 \ 1024 = "4KB" and
            ' anything under 1024 bytes shows "0KB".
            LvItem.SubItems.Add(FiFO.Length \ 1024 & "KB")
            LvItem.SubItems.Add(FiFO.CreationTime)
            LvItem.SubItems.Add(FilePt)

            LvItem.SubItems.Add(Bm.Width)
            LvItem.SubItems.Add(Bm.Height)
            Bm.Dispose()
        Catch ex As Exception
            LvItem.SubItems.Add("×")
            LvItem.SubItems.Add(FiFO.Length \ 1024 & "KB")
            LvItem.SubItems.Add(FiFO.CreationTime)
            LvItem.SubItems.Add(FilePt)

            LvItem.SubItems.Add("")
            LvItem.SubItems.Add("")
        End Try
        ' Unless the path lock is ticked, the output folder follows the last added file. For
        ' example, C:\a\b.png sets it to C:\a\MrpPics.
        If ckb路径锁定.Checked = False Then
            txtBmpLj.Text = My.Computer.FileSystem.CombinePath(Path.GetDirectoryName(FilePt), "MrpPics")
        End If
        tsLblShow.Text = FilePt
    End Sub
#End Region
    ''' <summary>
    ''' Rebuilds Mrper.ini on every close: FileMode.Create truncates any old file. It writes
    ''' Name=value lines under the sections [Main], [MRP], [SKY], [MRPBook], [Image] and [Encode],
    ''' then clears the temp folder and closes AboutMe.
    ''' </summary>
    Private Sub Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        creatDir(Application.StartupPath & "\Mrper")
        Using FileWrite = New StreamWriter(New FileStream(Application.StartupPath & "\Mrper\Mrper.ini", FileMode.Create, FileAccess.Write))
            FileWrite.WriteLine("[Main]")
            ' Every control in GroupSetMain is cast to CheckBox, so the group must hold only check
            ' boxes.
            For Each CKB As CheckBox In Setting.GroupSetMain.Controls
                FileWrite.WriteLine(CKB.Name & "=" & CKB.Checked)
            Next
            FileWrite.WriteLine("txtHope=" & Setting.txtHope.Text)

            FileWrite.WriteLine("[MRP]")
            FileWrite.WriteLine("ckbMRPName=" & Setting.ckbMRPName.Checked)
            FileWrite.WriteLine("ckbMRPJs=" & Setting.ckbMRPJs.Checked)
            FileWrite.WriteLine("ckbMRPTh=" & Setting.ckbMRPTh.Checked)
            FileWrite.WriteLine("ckbHexCloseSave=" & Setting.ckbHexCloseSave.Checked)
            FileWrite.WriteLine("txtMRPHex=" & Setting.txtMRPHex.Text)

            FileWrite.WriteLine("[SKY]")
            ' Starts at index 1, so the control at index 0 of the group is not written. The SKY
            ' and MRPBook loops both do this.
            For i = 1 To Setting.GroupEdit_SKY.Controls.Count - 1
                Dim CKB As CheckBox = Setting.GroupEdit_SKY.Controls(i)
                FileWrite.WriteLine(CKB.Name & "=" & CKB.Checked)
            Next

            FileWrite.WriteLine("[MRPBook]")
            For i = 1 To Setting.GroupMRPBook.Controls.Count - 1
                Dim CKB As CheckBox = Setting.GroupMRPBook.Controls(i)
                FileWrite.WriteLine(CKB.Name & "=" & CKB.Checked)
            Next

            FileWrite.WriteLine("[Image]")
            ' Writes only the even-indexed toolbar items 0, 2, …, 12, which makes seven entries.
            ' For example, i = 6 writes item 12. Each entry stores the item's Tag as its value.
            For i = 0 To 6
                FileWrite.WriteLine(ToolImage.Items(i * 2).Name & "=" & ToolImage.Items(i * 2).Tag)
            Next

            FileWrite.WriteLine("[Encode]")
            ' Only the first four controls of TabCode are saved, each cast to CheckBox.
            For i = 0 To 3
                Dim CKB As CheckBox = TabCode.Controls(i)
                FileWrite.WriteLine(CKB.Name & "=" & CKB.Checked)
            Next
        End Using

        Dim txtPath = Path.GetTempPath + "\Mrper"
        Dim FileArray = Directory.GetFiles(txtPath)
        ' A deletion failure, such as a file still in use, is swallowed so the remaining files are
        ' still tried.
        For Each Fi In FileArray
            Try
                System.IO.File.Delete(Fi)
            Catch ex As Exception
            End Try
        Next
        AboutMe.Close()
    End Sub
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' HopeSay takes the setting's text unless both are empty. A nonempty HopeSay is therefore
        ' replaced even when the text box is empty.
        If (Setting.txtHope.TextLength <> 0) OrElse Len(HopeSay) <> 0 Then HopeSay = Setting.txtHope.Text

        cmbWordCode.SelectedIndex = 2    '编码默认选择GB18030

        AddSysMenu()
        Dim fontA As New Font("微软雅黑", 12)
    End Sub

#Region "打开总文件夹"
    ''' <summary>
    ''' If the current path exists, the folder picker opens there. The chosen path is added to the
    ''' history combo with no duplicate check, and the oldest entry is dropped once there are more
    ''' than 7, so adding an 8th removes item 0.
    ''' </summary>
    Private Sub tsOpenFolder_Click(sender As Object, e As EventArgs) Handles tsOpenFolder.Click
        If Directory.Exists(txtLj.Text) Then FolderDlg.SelectedPath = txtLj.Text
        FolderDlg.Description = "请选择文件夹："
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLj.Items.Add(FolderDlg.SelectedPath)
            txtLj.Text = FolderDlg.SelectedPath
            If txtLj.Items.Count > 7 Then
                txtLj.Items.Remove(txtLj.Items(0))
            End If
        End If
    End Sub
#End Region


#Region "ListView 相关操作"


    ''' <summary>
    ''' Shows or hides every selection-dependent entry of the mrp context menu together.
    ''' cmsMrp_Opening calls it so these actions are hidden when nothing is selected.
    ''' </summary>
    Private Sub VisMrp(ByVal TF As Boolean)
        Mrp编辑信息.Visible = TF
        Mrp打开文件目录.Visible = TF
        Mrp解压打包.Visible = TF
        Mrp删除文件.Visible = TF
        Mrp文件操作.Visible = TF
        Mrp文件命名.Visible = TF
        Mrp一键快速编辑.Visible = TF
        Mrp清除选中.Visible = TF
        MrpTs2.Visible = TF
        MrpTs3.Visible = TF
        MrpTs4.Visible = TF
    End Sub

    ''' <summary>
    ''' Any prefix other than Sky, Skp or Bmp clears LvMrp. The status text uses the last three
    ''' letters of the list's name, so LvSky reports "Sky".
    ''' </summary>
    Private Sub List清空列表_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp清空列表.Click, Sky清空列表.Click, Skp清空列表.Click, Bmp清空列表.Click
        Dim LV1 As ListView = LvMrp
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky" : LV1 = LvSky
            Case "Skp" : LV1 = LvSkp
            Case "Bmp" : LV1 = LvBmp
        End Select
        LV1.Items.Clear()
        tsLblShow.Text = Microsoft.VisualBasic.Right(LV1.Name, 3) & "列表已清空"
        LV1 = Nothing
    End Sub

    ''' <summary>
    ''' Each selected file moves to the chosen folder under its item Text. On success the Tag is
    ''' updated so later actions find the file at its new path. A failure is shown and the loop goes
    ''' on with the next item.
    ''' </summary>
    Private Sub List移动文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs
                               ) Handles Mrp移动文件.Click, Sky移动文件.Click, Skp移动文件.Click
        Dim LV1 As ListView = LvMrp
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky" : LV1 = LvSky
            Case "Skp" : LV1 = LvSkp
        End Select
        FolderDlg.Description = "请选择移动到的文件夹："
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            For i = 0 To LV1.SelectedItems.Count - 1

                Dim Newfilename As String = FolderDlg.SelectedPath & "\" & LV1.SelectedItems(i).Text
                Try
                    File.Move(LV1.SelectedItems(i).Tag, Newfilename)
                    LV1.SelectedItems(i).Tag = Newfilename
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                tsLblShow.Text = "移动操作完成。"
            Next
        End If
        LV1 = Nothing
    End Sub

    ''' <summary>
    ''' File.Copy is called without overwrite, so an existing file of the same name in the target
    ''' raises an error that is reported per item. Tags stay unchanged because the originals remain
    ''' in place.
    ''' </summary>
    Private Sub Mrp复制文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp复制文件.Click, Sky复制文件.Click, Skp复制文件.Click
        Dim LV1 As ListView = LvMrp
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky" : LV1 = LvSky
            Case "Skp" : LV1 = LvSkp
        End Select
        FolderDlg.Description = "请选择复制到的文件夹："
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            For i = 0 To LV1.SelectedItems.Count - 1
                Try
                    File.Copy(LV1.SelectedItems(i).Tag, FolderDlg.SelectedPath & "\" & LV1.SelectedItems(i).Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next
            tsLblShow.Text = "复制操作完成。"
        End If
        LV1 = Nothing
    End Sub

    ''' <summary>
    ''' Renames each selected file to the display name in column 2, adding the list's extension in
    ''' lower case.
    ''' </summary>
    Private Sub List显示名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp显示名.Click, Sky显示名.Click, Skp显示名.Click
        Dim LV1 As ListView = LvMrp
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky" : LV1 = LvSky
            Case "Skp" : LV1 = LvSkp
        End Select
        For i = 0 To LV1.SelectedItems.Count - 1
            Dim filename As String = LV1.SelectedItems(i).Tag
            Dim Newfilename As String = LV1.SelectedItems(i).SubItems(2).Text
            Try
                ' The name is kept only up to the first NUL, or whole if there is none.
                Dim i1 As Integer = Newfilename.IndexOf(ChrW(&H0))
                ' For example, "Game" followed by NULs in LvMrp becomes "Game.mrp", and in LvSkp
                ' it would end in ".skp".
                Newfilename = Microsoft.VisualBasic.Left(Newfilename, If(i1 < 0, Newfilename.Length, i1)) & "." & Microsoft.VisualBasic.LCase(Microsoft.VisualBasic.Right(LV1.Name, 3))
                ' RenameFile takes a bare name, so the file stays in its folder, and the new Tag
                ' is rebuilt from the old directory.
                My.Computer.FileSystem.RenameFile(filename, Newfilename)
                LV1.SelectedItems(i).Tag = Path.GetDirectoryName(filename) & "\" & Newfilename
                LV1.SelectedItems(i).Text = Newfilename
                tsLblShow.Text = LV1.SelectedItems(i).Tag
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
        LV1 = Nothing
    End Sub

    ''' <summary>
    ''' Renames from column 1, cut at the first NUL like the display-name rename. Only the sky list
    ''' gets an extension appended; for LvMrp the stored name is used as it stands.
    ''' </summary>
    Private Sub Mrp内部名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp内部名.Click, Sky编号名.Click
        Dim LV1 As ListView = LvMrp
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky" : LV1 = LvSky
        End Select
        For i = 0 To LV1.SelectedItems.Count - 1
            Dim filename As String = LV1.SelectedItems(i).Tag
            Dim Newfilename As String = ""
            Try
                Newfilename = LV1.SelectedItems(i).SubItems(1).Text
                Dim i1 As Integer = Newfilename.IndexOf(ChrW(&H0))
                Newfilename = Microsoft.VisualBasic.Left(Newfilename, If(i1 < 0, Newfilename.Length, i1))
                If LCase(LV1.Name) = "lvsky" Then Newfilename += ".sky"
                My.Computer.FileSystem.RenameFile(filename, Newfilename)
                LV1.SelectedItems(i).Tag = Path.GetDirectoryName(filename) & "\" & Newfilename
                LV1.SelectedItems(i).Text = Newfilename
                tsLblShow.Text = LV1.SelectedItems(i).Tag
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
    End Sub

    Private Sub Mrp编辑信息_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp编辑信息.Click
        ' The dialog opens modally only when an item is selected and its file still exists on
        ' disk.
        If LvMrp.SelectedItems.Count = 0 OrElse File.Exists(LvMrp.SelectedItems(0).Tag) = False Then Exit Sub
        MsgMrp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Also runs on a double-click of the list. The edit window is filled from the first selected
    ''' row: txtLj gets the path minus its last four characters, so C:\x\a.mrp becomes C:\x\a, and
    ''' columns 1, 2 and 8 fill the other fields.
    ''' </summary>
    Private Sub Mrp解压打包_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp解压打包.Click, LvMrp.DoubleClick
        Edit_Mrp.LvMrp.Items.Clear()
        Edit_Mrp.Text = "MRP解压/打包_" & LvMrp.SelectedItems(0).Text
        Edit_Mrp.txtLj.Text = Microsoft.VisualBasic.Left(LvMrp.SelectedItems(0).Tag, LvMrp.SelectedItems(0).Tag.ToString.Length - 4)
        Edit_Mrp.txtNb.Text = LvMrp.SelectedItems(0).SubItems(1).Text
        Edit_Mrp.txtXs.Text = LvMrp.SelectedItems(0).SubItems(2).Text
        Edit_Mrp.txtJs.Text = LvMrp.SelectedItems(0).SubItems(8).Text
        ' The pnlHead panel is shown exactly when the ckbMRPJs setting is ticked.
        If Setting.ckbMRPJs.Checked = False Then
            Edit_Mrp.pnlHead.Visible = False
        Else : Edit_Mrp.pnlHead.Visible = True
        End If

        Try

            Dim mrpBytes As Byte() = File.ReadAllBytes(LvMrp.SelectedItems(0).Tag)
            ' Reads the 32-bit unsigned value at byte offset 12 in the machine's byte order, which
            ' is little-endian on x86. The first that many bytes are then copied into
            ' Edit_Mrp.Tag; for example, a value of 240 copies bytes 0 to 239. A file shorter than
            ' 16 bytes, or one whose value exceeds its length, throws, and the Catch closes the
            ' window and shows an error.
            Dim IntByt As Int64 = BitConverter.ToUInt32(mrpBytes, 12)
            Dim ByteArray As Byte() = New Byte(IntByt - 1) {}
            For j = 0 To IntByt - 1
                ByteArray(j) = mrpBytes(j)
            Next
            Edit_Mrp.Tag = ByteArray
            ' The whole file, not just the copied block, is handed on for extraction before the
            ' window is shown.
            Mrp解压添加(mrpBytes)
            Edit_Mrp.Show()
        Catch ex As Exception
            Edit_Mrp.Close()
            MessageBox.Show("请确保你加入的文件存在且未损坏", "出错提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub List打开文件目录_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp打开文件目录.Click, Sky打开文件目录.Click, Skp打开文件目录.Click
        Dim LV1 As ListView = LvMrp
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky" : LV1 = LvSky
            Case "Skp" : LV1 = LvSkp
        End Select
        ' Opens Explorer with the first selected file highlighted. The path is quoted so spaces do
        ' not split it.
        Shell("Explorer /select,""" & LV1.SelectedItems(0).Tag & """", AppWinStyle.NormalFocus)
        LV1 = Nothing
    End Sub

    Private Sub List清除选中_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp移除选中项.Click, Mrp清除选中.Click, Sky清除选中.Click, Skp清除选中.Click
        Dim LV1 As ListView = LvMrp
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky" : LV1 = LvSky
            Case "Skp" : LV1 = LvSkp
            Case "Bmp" : LV1 = LvBmp
        End Select
        ' The loop runs Count times but always removes index 0, because SelectedItems shrinks
        ' after each removal. With 3 selected, item 0 is removed three times.
        For i = 0 To LV1.SelectedItems.Count - 1
            LV1.SelectedItems(0).Remove()
        Next
        tsLblShow.Text = Microsoft.VisualBasic.Right(LV1.Name, 3) & "列表选中项已清除。"
        LV1 = Nothing
    End Sub
    ''' <summary>
    ''' Each list gets a matching file filter. If ckbAddClear is ticked, the list is emptied before
    ''' adding. Every chosen file is then routed to the adder for the menu's prefix.
    ''' </summary>
    Private Sub List文件添加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp添加.Click, Sky添加.Click, Skp添加文件.Click, Bmp添加.Click
        Dim LV1 As ListView = LvMrp
        Dim MrpMode As String = Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "mrp文件(*.mrp)|*.mrp"
        Select Case MrpMode
            Case "Sky" : LV1 = LvSky
                OpenFileDlg.Filter = "sky电子书文件(*.sky)|*.sky"
            Case "Skp" : LV1 = LvSkp
                OpenFileDlg.Filter = "skp图片文件(*.skp)|*.skp"
            Case "Bmp" : LV1 = LvBmp
                OpenFileDlg.Filter = "支持的图片格式(*.bmp;*.dib;*.jpg;*.jpeg;*.gif;*.jfif;*.png;*.ico;*.bin)|*.bmp;*.dib;*.jpg;*.jpeg;*.gif;*.jfif;*.png;*.ico;*.bin" &
                    "|BMP位图(*.bmp;*.dib)|*.bmp;*.dib" &
                    "|JPG图片(*.jpg;*.jpeg;*.jfif)|*.jpg;*.jpeg;*.jfif" &
                    "|GIF图片(*.gif)|*.gif" &
                    "|PNG图片(*.png)|*.png" &
                    "|ICO图标(*.ico)|*.ico" &
                    "|BIN图片(*.bin)|*.bin"
        End Select
        ' Nothing changes when the dialog is cancelled or returns no file name.
        If OpenFileDlg.ShowDialog = DialogResult.OK AndAlso OpenFileDlg.FileName <> "" Then
            If Setting.ckbAddClear.Checked = True Then LV1.Items.Clear()
            For Each OpenFile In OpenFileDlg.FileNames
                Dim filepath As String = OpenFile
                Dim filetitle As String = IO.Path.GetFileName(filepath)
                Select Case MrpMode
                    Case "Mrp" : AppMrp(filepath, filetitle)
                    Case "Sky" : AppSky(filepath, filetitle)
                    Case "Skp" : AppSkp(filepath, filetitle)
                    Case "Bmp" : AppBmp(filepath, filetitle)
                End Select
            Next
        End If
        LV1 = Nothing
    End Sub
    Private Sub cmsMrp_Opening(sender As Object, e As CancelEventArgs) Handles cmsMrp.Opening
        If LvMrp.SelectedItems.Count = 0 Then VisMrp(False) Else VisMrp(True)
    End Sub
#End Region

    Private Sub LvSkp_DoubleClick(sender As Object, e As EventArgs) Handles LvSkp.DoubleClick
        ' A double-click reuses the menu handler, passing the menu item as sender.
        Skp提取合成_Click(Skp提取合成, Nothing)
    End Sub

    Private Sub LvSky_DoubleClick(sender As Object, e As EventArgs) Handles LvSky.DoubleClick
        Sky导出制作_Click(Sky导出制作, Nothing)
    End Sub

#Region "文件拖曳到listview上"
    ''' <summary>
    ''' A dropped folder becomes the current path and triggers tsFind_Click. A dropped file is added
    ''' only if its last four characters match the list's own extension, compared
    ''' case-insensitively, so LvSky accepts "A.SKY" but ignores "a.mrp".
    ''' </summary>
    Private Sub List_DragDrop(sender As Object, e As DragEventArgs) Handles LvMrp.DragDrop, LvSky.DragDrop, LvSkp.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim LV1 As ListView = CType(sender, ListView)
            ' The list is cleared before any dropped item is checked, even if none of them
            ' qualify.
            If Setting.ckbAddClear.Checked = True Then LV1.Items.Clear()
            Dim i As String
            Dim M_c As String = "." & LCase(Microsoft.VisualBasic.Right(LV1.Name, 3))
            For Each i In CType(e.Data.GetData(DataFormats.FileDrop), System.Array)
                If Directory.Exists(i) Then
                    txtLj.Items.Add(i)
                    txtLj.Text = i
                    tsFind_Click(Nothing, Nothing)
                ElseIf File.Exists(i) AndAlso LCase(Microsoft.VisualBasic.Right(i, 4)) = M_c Then
                    Dim filepath As String = i
                    Dim filetitle As String = Path.GetFileName(i)
                    Select Case M_c
                        Case ".mrp" : AppMrp(filepath, filetitle)
                        Case ".sky" : AppSky(filepath, filetitle)
                        Case ".skp" : AppSkp(filepath, filetitle)
                    End Select
                End If
            Next
            LV1 = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Takes the first dropped entry that is an existing file, skipping folders, and stops there.
    ''' Its MrpWord sibling folder becomes the word path; for example, C:\b\n.txt gives
    ''' C:\b\MrpWord.
    ''' </summary>
    Private Sub txtFileLj_DragDrop(sender As Object, e As DragEventArgs) Handles txtFileLj.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim s As String
            For Each s In CType(e.Data.GetData(DataFormats.FileDrop), System.Array)
                If File.Exists(s) Then
                    txtFileLj.Text = s
                    txtWordLj.Text = Path.GetDirectoryName(s) & "\MrpWord"
                    Exit Sub
                End If
            Next
        End If
    End Sub
End Class
End Namespace
