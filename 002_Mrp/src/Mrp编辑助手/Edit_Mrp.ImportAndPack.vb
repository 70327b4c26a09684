' Builds and unpacks mrp packages in a list view, where each row holds one packed file: column 1
' is its name, column 3 its gzip length, column 4 its raw length, and Tag holds its gzip bytes.
' Files come in through the import dialog or drag and drop, and both paths go through Mrp压缩. That
' method gzips each file, with an external gzip.exe for data that is not already gzip, and either
' adds a new row or replaces a row with the same name. mrp打包 later walks the rows in order to
' write the header, the index and the data section. Extracting reverses each row through Mrp解压.
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Namespace Mrp编辑助手
Partial Public Class Edit_Mrp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' gzip.exe and MiniHex.exe are written next to the program on first run, because Mrp压缩 starts
    ''' gzip.exe by path.
    ''' </summary>
    Private Sub Edit_Mrp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not File.Exists(Application.StartupPath & "\Mrper\gzip.exe") Then
            ' The embedded gzip.exe goes through Mrp解压, so the resource works whether it is stored
            ' compressed or raw.
            Dim writegzip As Byte() = Mrp解压(My.Resources.gzip_exe)
            File.WriteAllBytes(Application.StartupPath & "\Mrper\gzip.exe", writegzip)
        End If
        If Not File.Exists(Application.StartupPath & "\MiniHex.exe") Then
            Dim writegzip As Byte() = My.Resources.MiniHex
            File.WriteAllBytes(Application.StartupPath & "\MiniHex.exe", writegzip)
        End If
    End Sub

    ''' <summary>
    ''' Decompresses a gzip byte array into a Byte() returned as Object. Input that fails on the
    ''' first read, such as data that is not gzip, goes to the catch and comes back unchanged. That
    ''' lets callers pass stored rows without checking their format.
    ''' </summary>
    Public Function Mrp解压(ByVal MemoryBytes As Byte()) As Object
        Dim IMemoryBytes As MemoryStream = New MemoryStream
        Try
            Dim gziped As New MemoryStream(MemoryBytes)
            Dim gzipStream As New GZipStream(gziped, CompressionMode.Decompress)
            Dim buffer As Byte() = New Byte(1024) {}
            Dim count As Integer = gzipStream.Read(buffer, 0, 1024)
            While count > 0
                IMemoryBytes.Write(buffer, 0, count)
                count = gzipStream.Read(buffer, 0, 1024)
            End While
            gziped.Close()
            gzipStream.Close()
        Catch ex As Exception
            ' Any exception appends the original bytes to whatever was already written to the
            ' output stream.
            IMemoryBytes.Write(MemoryBytes, 0, MemoryBytes.Length)
        End Try
        Dim retMem As Byte() = IMemoryBytes.ToArray()
        IMemoryBytes.Close()
        Return retMem
    End Function

    ''' <summary>
    ''' Adds or replaces one file. luJing is the source path. isIn with InSetIndex means "overwrite
    ''' this row"; when isIn is False, a row with the same name may switch the call to replace mode.
    ''' </summary>
    Public Sub Mrp压缩(ByVal luJing As String, ByVal isIn As Boolean, ByVal InSetIndex As Integer)
        Dim fileName As String = System.IO.Path.GetFileName(luJing)
        ' The loop does not stop on a match unless it exits, so when several rows share the name,
        ' the last accepted one is the row replaced. Answering No leaves isIn False, and the file
        ' is then added as a second row with the same name.
        For i = 0 To LvMrp.Items.Count - 1
            If LvMrp.Items(i).SubItems(1).Text = fileName Then
                If isIn Then Exit For '是打包
                If Setting.ckbMRPTh.Checked Then '不自动替换
                    If MessageBox.Show("发现同文件名文件，是否替换？", "文件替换提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then Exit For
                End If
                InSetIndex = i
                isIn = True
            End If
        Next
        Dim FileBuffer As Byte() = File.ReadAllBytes(luJing)
        Dim writegzip As Byte()
        ' For an .mrp file the user chooses between unpacking its contents into the list and
        ' storing the whole package as one entry. The stored package bytes are kept as is, so both
        ' length columns get the same value.
        If LCase(Strings.Right(luJing, 4)) = ".mrp" Then
            Try
                If MessageBox.Show("您加入的是mrp文件，是否解压后添加mrp包里文件？" & vbCrLf & _
                    "选择""是""则解压添加，选择""否""则只添加mrp文件！", "解压Mrp提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    ' The row found by the duplicate check is removed before the package contents
                    ' are merged in by Mrp解压添加.
                    If isIn Then LvMrp.Items(InSetIndex).Remove()
                    Mrp解压添加(File.ReadAllBytes(luJing))
                    Exit Sub
                Else '否则。。。
                    writegzip = FileBuffer
                End If
            Catch ex As Exception
                MsgBox("加入文件出错.", 48 & 0, "错误提示")
                Exit Sub
            End Try
        Else '若不是Mrp文件的话
            ' A .bmp may be replaced by its raw pixels as 16-bit RGB565, with no header, width or
            ' height written. If loading fails, the empty catch keeps the original file bytes.
            If LCase(Strings.Right(luJing, 4)) = ".bmp" Then '如果是bmp的话
                Try
                    Using srcIm As Image = Bitmap.FromFile(luJing), bmpIm As New Bitmap(srcIm)
                        If MessageBox.Show("您加入的是正常bmp图片，是否处理（加密）后添加？" & vbCrLf & _
                            "选择""是""则处理添加，选择""否""则添加正常图片！", "解压Mrp提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                            Dim InMem As New MemoryStream
                            Try
                                ' When ckbSPR is unchecked, the low byte of each pixel comes
                                ' first; when it is checked, the high byte comes first.
                                If Not Setting.ckbSPR.Checked Then
                                    For j = 0 To bmpIm.Height - 1
                                        For k = 0 To bmpIm.Width - 1
                                            Dim aColor As Color = bmpIm.GetPixel(k, j)
                                            ' The low byte is the middle three bits of G's six
                                            ' bits, shifted up, plus B's top five bits. The high
                                            ' byte is R's top five bits times 8 plus G's top three
                                            ' bits. For pure red (255,0,0) the bytes are 0 and
                                            ' 248, which is 0xF800.
                                            InMem.WriteByte((32 * ((aColor.G Mod 32) \ 4)) + aColor.B \ 8)
                                            InMem.WriteByte((8 * ((aColor.R) \ 8)) + (aColor.G \ 32))
                                        Next
                                    Next
                                Else
                                    For j = 0 To bmpIm.Height - 1
                                        For k = 0 To bmpIm.Width - 1
                                            Dim aColor As Color = bmpIm.GetPixel(k, j)
                                            InMem.WriteByte((8 * ((aColor.R) \ 8)) + (aColor.G \ 32))
                                            InMem.WriteByte((32 * ((aColor.G Mod 32) \ 4)) + aColor.B \ 8)
                                        Next
                                    Next
                                End If
                                FileBuffer = InMem.ToArray
                            Finally
                                If Not InMem Is Nothing Then
                                    CType(InMem, IDisposable).Dispose()
                                End If
                            End Try
                        End If
                    End Using
                Catch ex As Exception

                End Try
            End If
            ' The bytes 1F 8B 08 are the gzip magic number followed by the deflate method. Data
            ' that already starts this way is stored without compressing it again.
            If FileBuffer.Length >= 3 AndAlso FileBuffer(0) = &H1F AndAlso FileBuffer(1) = &H8B AndAlso FileBuffer(2) = &H8 Then
                writegzip = FileBuffer
            Else
                File.WriteAllBytes(System.IO.Path.GetTempPath() & "\Mrper\mrp.tmp", FileBuffer)
                Try
                    ' gzip's -n option leaves out the original name and timestamp, and -9 selects
                    ' the highest compression. gzip replaces mrp.tmp with mrp.tmp.gz, which is
                    ' read and then deleted.
                    Dim startinfo As System.Diagnostics.ProcessStartInfo = New ProcessStartInfo(Application.StartupPath & "\Mrper\gzip.exe", " -n -9 """ & System.IO.Path.GetTempPath() & "\Mrper\mrp.tmp""")
                    startinfo.WindowStyle = ProcessWindowStyle.Hidden
                    Dim proc As Process = Process.Start(startinfo)
                    proc.WaitForExit()
                    proc.Close()
                    writegzip = File.ReadAllBytes(System.IO.Path.GetTempPath() & "\Mrper\mrp.tmp.gz")
                    File.Delete(System.IO.Path.GetTempPath() & "\Mrper\mrp.tmp.gz")
                Catch ex As Exception
                    MessageBox.Show("""" & System.IO.Path.GetFileName(luJing) & """" & vbCrLf & _
                    "压缩过程出错，请查看加入的文件是否过大或者文件名是否合法，并且本软件子目录Mrper下是否存在gzip.exe" & vbCrLf & _
                    "请再尝试一次" & vbCrLf & "或者使用：内部压缩。", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
        End If
        ' New rows get the columns "O", name, blank, gzip length and raw length. mrp打包 reads
        ' columns 1 and 3 and the Tag. The list scrolls so the changed row is visible.
        If Not isIn Then
            With LvMrp.Items.Add("O")
                .SubItems.Add(System.IO.Path.GetFileName(luJing))
                .SubItems.Add("")
                .Tag = writegzip
                .SubItems.Add(writegzip.Length)
                .SubItems.Add(FileBuffer.Length)
            End With
            LvMrp.TopItem = LvMrp.Items(LvMrp.Items.Count - 1)
        Else
            ' Replacing keeps the row's position and name, so the order of the package does not
            ' change.
            LvMrp.Items(InSetIndex).Tag = writegzip
            LvMrp.Items(InSetIndex).SubItems(2).Text = ""
            LvMrp.Items(InSetIndex).SubItems(3).Text = writegzip.Length
            LvMrp.Items(InSetIndex).SubItems(4).Text = FileBuffer.Length
            LvMrp.TopItem = LvMrp.Items(InSetIndex)
        End If
    End Sub

    Private Sub btGg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGg.Click
        If Directory.Exists(txtLj.Text) Then FolderDlg.SelectedPath = txtLj.Text
        FolderDlg.Description = "请选择文件夹："
        If FolderDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLj.Text = FolderDlg.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Each row is decompressed and written under its own name into the folder in txtLj.
    ''' </summary>
    Private Sub mrp解压全部文件_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mrp解压全部文件.Click
        Dim newPath As String = txtLj.Text
        '如果目录不存在则创建目录和创建子目录  
        '调用创建目录的函数  
        creatDir(newPath)
        If Directory.Exists(newPath) Then
            For i = 0 To LvMrp.Items.Count - 1
                Dim writegzip As Byte() = LvMrp.Items(i).Tag
                writegzip = Mrp解压(writegzip)
                Dim outPath As String = newPath & "\" & LvMrp.Items(i).SubItems(1).Text
                ' A row whose name resolves outside the target folder, for example one containing
                ' "..\", is silently skipped.
                If IsPathInFolder(newPath, outPath) Then
                    File.WriteAllBytes(outPath, writegzip)
                End If
            Next
            If MsgBox("解压完成，是否浏览文件？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                ' Explorer opens with the first row's file selected.
                Shell("explorer /select," & newPath & "\" & LvMrp.Items(0).SubItems(1).Text)
            End If
            tsLblShow.Text = "解压完成。"
        End If
    End Sub

    ''' <summary>
    ''' Both paths are resolved to full form, and a single trailing separator is added to the folder
    ''' before a prefix test that ignores case. The separator stops "C:\out" from matching
    ''' "C:\output\a.txt", while "C:\out\a.txt" passes.
    ''' </summary>
    Private Shared Function IsPathInFolder(ByVal folder As String, ByVal target As String) As Boolean
        Dim root As String = System.IO.Path.GetFullPath(folder).TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
        Dim full As String = System.IO.Path.GetFullPath(target)
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub mrp导入文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp导入文件.Click
        OpenFileDlg.FileName = ""
        ' Each chosen file goes through Mrp压缩 in add mode. Replacement then depends only on the
        ' name check inside that method.
        If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK And OpenFileDlg.FileName <> "" Then
            For Each luJing As String In OpenFileDlg.FileNames
                Mrp压缩(luJing, False, 0)
            Next
        End If
        tsLblShow.Text = "导入完成。"
    End Sub

    ''' <summary>
    ''' Closing the menu turns every item back on except Mrp图书引导. Opening then disables only what
    ''' fits the current list and selection.
    ''' </summary>
    Private Sub cmsMrp_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmsMrp.Closed
        Mrp打包.Enabled = True '将菜单颜色调回
        Mrp解压全部文件.Enabled = True '将菜单颜色调回
        Mrp清除文件.Enabled = True '将菜单颜色调回
        Mrp解压选中文件.Enabled = True '将菜单颜色调回
        Mrp清除选中文件.Enabled = True '将菜单颜色调回
        Mrp移动选中.Enabled = True
        Mrp读取文件.Enabled = True
        Mrp文件更名.Enabled = True
        Mrp图书引导.Enabled = False
        Mrp超级查找替换.Enabled = True
        Mrp提取选中文件.Enabled = True
    End Sub

    Private Sub cmsMrp_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMrp.Opening
        ' With rows present but nothing selected, packing, extracting all and clearing stay
        ' available. The book-guide item is enabled only when the first selected name ends in
        ' ".con", and that test is case-sensitive.
        If LvMrp.Items.Count = 0 Then '如果为空
            Mrp打包.Enabled = False '将菜单颜色调变黑
            Mrp解压全部文件.Enabled = False '将菜单颜色调变黑
            Mrp清除文件.Enabled = False '将菜单颜色调变黑
            Mrp解压选中文件.Enabled = False '将菜单颜色调变黑
            Mrp清除选中文件.Enabled = False '将菜单颜色调变黑
            Mrp移动选中.Enabled = False
            Mrp读取文件.Enabled = False
            Mrp文件更名.Enabled = False
            Mrp超级查找替换.Enabled = False
            Mrp提取选中文件.Enabled = False
        ElseIf LvMrp.SelectedItems.Count = 0 Then
            Mrp解压选中文件.Enabled = False '将菜单颜色调变黑
            Mrp清除选中文件.Enabled = False '将菜单颜色调变黑
            Mrp移动选中.Enabled = False
            Mrp读取文件.Enabled = False
            Mrp文件更名.Enabled = False
            Mrp超级查找替换.Enabled = False
            Mrp提取选中文件.Enabled = False
        Else
            If Strings.Right(LvMrp.SelectedItems(0).SubItems(1).Text, 4) = ".con" Then
                Mrp图书引导.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the displayed name changes and the Tag data is kept. Packing and extracting read this
    ''' text, so the new name is the one written out.
    ''' </summary>
    Private Sub LvMrp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvMrp.DoubleClick
        If LvMrp.SelectedItems.Count > 0 Then '必然是单选 
            Dim ensure As String
            ensure = InputBox("请填写需要修改的文件名，为空则不改变：", "输入新文件名", LvMrp.SelectedItems(0).SubItems(1).Text)
            If ensure <> "" Then
                LvMrp.SelectedItems(0).SubItems(1).Text = ensure
            End If
        End If
    End Sub

    Private Sub LvMrp_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvMrp.DragDrop
        Dim addnumber As Integer = 0 '文件添加数目
        ' Dropped paths that are not existing files, such as folders, are skipped and left out of
        ' the count.
        For Each luJing As String In e.Data.GetData(DataFormats.FileDrop)
            If System.IO.File.Exists(luJing) = True Then
                Mrp压缩(luJing, False, 0)
                addnumber += 1
            End If
        Next luJing
        tsLblShow.Text = "共添加" & addnumber & "个文件。"
    End Sub


    Private Sub DragMrp_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvMrp.DragEnter, txtMrp.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Writes the package using the template header kept in Me.Tag. The file name comes from the
    ''' form title without its first 9 characters, or from txtNb when ckbMRPName is unchecked.
    ''' </summary>
    Private Sub mrp打包_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp打包.Click
        If LvMrp.Items.Count = 0 Then Exit Sub
        Dim PackPath As String = txtLj.Text & "\" & Strings.Right(Me.Text, Me.Text.Length - 9)
        Dim ReadCrhFh As Byte() = Me.Tag
        creatDir(txtLj.Text)
        If Not Setting.ckbMRPName.Checked Then PackPath = txtLj.Text & "\" & txtNb.Text
        If Setting.ckbSameReName.Checked Then PackPath = ReNameFile(PackPath)
        Using fsMr As New FileStream(PackPath, FileMode.Create)
            ' Each index entry takes 4 + name bytes + 1 + 12, which is name bytes + 17. Adding
            ' these to the header length gives the end of the index, and 8 less is stored at bytes
            ' 4 to 7.
            Dim InumJsl As UInteger = ReadCrhFh.Length
            For i = 0 To LvMrp.Items.Count - 1
                InumJsl += Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text) + 17
            Next
            ' For a 240-byte header and one entry "a.txt" (5 bytes), the index ends at 262, so 254
            ' is stored.
            Dim sjlBytes As Byte() = BitConverter.GetBytes(InumJsl - 8)
            ReadCrhFh(4) = sjlBytes(0)
            ReadCrhFh(5) = sjlBytes(1)
            ReadCrhFh(6) = sjlBytes(2)
            ReadCrhFh(7) = sjlBytes(3)
            For i = 0 To LvMrp.Items.Count - 1
                ' Each data record takes 4 + name bytes + 1 + 4 + data, which is gzip length +
                ' name bytes + 9. The total stored at bytes 8 to 11 is the whole file size. With
                ' 100 bytes of data in the example above, that is 262 + 114 = 376.
                InumJsl += LvMrp.Items(i).SubItems(3).Text + Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text) + 9
            Next
            sjlBytes = BitConverter.GetBytes(InumJsl)
            ReadCrhFh(8) = sjlBytes(0)
            ReadCrhFh(9) = sjlBytes(1)
            ReadCrhFh(10) = sjlBytes(2)
            ReadCrhFh(11) = sjlBytes(3)
            ' The header is copied with three fixed fields overwritten. txtNb goes to 16–27, txtXs
            ' to 28–51 and txtJs to 128–191. Each text is cut or zero-padded to its field size
            ' minus one, followed by a zero byte, so the header length stays the same.
            fsMr.Write(ReadCrhFh, 0, 16)
            Dim buf As Byte() = Encoding.Default.GetBytes(txtNb.Text)
            ReDim Preserve buf(10)
            fsMr.Write(buf, 0, 11)
            fsMr.WriteByte(0)
            buf = Encoding.Default.GetBytes(txtXs.Text)
            ReDim Preserve buf(22)
            fsMr.Write(buf, 0, 23)
            fsMr.WriteByte(0)
            fsMr.Write(ReadCrhFh, 52, 76)
            buf = Encoding.Default.GetBytes(txtJs.Text)
            ReDim Preserve buf(62)
            fsMr.Write(buf, 0, 63)
            fsMr.WriteByte(0)
            fsMr.Write(ReadCrhFh, 192, ReadCrhFh.Length - 192)
            ' Each index entry holds the name length including its terminator, the name, the
            ' offset of the file data, the gzip length and a zero word.
            For i = 0 To LvMrp.Items.Count - 1
                InumJsl = Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text)
                sjlBytes = BitConverter.GetBytes(InumJsl + 1)
                fsMr.Write(sjlBytes, 0, 4)
                buf = Encoding.Default.GetBytes(LvMrp.Items(i).SubItems(1).Text)
                fsMr.Write(buf, 0, buf.Length)
                fsMr.WriteByte(0)
                If i = 0 Then
                    ' The offset is the value at bytes 4 to 7, plus this name's bytes, plus 17,
                    ' plus every earlier data record. In the example, 254 + 5 + 17 = 276, which is
                    ' 262 + 4 + 5 + 1 + 4, the first byte of the data.
                    InumJsl = BitConverter.ToUInt32(ReadCrhFh, 4) + Encoding.Default.GetByteCount(LvMrp.Items(0).SubItems(1).Text) + 17
                Else
                    InumJsl = BitConverter.ToUInt32(ReadCrhFh, 4) + Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text) + 17
                    For j = 0 To i - 1
                        InumJsl += CULng(LvMrp.Items(j).SubItems(3).Text) + Encoding.Default.GetByteCount(LvMrp.Items(j).SubItems(1).Text) + 9
                    Next

                End If
                sjlBytes = BitConverter.GetBytes(InumJsl)
                fsMr.Write(sjlBytes, 0, 4)
                sjlBytes = BitConverter.GetBytes(CULng(LvMrp.Items(i).SubItems(3).Text))
                fsMr.Write(sjlBytes, 0, 4)
                sjlBytes = BitConverter.GetBytes(0)
                fsMr.Write(sjlBytes, 0, 4)
            Next
            ' The data section repeats the name length and the name, then writes the gzip length
            ' and that many bytes from the row's Tag, in the same order as the index.
            For i = 0 To LvMrp.Items.Count - 1
                InumJsl = Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text)
                sjlBytes = BitConverter.GetBytes(InumJsl + 1)
                fsMr.Write(sjlBytes, 0, 4)
                buf = Encoding.Default.GetBytes(LvMrp.Items(i).SubItems(1).Text)
                fsMr.Write(buf, 0, buf.Length)
                fsMr.WriteByte(0)
                sjlBytes = BitConverter.GetBytes(CULng(LvMrp.Items(i).SubItems(3).Text))
                fsMr.Write(sjlBytes, 0, 4)
                fsMr.Write(LvMrp.Items(i).Tag, 0, CULng(LvMrp.Items(i).SubItems(3).Text))
            Next
        End Using
        If MessageBox.Show("打包完成，是否浏览文件？", "提示", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Shell("explorer /select," & PackPath)
        End If
        tsLblShow.Text = "打包完成。"
    End Sub

    ''' <summary>
    ''' One handler serves all six encoding items and chooses the encoding from the clicked item's
    ''' Name. Any unmatched name falls through to UTF-32.
    ''' </summary>
    Private Sub Ansi编码ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ansi编码.Click, UTF8编码.Click, BigEnUni编码.Click, Unicode编码.Click, UTF7编码.Click, UTF32编码.Click
        If LvMrp.SelectedItems.Count = 0 Then Exit Sub
        Dim lxmItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Select Case lxmItem.Name
            Case "Ansi编码"
                EncodingType = Encoding.Default
            Case "UTF8编码"
                EncodingType = Encoding.UTF8
            Case "Unicode编码"
                EncodingType = Encoding.Unicode
            Case "BigEnUni编码"
                EncodingType = Encoding.BigEndianUnicode
            Case "UTF7编码"
                EncodingType = Encoding.UTF7
            Case Else
                EncodingType = Encoding.UTF32
        End Select
        Dim writegzip As Byte() = LvMrp.SelectedItems(0).Tag
        Try
            '如果是Mrp解压
            writegzip = Mrp解压(writegzip)
        Catch ex As Exception
        End Try
        ' Zero bytes are shown as spaces in the text view.
        txtMrp.Text = Replace(New String(EncodingType.GetChars(writegzip)), vbNullChar, " ")
        PanelBmp.Visible = False
        PanelWidth.Visible = False
        PanelMrp.Visible = True
        lxmItem = Nothing
    End Sub

    Private Sub ck自动换行_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ck自动换行.CheckedChanged
        txtMrp.WordWrap = ck自动换行.Checked
    End Sub

    Private Sub LvMrp_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles LvMrp.ItemDrag
        ' When ckbItemDrag is checked, dragging a row runs the Mrp解压到文件夹 click handler with no
        ' sender or event data.
        If Setting.ckbItemDrag.Checked Then Mrp解压到文件夹_Click(Nothing, Nothing)
    End Sub

End Class
End Namespace
