' Manages the entries of an MRP package listed in LvMrp, where each item's Tag holds the entry's
' bytes, SubItems(1) its name and SubItems(3) a size. Handlers pass those bytes through Mrp解压 or
' write them raw to txtLj's folder, hand them to the book viewer or draw them into the hex editor.
' Every write to disk goes through 输出路径 first, so an entry name cannot lead outside the chosen
' folder. btHeadRead_Click keeps the header bytes in Me.Tag, and btHead_Click later needs them
' there; both use the same fixed offsets.
Imports System.IO
Imports System.Text

Namespace Mrp编辑助手
Partial Public Class Edit_Mrp
    Inherits System.Windows.Forms.Form

#Region "图书"
    ''' <summary>
    ''' 显示图书信息
    ''' </summary>
    Private Sub MRP图书引导_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp图书引导.Click
        ' Checking the menu item opens the book viewer; unchecking it closes the viewer.
        If Mrp图书引导.Checked Then
            Dim mr As Boolean = False
            Dim mrbyte() As Byte = {}
            ' The metadata comes from the first entry whose name ends in ".mr", not from the
            ' selected entry.
            For i = 0 To LvMrp.Items.Count - 1
                If Microsoft.VisualBasic.Right(LvMrp.Items.Item(i).SubItems.Item(1).Text, 3) = ".mr" Then
                    mr = True
                    mrbyte = Mrp解压(LvMrp.Items.Item(i).Tag)
                    Exit For
                End If
            Next
            If Not mr Then
                MessageBox.Show("文件缺失，请重新解压！", "缺失文件", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Mrp图书引导.Checked = False
                Exit Sub
            End If
            MRPBook.Tag = mrbyte : MRPBook.Text = LvMrp.SelectedItems(0).SubItems(1).Text : MRPBook.txtNr.Tag = 0
            Dim TitleStart As Long = 0
            ' Each 5-byte window is compared against ASCII markers. The bound of Length - 11 keeps
            ' the APPID read at i + 11 inside the array.
            For i = 0 To mrbyte.Length - 11
                Select Case New String(Encoding.Default.GetChars(mrbyte, i, 5))
                    Case "PAYME"
                        MRPBook.txtNr.Tag = 32
                    Case "APPID"
                        APPIDPos = i + 11
                        ' For APPID, the byte at i + 7 holds a length, and the value is that many
                        ' bytes less one, starting at i + 11. APPIDPos records where that value
                        ' starts.
                        MRPBook.tsTxtBh.MaxLength = mrbyte(i + 7) - 1
                        MRPBook.tsTxtBh.Text = New String(Encoding.Default.GetChars(mrbyte, i + 11, mrbyte(i + 7) - 1))
                    Case "title"
                        ' The title lies between two "title" markers. If the first is at 100 and
                        ' the second at 130, the text starts at 106 and spans 130 - 100 - 8 = 22
                        ' bytes, through byte 127. LblTitle.Tag keeps the start offset, and the
                        ' MaxLength of txtTitle keeps the length.
                        If TitleStart = 0 Then
                            TitleStart = i 'PayMe,后最近的，是标题开始位置
                        Else
                            MRPBook.LblTitle.Tag = TitleStart + 6 : MRPBook.txtTitle.MaxLength = i - TitleStart - 8
                            MRPBook.txtTitle.Text = Replace(New String(Encoding.Default.GetChars(mrbyte, TitleStart + 6, i - TitleStart - 8)), " ", "")
                            Exit For
                        End If
                End Select
            Next
            ' The page text comes from the selected entry. It is written out and read back as
            ' lines in the system code page.
            Dim Mrpb As Byte() = LvMrp.SelectedItems(0).Tag
            Dim MrpTemp As String = 输出路径(Path.GetTempPath() & "\Mrper", LvMrp.SelectedItems(0).SubItems(1).Text)
            If MrpTemp Is Nothing Then Exit Sub
            IO.File.WriteAllBytes(MrpTemp, Mrp解压(Mrpb))
            Dim PageCount As Integer = 0
            Dim PageTotle As Integer = 0
            Dim MrpS() As String = IO.File.ReadAllLines(MrpTemp, Encoding.Default)
            While (Not PageCount >= MrpS.Length)
                ' A line that starts with a form feed and "|" opens a page. The next line is the
                ' page title, and the lines that follow are the body until a line that starts with
                ' a form feed. For the lines "\f|", "Ch1", "a", "b", "\f|", page 1 gets the title
                ' "Ch1" and the body "a" CRLF "b".
                If Microsoft.VisualBasic.Left(MrpS(PageCount), 2) = Chr(12) & "|" Then
                    PageTotle += 1 : PageCount += 1 : Dim PageText As String = ""
                    Dim LvPage As ListViewItem = MRPBook.LvMBook.Items.Add(PageTotle) : LvPage.SubItems.Add(MrpS(PageCount))
                    PageCount += 1
                    While Not PageCount >= MrpS.Length AndAlso Not Microsoft.VisualBasic.Left(MrpS(PageCount), 1) = Chr(12)
                        PageText += MrpS(PageCount) & vbCrLf : PageCount += 1
                    End While
                    ' This drops the CRLF added after the last body line. Math.Max keeps Left from
                    ' getting a negative length when the body is empty.
                    LvPage.SubItems.Add(Microsoft.VisualBasic.Left(PageText, Math.Max(PageText.Length - 2, 0)))
                Else
                    PageCount += 1
                End If
            End While
            MRPBook.Show()
        Else
            MRPBook.Close()
        End If
    End Sub
    ''' <summary>
    ''' 解压到指定文件下
    ''' </summary>
    Private Sub Mrp解压到文件夹_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp解压到文件夹.Click
        ' Each selected entry is passed through Mrp解压 before it is written. Entries whose names
        ' resolve outside txtLj are skipped.
        creatDir(txtLj.Text) : Dim Unbit() As Byte
        For i = 0 To LvMrp.SelectedItems.Count() - 1
            Dim OutPath As String = 输出路径(txtLj.Text, LvMrp.SelectedItems.Item(i).SubItems(1).Text)
            If OutPath Is Nothing Then Continue For
            ReDim Unbit(LvMrp.SelectedItems.Item(i).SubItems(3).Text - 1)
            Unbit = LvMrp.SelectedItems.Item(i).Tag
            Unbit = Mrp解压(Unbit)
            IO.File.WriteAllBytes(OutPath, Unbit)
        Next
        If MsgBox("解压完成，是否浏览文件？", vbYesNo, "提示") = vbYes Then
            ' Explorer opens with the first selected entry's file highlighted.
            Process.Start("explorer.exe", "/select,""" & txtLj.Text & "\" & LvMrp.SelectedItems(0).SubItems(1).Text & """")
        End If
        tsLblShow.Text = "解压完成。"
    End Sub
    Private Sub btOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.Click
        creatDir(txtLj.Text) : Process.Start("explorer.exe", """" & txtLj.Text & """")
    End Sub
    ''' <summary>
    ''' This returns the full path of name inside dir, or Nothing when the name resolves outside dir
    ''' or to dir itself. The length test rejects names such as "" or ".". With dir "C:\out", the
    ''' name "a.txt" gives "C:\out\a.txt", while "..\x.txt" gives "C:\x.txt", which fails the prefix
    ''' test.
    ''' </summary>
    Private Shared Function 输出路径(ByVal dir As String, ByVal name As String) As String
        Dim root As String = Path.GetFullPath(dir & "\")
        ' The trailing separator makes the prefix test reject sibling folders such as "C:\outer"
        ' for "C:\out".
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then root &= Path.DirectorySeparatorChar
        Dim full As String = Path.GetFullPath(dir & "\" & name)
        If full.Length <= root.Length OrElse Not full.StartsWith(root, StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Return full
    End Function
    Private Sub pctMrp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctMrp.MouseDown
        If PanelBmp.Visible Then
            txtWidth.Focus()
        Else
            txtHeight.Focus()
        End If
    End Sub
    ''' <summary>
    ''' 把头部保存以便下次调用
    ''' </summary>
    Private Sub btHead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btHead.Click
        ' Me.Tag must already hold header bytes loaded by btHeadRead_Click, at least 192 of them.
        Dim hd As Byte() = Me.Tag
        Using mrput As New System.IO.FileStream(Application.StartupPath & "\Mrper\MrpHead.hd", FileMode.Create)
            mrput.Write(hd, 0, 16)
            Dim HeadTemp As Byte() = System.Text.Encoding.Default.GetBytes(txtNb.Text)
            ' ReDim Preserve pads short text with zero bytes and cuts long text, so each field
            ' keeps its fixed width. The name takes 11 bytes plus a zero at offsets 16 to 27, the
            ' next field 23 plus a zero at 28 to 51, and txtJs 63 plus a zero at 128 to 191. These
            ' match the offsets that btHeadRead_Click reads.
            ReDim Preserve HeadTemp(10) : mrput.Write(HeadTemp, 0, 11) : mrput.WriteByte(0)
            HeadTemp = System.Text.Encoding.Default.GetBytes(txtXs.Text)
            ReDim Preserve HeadTemp(22) : mrput.Write(HeadTemp, 0, 23) : mrput.WriteByte(0)
            ' The stored bytes 52 to 127 sit between the edited fields and are copied unchanged.
            mrput.Write(hd, 52, 76)
            HeadTemp = System.Text.Encoding.Default.GetBytes(txtJs.Text)
            ReDim Preserve HeadTemp(62) : mrput.Write(HeadTemp, 0, 63) : mrput.WriteByte(0)
            mrput.Write(hd, 192, hd.Length - 192)
        End Using
        tsLblShow.Text = "已将头部信息存放在Mrper\MrpHead.hd，下次新建时直接调用！"
    End Sub
    ''' <summary>
    ''' 文件上下移
    ''' </summary>
    Private Sub Mrp选中上移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp选中上移.Click
        ListItem上移(LvMrp)
    End Sub
    Private Sub Mrp清除选中文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp清除选中文件.Click
        Dim i As Integer = 0
        ' The loop bound is fixed when the loop starts, and each pass removes the current first
        ' selected item. On exit, i equals the count: 3 selected items end the loop with i = 3,
        ' and none leaves i at 0.
        For i = 0 To LvMrp.SelectedItems.Count() - 1
            LvMrp.SelectedItems(0).Remove()
        Next
        tsLblShow.Text = "清除" & i & "个文件完成。"
    End Sub
    Private Sub 清空文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp清空文件.Click
        LvMrp.Items.Clear() : tsLblShow.Text = "全部清除完成。"
    End Sub
    Private Sub Mrp全选_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp全选.Click
        For i = 0 To LvMrp.Items.Count - 1
            LvMrp.Items(i).Selected = True
        Next
    End Sub
    Private Sub Mrp文件更名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp文件更名.Click
        LvMrp_DoubleClick(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' 读取头部信息
    ''' </summary>
    Public Sub btHeadRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHeadRead.Click
        Dim hd As Byte()
        Try
            ' Any failure to read the saved header falls back to the header built into the
            ' resources.
            hd = IO.File.ReadAllBytes(Application.StartupPath & "\Mrper\MrpHead.hd")
        Catch ex As Exception
            hd = My.Resources.MrpHead
        End Try
        If Not Setting.ckbMRPJs.Checked Then pnlHead.Visible = False Else pnlHead.Visible = True
        ' The bytes stay in Me.Tag so btHead_Click can write them back with the edited fields.
        Me.Tag = hd
        ' The fields are read at fixed offsets and widths (16/12, 28/24 and 128/64), with NUL
        ' padding stripped.
        txtNb.Text = Replace(New String(Encoding.Default.GetChars(hd, 16, 12)), vbNullChar, "")
        txtXs.Text = Replace(New String(Encoding.Default.GetChars(hd, 28, 24)), vbNullChar, "")
        txtJs.Text = Replace(New String(Encoding.Default.GetChars(hd, 128, 64)), vbNullChar, "")
    End Sub
    Private Sub lblLj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblLj.Click
        pnlHead.Visible = Not pnlHead.Visible
    End Sub
    ''' <summary>
    ''' 超级查找替换
    ''' </summary>
    Private Sub Mrp超级查找替换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp超级查找替换.Click
        If LvMrp.SelectedItems.Count() = 0 Then Exit Sub
        creatDir(txtLj.Text)
        For i As Integer = 0 To LvMrp.SelectedItems.Count() - 1
            Dim FindCk As Boolean = False
            Dim MrpName As String = LvMrp.SelectedItems.Item(i).SubItems(1).Text
            ' For each selected entry, the top level of txtLj is searched for a file with the same
            ' name. Each match is passed to Mrp压缩 together with True and the entry's list index.
            For Each MrpFilePath As String In IO.Directory.GetFiles(txtLj.Text, "*", IO.SearchOption.TopDirectoryOnly)
                If (Path.GetFileName(MrpFilePath) = MrpName) Then
                    FindCk = True : Mrp压缩(MrpFilePath, True, LvMrp.SelectedItems.Item(i).Index)
                End If
            Next
            If FindCk = False Then MessageBox.Show("没找到""" & MrpName & """文件", "查找无结果提示", MessageBoxButtons.OK)
        Next
        tsLblShow.Text = "查找替换完成"
    End Sub
    ''' <summary>
    ''' Unlike the handler above, this writes each entry's Tag bytes as they are, without Mrp解压.
    ''' </summary>
    Private Sub Mrp提取到文件夹_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp提取到文件夹.Click
        If LvMrp.SelectedItems.Count() = 0 Then Exit Sub
        creatDir(txtLj.Text) : If Not IO.Directory.Exists(txtLj.Text) Then Exit Sub
        For i = 0 To LvMrp.SelectedItems.Count() - 1
            Dim OutPath As String = 输出路径(txtLj.Text, LvMrp.SelectedItems.Item(i).SubItems(1).Text)
            If OutPath Is Nothing Then Continue For
            Dim unbit As Byte() = LvMrp.SelectedItems(i).Tag
            IO.File.WriteAllBytes(OutPath, unbit)
        Next
        If MsgBox("提取完成!保存在" & vbCrLf & txtLj.Text & vbCrLf & "目录中， 是否浏览文件？", vbYesNo, "提示") = vbYes Then
            Process.Start("explorer.exe", "/select,""" & txtLj.Text & "\" & LvMrp.SelectedItems.Item(0).SubItems(1).Text & """")
        End If
        tsLblShow.Text = "提取完成。"
    End Sub
    Private Sub Mrp提取并MiniHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp提取并MiniHex.Click
        creatDir(txtLj.Text)
        If Not IO.Directory.Exists(txtLj.Text) Then Exit Sub
        ' Every selected entry is written and then opened in its own editor process, and the error
        ' box can appear once per entry.
        For i = 0 To LvMrp.SelectedItems.Count() - 1
            Dim MrpPath As String = 输出路径(txtLj.Text, LvMrp.SelectedItems.Item(i).SubItems(1).Text)
            If MrpPath Is Nothing Then Continue For
            Dim Mrpb As Byte() = LvMrp.SelectedItems.Item(i).Tag
            IO.File.WriteAllBytes(MrpPath, Mrpb)
            ' The configured hex editor takes priority, then MiniHex.exe beside the program.
            If IO.File.Exists(Setting.txtMRPHex.Text) Then
                Process.Start(Setting.txtMRPHex.Text, """" & MrpPath & """")
            ElseIf File.Exists(Application.StartupPath & "\MiniHex.exe") Then
                Process.Start(Application.StartupPath & "\MiniHex.exe", """" & MrpPath & """")
            Else
                MsgBox("提取完成，但打开出错。请确定已经指定16进制编辑器或者本软件目录下含有MiniHex.exe（文件名要一样）", vbOKOnly, "打开出错！")
            End If
        Next
    End Sub
    Private Sub txt_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtLj.DragEnter, txtJs.DragEnter, txtXs.DragEnter, txtNb.DragEnter, txtSearch.DragEnter
        ' Only text drags are accepted, so any other data keeps the default effect of no drop.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
    Private Sub txt_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtLj.DragDrop, txtJs.DragDrop, txtXs.DragDrop, txtNb.DragDrop, txtSearch.DragDrop
        Dim str As String = CType(e.Data.GetData(DataFormats.Text), String)
        ' The dropped text is appended to the target box; it does not replace the box's text.
        Dim txt As TextBox = CType(sender, TextBox) : txt.Focus() : txt.Text &= str
    End Sub
    Private Sub txt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtLj.MouseDown, txtJs.MouseDown, txtXs.MouseDown, txtNb.MouseDown, txtSearch.MouseDown
        ' A right-button press on a box with selected text starts a copy drag of that selection,
        ' which the boxes above can receive.
        Dim txt As TextBox = CType(sender, TextBox) : If e.Button = Windows.Forms.MouseButtons.Right AndAlso txt.SelectionLength > 0 Then DoDragDrop(txt.SelectedText, DragDropEffects.Copy)
    End Sub
    Private Sub Mrp进制编辑_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp进制编辑.Click
        If LvMrp.SelectedItems.Count() = 0 Then Exit Sub
        Try
            ' The hex view shows the entry after Mrp解压. Very large and empty results are rejected,
            ' because later lines read Mrpb(0).
            Dim Mrpb As Byte() = LvMrp.SelectedItems.Item(0).Tag : Mrpb = Mrp解压(Mrpb)
            If Mrpb.Length > 5120000 Then MsgBox("文件太大，暂不支持打开！", vbOKOnly, "提示") : Exit Sub
            If Mrpb.Length = 0 Then MsgBox("文件内没有内容，请选择其他文件！") : Exit Sub
            ' HexByte keeps the bytes being viewed. The bitmap matches pctHex, and each row is 18
            ' pixels tall and holds 16 bytes: an 8-digit hex offset at x = 0, hex pairs at 80 + 22
            ' * column in colors alternating by column parity, and characters at 432 + 8 * column.
            HexByte = Mrpb : Dim pctHexBmp As New Bitmap(HexEditor.pctHex.Width, HexEditor.pctHex.Height)
            Dim GameCollage As Graphics = Graphics.FromImage(pctHexBmp)
            Dim fontBold As New Font("宋体", 10, FontStyle.Bold), fontNormal As New Font("宋体", 10)
            Dim brushBg(1) As Brush : brushBg(0) = Brushes.Blue : brushBg(1) = Brushes.DarkSlateGray
            Dim brush As Brush() = brushBg, ByteNowH As Byte, AllByteCount As Integer
            ' When the data has at least as many full rows as fit on screen, only the visible rows
            ' are drawn. With a height of 360, that is 20 rows, or the first 320 bytes.
            If Mrpb.Length \ 16 >= pctHexBmp.Height \ 18 Then
                For j = 0 To pctHexBmp.Height \ 18 - 1
                    GameCollage.DrawString((16 * j).ToString("X8") & ":", fontBold, Brushes.Black, 0, 18 * j)
                    For i = 0 To 15
                        ByteNowH = Mrpb(i + j * 16) : GameCollage.DrawString(ByteNowH.ToString("X2"), fontBold, brush(i Mod 2), i * 22 + 80, 18 * j)
                        GameCollage.DrawString(Chr(ByteNowH), fontNormal, Brushes.Blue, i * 8 + 432, 18 * j)
                    Next
                Next
            ElseIf Mrpb.Length > 16 Then
                For j = 0 To Mrpb.Length \ 16 - 1
                    GameCollage.DrawString((16 * j).ToString("X8") & ":", fontBold, Brushes.Black, 0, 18 * j)
                    For i = 0 To 15 'MRP的话对齐有两种方式，二进制文件可以按文件大小算，文本文件还要掺杂回车
                        ByteNowH = Mrpb(i + j * 16) : GameCollage.DrawString(ByteNowH.ToString("X2"), fontBold, brush(i Mod 2), i * 22 + 80, 18 * j)
                        GameCollage.DrawString(Chr(ByteNowH), fontNormal, Brushes.Blue, i * 8 + 432, 18 * j)
                    Next
                Next
                Dim skip As Integer = Mrpb.Length Mod 16
                If Not skip = 0 Then
                    AllByteCount = Mrpb.Length - skip
                    GameCollage.DrawString(AllByteCount.ToString("X8") & ":", fontBold, Brushes.Black, 0, 18 * (AllByteCount \ 16))
                    For i = 0 To skip - 1
                        ByteNowH = Mrpb(i + AllByteCount) : GameCollage.DrawString(ByteNowH.ToString("X2"), fontBold, brush(i Mod 2), i * 22 + 80, 18 * (AllByteCount \ 16))
                        GameCollage.DrawString(Chr(ByteNowH), fontNormal, Brushes.Blue, i * 8 + 432, 18 * (AllByteCount \ 16))
                    Next
                End If
            Else
                GameCollage.DrawString((0).ToString("X8") & ":", fontBold, Brushes.Black, 0, 0)
                For i = 0 To Mrpb.Length - 1
                    GameCollage.DrawString(Mrpb(i).ToString("X2"), fontBold, brush(i Mod 2), i * 22 + 80, 0)
                    GameCollage.DrawString(Chr(Mrpb(i)), fontNormal, Brushes.Blue, i * 8 + 432, 0)
                Next
            End If
            fontBold.Dispose() : fontNormal.Dispose() : GameCollage.Dispose()
            ' One page of scrolling equals the visible row count. Maximum is the index of the last
            ' row, which counts a partial row, so 100 bytes give 6 and 96 bytes give 5.
            HexEditor.VScbHex.LargeChange = pctHexBmp.Height \ 18
            If Mrpb.Length Mod 16 = 0 Then HexEditor.VScbHex.Maximum = Mrpb.Length \ 16 - 1 Else HexEditor.VScbHex.Maximum = Mrpb.Length \ 16
            HexEditor.VScbHex.Value = 0 : HexEditor.pctHex.Image = pctHexBmp : HexEditor.Text = LvMrp.SelectedItems.Item(0).SubItems(1).Text : HexEditor.Tag = LvMrp.SelectedItems.Item(0)
            HexEditor.Status1.Text = "总长度:" & Mrpb.Length : HexEditor.Status2.Text = "偏移:0" : HexEditor.Status3.Text = "当前值:" & Mrpb(0)
            ' The editor may still be open on another entry: its cursor is put on byte 0 before the box
            ' moves, and the box is drawn again even where it stood on byte 0 already.
            HexEditor.NowX = 0 : HexEditor.NowY = 0 : HexEditor.NowPos = 0
            ' The byte box starts on the first hex column, just below the tool strip, and NowByte
            ' holds the value of byte 0.
            HexEditor.pctByte.Location = New Point(80, HexEditor.tsHex.Height) : NowByte = Mrpb(0) : HexEditor.byte_change() : HexEditor.Show()
        Catch ex As Exception
            ' Any failure while loading or drawing is reported in a message box and does not stop
            ' the program.
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Mrp选中下移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp选中下移.Click
        ListItem下移(LvMrp)
    End Sub
#End Region
End Class
End Namespace
