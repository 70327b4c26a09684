' Splits the entries listed in LvMrp into one standalone .mrp package each, all built from the
' header bytes held in the form's Tag. For each entry, the header is written with its size fields
' patched and the three text boxes' strings placed in fixed-width slots. A one-entry index and
' then a data block with the entry's name, size and bytes follow. The header array is patched in
' place, so the later read of its offset 4 sees the current entry's value.
Imports System.IO
Imports System.Text
Namespace Mrp编辑助手
Partial Public Class Edit_Mrp
    Inherits System.Windows.Forms.Form

    Private Sub Mrp各文件分别打包_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp各文件分别打包.Click
        If LvMrp.Items.Count = 0 Then Exit Sub
        Dim buf(3) As Byte, sPath As String = ""
        Dim BaseByte() As Byte = CType(Me.Tag, Byte())
        creatDir(txtLj.Text)
        Dim baseDir As String = Path.GetFullPath(txtLj.Text & "\")
        For i = 0 To LvMrp.Items.Count - 1
            Dim outPath As String = txtLj.Text & "\" & LvMrp.Items(i).SubItems(1).Text & ".mrp"
            ' Entries whose name would resolve outside the output folder are skipped.
            If Not Path.GetFullPath(outPath).StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then Continue For
            sPath = ReNameFile(outPath)
            Using fs As New FileStream(sPath, FileMode.Create)
                Dim mrpSize As UInteger = BaseByte.Length
                mrpSize += System.Text.Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text) + 17
                ' Offset 4 holds header plus index length minus 8, where the index entry takes
                ' name bytes + 17. Example: a 240-byte header and a 3-byte name give 240 + 20 - 8
                ' = 252.
                buf = BitConverter.GetBytes(mrpSize - &H8L)
                BaseByte(4) = buf(0) : BaseByte(5) = buf(1)
                BaseByte(6) = buf(2) : BaseByte(7) = buf(3)
                ' Offset 8 holds the whole file size, adding the data block (name bytes + 9, plus
                ' the data). With the same example and 100 data bytes: 260 + 12 + 100 = 372.
                mrpSize += LvMrp.Items(i).SubItems(3).Text + (System.Text.Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text)) + 9
                buf = BitConverter.GetBytes(mrpSize)
                BaseByte(8) = buf(0) : BaseByte(9) = buf(1)
                BaseByte(10) = buf(2) : BaseByte(11) = buf(3)
                fs.Write(BaseByte, 0, &H10L)
                buf = Encoding.Default.GetBytes(txtNb.Text)
                ' ReDim Preserve truncates or zero-pads to 11 bytes, so with the terminator this
                ' slot fills offsets 0x10 to 0x1B.
                ReDim Preserve buf(10)
                fs.Write(buf, 0, 11)
                fs.WriteByte(0)
                buf = Encoding.Default.GetBytes(txtXs.Text)
                ' Padded to 23 bytes plus terminator, this slot fills offsets 0x1C to 0x33.
                ReDim Preserve buf(&H16L)
                fs.Write(buf, 0, &H17L)
                fs.WriteByte(0)
                ' Offsets 0x34 to 0x7F are copied unchanged from the template.
                fs.Write(BaseByte, &H34L, 76)
                buf = Encoding.Default.GetBytes(txtJs.Text)
                ' Padded to 63 bytes plus terminator, this slot fills offsets 0x80 to 0xBF.
                ReDim Preserve buf(&H3EL)
                fs.Write(buf, 0, &H3FL)
                fs.WriteByte(0)
                fs.Write(BaseByte, &HC0L, BaseByte.Length - &HC0L)

                '新文件第一个文件头部信息
                mrpSize = System.Text.Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text)
                buf = BitConverter.GetBytes(mrpSize + &H1L)
                fs.Write(buf, 0, 4)
                buf = Encoding.Default.GetBytes(LvMrp.Items(i).SubItems(1).Text)
                fs.Write(buf, 0, buf.Length)
                fs.WriteByte(0)
                ' The data offset builds on the value patched at offset 4. In the example, 252 + 3
                ' + 17 = 272, which is where the data bytes begin.
                mrpSize = BitConverter.ToUInt32(BaseByte, 4) + System.Text.Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text) + 17
                buf = BitConverter.GetBytes(mrpSize)
                fs.Write(buf, 0, 4)
                buf = BitConverter.GetBytes(CType(LvMrp.Items(i).SubItems(3).Text, ULong))
                fs.Write(buf, 0, 4)
                buf = BitConverter.GetBytes(0)
                fs.Write(buf, 0, 4)
                ' The data block repeats the name length and the name before the size.
                mrpSize = System.Text.Encoding.Default.GetByteCount(LvMrp.Items(i).SubItems(1).Text)
                buf = BitConverter.GetBytes(mrpSize + &H1L)
                fs.Write(buf, 0, 4)
                buf = Encoding.Default.GetBytes(LvMrp.Items(i).SubItems(1).Text)
                fs.Write(buf, 0, buf.Length)
                fs.WriteByte(0)
                buf = BitConverter.GetBytes(CType(LvMrp.Items(i).SubItems(3).Text, ULong))
                fs.Write(buf, 0, 4)
                ' The item's Tag holds the entry bytes, and the count comes from the size column.
                fs.Write(CType(LvMrp.Items(i).Tag, Byte()), 0, CType(LvMrp.Items(i).SubItems(3).Text, ULong))
            End Using
        Next
        If MessageBox.Show("打包完成，是否浏览文件？", "提示", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' sPath is the last file written.
            Shell("explorer /select," & sPath, AppWinStyle.NormalFocus)
        End If
        tsLblShow.Text = "打包完成。"
    End Sub

End Class
End Namespace
