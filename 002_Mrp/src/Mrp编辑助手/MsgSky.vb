Namespace Mrp编辑助手
''' <summary>
''' The SKY twin of MsgSkp and MsgMrp: edits the display name, author and intro of the selected SKY file.
''' </summary>
Public Class MsgSky
    ''' <summary>
    ''' Also handles the restore button, reloading every field from the selected list row (the
    ''' columns Main.AppSky fills).
    ''' </summary>
    Private Sub MsgSky_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load, btResume.Click
        Me.Text = "SKY信息编辑_" & Main.LvSky.SelectedItems.Item(0).Text
        txtWj.Text = Main.LvSky.SelectedItems.Item(0).Text
        txtLj.Text = Main.LvSky.SelectedItems.Item(0).Tag
        txtBh.Text = Main.LvSky.SelectedItems.Item(0).SubItems(1).Text
        txtXs.Text = Main.LvSky.SelectedItems.Item(0).SubItems(2).Text
        txtZz.Text = Main.LvSky.SelectedItems.Item(0).SubItems(3).Text
        txtJs.Text = Main.LvSky.SelectedItems.Item(0).SubItems(6).Text
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Read the whole file first, because FileMode.Create below truncates it before anything is
        ' written back.
        Dim data() As Byte = IO.File.ReadAllBytes(Main.LvSky.SelectedItems.Item(0).Tag)
        ' Data offsets of the display name, intro and author records, found as Main.AppSky finds
        ' them: the text starts 12 bytes after its marker, and the scan ends at the author.
        Dim Starts(2) As Long, c As Long = 0
        While c <= UBound(data) - 5
            Select Case data(c) & data(c + 1) & data(c + 2) & data(c + 3) & data(c + 4) & data(c + 5)
                Case "104001" : Starts(0) = c + 12 : c += 12
                Case "1701002" : Starts(1) = c + 12 : c += 12
                Case "204003" : Starts(2) = c + 12 : c = UBound(data)
                Case Else : c += 1
            End Select
        End While
        ' The new texts in the encodings AppSky reads: ANSI name and author, UTF-16 big-endian intro.
        Dim News()() As Byte = {System.Text.Encoding.Default.GetBytes(txtXs.Text), System.Text.Encoding.BigEndianUnicode.GetBytes(txtJs.Text), System.Text.Encoding.Default.GetBytes(txtZz.Text)}
        ' Old big-endian lengths, read before the file is opened; a missing record throws here and
        ' leaves the file as it was.
        Dim Olds(2) As Long
        For i = 0 To 2
            Olds(i) = 16777216L * data(Starts(i) - 4) + 65536L * data(Starts(i) - 3) + 256L * data(Starts(i) - 2) + data(Starts(i) - 1)
        Next
        Dim order() As Integer = {0, 1, 2}
        Array.Sort(CType(Starts.Clone(), Long()), order)
        Using fs As New IO.FileStream(Main.LvSky.SelectedItems.Item(0).Tag, IO.FileMode.Create)
            ' Each record keeps its place: the bytes before its length are copied, then the new
            ' length and text, and copying resumes after the old text.
            Dim last As Long = 0
            For Each k In order
                fs.Write(data, last, Starts(k) - 4 - last)
                Dim temp_data() As Byte = BitConverter.GetBytes(CUInt(News(k).Length))
                Array.Reverse(temp_data)
                fs.Write(temp_data, 0, 4)
                fs.Write(News(k), 0, News(k).Length)
                last = Starts(k) + Olds(k)
            Next
            fs.Write(data, last, data.Length - last)
        End Using
        Main.LvSky.SelectedItems.Item(0).SubItems(2).Text = txtXs.Text
        Main.LvSky.SelectedItems.Item(0).SubItems(3).Text = txtZz.Text
        Main.LvSky.SelectedItems.Item(0).SubItems(4).Text = New IO.FileInfo(Main.LvSky.SelectedItems.Item(0).Tag).Length \ 1024 & "KB"
        Main.LvSky.SelectedItems.Item(0).SubItems(6).Text = txtJs.Text
        Me.Close()
    End Sub
End Class
End Namespace
