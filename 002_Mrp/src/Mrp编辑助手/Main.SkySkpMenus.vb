' Handles the main window's drag-and-drop, list selection, context menus and search box for the
' MRP, SKY and SKP file lists. Dropped .mwl files go to ReadMWL, and dropped images, plus .bin
' files that begin with a marker, go to AppBmp. The SKY and SKP menu handlers fill the shared
' Edit_Sky and Edit_Skp forms from the selected row and its file bytes, then show or hide them.
' The batch exports reuse those handlers by selecting rows and reading results back out of the
' hidden editor's list. SKY and SKP rows keep their file path in Tag, which the status label,
' editors and exports read.
Imports System.Text
Imports System.IO

Namespace Mrp编辑助手
Partial Public Class Main
    Inherits Form

#Region "wkl"
#Region "Event"

    ''' <summary>
    ''' Serves both word lists. Each dropped path that exists and ends in .mwl (compared after
    ''' LCase) goes to ReadMWL. A failure on one file shows its message, and the loop then moves on
    ''' to the next file.
    ''' </summary>
    Private Sub LvWordSource_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvWordSource.DragDrop, LvWordChange.DragDrop
        For Each pName As String In CType(e.Data.GetData(DataFormats.FileDrop), Array)
            If File.Exists(pName) AndAlso LCase(Path.GetExtension(pName)) = ".mwl" Then
                Try
                    ReadMWL(pName)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Next

    End Sub

    ''' <summary>
    ''' One DragEnter handler serves every drop target. File drops get an effect, so DragDrop can
    ''' fire; other data keeps the default effect of None and is refused.
    ''' </summary>
    Private Sub List_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvMrp.DragEnter, LvSky.DragEnter, LvSkp.DragEnter, lstMid.DragEnter, txtFileLj.DragEnter, LvWordSource.DragEnter, LvWordChange.DragEnter, LvBmp.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub LvMrp_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles LvMrp.ItemDrag
        If LvMrp.SelectedItems.Count = 0 Then Exit Sub
    End Sub

    Private Sub List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvMrp.SelectedIndexChanged, LvSky.SelectedIndexChanged, LvSkp.SelectedIndexChanged
        Dim lv As ListView = CType(sender, ListView)
        If lv.SelectedItems.Count = 0 Then Exit Sub
        ' For SKY and SKP rows, Tag holds the file path. That path becomes the label text that
        ' tsLblShow_Click acts on.
        tsLblShow.Text = lv.SelectedItems(0).Tag
    End Sub

#Region "Sky"
#Region "Event"
    Private Sub Sky导出制作_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky导出制作.Click
        Edit_Sky.LvSky.Items.Clear()
        Try
            Edit_Sky.Text = "SKY导出/制作_" & LvSky.SelectedItems(0).Text
            ' Left drops the last four characters of the path, so "D:\a\b.sky" becomes the base
            ' path "D:\a\b".
            Edit_Sky.txtLj.Text = Microsoft.VisualBasic.Left(LvSky.SelectedItems(0).Tag, LvSky.SelectedItems(0).Tag.ToString.Length - 4)
            Edit_Sky.txtXs.Text = LvSky.SelectedItems(0).SubItems(2).Text
            Edit_Sky.txtZz.Text = LvSky.SelectedItems(0).SubItems(3).Text
            Edit_Sky.txtJj.Text = LvSky.SelectedItems(0).SubItems(6).Text

            ' Whether the editor's header panel is visible follows the setting checkbox.
            If Setting.ckbSKYJs.Checked = False Then
                Edit_Sky.pnlHead.Visible = False
            Else
                Edit_Sky.pnlHead.Visible = True
            End If

            ' The raw bytes stay in Edit_Sky.Tag, and Sky制作添加 parses them into Edit_Sky.LvSky.
            Dim tbyte() As Byte = IO.File.ReadAllBytes(LvSky.SelectedItems(0).Tag)
            Edit_Sky.Tag = tbyte
            Sky制作添加(tbyte)
            Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            ' Only this menu item shows the editor. When the batch exports pass their own item as
            ' sender, the editor is filled but stays hidden so its rows can be read.
            If item.Name = "Sky导出制作" Then
                If Edit_Sky.LvSky.Items.Count > 0 Then Edit_Sky.Sky制作.Enabled = True
                Edit_Sky.Show()
            Else
                Edit_Sky.Hide()
            End If
        Catch ex As Exception
            ' Any failure closes the editor and shows a generic message. This includes having no
            ' selected row or an unreadable file.
            Edit_Sky.Close()
            MsgBox("请确保你加入的文件存在且未损坏", MsgBoxStyle.OkOnly, "出错提示")
        End Try
    End Sub
#End Region

#Region "Sub"
    Private Sub VisSky(ByVal TF As Boolean)
        Sky清除选中.Visible = TF
        Sky编辑信息.Visible = TF
        Sky导出制作.Visible = TF
        Sky全本导出.Visible = TF
        Sky全部导出.Visible = TF
        Sky删除文件.Visible = TF
        Sky文件操作.Visible = TF
        Sky文件命名.Visible = TF
        Sky一键快速编辑.Visible = TF
        Sky打开文件目录.Visible = TF
        SkyTs2.Visible = TF
        SkyTs3.Visible = TF
        SkyTs4.Visible = TF
        SkyTs5.Visible = TF
    End Sub
#End Region
#End Region

#Region "Skp"
#Region "Event"
    '管理菜单可见
    Private Sub cmsSky_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsSky.Opening
        ' With no row selected, every item-specific entry and separator is hidden.
        If LvSky.SelectedItems.Count = 0 Then
            VisSky(False)
        Else
            VisSky(True)
        End If
    End Sub

    '批量编辑*******************
#Region "SkyMruti"
    ''' <summary>
    ''' SelectedItems(0) is processed on each pass and then deselected, so the next selected row
    ''' moves to index 0 for the following pass.
    ''' </summary>
    Private Sub Sky全本导出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky全本导出.Click
        If LvSky.SelectedItems.Count = 0 Then Exit Sub
        ' The first path is kept before the deselection so that the closing prompt can point at
        ' its text file.
        Dim tmppatch As String = LvSky.SelectedItems(0).Tag
        Edit_Sky.Close()
        For i = 0 To LvSky.SelectedItems.Count - 1
            Sky导出制作_Click(sender, Nothing)
            Dim tmp As String = ""
            For j = 0 To Edit_Sky.LvSky.Items.Count - 1
                ' Each editor row adds its column 1 text and its column 2 text, each on its own
                ' line.
                tmp = tmp & Edit_Sky.LvSky.Items(j).SubItems(1).Text & vbNewLine & Edit_Sky.LvSky.Items(j).SubItems(2).Text & vbNewLine
            Next
            ' Replace with CompareMethod.Text matches ".sky" in any case, so "a.SKY" becomes
            ' "a.txt". The file is written in the system default encoding.
            IO.File.WriteAllText(Replace(LvSky.SelectedItems(0).Tag, ".sky", ".txt", 1, -1, CompareMethod.Text), tmp, System.Text.Encoding.Default)
            LvSky.SelectedItems(0).Selected = False
        Next
        If MsgBox("导出完成，是否浏览导出文件？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell("Explorer /select,""" & Replace(tmppatch, ".sky", ".txt", 1, -1, CompareMethod.Text) & """", AppWinStyle.NormalFocus)
        End If

    End Sub
    Private Sub Sky全部导出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky全部导出.Click
        If LvSky.Items.Count = 0 Then Exit Sub
        Edit_Sky.Close()
        For i = 0 To LvSky.Items.Count - 1
            LvSky.SelectedItems(0).Selected = False
            ' The shared handler reads SelectedItems(0), so row i has to be selected before the
            ' call.
            LvSky.Items(i).Selected = True
            Sky导出制作_Click(sender, Nothing)
            Dim tmp As String = ""
            For j = 0 To Edit_Sky.LvSky.Items.Count - 1
                tmp = tmp & Edit_Sky.LvSky.Items(j).SubItems(1).Text & vbNewLine & Edit_Sky.LvSky.Items(j).SubItems(2).Text & vbNewLine
            Next
            IO.File.WriteAllText(Replace(LvSky.Items(i).Tag, ".sky", ".txt", 1, -1, CompareMethod.Text), tmp, System.Text.Encoding.Default)
        Next
        If MsgBox("导出完成，是否浏览导出文件？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' Answering Yes opens Explorer with the first row's exported text file selected.
            Shell("Explorer /select,""" & Replace(LvSky.Items(0).Tag, ".sky", ".txt", 1, -1, CompareMethod.Text) & """", AppWinStyle.NormalFocus)
        End If

    End Sub
#End Region

    Private Sub skp编辑信息_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skp编辑信息.Click

        ' MsgSkp opens modally only when a row is selected and its file still exists.
        If LvSkp.SelectedItems.Count = 0 OrElse Not File.Exists(LvSkp.SelectedItems(0).Tag) Then Exit Sub
        MsgSkp.ShowDialog()

    End Sub

#End Region

#Region "Sub"
    Private Sub VisSkp(ByVal TF As Boolean)
        Skp清除选中.Visible = TF
        Skp编辑信息.Visible = TF
        Skp打开文件目录.Visible = TF
        Skp删除文件.Visible = TF
        Skp全部释放图片.Visible = TF
        Skp提取合成.Visible = TF
        Skp文件操作.Visible = TF
        Skp文件命名.Visible = TF
        SkpTs2.Visible = TF
        SkpTs3.Visible = TF
        SkpTs4.Visible = TF
    End Sub
#End Region
#Region "Event"

    Private Sub cmsSkp_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsSkp.Opening
        If LvSkp.SelectedItems.Count = 0 Then
            VisSkp(False)
        Else
            VisSkp(True)
        End If
    End Sub

    Private Sub Skp提取合成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp提取合成.Click
        Edit_Skp.LvSkp.Items.Clear()
        Edit_Skp.Text = "Skp提取/合成_" & LvSkp.SelectedItems(0).Text
        ' Column 1 holds a size such as "240×320". Left up to the × gives "240".
        Edit_Skp.txtCc1.Text = Microsoft.VisualBasic.Left(LvSkp.SelectedItems(0).SubItems(1).Text, InStr(LvSkp.SelectedItems(0).SubItems(1).Text, "×") - 1)
        ' Right takes everything after the width and the ×: 7 - 3 - 1 = 3 characters, which gives
        ' "320".
        Edit_Skp.txtCc2.Text = Microsoft.VisualBasic.Right(LvSkp.SelectedItems(0).SubItems(1).Text, LvSkp.SelectedItems(0).SubItems(1).Text.Length - Edit_Skp.txtCc1.TextLength - 1)
        Edit_Skp.txtXs.Text = LvSkp.SelectedItems(0).SubItems(2).Text
        Edit_Skp.txtJs.Text = LvSkp.SelectedItems(0).SubItems(5).Text
        ' The base path is built the same way as for SKY: the path minus its four-character
        ' extension.
        Edit_Skp.txtLj.Text = Microsoft.VisualBasic.Left(LvSkp.SelectedItems(0).Tag, Len(LvSkp.SelectedItems(0).Tag.ToString) - 4)
        Try
            Dim tbyte() As Byte = IO.File.ReadAllBytes(LvSkp.SelectedItems(0).Tag)
            Edit_Skp.Tag = tbyte
            Skp提取添加(tbyte)
            Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            ' As with SKY, only this menu item shows the editor. Callers that pass another sender
            ' get the filled editor kept hidden.
            If item.Name = "Skp提取合成" Then
                Edit_Skp.Show()
            Else
                Edit_Skp.Hide()
            End If

        Catch ex As Exception
            Edit_Skp.Close()
            MessageBox.Show("请确保你加入的文件存在且未损坏", "出错提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Every SKP row is run through the hidden extractor in turn. Its images are written into a
    ''' folder named after that file's base path.
    ''' </summary>
    Private Sub skp全部释放图片_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp全部释放图片.Click
        For i As Integer = 0 To LvSkp.Items.Count - 1
            LvSkp.SelectedItems(0).Selected = False
            LvSkp.Items(i).Selected = True
            Skp提取合成_Click(sender, Nothing)
            creatDir(Edit_Skp.txtLj.Text)
            For j = 0 To Edit_Skp.LvSkp.Items.Count - 1
                ' Each editor row's Tag holds image bytes. The row text plus 3 is added
                ' numerically, so text "1" produces "D:\a\b\4.jpg".
                IO.File.WriteAllBytes(Edit_Skp.txtLj.Text & "\" & Edit_Skp.LvSkp.Items(j).Text + 3 & ".jpg", CType(Edit_Skp.LvSkp.Items(j).Tag, Byte()))
            Next
        Next

        If MsgBox("提取完成，各图片组分别存储在文件名文件夹内。是否浏览最后一个所在目录？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' txtLj still holds the last file processed, so Explorer opens that folder.
            Shell("explorer.exe """ & Edit_Skp.txtLj.Text & """", AppWinStyle.NormalFocus)
        End If
    End Sub

#End Region
#End Region

    ''' <summary>
    ''' The order of the checks matters. A trailing "/" opens a web page. An existing file is then
    ''' selected in Explorer, so an existing .mwl path never reaches the last branch, which starts
    ''' Mrper from the startup folder.
    ''' </summary>
    Private Sub tsLblShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLblShow.Click
        Dim sh As String = tsLblShow.Text
        If Microsoft.VisualBasic.Right(sh, 1) = "/" Then
            Process.Start("http://downloads.example/")
        ElseIf File.Exists(sh) Then
            Shell("Explorer /select,""" & sh & """", AppWinStyle.NormalFocus)
        ElseIf Microsoft.VisualBasic.Right(sh, 3) = "mwl" Then
            Process.Start(Application.StartupPath & "\Mrper")
        End If
    End Sub

    ''' <summary>
    ''' Focusing clears the text, which removes the grey "搜索" placeholder and also any earlier
    ''' query.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        txtSearch.ForeColor = Color.Black
        txtSearch.Text = ""
    End Sub


    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Dim lv As ListView
        ' Tabs 0 to 2 map to the MRP, SKY and SKP lists. Any other tab ignores the key.
        Select Case Tab.SelectedIndex
            Case 0
                lv = LvMrp
            Case 1
                lv = LvSky
            Case 2
                lv = LvSkp
            Case Else
                Exit Sub
        End Select
        If lv.Items.Count = 0 Then Exit Sub
        ' The search runs only on Enter, and the query is lowercased before it goes to SearchTxt.
        If e.KeyCode = Keys.Enter Then SearchTxt(lv, LCase(txtSearch.Text))
    End Sub

    Private Sub txtLj_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtLj.MouseMove
        ' The tooltip mirrors the path text, so long paths can be read in full.
        txtLj.ToolTipText = txtLj.Text
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        ' When the box is left empty, the grey placeholder comes back.
        If txtSearch.Text = "" Then
            txtSearch.Text = "搜索"
            txtSearch.ForeColor = Color.Gray
        End If
    End Sub
#End Region

    Private Sub LvBmp_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvBmp.DragDrop
        ' When the setting is checked, each drop replaces the list instead of adding to it.
        If Setting.ckbAddClear.Checked = True Then LvBmp.Items.Clear()
        For Each pName As String In CType(e.Data.GetData(DataFormats.FileDrop), Array)
            If File.Exists(pName) Then
                Select Case LCase(Path.GetExtension(pName))
                    ' Image extensions are compared after LCase and added without reading the
                    ' file.
                    Case ".bmp", ".dib", ".jpg", ".jpeg", ".gif", ".png", ".ico"
                        AppBmp(pName, Path.GetFileName(pName))
                    Case ".bin"
                        Dim bb(1) As Byte
                        Using sw As New FileStream(pName, FileMode.Open, FileAccess.Read)
                            ' A file shorter than two bytes cannot hold "GJ", so it ends the drop
                            ' like any other .bin without it.
                            If sw.Length < 2 Then Exit Sub
                            ' The length check comes first, so ReadByte returns real bytes here
                            ' rather than -1.
                            bb(0) = CByte(sw.ReadByte)
                            bb(1) = CByte(sw.ReadByte)
                        End Using
                        ' Exit Sub ends the whole drop, so files after an unmarked .bin in the
                        ' same drop are not added.
                        If Not New String(System.Text.Encoding.Default.GetChars(bb, 0, 2)) = "GJ" Then Exit Sub
                        AppBmp(pName, Path.GetFileName(pName))
                End Select
            End If
        Next
    End Sub
#End Region
End Class
End Namespace
