' Previews the entries of an MRP package list and lets the user re-render raw pixel data at
' different row widths. Selecting an entry decompresses its bytes with Mrp解压 and then sniffs them.
' Standard image signatures are shown as they are. .bmp entries are treated as two-byte-per-pixel
' data drawn by WidthChange. .bin entries with a two-byte header are expanded through a palette.
' Audio and video entries get a play panel driven by MCI commands under the alias "midi". The raw
' bytes live in pctMrp.Tag and the rendered image in MySourcePic, which the width, key, wheel and
' zoom handlers read and replace after every redraw.
Imports System.IO
Imports System.Text
Imports System.Diagnostics.Process, System.IO.File
Imports System.IO.Path, System.Drawing.Color
Imports System.Drawing.Imaging.ImageFormat

Namespace Mrp编辑助手
Partial Public Class Edit_Mrp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selection changes also fire when the old item is deselected, so the early exit skips that
    ''' moment with nothing selected.
    ''' </summary>
    Private Sub LvMrp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvMrp.SelectedIndexChanged
        If LvMrp.SelectedItems.Count = 0 Then Exit Sub

        With LvMrp
            Dim data As Byte() = .SelectedItems.Item(0).Tag
            Dim ext = LCase(Strings.Right(.SelectedItems.Item(0).SubItems(1).Text, 4))

            ' Every signature and header check below looks at the decompressed bytes, not at the
            ' packed ones in Tag.
            data = Mrp解压(data)

            '判断是不是MRP头，头是前三个字节，如01 10 14，其他格式则需特殊处理
            Dim head As String = ""
            If data.Length > 3 Then head = Hex(data(0)) + Hex(data(1)) + Hex(data(2))

            ' Each new selection hides the image and media panels and closes any device opened
            ' under the "midi" alias, so playback from the previous entry stops.
            PanelMrp.Visible = False
            PanelMid.Visible = False
            mciSendStringA("close midi", "", 0, 0)
            Dim BM As String
            Dim JFIF As String
            Dim PNG As String
            Dim GIF As String
            ' Signatures are read only when there are more than 16 bytes, so the reads up to
            ' offset 9 stay inside the array; shorter data falls through to the extension-based
            ' branches.
            If data.Length > 16 Then
                BM = EncodingType.Default.GetString(data, 0, 2)
                JFIF = EncodingType.Default.GetString(data, 6, 4)
                PNG = EncodingType.Default.GetString(data, 1, 3)
                GIF = EncodingType.Default.GetString(data, 0, 3)
            Else
                BM = ""
                JFIF = ""
                PNG = ""
                GIF = ""
            End If

            ' A JPEG with a JFIF header carries "JFIF" at offsets 6 to 9, and bytes 1 to 3 of a
            ' PNG read "PNG", so any one match selects the direct image path.
            If BM = "BM" OrElse JFIF = "JFIF" OrElse PNG = "PNG" OrElse GIF = "GIF" Then
                Dim myPic As Bitmap
                ' Image.FromStream needs its stream for the image's lifetime, so the picture is
                ' copied into a new Bitmap and both stream and image can be disposed when the
                ' Using block ends.
                Using ms As New MemoryStream(data), img As Image = Image.FromStream(ms)
                    myPic = New Bitmap(img)
                End Using

                pctMrp.Visible = True
                PanelBmp.Visible = False
                PanelWidth.Visible = True
                ' The old image is disposed only after the PictureBox holds the new one, and
                ' MySourcePic is disposed only when it is a different object, so nothing is
                ' disposed twice.
                Dim oldPic As Image = pctMrp.Image
                pctMrp.Image = myPic
                If oldPic IsNot Nothing Then oldPic.Dispose()
                If MySourcePic IsNot Nothing AndAlso MySourcePic IsNot oldPic Then MySourcePic.Dispose()
                MySourcePic = myPic
                txtWidth.Text = pctMrp.Image.Width
                txtHeight.Text = pctMrp.Image.Height

            ElseIf LCase(System.IO.Path.GetExtension(.SelectedItems.Item(0).SubItems(1).Text)) = ".bmp" Then
                pctMrp.Visible = True
                PanelBmp.Visible = True
                PanelWidth.Visible = True
                ' With the resource option on, ReadResource may set the width from the stored
                ' width library; if that fails and the width is not locked, getWidth guesses one
                ' from the pixel count, which is two bytes per pixel.
                If Setting.ckbResource.Checked Then
                    If Not ReadResource(data, txtWidth) Then
                        If Not ckbLockWidth.Checked Then
                            txtWidth.Text = getWidth(data.Length / 2)
                        End If
                    End If
                Else
                    ' A locked width is kept only if it is numeric and one row fits in the data;
                    ' for example, width 240 needs at least 480 bytes.
                    If ckbLockWidth.Checked AndAlso IsNumeric(txtWidth.Text) AndAlso 2 * (CDbl(txtWidth.Text)) <= data.Length Then

                    Else
                        txtWidth.Text = getWidth(data.Length / 2)
                    End If
                End If
                ' Final guard for the cases where ReadResource left the width empty, not a number or too wide.
                If Not IsNumeric(txtWidth.Text) OrElse 2 * (CDbl(txtWidth.Text)) > data.Length Then
                    txtWidth.Text = getWidth(data.Length / 2)
                End If
                ' Height is the pixel count divided by the width: 1000 bytes give 500 pixels, so
                ' width 20 gives height 25.
                txtHeight.Text = data.Length / 2 \ CLng(txtWidth.Text)
                WidthChange(data, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)

                ' Tag keeps the decompressed bytes so the width handlers can redraw without
                ' decompressing again.
                MySourcePic = pctMrp.Image
                pctMrp.Tag = data
            ElseIf LCase(System.IO.Path.GetExtension(.SelectedItems.Item(0).SubItems(1).Text)) = ".bin" AndAlso data(0) = 71 AndAlso data(1) = 74 Then
                Try
                    Dim bit As Integer
                    Dim paletteQty As Integer
                    Dim bmpWidth As Integer
                    Dim height As Integer
                    ' The header holds little-endian 16-bit fields: width at bytes 2-3, height at
                    ' 4-5 and palette count at 6-7, with bits per pixel at byte 9. Two-byte
                    ' palette colours start at byte 10 and pixel data follows at 10 + 2 *
                    ' paletteQty; bytes 2 and 3 of 0x40 and 0x01 give width 320.
                    bit = data(9)
                    paletteQty = 256 * data(7) + data(6)
                    bmpWidth = 256 * data(3) + data(2)
                    height = 256 * data(5) + data(4)
                    ' Fourteen spare bytes take writes past the last pixel. The ReDim after the loops
                    ' trims them.
                    Dim pic(height * bmpWidth * 2 + 13) As Byte
                    ' At 8 bits each pixel byte is a palette index whose two colour bytes are
                    ' copied; index 3 takes data(16) and data(17).
                    If bit = 8 Then '4=1/16
                        For i = 1 To bmpWidth * height
                            Dim index As Byte = data(10 + 2 * paletteQty + i - 1)
                            pic(i * 2 - 2) = data(10 + 2 * index)
                            pic(i * 2 - 1) = data(10 + 2 * index + 1)
                        Next i
                    Else
                        ' Lower depths pack 8 \ bit pixels into each byte, highest bits first, and
                        ' pixelBytes \ height is the number of bytes in one row.
                        Dim pixelBytes As Integer = data.Length - 10 - 2 * paletteQty
                        For i = 1 To height
                            For j = 1 To pixelBytes \ height
                                For k = 1 To 8 \ bit
                                    ' * binds tighter than \ here, so this is ((i - 1) *
                                    ' pixelBytes) \ height.
                                    Dim uindex As UInteger = (10 + 2 * paletteQty + (i - 1) * pixelBytes \ height + j - 1)
                                    ' Dividing by 2^(8 - k * bit) extracts the k-th field, and the
                                    ' Mod below strips those bits from the byte so the next k
                                    ' reads the following field. At 4 bits, byte 167 gives 167 \
                                    ' 16 = 10 and leaves 7, and then 7 \ 1 = 7. The source byte in
                                    ' data is overwritten as it is read.
                                    Dim index As Byte = data(uindex) \ Math.Pow(2, 8 - k * bit)
                                    ' The target offset is the row start plus (j - 1) * (8 \ bit)
                                    ' pixels of two bytes each; at 4 bits and j = 3, 16 * 2 \ 4
                                    ' gives 8 bytes, which is four pixels in.
                                    pic(2 * bmpWidth * (i - 1) + 16 * (j - 1) \ bit + 2 * k - 2) = data(10 + 2 * index)
                                    pic(2 * bmpWidth * (i - 1) + 16 * (j - 1) \ bit + 2 * k - 1) = data(11 + 2 * index)
                                    data(uindex) = (data(uindex) Mod Math.Pow(2, 8 - k * bit))
                                Next
                            Next
                        Next
                    End If
                    ' The array is trimmed to exactly two bytes per pixel, dropping the spare
                    ' tail.
                    ReDim Preserve pic(height * bmpWidth * 2 - 1)

                    ' Rendered with bmpWidth as the row width and without the SPR option,
                    ' regardless of the checkbox.
                    WidthChange(pic, bmpWidth, txtHeight, False, pctMrp)
                    pctMrp.Tag = pic
                    pctMrp.Visible = True
                    PanelBmp.Visible = True
                    PanelWidth.Visible = True
                    MySourcePic = pctMrp.Image
                    txtWidth.Text = pctMrp.Image.Width
                    txtHeight.Text = pctMrp.Image.Height
                Catch ex As Exception
                    pctMrp.Visible = False
                    PanelBmp.Visible = False
                    PanelWidth.Visible = False
                End Try

            Else
                pctMrp.Visible = False
                PanelBmp.Visible = False
                PanelWidth.Visible = False
                ' Media entries only show PanelMid beside the selected row; playback starts from
                ' btPlay.
                If LCase(System.IO.Path.GetExtension(.SelectedItems.Item(0).SubItems(1).Text)) = ".mid" OrElse LCase(System.IO.Path.GetExtension(.SelectedItems.Item(0).SubItems(1).Text)) = ".mp3" OrElse LCase(System.IO.Path.GetExtension(.SelectedItems.Item(0).SubItems(1).Text)) = ".wma" OrElse LCase(System.IO.Path.GetExtension(.SelectedItems.Item(0).SubItems(1).Text)) = ".wmv" Then
                    'MP3控件不用关闭，WMV自动关闭，控件层级也不用特意加，其他窗体会置底
                    PanelMid.Location = New Point(.SelectedItems.Item(0).Position.X + 200, .SelectedItems.Item(0).Position.Y - 36)
                    PanelMid.Show()
                End If
            End If
        End With
        ' The status label is set to the exact text that tsLblShow_Click matches to open its web
        ' link.
        tsLblShow.Text = "Kestrel网盘：http://netdisk.example/"
    End Sub

    ''' <summary>
    ''' Focus clears the box, which removes the gray placeholder but also any query typed earlier.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        txtSearch.ForeColor = Color.Black
        txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If LvMrp.Items.Count = 0 Then Exit Sub
        ' The query is lowercased before SearchTxt runs, and only Enter starts a search.
        If e.KeyCode = Keys.Return Then SearchTxt(LvMrp, LCase(txtSearch.Text))
    End Sub

    Private Sub txtMrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMrp.Click
        ' Sets the label text that tsLblShow_Click matches to open a mail link.
        tsLblShow.Text = "Kestrel邮箱：kestrel@mail.example"
    End Sub

    ''' <summary>
    ''' Only the two exact label texts act when clicked; other status messages such as "已保存。" do
    ''' nothing. Start hands the link to the shell.
    ''' </summary>
    Private Sub tsLblShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLblShow.Click
        If tsLblShow.Text = "Kestrel网盘：http://netdisk.example/" Then
            Start("http://netdisk.example/")
        ElseIf tsLblShow.Text = "Kestrel邮箱：kestrel@mail.example" Then
            Start("mailto:kestrel@mail.example")
        End If
    End Sub

    ''' <summary>
    ''' Restores the gray placeholder when the box is left empty, pairing with the GotFocus handler.
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text = "" Then
            txtSearch.Text = "搜索"
            txtSearch.ForeColor = Gray
        End If
    End Sub

    ''' <summary>
    ''' Writes each selected entry, decompressed, into the txtLj folder and opens it in a hex
    ''' editor: the configured path is tried first, then MiniHex.exe beside the program. If neither
    ''' exists, a message is shown and the remaining entries are skipped.
    ''' </summary>
    Private Sub Mrp解压并MiniHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp解压并MiniHex.Click
        creatDir(txtLj.Text)
        For i As Integer = 0 To LvMrp.SelectedItems.Count - 1
            Dim data As Byte() = Me.LvMrp.SelectedItems.Item(i).Tag
            Dim ext = LCase(Strings.Right(Me.LvMrp.SelectedItems.Item(i).SubItems(1).Text, 4))
            data = Mrp解压(data)

            Dim outFile As String = txtLj.Text + "\" + LvMrp.SelectedItems.Item(i).SubItems(1).Text
            ' Names that resolve outside the target folder, such as ones containing "..\", are
            ' skipped without writing.
            If Not IsUnderFolder(txtLj.Text, outFile) Then Continue For

            WriteAllBytes(outFile, data)

            Dim p1 As ProcessStartInfo
            If File.Exists(Setting.txtMRPHex.Text) Then
                p1 = New ProcessStartInfo(Setting.txtMRPHex.Text, """" + outFile + """")
            Else
                If File.Exists(Application.StartupPath + "\MiniHex.exe") Then
                    p1 = New ProcessStartInfo(Application.StartupPath + "\MiniHex.exe", """" + outFile + """")
                Else
                    MsgBox("解压完成，但打开出错。请确定已经指定16进制编辑器或者本软件目录下含有MiniHex.exe（文件名要一样）", MsgBoxStyle.OkOnly, "打开出错！")
                    Exit Sub
                End If
            End If
            Dim myProcess As Process = Start(p1)
            ' With the option on, the form waits until the editor exits and then runs the
            ' search-and-replace handler on the result.
            If Setting.ckbHexCloseSave.Checked Then
                myProcess.WaitForExit()
                myProcess.Close()
                Mrp超级查找替换_Click(Nothing, Nothing)
            Else
                myProcess.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Up and Down zoom through PictureChange starting from MySourcePic, the last rendered image.
    ''' </summary>
    Private Sub txtHeight_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHeight.KeyDown
        If pctMrp.Image Is Nothing Then Exit Sub
        If e.KeyCode = Keys.Up Then
            PictureChange(pctMrp, "Big", MySourcePic)
        ElseIf e.KeyCode = Keys.Down Then
            PictureChange(pctMrp, "Small", MySourcePic)
        End If
    End Sub

    Private Sub txtHeight_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtHeight.MouseWheel
        If pctMrp.Image Is Nothing Then Exit Sub
        If e.Delta > 0 Then
            PictureChange(pctMrp, "Big", MySourcePic)
        ElseIf e.Delta < 0 Then
            PictureChange(pctMrp, "Small", MySourcePic)
        End If
    End Sub

    Private Sub txtWidth_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWidth.KeyDown
        ' A width that is not a number is left for the user to correct.
        If Not IsNumeric(txtWidth.Text) Then Exit Sub
        ' Enter redraws Tag at the typed width only when the width is positive and one row fits in
        ' the bytes.
        If e.KeyCode = Keys.Return AndAlso PanelBmp.Visible Then
            If CInt(txtWidth.Text) * 2 < pctMrp.Tag.length AndAlso CInt(txtWidth.Text) > 0 Then '相当于读取资源
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp) 'len是字节长度，*2为编码到文本中后的字数
                MySourcePic = pctMrp.Image
            End If
        ElseIf e.KeyCode = Keys.Up AndAlso PanelBmp.Visible Then
            If CDbl(txtWidth.Text) * 2 < pctMrp.Tag.length Then '相当于读取资源
                ' With a string and a number, += adds numerically, so "12" becomes 13.
                txtWidth.Text += 1
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                MySourcePic = pctMrp.Image
            End If
        ElseIf e.KeyCode = Keys.Down AndAlso PanelBmp.Visible Then
            ' The text is compared as a number, so the width never drops below 1.
            If txtWidth.Text > 1 Then
                txtWidth.Text -= 1
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                MySourcePic = pctMrp.Image
            End If
        End If
    End Sub

    Private Sub txtWidth_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtWidth.MouseWheel
        ' The wheel mirrors the Up and Down keys, with the same bound checks.
        If PanelBmp.Visible AndAlso IsNumeric(txtWidth.Text) Then
            If e.Delta > 0 AndAlso CDbl(txtWidth.Text) * 2 < pctMrp.Tag.length Then
                txtWidth.Text += 1 'len是字节长度，*2为编码到文本中后的字数
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                MySourcePic = pctMrp.Image
            ElseIf e.Delta < 0 AndAlso txtWidth.Text > 1 Then '相当于读取资源
                txtWidth.Text -= 1
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                MySourcePic = pctMrp.Image
            End If
        End If
    End Sub

    ''' <summary>
    ''' The step buttons delegate to WidthMinus, WidthAdd and WidthFull, and then refresh
    ''' MySourcePic so zooming starts from the new render.
    ''' </summary>
    Private Sub btMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMinus1.Click
        WidthMinus(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 1)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub btAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd1.Click
        WidthAdd(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 1)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub btMinus4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMinus4.Click
        WidthMinus(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 4)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub btAdd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd4.Click
        WidthAdd(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 4)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub btMinus16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMinus16.Click
        WidthMinus(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 16)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub btAdd16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd16.Click
        WidthAdd(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 16)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub bt240_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt240.Click
        WidthFull(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 240)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub bt176_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt176.Click
        WidthFull(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, 176)
        MySourcePic = pctMrp.Image
    End Sub

    Private Sub btResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResume.Click
        ' Saves the displayed image, including any zoom, as BMP, with the entry name minus its
        ' extension as the default name.
        SaveFileDlg.FileName = System.IO.Path.GetFileNameWithoutExtension(LvMrp.SelectedItems.Item(0).SubItems(1).Text)
        SaveFileDlg.Filter = "BMP图片(*.bmp)|*.bmp"
        If SaveFileDlg.ShowDialog() = DialogResult.OK Then
            Dim myBmp As New Bitmap(pctMrp.Image)
            myBmp.Save(SaveFileDlg.FileName, Bmp)
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited text to a temp file named after the entry and repacks it with Mrp压缩 at the
    ''' entry's list index; any error shows a message and leaves the status unchanged.
    ''' </summary>
    Private Sub ts保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts保存.Click
        Try
            Dim index As Integer = LvMrp.SelectedItems.Item(0).Index
            If Not IsUnderFolder(GetTempPath(), GetTempPath() & LvMrp.SelectedItems.Item(0).SubItems(1).Text) Then
                Throw New IOException("文件名无效")
            End If
            WriteAllText(GetTempPath() & LvMrp.SelectedItems.Item(0).SubItems(1).Text, txtMrp.Text, EncodingType)
            Mrp压缩(GetTempPath() & LvMrp.SelectedItems.Item(0).SubItems(1).Text, True, index)
        Catch ex As Exception
            MessageBox.Show("压缩过程出错", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
        tsLblShow.Text = "已保存。"
    End Sub

    Private Sub ts另存为_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts另存为.Click
        SaveFileDlg.FileName = Me.LvMrp.SelectedItems.Item(0).SubItems(1).Text
        SaveFileDlg.Filter = "所有文件(*.*)|*.*"
        If SaveFileDlg.ShowDialog() = DialogResult.OK Then
            ' Only the text is written; the package itself is not repacked.
            WriteAllText(SaveFileDlg.FileName, txtMrp.Text, EncodingType)
            tsLblShow.Text = "已另存在" + SaveFileDlg.FileName
        End If
    End Sub

    Private Sub ts撤销_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts撤销.Click
        txtMrp.Undo()
        tsLblShow.Text = "已撤销。"
    End Sub

    Private Sub ts剪切_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts剪切.Click
        txtMrp.Cut()
        tsLblShow.Text = "已剪切。"
    End Sub

    Private Sub ts复制_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts复制.Click
        txtMrp.Copy()
        tsLblShow.Text = "已复制。"
    End Sub

    Private Sub ts粘贴_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts粘贴.Click
        txtMrp.Paste()
        tsLblShow.Text = "已粘贴。"
    End Sub

    ''' <summary>
    ''' Toggling the SPR option redraws Tag with the current width, but only while bt176 is visible.
    ''' </summary>
    Private Sub ck展讯_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbSPR.CheckedChanged
        If bt176.Visible Then
            WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
            MySourcePic = pctMrp.Image
        End If
    End Sub

    Private Sub txtMrp_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtMrp.DragDrop
        ' Only existing files whose names end in lowercase ".txt" are loaded; with several files
        ' dropped, the last one loaded fills the box.
        For Each mFile As String In e.Data.GetData(DataFormats.FileDrop)
            If Exists(mFile) AndAlso Strings.Right(mFile, 4) = ".txt" Then
                txtMrp.Text = ReadAllText(mFile, EncodingType)
            End If
        Next
    End Sub

    Private Sub btPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPlay.Click
        Dim data As Byte() = LvMrp.SelectedItems.Item(0).Tag
        mciSendStringA("close midi", "", 0, 0)
        data = Mrp解压(data)
        ' The temp name keeps the entry's last four characters, such as ".mid", so MCI can choose
        ' the player; the "midi" alias is the one every close command here targets.
        Dim sFileName As String = GetTempPath() + "\Mrper\mrp" + Strings.Right(LvMrp.SelectedItems.Item(0).SubItems(1).Text, 4)
        WriteAllBytes(sFileName, data)
        If Exists(sFileName) Then
            mciSendStringA("open """ + sFileName + """ alias midi", "", 0, 0)
            mciSendStringA("play midi", "", 0, 0)
        End If
    End Sub

    Private Sub btStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStop.Click
        mciSendStringA("close midi", "", 0, 0)
    End Sub

    Private Sub btAddSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddSource.Click
        ' Stores the current bytes and width in the width library, which ReadResource can use on
        ' later selections.
        AddSource(pctMrp.Tag, txtWidth.Text)
        tsLblShow.Text = "已存入宽度库文件。"
    End Sub

    Private Sub btBig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBig.Click
        PictureChange(pctMrp, "Big", MySourcePic)
    End Sub

    Private Sub btSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSmall.Click
        PictureChange(pctMrp, "Small", MySourcePic)
    End Sub

    ''' <summary>
    ''' A trailing "\" is added before resolving so a sibling such as "out2" does not pass for
    ''' "out"; GetFullPath also folds "..", so "C:\out\..\x.txt" resolves to "C:\x.txt" and is
    ''' rejected.
    ''' </summary>
    Private Function IsUnderFolder(ByVal folder As String, ByVal filePath As String) As Boolean
        Dim root As String = GetFullPath(folder + "\")
        Return GetFullPath(filePath).StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
End Namespace
