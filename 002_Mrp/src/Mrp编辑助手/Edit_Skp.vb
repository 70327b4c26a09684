' Builds and edits .skp files, which hold a header, three header images and a numbered list of
' JPEG pictures, each picture with a note and a description. Pictures come in by drag-drop or
' import, where they are re-encoded as JPEG through a temp file, or come from an existing .skp
' through Skp提取添加. Each picture is kept as a byte array in its list item's Tag. btHeadRead_Click
' loads a header template into Me.Tag; Skp合成 and btHead_Click copy parts of it and fill the rest
' from the text boxes. The byte-count subitems must match their texts, because Skp合成 writes the
' counts as lengths and uses them to compute offsets. IndexOfSkp is the one field shared by the
' autoplay handlers.
Imports System.IO

Namespace Mrp编辑助手
Public Class Edit_Skp
    ''' <summary>
    ''' Position of the currently shown item during autoplay; set to 0 when autoplay starts and
    ''' advanced by Timer1_Tick.
    ''' </summary>
    Dim IndexOfSkp As Integer
    ''' <summary>
    ''' Each item's Text is its display number and its Tag holds the JPEG bytes; subitems are 1
    ''' dimensions (filled on selection), 2 blank, 3 byte length, 4 note, 5 note byte count, 6
    ''' description, 7 description byte count, with both counts starting at 0 because the texts
    ''' start empty.
    ''' </summary>
    Sub AppJpg(ByVal MyJpgBuffer() As Byte) '添加图片子过程
        Dim MyLvi As ListViewItem = LvSkp.Items.Add("o")
        MyLvi.Tag = MyJpgBuffer
        MyLvi.SubItems.Add("")
        MyLvi.SubItems.Add("")
        MyLvi.SubItems.Add(MyJpgBuffer.Length)
        MyLvi.SubItems.Add("")
        MyLvi.SubItems.Add(0)
        MyLvi.SubItems.Add("")
        MyLvi.SubItems.Add(0)
        ReList()
    End Sub
    '序号重排
    Sub ReList()
        ' The first three items are header images, so labels run -2, -1, 0 and the first real
        ' picture gets 1; Skp提取选中图片 adds 3 back to recover a 1-based file number.
        For i = 0 To LvSkp.Items.Count - 1
            LvSkp.Items(i).Text = i - 2
        Next
    End Sub
    '拖放添加图片
    Private Sub LvSkp_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvSkp.DragDrop
        ' The Try wraps the whole loop, so the first bad file shows one message and the remaining
        ' dropped files are skipped.
        Try
            For Each MyString As String In e.Data.GetData(DataFormats.FileDrop)
                Select Case LCase(Path.GetExtension(MyString))
                    Case ".jpg", ".jpeg", ".bmp", ".png", ".gif"
                        ' Every image format is re-saved as JPEG into Mrper\mrp.temp under the
                        ' temp path, then read back, so Tags always hold JPEG bytes; that folder
                        ' must exist or Save throws.
                        Using MyBmp As Bitmap = Image.FromFile(MyString)
                            MyBmp.Save(IO.Path.GetTempPath & "\Mrper\mrp.temp", Imaging.ImageFormat.Jpeg)
                        End Using
                        AppJpg(File.ReadAllBytes(IO.Path.GetTempPath & "\Mrper\mrp.temp"))
                    Case Else
                        ' .skp files are only unpacked after the user confirms; other extensions
                        ' are ignored silently.
                        If LCase(Microsoft.VisualBasic.Right(MyString, 4)) = ".skp" Then
                            If MessageBox.Show("您添加的是Skp文件，是否提取其中图片添加进列表？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                Skp提取添加(File.ReadAllBytes(MyString))
                                ReList()
                            End If
                        End If
                End Select
            Next
        Catch ex As Exception
            MessageBox.Show("请确保是否添加正确文件！", "提示")
        End Try
    End Sub
    Private Sub LvSkp_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvSkp.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
    Private Sub LvSkp_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles LvSkp.ItemDrag
        ' When the setting is on, dragging list items exports the selection to disk instead of
        ' reordering.
        If Setting.ckbItemDrag.Checked Then
            Skp提取选中图片_Click(Nothing, Nothing)
        End If
    End Sub
    '显示预览和判断是否可以编辑说明
    Private Sub LvSkp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvSkp.SelectedIndexChanged
        If LvSkp.SelectedItems.Count > 0 Then
            Dim MyArray() As Byte = LvSkp.SelectedItems(0).Tag
            ' The image is decoded from the stored bytes on each selection, and the dimensions
            ' subitem left blank by AppJpg is filled here.
            pctSkp.Image = Image.FromStream(New MemoryStream(MyArray))
            LvSkp.SelectedItems(0).SubItems(1).Text = pctSkp.Image.Width & "×" & pctSkp.Image.Height
            ' Hiding the note panel keeps it from showing the previous item's note over a newly
            ' selected picture.
            gbReadMe.Hide()
        End If
    End Sub
    '更改路径
    Private Sub btGg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGg.Click
        ' The dialog starts in the current output folder only if it exists.
        If Directory.Exists(txtLj.Text) Then
            FolderDlg.SelectedPath = txtLj.Text
        End If
        FolderDlg.Description = "请选择文件夹："
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLj.Text = FolderDlg.SelectedPath
        End If
    End Sub
    '自动播放
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stops autoplay when already on the last item, so index + 1 below never runs past the
        ' list.
        If IndexOfSkp >= LvSkp.Items.Count - 1 Then
            Skp自动播放.Checked = False
            Exit Sub
        End If
        ' Only one item is selected at a time so the selection follows the picture being shown.
        LvSkp.Items(IndexOfSkp).Selected = False
        IndexOfSkp = IndexOfSkp + 1
        LvSkp.Items(IndexOfSkp).Selected = True
        Dim MyArray() As Byte = LvSkp.Items(IndexOfSkp).Tag
        pctSkp.Image = Image.FromStream(New MemoryStream(MyArray))
        ' Unchecking on the last item stops the timer through CheckedChanged, so playback runs
        ' once through the list.
        If IndexOfSkp = LvSkp.Items.Count - 1 Then
            Skp自动播放.Checked = False
        End If
    End Sub
    Private Sub Skp自动播放_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp自动播放.CheckedChanged
        ' The timer runs exactly while the menu item is checked; starting rewinds to item 0, which
        ' requires a non-empty list — cssSkp_Opening disables this entry when the list is empty.
        Timer1.Enabled = Skp自动播放.Checked
        If Skp自动播放.Checked = True Then
            IndexOfSkp = 0
            If LvSkp.SelectedItems.Count > 0 Then LvSkp.SelectedItems.Clear()
            LvSkp.Items(0).Selected = True
        End If
    End Sub
    Private Sub Skp自动播放_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp自动播放.Click
        ' The checked state is toggled by hand here, and CheckedChanged does the actual start or
        ' stop.
        Skp自动播放.Checked = Not Skp自动播放.Checked
    End Sub
    Private Sub cssSkp_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cssSkp.Closed
        ' Everything is re-enabled on close so that each Opening starts from an all-enabled state
        ' and only disables what the current list cannot support.
        Skp合成.Enabled = True
        Skp清除图片.Enabled = True
        Skp提取图片.Enabled = True
        Skp自动播放.Enabled = True
        Skp清除选中图片.Enabled = True
        Skp提取选中图片.Enabled = True
        Skp图片上移.Enabled = True
        Skp图片下移.Enabled = True
        Skp编辑说明.Enabled = True
    End Sub
    Private Sub cssSkp_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cssSkp.Opening
        If LvSkp.Items.Count = 0 Then
            Skp合成.Enabled = False
            Skp清除图片.Enabled = False
            Skp提取图片.Enabled = False
            Skp自动播放.Enabled = False
            Skp清除选中图片.Enabled = False
            Skp提取选中图片.Enabled = False
            Skp图片上移.Enabled = False
            Skp图片下移.Enabled = False
            Skp编辑说明.Enabled = False
        Else
            If LvSkp.SelectedItems.Count = 0 Then
                Skp清除选中图片.Enabled = False
                Skp提取选中图片.Enabled = False
                Skp图片上移.Enabled = False
                Skp图片下移.Enabled = False
                Skp编辑说明.Enabled = False
            End If
            ' Synthesis needs the three header images plus at least one picture, so four items is
            ' the minimum.
            If LvSkp.Items.Count < 4 Then  '前三个是头部信息
                Skp合成.Enabled = False
            Else
                Skp合成.Enabled = True
            End If
        End If
    End Sub
    Private Sub Skp编辑说明_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp编辑说明.Click
        ' The editor opens on the first selected item's note and description; Opening disables
        ' this entry when nothing is selected, so SelectedItems(0) exists.
        txtZj.Text = LvSkp.SelectedItems(0).SubItems(4).Text
        txtSm.Text = LvSkp.SelectedItems(0).SubItems(6).Text
        gbReadMe.Show()
    End Sub
    Private Sub Skp合成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp合成.Click
        If LvSkp.Items.Count < 4 Then
            Exit Sub  '前三个是头部信息
        End If
        Dim creatFileName As String
        creatFileName = txtLj.Text & "\" & txtXs.Text & ".skp"
        Module1.creatDir(txtLj.Text)
        ' Me.Tag must already hold the header template from btHeadRead_Click; bytes 0-15 and 24-79
        ' are copied as they are, while 16-23 are replaced by width and height.
        Dim MyByte() As Byte = Me.Tag '生成头文件
        ' Only when this setting is on is the target name passed through ReNameFile; otherwise
        ' FileMode.Create overwrites an existing file.
        If Setting.ckbSameReName.Checked Then
            creatFileName = ReNameFile(creatFileName)
        End If
        Using creatfile As New FileStream(creatFileName, FileMode.Create)
            Dim TempArray1() As Byte
            creatfile.Write(MyByte, 0, 16)
            ' Every integer in the file is big-endian: GetBytes gives little-endian order on usual
            ' platforms and Reverse flips it, so 240 becomes 00 00 00 F0.
            TempArray1 = BitConverter.GetBytes(CInt(txtCc1.Text))
            Array.Reverse(TempArray1)
            creatfile.Write(TempArray1, 0, 4)
            TempArray1 = BitConverter.GetBytes(CInt(txtCc2.Text))
            Array.Reverse(TempArray1)
            creatfile.Write(TempArray1, 0, 4)
            creatfile.Write(MyByte, 24, 56)
            Dim MyTempuint32 As UInt32
            ' The name is stored as a byte count followed by the bytes in Encoding.Default, so the
            ' count must be a byte count and not a character count.
            MyTempuint32 = System.Text.Encoding.Default.GetByteCount(txtXs.Text)
            TempArray1 = BitConverter.GetBytes(MyTempuint32)
            Array.Reverse(TempArray1)
            creatfile.Write(TempArray1, 0, 4)
            Dim MyTempArray() As Byte = System.Text.Encoding.Default.GetBytes(txtXs.Text)
            creatfile.Write(MyTempArray, 0, MyTempuint32)
            '-------内存中保存head的图酷标识
            TempArray1 = BitConverter.GetBytes(CInt(&H2S))
            Array.Reverse(TempArray1)
            creatfile.Write(TempArray1, 0, 4)
            MyTempuint32 = System.Text.Encoding.Default.GetByteCount(txtJs.Text)
            TempArray1 = BitConverter.GetBytes(MyTempuint32)
            Array.Reverse(TempArray1)
            creatfile.Write(TempArray1, 0, 4)
            MyTempArray = System.Text.Encoding.Default.GetBytes(txtJs.Text)
            creatfile.Write(MyTempArray, 0, MyTempuint32)
            Dim ThirdHexNumber As String = "171820"
            For i = 1 To 3
                ' Mid takes "17", "18" and "20", which are parsed as decimal 17, 18 and 20; each
                ' becomes the tag for one of items 0-2, followed by that item's length and bytes.
                TempArray1 = BitConverter.GetBytes(CUInt(Mid(ThirdHexNumber, (2 * i) - 1, 2)))
                Array.Reverse(TempArray1)
                creatfile.Write(TempArray1, 0, 4)
                MyTempuint32 = LvSkp.Items(i - 1).SubItems(3).Text
                TempArray1 = BitConverter.GetBytes(MyTempuint32)
                Array.Reverse(TempArray1)
                creatfile.Write(TempArray1, 0, 4)
                creatfile.Write(LvSkp.Items(i - 1).Tag, 0, MyTempuint32)
            Next
            '开始写入预览图
            TempArray1 = BitConverter.GetBytes(CUInt(LvSkp.Items.Count - 3))
            Array.Reverse(TempArray1)
            creatfile.Write(TempArray1, 0, 4)
            ' The first offset points just past the offset table, and each later offset adds the
            ' previous record's size: picture + note + description bytes + 24 for three tags and
            ' three lengths; for example, with the count written at length 300 and two pictures,
            ' the offsets are 308 and then 308 + 5000 + 4 + 0 + 24 = 5336.
            Dim TEMP As UInt32 = (creatfile.Length + 4 * (LvSkp.Items.Count - 3))
            Dim tempStep As UInt32
            For i = 3 To LvSkp.Items.Count - 1
                If i <> 3 Then
                    TEMP += CLng(LvSkp.Items(i - 1).SubItems(3).Text) + CLng(LvSkp.Items(i - 1).SubItems(5).Text) + CLng(LvSkp.Items(i - 1).SubItems(7).Text) + 24
                End If
                TempArray1 = BitConverter.GetBytes(CInt(TEMP))
                Array.Reverse(TempArray1)
                creatfile.Write(TempArray1, 0, 4)
            Next
            '从第三个图片开始有2个后续偏移 其中一个是注解一个是说明
            Dim TempArray2() As Byte = {0, 0, 0, 129}
            For i = 3 To LvSkp.Items.Count - 1
                TempArray2(3) = &H81S
                creatfile.Write(TempArray2, 0, 4)
                ' The stored byte count is used both as the written length and as the count for
                ' Write, so it must equal the note's Encoding.Default byte count, which
                ' btReadOk_Click keeps in sync; Write throws if the count exceeds the encoded
                ' array.
                tempStep = CUInt(LvSkp.Items(i).SubItems(5).Text) '注解长度和注解
                TempArray1 = BitConverter.GetBytes(tempStep)
                Array.Reverse(TempArray1)
                creatfile.Write(TempArray1, 0, 4)
                creatfile.Write(System.Text.Encoding.Default.GetBytes(LvSkp.Items(i).SubItems(4).Text), 0, tempStep)
                TempArray2(3) = &H82S
                creatfile.Write(TempArray2, 0, 4)
                tempStep = CUInt(LvSkp.Items(i).SubItems(7).Text) '说明长度和说明
                TempArray1 = BitConverter.GetBytes(tempStep)
                Array.Reverse(TempArray1)
                creatfile.Write(TempArray1, 0, 4)
                creatfile.Write(System.Text.Encoding.Default.GetBytes(LvSkp.Items(i).SubItems(6).Text), 0, tempStep)
                TempArray2(3) = &H91S
                creatfile.Write(TempArray2, 0, 4)
                tempStep = CUInt(LvSkp.Items(i).SubItems(3).Text)  '图片字节数和图片
                TempArray1 = BitConverter.GetBytes(CInt(tempStep))
                Array.Reverse(TempArray1)
                creatfile.Write(TempArray1, 0, 4)
                ' The picture length written here is the same subitem 3 value that the offset loop
                ' added, so the offsets and the records stay consistent.
                creatfile.Write(LvSkp.Items(i).Tag, 0, CInt(LvSkp.Items(i).SubItems(3).Text))
            Next
        End Using
        If MsgBox("合成完成，是否浏览文件？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' explorer /select opens the folder with the new file highlighted.
            Shell("explorer /select,""" & creatFileName & """", AppWinStyle.NormalFocus)
        End If
        tsLblShow.Text = "合成完成。"
    End Sub
    Private Sub Skp导入图片_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp导入图片.Click
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "支持的图片格式(*.bmp;*.dib;*.jpg;*.jpeg;*.gif;*.jfif;*.png;*.ico;*.skp)|*.bmp;*.dib;*.jpg;*.jpeg;*.gif;*.jfif;*.png;*.ico;*.skp" & _
            "|JPG图片(*.jpg;*.jpeg;*.jfif)|*.jpg;*.jpeg;*.jfif|BMP位图(*.bmp;*.dib)|*.bmp;*.dib|GIF图片(*.gif)|*.gif|PNG图片(*.png)|*.png|ICO图标(*.ico)|*.ico|图酷文件(*.skp)|*.skp"
        If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Each file has its own Try, so one failure does not stop the rest; a .skp file fails
            ' as an image first and is then unpacked in the Catch.
            For Each OpenFiles As String In OpenFileDlg.FileNames
                Try
                    Using MyBmp As Bitmap = Image.FromFile(OpenFiles)
                        MyBmp.Save(IO.Path.GetTempPath & "\Mrper\mrp.temp", Imaging.ImageFormat.Jpeg)
                    End Using
                    AppJpg(File.ReadAllBytes(IO.Path.GetTempPath & "\Mrper\mrp.temp"))
                Catch ex As Exception
                    If LCase(Path.GetExtension(OpenFiles)) = ".skp" Then
                        Try
                            Skp提取添加(File.ReadAllBytes(OpenFiles))
                        Catch ex2 As Exception
                            MsgBox(ex2.Message)
                        End Try
                    End If
                End Try
            Next
        End If
        ' Renumbering runs once after all imports rather than per file.
        ReList()
    End Sub
    Private Sub btOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.Click
        creatDir(txtLj.Text)
        Shell("explorer.exe """ & txtLj.Text & """", AppWinStyle.NormalFocus)
    End Sub
    Private Sub btReadHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReadHide.Click
        gbReadMe.Hide()
    End Sub
    Private Sub btReadOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReadOk.Click
        If LvSkp.SelectedItems.Count > 0 Then
            ' Each text is stored together with its Encoding.Default byte count, which Skp合成
            ' relies on as the record lengths and offsets.
            LvSkp.SelectedItems(0).SubItems(4).Text = txtZj.Text
            LvSkp.SelectedItems(0).SubItems(5).Text = System.Text.Encoding.Default.GetByteCount(txtZj.Text)
            LvSkp.SelectedItems(0).SubItems(6).Text = txtSm.Text
            LvSkp.SelectedItems(0).SubItems(7).Text = System.Text.Encoding.Default.GetByteCount(txtSm.Text)
            tsLblShow.Text = "已保存到选中图片说明中"
        Else
            MessageBox.Show("请先选择需要保存的图片", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub pctSkp_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctSkp.DoubleClick
        If LvSkp.SelectedItems.Count > 0 Then
            ' Double-clicking the preview toggles the note panel, filling it from the selection
            ' only when it becomes visible; with no selection it can only hide.
            gbReadMe.Visible = Not gbReadMe.Visible
            If gbReadMe.Visible Then '显示
                txtZj.Text = LvSkp.SelectedItems(0).SubItems(4).Text
                txtSm.Text = LvSkp.SelectedItems(0).SubItems(6).Text
            End If
        Else
            If gbReadMe.Visible Then
                gbReadMe.Hide()
            End If
        End If
    End Sub
    Private Sub btHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHead.Click
        ' Writes the same header layout as the start of Skp合成 to Mrper\SkpHead.hd under the
        ' startup folder, which btHeadRead_Click prefers over the embedded resource.
        Dim MyByte() As Byte = Me.Tag
        Using MyFile As New FileStream(Application.StartupPath & "\Mrper\SkpHead.hd", FileMode.Create)
            Dim TempArray1() As Byte
            MyFile.Write(MyByte, 0, 16)
            TempArray1 = BitConverter.GetBytes(CUInt(txtCc1.Text))
            Array.Reverse(TempArray1)
            MyFile.Write(TempArray1, 0, 4)
            TempArray1 = BitConverter.GetBytes(CUInt(txtCc2.Text))
            Array.Reverse(TempArray1)
            MyFile.Write(TempArray1, 0, 4)
            MyFile.Write(MyByte, 24, 56)
            Dim MyTempuint32 As UInt32
            MyTempuint32 = System.Text.Encoding.Default.GetByteCount(txtXs.Text)
            TempArray1 = BitConverter.GetBytes(MyTempuint32)
            Array.Reverse(TempArray1)
            MyFile.Write(TempArray1, 0, 4)
            Dim MyTempArray() As Byte = System.Text.Encoding.Default.GetBytes(txtXs.Text)
            MyFile.Write(MyTempArray, 0, MyTempuint32)
            '-------内存中保存head的图酷标识
            TempArray1 = BitConverter.GetBytes(CInt(&H2S))
            Array.Reverse(TempArray1)
            MyFile.Write(TempArray1, 0, 4)
            MyTempuint32 = System.Text.Encoding.Default.GetByteCount(txtJs.Text)
            TempArray1 = BitConverter.GetBytes(MyTempuint32)
            Array.Reverse(TempArray1)
            MyFile.Write(TempArray1, 0, 4)
            MyTempArray = System.Text.Encoding.Default.GetBytes(txtJs.Text)
            MyFile.Write(MyTempArray, 0, MyTempuint32)
        End Using
        tsLblShow.Text = "已将头部信息存放在Mrper\SkpHead.hd，下次新建时直接调用！"
    End Sub
    Private Sub 提取全部图片_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp提取全部图片.Click
        creatDir(txtLj.Text)
        For i = 0 To LvSkp.Items.Count - 1
            ' Files are named 1.jpg upward by list position, and existing files with the same name
            ' are overwritten.
            File.WriteAllBytes(txtLj.Text & "\" & i + 1 & ".jpg", LvSkp.Items(i).Tag)
        Next
        If MsgBox("提取完成，是否浏览所在目录？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell("explorer.exe """ & txtLj.Text & """", AppWinStyle.NormalFocus)
        End If
    End Sub
    Private Sub Skp提取选中图片_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp提取选中图片.Click
        creatDir(txtLj.Text)
        For i = 0 To LvSkp.SelectedItems.Count - 1
            ' The Text label is numeric text, so + 3 adds numerically before concatenation: label
            ' -2 gives 1.jpg, matching 提取全部图片's numbering.
            File.WriteAllBytes(txtLj.Text & "\" & LvSkp.SelectedItems(i).Text + 3 & ".jpg", LvSkp.SelectedItems(i).Tag)
            If IndexOfSkp = LvSkp.Items.Count - 1 Then
                Skp自动播放.Checked = False
            End If
        Next
        If MsgBox("提取完成，是否浏览所在目录？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell("explorer.exe """ & txtLj.Text & """", AppWinStyle.NormalFocus)
        End If
    End Sub
    Private Sub Skp清除选中图片_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp清除选中图片.Click
        ' The loop count is fixed before it starts, and removing SelectedItems(0) each time
        ' shrinks the collection, so all selected items are removed.
        For i = 0 To LvSkp.SelectedItems.Count - 1
            LvSkp.SelectedItems(0).Remove()
        Next
        ReList()
    End Sub
    Private Sub Skp清空图片_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp清空图片.Click
        LvSkp.Items.Clear()
    End Sub
    Private Sub Skp图片上移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp图片上移.Click
        ' After moving an item its number no longer matches its position, so ReList renumbers the
        ' list.
        ListItem上移(LvSkp)
        ReList()
    End Sub
    Private Sub Skp图片下移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp图片下移.Click
        ListItem下移(LvSkp)
        ReList()
    End Sub
    Private Sub Skp全选_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp全选.Click
        For I = 0 To LvSkp.Items.Count - 1
            LvSkp.Items(I).Selected = True
        Next
    End Sub
    '读取头部
    Sub btHeadRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHeadRead.Click
        Dim MyArray() As Byte
        Try
            ' If the saved header cannot be read, the embedded SkpHead resource is used instead,
            ' so Me.Tag is always set after this method.
            MyArray = File.ReadAllBytes(Application.StartupPath & "\Mrper\SkpHead.hd")
        Catch ex As Exception
            MyArray = My.Resources.SkpHead
        End Try
        Me.Tag = MyArray  '用Edit_Skp的Tag来存放头文件
        Dim TempArray1(7) As Byte
        For I = 0 To 3
            TempArray1(I) = MyArray(19 - I) '从第03开始为宽
        Next
        For I = 4 To 7
            TempArray1(I) = MyArray(27 - I) '从第47开始为高
        Next
        txtCc1.Text = BitConverter.ToUInt32(TempArray1, 0)
        txtCc2.Text = BitConverter.ToUInt32(TempArray1, 4)
        For I = 0 To 3
            ' The display name length is at bytes 80-83 and the name starts at 84.
            TempArray1(I) = MyArray(83 - I) '显示名的字节数
        Next
        ' Null characters in the name are removed.
        txtXs.Text = Replace(New String(System.Text.Encoding.Default.GetChars(MyArray, 84, BitConverter.ToUInt32(TempArray1, 0))), vbNullChar, "")
        For I = 4 To 7
            ' With a name length n, the name ends at 83 + n, the marker 2 fills 84 + n to 87 + n,
            ' and the intro length is at 88 + n to 91 + n; for n = 6, I = 4..7 reads bytes 97 down
            ' to 94.
            TempArray1(I) = MyArray(95 + BitConverter.ToUInt32(TempArray1, 0) - I)  '简介字节数
        Next
        ' The intro text starts right after its length, at 92 + n.
        txtJs.Text = New String(System.Text.Encoding.Default.GetChars(MyArray, 92 + BitConverter.ToUInt32(TempArray1, 0), BitConverter.ToUInt32(TempArray1, 4)))
    End Sub
    Private Sub LblLj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblLj.Click
        ' Clicking the path label shows or hides the header panel.
        pnlHead.Visible = Not pnlHead.Visible
    End Sub
    Private Sub txt_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtZj.DragEnter, txtXs.DragEnter, txtSm.DragEnter, txtLj.DragEnter, txtJs.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
    Private Sub txt_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtZj.DragDrop, txtXs.DragDrop, txtSm.DragDrop, txtLj.DragDrop, txtJs.DragDrop
        Dim MyString As String = e.Data.GetData(DataFormats.Text)
        Dim MyTextBox As TextBox = sender
        MyTextBox.Focus()
        ' Dropped text is appended to the box, not used in place of it.
        MyTextBox.Text += MyString
    End Sub
    Private Sub txt_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtZj.MouseDown, txtXs.MouseDown, txtSm.MouseDown, txtLj.MouseDown, txtJs.MouseDown
        Dim MyTextBox As TextBox = sender
        ' Right-dragging selected text copies it, and txt_DragDrop appends it to the target box.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso MyTextBox.SelectionLength > 0 Then
            ' DoDragDrop is the form's, so any box with DragEnter handling Text accepts the drop.
            DoDragDrop(MyTextBox.SelectedText, DragDropEffects.Copy)
        End If
    End Sub
End Class
End Namespace
