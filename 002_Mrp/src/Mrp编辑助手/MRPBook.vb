Namespace Mrp编辑助手
''' <summary>
''' The MRP e-book guide: the pages of the book entry, its APPID and title, edited and written back into Edit_Mrp.
''' </summary>
Public Class MRPBook

    Private Sub LvMBook_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvMBook.SelectedIndexChanged
        ' Guarded because the event also fires when the old page is deselected.
        If LvMBook.SelectedItems.Count > 0 Then txtNr.Text = LvMBook.SelectedItems(0).SubItems(2).Text
    End Sub

    Private Sub MBookts打开_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBookts打开.Click
        If LvMBook.SelectedItems.Count = 0 Then MessageBox.Show("请先在左侧列表选择页面", "提示") : Exit Sub
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "txt文本(*.txt)|*.txt"
        If OpenFileDlg.ShowDialog() = DialogResult.OK Then
            ' Replaces the page text; with ckbMBookAuto it is saved at once.
            txtNr.Text = System.IO.File.ReadAllText(OpenFileDlg.FileName, System.Text.Encoding.Default)
            If Setting.ckbMBookAuto.Checked = True Then MBookts保存_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub MBookts保存_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBookts保存.Click
        If LvMBook.SelectedItems.Count > 0 Then
            ' With ckbMBookNext the next page is then selected and shown.
            LvMBook.SelectedItems(0).SubItems(2).Text = txtNr.Text
            If Setting.ckbMBookNext.Checked = False Then Exit Sub
            Dim i As Integer = LvMBook.SelectedItems(0).Index
            If i <> LvMBook.Items.Count - 1 Then
                LvMBook.SelectedItems(0).Selected = False
                LvMBook.Items(i + 1).Selected = True
            End If
        Else
            MessageBox.Show("请先在左侧选中保存的页面！", "保存提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Writes the pages back as Edit_Mrp parsed them (form feed and "|", title line, body lines), puts
    ''' the APPID and title into the reader at their offsets, and replaces both entries in Edit_Mrp.
    ''' </summary>
    Private Sub MBookts写回_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MBookts写回.Click
        Dim Book As String = ""
        For Each LvPage As ListViewItem In LvMBook.Items
            Book &= Chr(12) & "|" & vbCrLf & LvPage.SubItems(1).Text & vbCrLf & LvPage.SubItems(2).Text & vbCrLf
        Next
        Dim BookPath As String = System.IO.Path.GetTempPath() & "\Mrper\" & Me.Text
        System.IO.File.WriteAllBytes(BookPath, System.Text.Encoding.Default.GetBytes(Book))
        Dim mrbyte As Byte() = Me.Tag
        ' The caller sets MaxLength only when it found the field; the title is padded with spaces as it reads them away.
        If tsTxtBh.MaxLength < 32767 Then 写入字段(mrbyte, APPIDPos, tsTxtBh.Text, tsTxtBh.MaxLength, 0)
        If LblTitle.Tag IsNot Nothing Then 写入字段(mrbyte, LblTitle.Tag, txtTitle.Text, txtTitle.MaxLength, 32)
        For i = 0 To Edit_Mrp.LvMrp.Items.Count - 1
            ' The same rule as the caller: the first entry ending in ".mr" is the reader.
            If Microsoft.VisualBasic.Right(Edit_Mrp.LvMrp.Items(i).SubItems(1).Text, 3) = ".mr" Then
                Dim MrPath As String = System.IO.Path.GetTempPath() & "\Mrper\" & Edit_Mrp.LvMrp.Items(i).SubItems(1).Text
                System.IO.File.WriteAllBytes(MrPath, mrbyte)
                Edit_Mrp.Mrp压缩(MrPath, False, 0)
                Exit For
            End If
        Next
        Edit_Mrp.Mrp压缩(BookPath, False, 0)
    End Sub

    ''' <summary>Writes text into a field of len bytes at pos, cut to the field and padded with pad.</summary>
    Private Sub 写入字段(ByVal mrbyte As Byte(), ByVal pos As Long, ByVal text As String, ByVal len As Integer, ByVal pad As Byte)
        Dim buf As Byte() = System.Text.Encoding.Default.GetBytes(text)
        For i = 0 To len - 1
            If i < buf.Length Then mrbyte(pos + i) = buf(i) Else mrbyte(pos + i) = pad
        Next
    End Sub

    Private Sub MRPBook_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' MBookOk is set when Edit_Mrp closes this window; then nothing is asked.
        If MBookOk Then
            MBookOk = False
        ElseIf MessageBox.Show("是否将修改写回Mrp？", "关闭提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            MBookts写回_Click(Nothing, Nothing)
        End If
        ' Unchecked so that the next click on 图书引导 opens the window again.
        Edit_Mrp.Mrp图书引导.Checked = False
    End Sub
End Class
End Namespace
