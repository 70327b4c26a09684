' Edits the display text and introduction of the SKP entry selected in Main.LvSkp and writes them
' back into its file. Loading or the resume button fills the text boxes from the list row's
' columns and records the old texts' combined byte size. OK rewrites the file at the row's Tag
' path with new length-prefixed texts, shifts a table of stored offsets by the size change, copies
' the rest, then updates the row.
Namespace Mrp编辑助手
Public Class MsgSkp
    Dim AllCount As Integer
    Private Sub MsgSkp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load, btResume.Click
        Me.Text = "SKP信息编辑_" & Main.LvSkp.SelectedItems.Item(0).Text
        txtWj.Text = Main.LvSkp.SelectedItems.Item(0).Text
        txtLj.Text = Main.LvSkp.SelectedItems.Item(0).Tag
        txtCc.Text = Main.LvSkp.SelectedItems.Item(0).SubItems(1).Text
        txtXs.Text = Main.LvSkp.SelectedItems.Item(0).SubItems(2).Text
        txtJs.Text = Main.LvSkp.SelectedItems.Item(0).SubItems(5).Text
        ' Byte size in the system default encoding; btOK later subtracts the new size to get the
        ' shrink amount.
        AllCount = System.Text.Encoding.Default.GetByteCount(txtXs.Text + txtJs.Text)
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Read fully first, because FileMode.Create below empties the file.
        Dim data() As Byte = IO.File.ReadAllBytes(Main.LvSkp.SelectedItems.Item(0).Tag)
        Dim meta As UInteger
        Using fs As New IO.FileStream(Main.LvSkp.SelectedItems.Item(0).Tag, IO.FileMode.Create)
            '写入开头80 Byte
            fs.Write(data, 0, 80)
            '写入显示文字
            Dim MLength As UInteger = System.Text.Encoding.Default.GetByteCount(txtXs.Text)
            Dim temp_data() As Byte = BitConverter.GetBytes(MLength)
            ' Reversing the BitConverter bytes stores each length big-endian on a little-endian
            ' machine.
            Array.Reverse(temp_data)
            fs.Write(temp_data, 0, 4)
            Dim temp_data1() As Byte = System.Text.Encoding.Default.GetBytes(txtXs.Text)
            fs.Write(temp_data1, 0, MLength)
            '写入编号2
            temp_data = BitConverter.GetBytes(2UI)
            Array.Reverse(temp_data)
            fs.Write(temp_data, 0, 4)
            '写入介绍
            MLength = System.Text.Encoding.Default.GetByteCount(txtJs.Text)
            temp_data = BitConverter.GetBytes(MLength)
            Array.Reverse(temp_data)
            fs.Write(temp_data, 0, 4)
            temp_data1 = System.Text.Encoding.Default.GetBytes(txtJs.Text)
            fs.Write(temp_data1, 0, MLength)
            '比较文本并设置元数据
            MLength = System.Text.Encoding.Default.GetByteCount(Main.LvSkp.SelectedItems.Item(0).SubItems(2).Text & Main.LvSkp.SelectedItems.Item(0).SubItems(5).Text)
            ' Old minus new, e.g. 30 - 25 = 5, so each stored offset drops by 5.
            AllCount -= System.Text.Encoding.Default.GetByteCount(txtXs.Text + txtJs.Text)
            If AllCount <> 0 Then
                meta = Main.LvSkp.SelectedItems.Item(0).SubItems(7).Text
                ' Column 6 gives the entry count; entries are read big-endian from meta + 4*i,
                ' starting at i = 1.
                For i = 1 To Main.LvSkp.SelectedItems.Item(0).SubItems(6).Text
                    For j = 0 To 3
                        temp_data(3 - j) = data(meta + 4 * i + j)
                    Next
                    Dim value_remove As UInteger = BitConverter.ToUInt32(temp_data, 0) - AllCount
                    temp_data = BitConverter.GetBytes(value_remove)
                    For j = 0 To 3
                        data(meta + 4 * i + j) = temp_data(3 - j)
                    Next
                Next
            End If
            ' Skips 80 header bytes, three 4-byte fields and the old texts: with 20 old text
            ' bytes, copying starts at 112.
            fs.Write(data, 80 + 12 + MLength, data.Length - 92 - MLength)
        End Using
        Main.LvSkp.SelectedItems.Item(0).SubItems(2).Text = txtXs.Text
        Main.LvSkp.SelectedItems.Item(0).SubItems(5).Text = txtJs.Text
        ' The table position in column 7 moves by the same amount.
        Main.LvSkp.SelectedItems.Item(0).SubItems(7).Text -= AllCount
        Me.Close()
    End Sub
End Class
End Namespace
