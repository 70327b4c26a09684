' Greyscale and 8-bit BMP preparation, text replacement inside arbitrary binary files, tab
' highlighting, and renaming of listed files, all as handlers on the main form. The image handlers
' read the selected row of LvBmp, where column 4 holds the file path. They store the picture to
' work on in BmpPt and then configure and show the Bmp_Bin, WH_Change or DoSkpJpg forms. The text
' tools keep paired lists, LvWordSource and LvWordChange, whose row i of one list matches row i of
' the other. WordLv records which list the Delete, Up and Down buttons act on, and WordCodeType,
' set from cmbWordCode, decides how list strings are matched against file bytes.
Imports Mrp编辑助手
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Imports System.Drawing.Imaging
Namespace Mrp编辑助手
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub Bmp灰度处理Bin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bmp灰度处理Bin.Click
        Try
            ' If no row is selected, SelectedItems(0) throws, and the Catch shows the message
            ' instead of converting.
            Dim oldBitmap As Bitmap = Bitmap.FromFile(LvBmp.SelectedItems(0).SubItems(4).Text)
            Dim Width As Integer = oldBitmap.Width
            Dim Height As Integer = oldBitmap.Height
            ' Holds one grey byte per pixel in row-major order, so index n = j * Width + k.
            Dim byteGray(Height * Width - 1) As Byte
            Dim n As Integer = 0
            Dim intAverage As Integer
            Dim lckey As Color
            For j = 0 To Height - 1    '获取Bmp数据
                For k = 0 To Width - 1     '取此行的每个数据
                    lckey = oldBitmap.GetPixel(k, j)
                    '灰度值转换公式
                    intAverage = CInt((9798 * lckey.R + 19235 * lckey.G + 3735 * lckey.B) / 32768)
                    byteGray(n) = intAverage
                    n = n + 1
                Next
            Next
            ' Frees the source file, which the greyscale picture may be saved over below.
            oldBitmap.Dispose()
            ' The target is 8bpp indexed, so each pixel is stored as a palette index, and the grey
            ' palette built below makes index = grey level.
            Dim Bmptmp As New Bitmap(Width, Height, PixelFormat.Format8bppIndexed)
            Dim bmpData As BitmapData = Bmptmp.LockBits(New Rectangle(0, 0, Width, Height), ImageLockMode.WriteOnly, PixelFormat.Format8bppIndexed)
            Dim stride As Integer = bmpData.Stride
            ' Rows in locked bitmap memory are padded to Stride bytes. With Width 10 and Stride
            ' 12, offset is 2 bytes of padding per row.
            Dim offset As Integer = stride - Width
            Dim scan0 As IntPtr = bmpData.Scan0
            Dim p As Integer = stride * Height
            Dim nn1 As Integer = 0
            Dim nn2 As Integer = 0
            ' The buffer covers the whole locked area including padding, so a single Marshal.Copy
            ' can fill it.
            Dim pixels(p - 1) As Byte
            For i = 0 To Height - 1
                For j = 0 To Width - 1
                    pixels(nn1) = byteGray(nn2)
                    nn1 = nn1 + 1
                    nn2 = nn2 + 1
                Next
                ' Skips the row padding so the next image row starts at a multiple of stride.
                nn1 += offset
            Next
            Marshal.Copy(pixels, 0, scan0, p)
            Bmptmp.UnlockBits(bmpData)
            Dim Pal As ColorPalette
            ' A ColorPalette has no public constructor here, so a 1x1 indexed bitmap supplies a
            ' 256-entry palette object to fill in.
            Using Bmpgray As New Bitmap(1, 1, PixelFormat.Format8bppIndexed)
                Pal = Bmpgray.Palette
            End Using
            For i = 0 To 255
                Pal.Entries(i) = Color.FromArgb(i, i, i)
            Next
            ' Palette returns a copy, so the edited entries take effect only when assigned back
            ' here.
            Bmptmp.Palette = Pal
            creatDir(txtBmpLj.Text)
            ' The output goes into the folder in txtBmpLj under the row's display name, with the
            ' extension forced to .bmp.
            BmpPt = Path.ChangeExtension(txtBmpLj.Text & "\" & LvBmp.SelectedItems(0).Text, ".bmp")
            Bmptmp.Save(BmpPt, ImageFormat.Bmp)
            Bmptmp.Dispose()
            ' Closes any Bmp_Bin already open so it is shown again with the new file and settings.
            If Not My.Application.OpenForms("Bmp_Bin") Is Nothing Then Bmp_Bin.Close()
            Bmp_Bin.Text = LvBmp.SelectedItems(0).Text
            ' Passes the bit depth of the picture just written, which is 8.
            Bmp_Bin.LblInfo.Text = 8
            Bmp_Bin.txtLj.Text = txtBmpLj.Text
            Bmp_Bin.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Bmp8位Bin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp8位Bin.Click
        If LvBmp.SelectedItems.Count = 0 Then Exit Sub
        ' 54 bytes span the 14-byte BMP file header plus the 40-byte info header.
        Dim Bmpdata(53) As Byte
        Dim fstrImg As New FileStream(LvBmp.SelectedItems(0).SubItems(4).Text, FileMode.Open, FileAccess.Read)
        Using (fstrImg)
            fstrImg.Read(Bmpdata, 0, 54)
        End Using
        Dim getbmp As String = New String(System.Text.Encoding.Default.GetChars(Bmpdata, 0, 2))
        ' Byte 28 is the low byte of the bits-per-pixel field, so 1-, 4- and 8-bit files pass and
        ' 16/24/32-bit files are rejected. A file shorter than 54 bytes leaves the unread bytes at
        ' zero.
        If getbmp = "BM" AndAlso Bmpdata(28) <= 8 Then
        Else
            MsgBox("只支持8位（256色）或以下的bmp图片")
            Exit Sub
        End If
        ' Byte 30 is the low byte of the compression field, and 0 means uncompressed RGB.
        If Not Bmpdata(30) = 0 Then
            MsgBox("只支持未压缩的bmp图片")
            Exit Sub
        End If
        ' Unlike the greyscale path, the original file is handed on unchanged.
        BmpPt = LvBmp.SelectedItems(0).SubItems(4).Text
        If Not My.Application.OpenForms("Bmp_Bin") Is Nothing Then Bmp_Bin.Close()
        Bmp_Bin.Text = LvBmp.SelectedItems(0).Text
        Bmp_Bin.LblInfo.Text = Bmpdata(28)
        Bmp_Bin.txtLj.Text = txtBmpLj.Text
        Bmp_Bin.Show()
    End Sub

    Private Sub Bmp高宽调整_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp高宽调整.Click
        Try
            ' With no selection this throws, and the Catch closes the form before warning.
            WH_Change.Text = LvBmp.SelectedItems(0).Text
            WH_Change.txtLj.Text = txtBmpLj.Text
            WH_Change.Show()
        Catch ex As Exception
            WH_Change.Close()
            MsgBox("请选择正常图片！", MsgBoxStyle.Exclamation, "加载出错图片")
        End Try
    End Sub

    Private Sub Bmp处理成Skp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp处理成Skp.Click
        DoSkpJpg.txtLj.Text = txtBmpLj.Text
        DoSkpJpg.ShowDialog()
    End Sub
#Region "文字编码方式"
    Private Sub cmbWordCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWordCode.SelectedIndexChanged
        ' Indexes outside 0..4 leave WordCodeType as it was.
        Select Case cmbWordCode.SelectedIndex
            Case 0
                WordCodeType = Encoding.Default
            Case 1
                WordCodeType = Encoding.Unicode
            Case 2
                WordCodeType = Encoding.BigEndianUnicode
            Case 3
                WordCodeType = Encoding.UTF8
            Case 4
                WordCodeType = Encoding.UTF7
        End Select
    End Sub
#End Region
#Region "Lv加入txt"
    Private Sub txtWordSource_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWordSource.KeyDown
        ' TextLength is treated as a Boolean here, so an empty box adds nothing.
        If e.KeyCode = Keys.Enter AndAlso txtWordSource.TextLength Then
            Dim j As Integer = LvWordSource.Items.Count
            ' The list is capped at 65535 rows, and each row's text is its own index.
            If j < 65535 Then
                Dim lvit As ListViewItem = LvWordSource.Items.Add(j)
                lvit.SubItems.Add(txtWordSource.Text)
                ' Tag and the length column use the system default ANSI encoding whatever
                ' cmbWordCode says. The replace step re-encodes column 1 with WordCodeType and
                ' ignores Tag.
                Dim tmp As Byte() = System.Text.ASCIIEncoding.Default.GetBytes(txtWordSource.Text)
                lvit.Tag = tmp
                lvit.SubItems.Add(tmp.Length)
                LvWordSource.TopItem = lvit
                txtWordSource.Text = ""
            Else
                MsgBox("已超过最大加入数量！")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as txtWordSource_KeyDown, but feeds the replacement list.
    ''' </summary>
    Private Sub txtWordChange_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWordChange.KeyDown
        If e.KeyCode = Keys.Enter AndAlso txtWordChange.TextLength Then
            Dim j As Integer = LvWordChange.Items.Count
            If j < 65535 Then
                Dim lvit As ListViewItem = LvWordChange.Items.Add(j)
                lvit.SubItems.Add(txtWordChange.Text)
                Dim tmp As Byte() = System.Text.ASCIIEncoding.Default.GetBytes(txtWordChange.Text)
                lvit.Tag = tmp
                lvit.SubItems.Add(tmp.Length)
                LvWordChange.TopItem = lvit
                txtWordChange.Text = ""
            Else
                MsgBox("已超过最大加入数量！")
            End If
        End If
    End Sub

    Private Sub LvWordChange_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvWordChange.Resize
        ' Column 1 takes all width except 55 pixels left for the other columns.
        LvWordChange.Columns(1).Width = LvWordChange.Width - 55
    End Sub

    ''' <summary>
    ''' Deselecting in either list disables the shared buttons, even if the other list still has a
    ''' selection.
    ''' </summary>
    Private Sub LvWordChange_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvWordChange.SelectedIndexChanged
        If LvWordChange.SelectedItems.Count = 0 Then
            btnDelWord.Enabled = False
            btnWordUp.Enabled = False
            btnWordDown.Enabled = False
        Else
            btnDelWord.Enabled = True
            btnWordUp.Enabled = True
            btnWordDown.Enabled = True

            ' Later Delete, Up and Down actions act on this list until the other list is selected.
            WordLv = LvWordChange
        End If
    End Sub

    Private Sub btnDelWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelWord.Click
        ' The count is fixed when the loop starts, and the collection shrinks with each Remove, so
        ' item 0 of the selection is always the next one to go.
        For i = 0 To WordLv.SelectedItems.Count - 1
            WordLv.SelectedItems(0).Remove()
        Next
        ' Renumbers the rows so row text stays equal to position, which is what pairs source row i
        ' with replacement row i.
        For i = 0 To WordLv.Items.Count - 1
            WordLv.Items(i).Text = i
        Next
    End Sub

    Private Sub LvWordSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvWordSource.SelectedIndexChanged
        If LvWordSource.SelectedItems.Count = 0 Then
            btnDelWord.Enabled = False
            btnWordUp.Enabled = False
            btnWordDown.Enabled = False
        Else
            btnDelWord.Enabled = True
            btnWordUp.Enabled = True
            btnWordDown.Enabled = True

            WordLv = LvWordSource
        End If
    End Sub
    Private Sub btnWordUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordUp.Click
        ' After the move, the renumbering keeps each row's index text in step with its new
        ' position.
        ListItem上移(WordLv)
        For i = 0 To WordLv.Items.Count - 1
            WordLv.Items(i).Text = i
        Next
    End Sub

    Private Sub btnWordDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordDown.Click
        ListItem下移(WordLv)
        For i = 0 To WordLv.Items.Count - 1
            WordLv.Items(i).Text = i
        Next
    End Sub
#End Region

    Private Sub btnFileChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileChange.Click
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "所有文件(*.*)|*.*"
        If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim lj As String = OpenFileDlg.FileName
            txtFileLj.Text = lj
            ' The default output folder is "MrpWord" beside the chosen file.
            txtWordLj.Text = IO.Path.GetDirectoryName(lj) & "\MrpWord"
        End If
    End Sub

    Private Sub btnWordGg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordGg.Click
        FolderDlg.Description = "请选择文件夹："
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtWordLj.Text = FolderDlg.SelectedPath
        End If
    End Sub

    Private Sub btnWordOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordOpen.Click
        Try
            ' Creates the folder first so the shell has something to open.
            creatDir(txtWordLj.Text)
            Diagnostics.Process.Start(txtWordLj.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both buttons run the same replacement, and the sender's Name decides what happens after
    ''' saving.
    ''' </summary>
    Private Sub btnWordOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordOK.Click, btnWordAddMrp.Click
        Dim pt As String = txtFileLj.Text
        If Not File.Exists(pt) Then
            MsgBox("请先选择正确的文件", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If LvWordSource.Items.Count = 0 Then
            MsgBox("请输入原文件中文字添加进原文字列表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If LvWordChange.Items.Count = 0 Then
            MsgBox("请输入需要替换的文字添加进替换列表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Try
            Dim File1() As Byte = File.ReadAllBytes(pt)
            creatDir(txtWordLj.Text)
            If Not Directory.Exists(txtWordLj.Text) Then Exit Sub

            ' From here pt is the output path, so the source file itself is never overwritten
            ' unless the output folder is its own folder.
            pt = txtWordLj.Text & "\" & Path.GetFileName(pt)
            If Setting.ckbSameReName.Checked Then pt = ReNameFile(pt)

            Dim n As Integer
            ' Only pairs present in both lists are used, so n is the smaller count and extra rows
            ' are ignored.
            If LvWordChange.Items.Count >= LvWordSource.Items.Count Then
                n = LvWordSource.Items.Count
            Else
                n = LvWordChange.Items.Count
            End If
            ' Collects the indexes of matched pairs, for example "-0-2-". An index is appended
            ' once per occurrence, so it can repeat.
            Dim OkStr As String = "-"
            If ckb匹配大小写.Checked Then   '判断是否区分大小写
                For i = 0 To n - 1
                    Dim exFindstr As String = LvWordSource.Items(i).SubItems(1).Text '获取原文字
                    Dim index As Integer = WordCodeType.GetByteCount(exFindstr)
                    ' Tests every byte offset, not just character boundaries. Pairs are applied in
                    ' order to the same buffer, so later pairs search text already changed by
                    ' earlier ones.
                    For j = 0 To File1.Length - index
                        If New String(WordCodeType.GetChars(File1, j, index)) = exFindstr Then
                            Dim exChangestr As String = LvWordChange.Items(i).SubItems(1).Text  '获取新文字
                            Dim exChangestrByte As Byte() = WordCodeType.GetBytes(exChangestr)
                            ' The new bytes are cut or zero-padded to exactly the old length so
                            ' the file size and all offsets stay the same. Replacing UTF-8 "ab" (2
                            ' bytes) with "xyz" writes "xy", and with "x" writes "x" plus one 0
                            ' byte.
                            ReDim Preserve exChangestrByte(index - 1) '重定义数组长度
                            For k = 0 To index - 1
                                File1(k + j) = exChangestrByte(k) '相加替换
                            Next
                            OkStr &= i & "-"
                        End If
                    Next
                Next
            Else
                For i = 0 To n - 1
                    ' Both the search string and each decoded window are lower-cased before
                    ' comparing.
                    Dim exFindstr As String = LCase(LvWordSource.Items(i).SubItems(1).Text) '获取原文字
                    Dim index As Integer = WordCodeType.GetByteCount(exFindstr)
                    For j = 0 To File1.Length - index
                        If LCase(New String(WordCodeType.GetChars(File1, j, index))) = exFindstr Then
                            Dim exChangestr As String = LvWordChange.Items(i).SubItems(1).Text  '获取新文字
                            Dim exChangestrByte As Byte() = WordCodeType.GetBytes(exChangestr)
                            ReDim Preserve exChangestrByte(index - 1) '重定义数组长度
                            For k = 0 To index - 1
                                File1(k + j) = exChangestrByte(k) '相加替换
                            Next
                            OkStr &= i & "-"
                        End If
                    Next
                Next
            End If
            ' Nothing is written when no pair matched.
            If OkStr = "-" Then
                MsgBox("未找到匹配项，请查看文字是否输入正确，或者编码方式是否正确！", MsgBoxStyle.Information, "未找到原文字")
            Else
                IO.File.WriteAllBytes(pt, File1)
                Dim tips As String = "替换成功项：" & OkStr & vbNewLine & "替换后文件存放为：" & pt & vbNewLine
                If CType(sender, Button).Name = "btnWordOK" Then
                    tips &= "是否浏览该文件？"
                    If MessageBox.Show(tips, "替换完成", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Opens Explorer with the new file selected.
                        Diagnostics.Process.Start("explorer.exe", "/select,""" & pt & """")
                    End If
                    Exit Sub
                End If
                If Not My.Application.OpenForms("Edit_Mrp") Is Nothing Then
                    ' Hands the output file to the open Edit_Mrp form's Mrp压缩 so it joins the pack
                    ' list.
                    Edit_Mrp.Mrp压缩(pt, False, 0)
                    tips &= "已添加至Mrp打包列表，是否前往Mrp解压/打包窗口？"
                    If MessageBox.Show(tips, "替换完成", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Edit_Mrp.Focus()
                    End If
                Else
                    tips &= "Mrp解压/打包窗口 未打开，无法添加至列表；是否浏览该文件？"
                    If MessageBox.Show(tips, "替换完成", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Diagnostics.Process.Start("explorer.exe", "/select,""" & pt & """")
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnWordClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWordClear.Click
        LvWordChange.Items.Clear()
        LvWordSource.Items.Clear()
    End Sub

    Private Sub Tab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab.SelectedIndexChanged
        ' Tab 5 holds the text tools, and its add-to-Mrp button works only while Edit_Mrp is open.
        If Tab.SelectedIndex = 5 Then
            If Not My.Application.OpenForms("Edit_Mrp") Is Nothing Then
                btnWordAddMrp.Enabled = True
            Else
                btnWordAddMrp.Enabled = False
            End If
        End If
        ' Tab k is shown by toolbar item 2k, so only even items are cleared before the current one
        ' is highlighted.
        Dim UserButton As ToolStripButton = ToolImage.Items(Tab.SelectedIndex * 2)
        For i = 0 To ToolImage.Items.Count - 1 Step 2
            If ToolImage.Items(i).BackColor = Color.DodgerBlue Then
                ToolImage.Items(i).BackColor = Color.Transparent
            End If
        Next

        UserButton.BackColor = Color.DodgerBlue
        tsLblShow.Text = "当前是""" & UserButton.Text & """功能区！"
    End Sub

    Private Sub Mrp自定义名_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Mrp自定义名.Click, Sky自定义名.Click, Skp自定义名.Click
        Dim LvTmp As ListView = LvMrp
        ' The first three letters of the menu item's name pick the list, with LvMrp as the default
        ' for Mrp自定义名.
        Select Case Strings.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky"
                LvTmp = LvSky
            Case "Skp"
                LvTmp = LvSkp
        End Select
        If LvTmp.SelectedItems.Count = 0 Then Exit Sub
        Dim remrp As String = InputBox("请输入自定义文件名：", "自定义命名", LvTmp.SelectedItems(0).Text)
        ' InputBox returns an empty string on Cancel, so no rename is tried.
        If remrp <> "" Then
            Dim mpt As String = LvTmp.SelectedItems(0).Tag
            ' A name that is taken or not allowed is shown as an error, and the row keeps its name.
            Try
                My.Computer.FileSystem.RenameFile(mpt, remrp)
                ' RenameFile takes only a new file name, so the stored full path is rebuilt from
                ' the old folder.
                LvTmp.SelectedItems(0).Tag = Path.GetDirectoryName(mpt) & "\" & remrp
                LvTmp.SelectedItems(0).Text = remrp
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
End Class
End Namespace
