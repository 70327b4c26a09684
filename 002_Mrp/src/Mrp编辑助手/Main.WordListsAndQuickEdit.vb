' Backs the form's word-replacement lists and a set of quick byte-level edits to MRP, sky and
' image files. Each item in the source and replacement ListViews holds the word's encoded bytes in
' its Tag and its byte count in SubItems(2). btnWordAddTmp packs both lists into one blob kept in
' an LvWordTmp Tag, and cmbWordTmp_SelectedIndexChanged unpacks a blob back into the lists.
' btnWordSaveList writes both lists, and optionally every blob, into an .mwl file. cmbWordTmp and
' LvWordTmp are kept index-aligned, since add, delete and clear each touch both at the same
' position. The remaining handlers patch fixed offsets in the selected files, rewrite them, or
' turn selected images into header-prefixed PNG or 16-bit pixel files in the folder named by
' txtBmpLj.
Imports System.IO
Imports System.Text
Namespace Mrp编辑助手
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the .mwl layout in this order: "MW", four version bytes, a 2-byte header value, a
    ''' 4-byte size of the word sections, the source count and its (2-byte length, bytes) entries,
    ''' the change count and its entries, then each snapshot blob with a 4-byte length.
    ''' </summary>
    Private Sub btnWordSaveList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordSaveList.Click
        creatDir(My.Application.Info.DirectoryPath & "\Mrper")
        ' The counts are UInt16, so a list with more than 65535 items makes this conversion throw.
        Dim count1 As UInt16 = LvWordSource.Items.Count
        Dim Count2 As UInt16 = LvWordChange.Items.Count
        If count1 = 0 And Count2 = 0 Then
            MsgBox("两列表内无文字，请输入文字后保存列表文件！", MsgBoxStyle.Information, "提示：列表空！")
            Exit Sub
        End If

        SaveFileDlg.FileName = "WordList"
        SaveFileDlg.Filter = "Mrp文字替换列表文件(*.mwl)|*.mwl"
        If SaveFileDlg.ShowDialog() = DialogResult.OK And SaveFileDlg.FileName <> "" Then
            Dim path As String = SaveFileDlg.FileName

            Dim WordNum As Byte() = {2, 0} '+index/0 ';第一个最低字节为2
            Dim LvTmpCount As UInt16 = 2 '临时项最小为 信息+临时编号0
            Using fs = New FileStream(path, FileMode.Create)
                fs.WriteByte(77) 'M
                fs.WriteByte(87) 'W
                ' Each dot-separated version part is written as one byte. The code expects four
                ' parts, and a part above 255 throws on the implicit conversion.
                Dim array() As String = Split(My.Application.Info.Version.ToString, ".")
                For i = 0 To 3
                    fs.WriteByte(array(i))
                Next
                ' Snapshots are included only when the checkbox is ticked and the combo has
                ' entries. The count is taken from LvWordTmp, which stays aligned with the combo.
                If ckbWordAddTmp.Checked = True And cmbWordTmp.Items.Count <> 0 Then
                    ' Example: 3 snapshots give (3+1)*2 = 8, written as bytes {8, 0}.
                    ' btnWordAddTmp caps snapshots at 32766, so the largest value is (32766+1)*2 =
                    ' 65534, which still fits UInt16.
                    LvTmpCount = (LvWordTmp.Items.Count + 1) * 2
                    WordNum = BitConverter.GetBytes(LvTmpCount)
                End If
                ' Breaks into the debugger only when one is attached and has no effect in a normal
                ' run.
                If System.Diagnostics.Debugger.IsAttached Then Stop '测试输出保存文件字节情况
                fs.Write(WordNum, 0, 2)
                ' The starting 4 covers the two 2-byte count fields written later. Each word then
                ' adds its byte count plus its 2-byte length prefix. Example: source words of 4
                ' and 6 bytes and one change word of 2 bytes give 4+6+8+4 = 22. This matches the
                ' written bytes when each SubItems(2) equals its Tag length.
                Dim WordBytes As UInt32 = 4 '不包含编号 4 包含 4；
                If count1 > 0 Then
                    For i = 0 To count1 - 1
                        ' With implicit conversion, the SubItems text is turned into a number
                        ' before 2 is added, so "4" + 2 yields 6.
                        WordBytes = WordBytes + (LvWordSource.Items.Item(i).SubItems.Item(2).Text + 2) 'Byte数 +2 一个文字所含4字节，前2字节表示这个文字包含的字节数
                    Next
                End If
                If Count2 > 0 Then
                    For i = 0 To Count2 - 1
                        WordBytes = WordBytes + (LvWordChange.Items.Item(i).SubItems.Item(2).Text + 2)
                    Next
                End If
                Dim DirWord As Byte() = BitConverter.GetBytes(WordBytes)
                fs.Write(DirWord, 0, 4)
                WordNum = BitConverter.GetBytes(count1)
                fs.Write(WordNum, 0, 2)
                Dim Length2 As UInt16
                '文字信息写入
                If count1 > 0 Then
                    For i = 0 To count1 - 1
                        ' The Tag holds the word's encoded bytes, and its length is written as the
                        ' 2-byte prefix.
                        DirWord = LvWordSource.Items.Item(i).Tag
                        Length2 = DirWord.Length
                        WordNum = BitConverter.GetBytes(Length2)
                        fs.Write(WordNum, 0, 2)
                        fs.Write(DirWord, 0, Length2)
                    Next
                End If

                WordNum = BitConverter.GetBytes(Count2)
                fs.Write(WordNum, 0, 2)
                If Count2 > 0 Then
                    For i = 0 To Count2 - 1
                        DirWord = LvWordChange.Items.Item(i).Tag
                        Length2 = DirWord.Length
                        WordNum = BitConverter.GetBytes(Length2)
                        fs.Write(WordNum, 0, 2)
                        fs.Write(DirWord, 0, Length2)
                    Next
                End If
                '写入临时信息
                If LvTmpCount > 2 Then
                    LvTmpCount = LvWordTmp.Items.Count - 1
                    For i = 0 To LvTmpCount
                        DirWord = LvWordTmp.Items.Item(i).Tag
                        ' Unlike word entries, each snapshot gets a 4-byte little-endian length
                        ' prefix.
                        WordNum = BitConverter.GetBytes(CUInt(DirWord.Length))
                        fs.Write(WordNum, 0, 4)
                        fs.Write(DirWord, 0, DirWord.Length)
                    Next
                End If
            End Using
            tsLblShow.Text = "保存在：" & path
        End If
    End Sub

    Private Sub btnWordAddList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordAddList.Click
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "Mrp文字替换列表文件|*.mwl"
        If OpenFileDlg.ShowDialog = DialogResult.OK Then
            Dim path As String = OpenFileDlg.FileName
            Try
                ' Parsing is left to ReadMWL. Any exception it raises is reported by message only.
                ReadMWL(path)
            Catch er As Exception
                MsgBox(er.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 把两列表的文字内容处理添加到列表框中
    ''' </summary>
    ''' <remarks>每添加一个临时项，在临时列表控件中添加文字描述，在列表中添加名称</remarks>
    Private Sub btnWordAddTmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordAddTmp.Click
        ' Packs both lists into one blob. The blob holds a 2-byte source count and (2-byte length,
        ' bytes) entries, then a 2-byte change count and its entries, which is the same shape as
        ' the .mwl word sections.
        Dim count1 As Integer = LvWordSource.Items.Count   '列表1数量
        Dim count2 As Integer = LvWordChange.Items.Count   '列表2数量

        '两列表中都没有信息，则不添加
        If count1 = 0 And count2 = 0 Then
            MsgBox("两列表没有文字，请先填写好两列表内容！", , "提示")
            Exit Sub
        End If
        Dim countBoxItem As Int32 = cmbWordTmp.Items.Count
        ' This caps the combo at 32766 entries, which keeps the header computed when saving within
        ' UInt16.
        If countBoxItem >= Short.MaxValue - 1 Then
            MsgBox("已超过最大文件数，请先选择删除部分 临时列表项目！", , "注意！")
            Exit Sub
        End If
        ' The new name uses the index the item is about to receive. The LvWordTmp item added below
        ' uses the same index, so both controls stay aligned.
        cmbWordTmp.Items.Add("临时项" & countBoxItem)
        Dim result As Byte()
        Dim bytesNum(1) As Byte
        Dim tmp As Byte()
        Using ms As New MemoryStream
            ' GetBytes on an Integer gives 4 little-endian bytes, and only the low two are
            ' written. Counts and lengths above 65535 are therefore truncated in the blob.
            bytesNum = BitConverter.GetBytes(count1)
            ms.Write(bytesNum, 0, 2)
            For i = 0 To count1 - 1 '不用u反转，只用小端
                tmp = LvWordSource.Items.Item(i).Tag
                bytesNum = BitConverter.GetBytes(tmp.Length)
                ms.Write(bytesNum, 0, 2)
                ms.Write(tmp, 0, tmp.Length)
            Next
            bytesNum = BitConverter.GetBytes(count2)
            ms.Write(bytesNum, 0, 2)
            For i = 0 To count2 - 1 '不用反转，只用小端
                tmp = LvWordChange.Items.Item(i).Tag
                bytesNum = BitConverter.GetBytes(tmp.Length)
                ms.Write(bytesNum, 0, 2)
                ms.Write(tmp, 0, tmp.Length)
            Next
            result = ms.ToArray
        End Using

        '临时存储器（数组列表：包含一组两列表内容的数组）
        Dim Item As ListViewItem = LvWordTmp.Items.Add(countBoxItem)
        ' This blob is what the combo selection handler decodes and what the save handler appends
        ' to the .mwl file.
        Item.Tag = result
    End Sub

    ''' <summary>
    ''' Removes the first combo entry whose text matches the current text, along with the LvWordTmp
    ''' item at the same index.
    ''' </summary>
    Private Sub btnWordTmpDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordTmpDel.Click
        Dim count As Integer = cmbWordTmp.Items.Count
        If count = 0 Then
            MsgBox("临时列表中无项目，无法删除！", , "提示")
            Exit Sub
        End If
        Dim str As String = cmbWordTmp.Text
        For i = 0 To count - 1
            If cmbWordTmp.Items(i) = str Then
                cmbWordTmp.Items.RemoveAt(i)
                LvWordTmp.Items.Item(i).Remove()
                ' The entries after the removed one are renamed so that combo names again match
                ' their positions. Example: deleting index 1 of four entries renames the new
                ' positions 1 and 2 to 临时项1 and 临时项2. The LvWordTmp item texts are not renumbered.
                If Not i = count - 1 Then
                    For j = i To count - 2
                        cmbWordTmp.Items(j) = "临时项" & j
                    Next
                End If
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears both controls together so their alignment holds, then shows 空 as a placeholder.
    ''' </summary>
    Private Sub btnWordTmpClr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordTmpClr.Click
        cmbWordTmp.Items.Clear()
        LvWordTmp.Items.Clear()
        cmbWordTmp.Text = "空"
    End Sub

    '显示临时选择的项目
    Private Sub cmbWordTmp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbWordTmp.SelectedIndexChanged
        Dim ii As Integer = cmbWordTmp.SelectedIndex
        ' Mono's ComboBox reports index -1 here when 删除 removes the chosen set.
        If ii < 0 Then Exit Sub
        ' Walks the blob with UsedLength as a read cursor. Each word is read as a 2-byte length
        ' followed by that many bytes, decoded with the system default encoding.
        Dim cBytes As Byte() = LvWordTmp.Items(ii).Tag
        Dim Index As UInt16 = BitConverter.ToUInt16(cBytes, 0)
        Dim UsedLength As Integer = 2
        ' Both lists are rebuilt from scratch, with each item's text set to its position.
        LvWordChange.Items.Clear()
        LvWordSource.Items.Clear()
        For i = 0 To Index - 1
            Dim item As ListViewItem = LvWordSource.Items.Add(i)
            Dim len As UInt16 = BitConverter.ToUInt16(cBytes, UsedLength)
            item.SubItems.Add(New String(Encoding.Default.GetChars(cBytes, UsedLength + 2, len)))
            item.SubItems.Add(len)
            ' The Tag is rebuilt by encoding the decoded text again, not copied from the blob.
            item.Tag = Encoding.Default.GetBytes(item.SubItems.Item(1).Text)
            ' Example: with the cursor at 2 and a length of 4, the text comes from bytes 4–7 and
            ' the cursor moves to 2+2+4 = 8.
            UsedLength = UsedLength + len + 2
        Next
        ' After the source loop the cursor sits on the 2-byte change count.
        Index = BitConverter.ToUInt16(cBytes, UsedLength)
        UsedLength = UsedLength + 2
        For i = 0 To Index - 1
            Dim item As ListViewItem = LvWordChange.Items.Add(i)
            Dim len As UInt16 = BitConverter.ToUInt16(cBytes, UsedLength)
            item.SubItems.Add(New String(Encoding.Default.GetChars(cBytes, UsedLength + 2, len)))
            item.SubItems.Add(len)
            item.Tag = Encoding.Default.GetBytes(item.SubItems.Item(1).Text)
            UsedLength = UsedLength + len + 2
        Next
    End Sub
    ''' <summary> 更改被选中文件的 显示名 为 文件名 </summary>
    Private Sub Mrp显示名2文件名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp显示名2文件名.Click
        ' Counts selected files that no longer exist. Their list rows are left unchanged.
        Dim count As Integer = 0
        Dim selected As Integer = LvMrp.SelectedItems.Count
        Dim ff As String

        For i = 0 To selected - 1
            ff = LvMrp.SelectedItems(i).Tag
            If System.IO.File.Exists(ff) Then
                ' OpenWrite does not truncate the file, so only the 24-byte name field starting at
                ' offset 28 is overwritten.
                Using Fsi As FileStream = File.OpenWrite(ff)
                    Fsi.Position = 28
                    Dim Bytes_Name As Byte() = Encoding.Default.GetBytes(Path.GetFileNameWithoutExtension(ff))
                    ' The name is resized to exactly 23 bytes. Shorter names are zero-padded, and
                    ' longer ones are cut at byte 23, possibly inside a multibyte character. The
                    ' zero written next ends the 24-byte field. Example: "abc" becomes 3 name
                    ' bytes, 20 zeros and a final zero.
                    ReDim Preserve Bytes_Name(22)
                    Fsi.Write(Bytes_Name, 0, 23)
                    Fsi.WriteByte(0)
                    ' The displayed text is decoded from all 23 bytes, so the zero padding becomes
                    ' characters in the string.
                    LvMrp.SelectedItems(i).SubItems.Item(2).Text = New String(Encoding.Default.GetChars(Bytes_Name, 0, 23))
                End Using
            Else
                count += 1
            End If
        Next
        If count = 0 Then
            ff = selected.ToString() & "项。"
        Else
            ff = selected.ToString & "其中出错" & count & "项，可能已删除！"
        End If
        MsgBox("显示名更换完成" + ff, , "提示")
    End Sub

    ''' <summary> 改变本软件中MRP的所有列表可见状态，发生改变则修改文件 </summary>
    Private Sub Mrp一键列表可见切换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp一键列表可见切换.Click
        Dim msg = MessageBox.Show("是否确定 列表可见状态 切换？" & vbCrLf & "注意，确定后将使所有选择文件可见状态相反！", "确认说明", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If msg = DialogResult.Yes Then
            For i = 0 To LvMrp.SelectedItems.Count - 1
                Dim ff As String = LvMrp.SelectedItems(i).Tag
                ' Column 10 holds the stored visibility number and column 9 shows 是 or 否. Only
                ' column 9 is updated here, so column 10 keeps the value from when the list was
                ' filled. Missing files are skipped without counting.
                Dim visible As Integer = LvMrp.SelectedItems(i).SubItems(10).Text
                If System.IO.File.Exists(ff) Then
                    If LvMrp.SelectedItems(i).SubItems(9).Text = "是" Then
                        ' With a stored value of 3, switching from 是 gives 6 and switching to 是
                        ' gives 7. The result is written as a single byte at offset 76, so it must
                        ' stay within 0–255.
                        visible = 2 * visible
                        LvMrp.SelectedItems(i).SubItems(9).Text = "否"
                    Else
                        visible = 2 * visible + 1
                        LvMrp.SelectedItems(i).SubItems(9).Text = "是"
                    End If
                    Using Fsi As FileStream = File.OpenWrite(ff)
                        Fsi.Position = 76
                        Fsi.WriteByte(visible)
                    End Using
                End If
            Next
            MsgBox("可见状态切换完成!", , "提示")
        End If
    End Sub

    ''' <summary> 一键更改APPID编号，点击文本框后清空文本内容，鼠标停留在文本框上恢复提示文字 </summary>
    Private Sub Mrp一键编号更改_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Mrp一键编号更改.MouseHover
        ' Hovering over the menu item puts the prompt text back into the input box.
        Mrp输入编号.Text = "在此输入编号"
    End Sub

    Private Sub Mrp输入编号_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp输入编号.GotFocus
        ' Focusing the box clears the prompt so typed digits start empty.
        Mrp输入编号.Text = ""
    End Sub
    ''' <summary> 文本框换行瞬间读取信息，更改编号，操作成功则更改文件 </summary>
    Private Sub Mrp输入编号_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Mrp输入编号.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                ' The parse happens before any file is touched, so non-numeric input is reported
                ' by the Catch and no files change. An exception inside the loop leaves the files
                ' already written changed.
                Dim Num As Integer = CInt(Mrp输入编号.Text)
                For i = 0 To LvMrp.SelectedItems.Count - 1
                    Dim ff As String = LvMrp.SelectedItems(i).Tag
                    If System.IO.File.Exists(ff) Then
                        Dim Num4 As Byte() = BitConverter.GetBytes(Num)
                        Using Fsi As FileStream = File.OpenWrite(ff)
                            Fsi.Position = 68
                            ' The same number is stored twice, little-endian at 68 and
                            ' byte-reversed at 192. Example: 1000 is written as E8 03 00 00 at 68
                            ' and 00 00 03 E8 at 192.
                            Fsi.Write(Num4, 0, 4)
                            Array.Reverse(Num4)
                            Fsi.Position = 192
                            Fsi.Write(Num4, 0, 4)
                        End Using
                    End If
                Next
                MsgBox("已将所有选中文件APPID(编号)更改为" & Num, , "提示")
            Catch er As Exception
                MsgBox(er.Message)
            End Try
        End If
    End Sub

    ''' <summary> 改变sky列表中 显示名 为 文件名 </summary>
    Private Sub Sky显示名2文件名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky显示名2文件名.Click
        ' Rewrites each selected sky file with its name field set to the file name. The field is a
        ' 4-byte big-endian length at offset 80 followed by the name bytes.
        Dim count As Integer = 0
        Dim ff As String
        With LvSky
            Dim selected As Integer = .SelectedItems.Count
            For i = 0 To selected - 1
                ff = .SelectedItems(i).Tag
                If System.IO.File.Exists(ff) Then
                    Dim Name As String
                    ' The whole file is read into memory first, because the FileMode.Create below
                    ' truncates it before the copy back.
                    Dim Bytes As Byte() = System.IO.File.ReadAllBytes(ff)
                    ' Bytes 80–83 are combined as a big-endian length. The ^ operator works in
                    ' Double, and the result is converted to UInt32.
                    Dim Size As UInt32 = Bytes(80) * 256 ^ 3 + Bytes(81) * 256 ^ 2 + Bytes(82) * 256 + Bytes(83)
                    Name = Path.GetFileNameWithoutExtension(ff)
                    Dim NameByte As Byte() = System.Text.Encoding.Default.GetBytes(Name)
                    Dim NameSize As Byte() = BitConverter.GetBytes(CUInt(NameByte.Length))
                    Array.Reverse(NameSize)
                    Using Fsi As New FileStream(ff, FileMode.Create)
                        Fsi.Write(Bytes, 0, 80)
                        Fsi.Write(NameSize, 0, 4)
                        Fsi.Write(NameByte, 0, NameByte.Length)
                        ' Copies everything after the old name. Example: with an old name of 6
                        ' bytes and a new one of 4, bytes from offset 90 onward follow the new
                        ' name at 88.
                        Fsi.Write(Bytes, 84 + Size, Bytes.Length - 84 - Size)
                    End Using
                    .SelectedItems(i).SubItems.Item(2).Text = Path.GetFileNameWithoutExtension(ff)
                Else
                    count = count + 1
                End If
            Next
            If count = 0 Then
                ff = selected.ToString() & "项。"
            Else
                ff = selected.ToString & "其中出错" & count & "项，可能已删除！"
            End If
        End With
        MsgBox("显示名更换完成" + ff, , "提示")
    End Sub
    ''' <summary>
    ''' mrp目录写入0x40 0x01 0x0f
    ''' </summary>
    ''' <remarks>ImageToMrpPng</remarks>
    Private Sub Bmp主题类PNG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp主题类PNG.Click
        ' Converts each selected image, whose path is in column 4, to PNG saved with a .sky
        ' extension in txtBmpLj. It then rewrites the file with an 8-byte header before the PNG
        ' data.
        If LvBmp.SelectedItems.Count = 0 Then Exit Sub
        ' This local named Path hides System.IO.Path, so the class is fully qualified below.
        Dim Path As String = txtBmpLj.Text
        creatDir(Path)
        Dim errCount As Integer
        For i = 0 To LvBmp.SelectedItems.Count - 1
            Try
                Dim pp As String = LvBmp.SelectedItems(i).SubItems.Item(4).Text
                Using bb As Bitmap = Image.FromFile(pp)
                    pp = Path & "\" & System.IO.Path.GetFileNameWithoutExtension(pp) & ".sky"
                    bb.Save(pp, Imaging.ImageFormat.Png)
                End Using
                ' The PNG is read back after the bitmap's Using block ends, so the saved file is
                ' no longer held by the bitmap.
                Dim bytes As Byte() = File.ReadAllBytes(pp)
                ' Only the low two bytes of the PNG length go into the header, little-endian.
                ' Example: 1234 bytes is written as D2 04.
                Dim h1 As Byte() = BitConverter.GetBytes(bytes.Length)
                Using fs As New FileStream(pp, FileMode.Create)
                    fs.WriteByte(&H13)
                    fs.WriteByte(&H1)
                    fs.Write(h1, 0, 2)
                    fs.WriteByte(0)
                    fs.WriteByte(&H40)
                    fs.WriteByte(&H1)
                    fs.WriteByte(&HF)
                    fs.Write(bytes, 0, bytes.Length)
                End Using
            Catch ee As Exception
                ' A failure is counted and reported, and the loop moves on to the next selected
                ' image.
                errCount += 1
                MsgBox(ee.Message)
            End Try
        Next
        tsLblShow.Text = "共转换 " & LvBmp.SelectedItems.Count & " 张图片，装换失败 " & errCount & " 张。"
        If MessageBox.Show("转换完成，是否浏览所在目录？", "转换完成提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Process.Start("explorer.exe", """" & Path & """")
        End If
    End Sub

    Private Sub Main_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' VB's / gives a Double, which is rounded to the nearest integer when assigned. Example: a
        ' width of 745 gives 705/7 ≈ 100.7, which becomes 101. Only the even-indexed tool strip
        ' items are resized.
        Dim radix As Integer = (ToolImage.Width - 40) / 7
        For i = 0 To ToolImage.Items.Count - 1 Step 2
            ToolImage.Items(i).Width = radix
        Next
        txtLj.Width = Me.Width - 385
    End Sub

    ''' <summary>
    ''' Shared by three menu items and chosen by sender name: Bmp小屏 gives 96×96, Bmp大屏 gives
    ''' 160×160, and any other keeps the source size.
    ''' </summary>
    Private Sub Bmp小屏_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bmp小屏.Click, Bmp大屏.Click, Bmp原图一致.Click
        Dim clickItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim width As Short = 96
        Dim height As Short = 96
        Dim noChange As Boolean = False
        If clickItem.Name = "Bmp小屏" Then
        ElseIf clickItem.Name = "Bmp大屏" Then
            width = 160  '160
            height = 160 '160
        Else
            noChange = True
        End If
        Dim count As Integer = 0 '显示失败项的数量
        Dim textshow As String = "是否浏览所在目录？"
        creatDir(txtBmpLj.Text)
        Dim b1 As Byte() = {83, 75, 66, 77}
        For i = 0 To LvBmp.SelectedItems.Count - 1
            ' Only rows marked √ in column 1 are converted. Every other row is counted as a
            ' failure.
            If LvBmp.SelectedItems(i).SubItems(1).Text = "√" Then
                Dim bm As Bitmap = Image.FromFile(LvBmp.SelectedItems.Item(i).SubItems.Item(4).Text)
                If noChange = False Then
                    Dim Rec As New Rectangle(0, 0, width, height)
                    Dim b As New Bitmap(width, height)
                    Dim g As Graphics = Graphics.FromImage(b)
                    g.DrawImage(bm, Rec)
                    g.Dispose()
                    bm.Dispose()
                    bm = b
                Else
                    ' In keep-size mode the header takes the bitmap's own dimensions. Values above
                    ' Short.MaxValue would throw on this conversion.
                    width = bm.Width
                    height = bm.Height
                End If
                ' The output keeps the item's name with its extension replaced by .ico. Replace
                ' changes every occurrence of the extension text in the name, not only the suffix.
                Using fsi As New FileStream(txtBmpLj.Text & "\" & Replace(LvBmp.SelectedItems.Item(i).Text, System.IO.Path.GetExtension(LvBmp.SelectedItems.Item(i).Text), ".ico"), FileMode.Create)
                    fsi.Write(b1, 0, 4)
                    ' The header holds the 4-byte b1 tag, then width and height as 2-byte
                    ' little-endian values. Pixels follow row by row.
                    fsi.Write(BitConverter.GetBytes(width), 0, 2)
                    fsi.Write(BitConverter.GetBytes(height), 0, 2)
                    If ckbSPR.Checked = True Then
                        For j = 0 To bm.Height - 1
                            For k = 0 To bm.Width - 1
                                Dim co As Color = bm.GetPixel(k, j)
                                ''R,G,B 16位
                                fsi.WriteByte(8 * (co.R \ 8) + co.G \ 32)
                                fsi.WriteByte(32 * ((co.G Mod 32) \ 4) + co.B \ 8)
                            Next
                        Next
                    Else
                        For j = 0 To bm.Height - 1
                            For k = 0 To bm.Width - 1
                                Dim co As Color = bm.GetPixel(k, j)
                                ''G,B,R 16位
                                fsi.WriteByte(32 * ((co.G Mod 32) \ 4) + co.B \ 8)
                                fsi.WriteByte(8 * (co.R \ 8) + co.G \ 32)
                            Next
                        Next
                    End If
                End Using
                ' The bitmap is released after each image so large batches do not keep every
                ' decoded picture in memory.
                bm.Dispose()
                bm = Nothing  '转存图片完毕，消耗大量内存，Using未能自动释放，在此处释放(有可能GC也监测不到)
            Else
                count = count + 1
            End If
        Next
        If MsgBox("共处理" & LvBmp.SelectedItems.Count & "项，失败" & count & "项。" & textshow, MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If textshow = "是否浏览所在目录？" Then
                ' Answering Yes opens the output folder in Explorer, with the path quoted in case
                ' it contains spaces.
                Process.Start("explorer.exe", """" & txtBmpLj.Text & """")
            Else
                Edit_Mrp.Focus()
            End If
        End If
    End Sub

    Private Sub Bmp输入V5编号_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bmp输入V5编号.Click

    End Sub

End Class
End Namespace
