' Strips the extension from the files of the selected list items, renaming each file in place and
' updating the item's path and text. A failed rename is reported and the loop moves on to the next
' item.
Namespace Mrp编辑助手
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub 去掉后缀ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 去掉后缀ToolStripMenuItem.Click
        With LvMrp
            For i = 0 To .SelectedItems.Count - 1
                Dim fi As String = CStr(.SelectedItems(i).Tag)
                Dim f2 As String = System.IO.Path.GetFileNameWithoutExtension(fi)
                Try
                    ' RenameFile takes a bare name, so the file stays in its folder; an existing
                    ' file with that name makes it throw.
                    My.Computer.FileSystem.RenameFile(fi, f2)
                    ' The Tag is rebuilt so later actions use the renamed path.
                    .SelectedItems(i).Tag = System.IO.Path.GetDirectoryName(fi) & "\" & f2
                    .SelectedItems(i).Text = f2
                    tsLblShow.Text = .SelectedItems(i).Tag
                Catch ex As Exception
                    ' The item keeps its old Tag and text.
                    MsgBox(ex.Message)
                End Try
            Next
        End With
    End Sub

End Class
End Namespace
