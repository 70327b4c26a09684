' Edits an e-book as a list of chapters and builds a binary .sky file from it, with reading aids
' and SAPI text-to-speech on top. Chapters live only in LvSky: each item's Text is its 1-based
' number, SubItems(1) its title and SubItems(2) its content, while txtBt and txtNr edit the
' selected chapter until Skyts保存_Click writes them back. btHeadRead_Click loads header bytes into
' Me.Tag and the book fields, and it must run before Sky制作_Click or btHead_Click, which copy the
' first 80 bytes of Me.Tag ahead of the length-prefixed fields. Speech runs through a delegate's
' BeginInvoke, with TimerVioce polling for completion and the isspeaking/ispaused flags shared
' between the click handlers and the worker.
Imports System.IO
Imports System.Text
Imports SpeechLib
Imports Microsoft.VisualBasic.Compatibility.VB6


Namespace Mrp编辑助手
Public Class Edit_Sky
    ''' <summary>
    ''' SAPI voice created in Edit_Sky_Load and shared by reading aloud, WAV export and the voice
    ''' and format pickers.
    ''' </summary>
    Private WithEvents Voice As SpVoice							' Voice object.
    ''' <summary>
    ''' Flags handed to Speak in voidRead and Voits保存为WAV_Click.
    ''' </summary>
    Private m_speakFlags As SpeechVoiceSpeakFlags				' Speak flags.
    Private Const DefaultFmt As String = "22kHz 16Bit Mono"		' Default format name.
    Private isspeaking As Boolean								' Is app speaking?
    Private ispaused As Boolean									' Is speaking paused?

    ''' <summary>
    ''' Picks the output folder; the dialog starts at the current path only if it exists, and a
    ''' cancelled dialog leaves txtLj unchanged.
    ''' </summary>
    Private Sub btGg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGg.Click
        If Directory.Exists(txtLj.Text) Then FolderDlg.SelectedPath = txtLj.Text
        FolderDlg.Description = "请选择文件夹："
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then txtLj.Text = FolderDlg.SelectedPath
    End Sub

    ''' <summary>
    ''' Sets each item's Text to its position plus one, so after inserts, deletes or moves the
    ''' numbers shown, and used in exported file names, run 1..Count in list order.
    ''' </summary>
    Private Sub ReList()
        For i = 0 To LvSky.Items.Count - 1
            LvSky.Items(i).Text = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Each dropped .txt becomes a new chapter titled by its file name without extension and filled
    ''' with its text read in the system default code page; each .sky asks first and then hands its
    ''' bytes to Sky制作添加. The extension test is case-insensitive on the last four characters of the
    ''' path.
    ''' </summary>
    Private Sub LvSky_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvSky.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim names As String, i As Integer = 0, item As Object
            For Each names In e.Data.GetData(DataFormats.FileDrop)
                ' A file that throws shows a message and the loop goes on with the remaining
                ' files.
                Try
                    If (File.Exists(names)) AndAlso (LCase(Microsoft.VisualBasic.Right(names, 4)) = ".txt") Then
                        item = LvSky.Items.Add(LvSky.Items.Count + 1)
                        item.SubItems.Add(Path.GetFileNameWithoutExtension(names))
                        item.SubItems.Add(File.ReadAllText(names, System.Text.Encoding.Default))
                        ' Only .txt chapters are counted, so the status text leaves out chapters
                        ' imported from .sky files.
                        i += 1
                    ElseIf (File.Exists(names)) AndAlso (LCase(Microsoft.VisualBasic.Right(names, 4)) = ".sky") Then
                        If (MessageBox.Show("您添加的是sky文件，是否导入其中章节", "导入提示！", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then Sky制作添加(File.ReadAllBytes(names))
                    End If
                Catch ex As Exception
                    MsgBox("请确保正确添加文件！")
                End Try

            Next
            tsLblShow.Text = "共添加" & i & "个章节。"
        End If
    End Sub

    ''' <summary>
    ''' Without setting Effect the drop is refused and LvSky_DragDrop never runs.
    ''' </summary>
    Private Sub LvSky_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvSky.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub LvSky_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles LvSky.ItemDrag
        ' Dragging a list item exports the selected chapters as .txt when the setting is on;
        ' Nothing is passed because the export handler ignores its arguments.
        If Setting.ckbItemDrag.Checked Then Sky导出选中章节_Click(Nothing, Nothing)
    End Sub

    Private Sub LvSky_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvSky.SelectedIndexChanged
        ' Loads the first selected chapter into the editors; when the selection is empty, as
        ' happens briefly while it moves between items, the editors keep their text.
        If LvSky.SelectedItems.Count > 0 Then txtBt.Text = LvSky.SelectedItems(0).SubItems(1).Text : txtNr.Text = LvSky.SelectedItems(0).SubItems(2).Text
    End Sub

    ''' <summary>
    ''' Imports picked files; unlike the drag path, any file that is not .txt goes to Sky制作添加
    ''' without asking.
    ''' </summary>
    Private Sub sky导入文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky导入文件.Click
        OpenFileDlg.FileName = ""
        OpenFileDlg.RestoreDirectory = True
        OpenFileDlg.Filter = "支持文本格式(*.txt;*.sky)|*.txt;*.sky|txt文本(*.txt)|*.txt|sky电子书(*.sky)|*.sky"
        If OpenFileDlg.ShowDialog() = DialogResult.OK And OpenFileDlg.FileName <> "" Then
            For Each names In OpenFileDlg.FileNames
                Try
                    If LCase(System.IO.Path.GetExtension(names)) = ".txt" Then
                        Dim item As Object = LvSky.Items.Add(LvSky.Items.Count + 1)
                        item.SubItems.Add(System.IO.Path.GetFileNameWithoutExtension(names))
                        item.SubItems.Add(System.IO.File.ReadAllText(names, System.Text.Encoding.Default))
                    Else
                        Sky制作添加(System.IO.File.ReadAllBytes(names))
                    End If
                Catch ex As Exception
                    MsgBox("请确保正确添加文件")
                End Try
            Next
        End If

    End Sub

    ''' <summary>
    ''' Adds a placeholder chapter; its title uses Count after the add, so with 2 items already
    ''' present the new one is titled "第3章".
    ''' </summary>
    Private Sub sky新增_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky新增.Click
        Dim item As Object = LvSky.Items.Add((LvSky.Items.Count + 1).ToString())
        item.SubItems.Add("第" & LvSky.Items.Count & "章")
        item.SubItems.Add("新建内容_拖入txt_拖入文件名即为章节标题，文件内容即为章节内容。")
        ReList()
    End Sub

    ''' <summary>
    ''' Writes the whole book to a .sky file: 80 bytes from Me.Tag, then each field as a 4-byte
    ''' big-endian byte count followed by its bytes, with fixed 8-byte markers in between. txtXs and
    ''' txtZz are encoded in the default code page, txtJj and all chapter text in UTF-16 big-endian.
    ''' </summary>
    Private Sub Sky制作_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky制作.Click
        If LvSky.Items.Count = 0 Then Exit Sub
        ' The default name is the form caption without its first 9 characters; with ckbSKYName off
        ' it becomes the book name plus .sky inside txtLj.
        Dim aim As String = "", file As String = txtLj.Text & "\" & Microsoft.VisualBasic.Right(Me.Text, Me.Text.Length - 9)
        If Setting.ckbSKYName.Checked = False Then file = txtLj.Text & "\" & txtXs.Text & ".sky"
        If Setting.ckbSameReName.Checked Then file = ReNameFile(file)
        ' Me.Tag must already hold at least 80 header bytes from btHeadRead_Click, otherwise the
        ' first Write throws.
        Dim head() As Byte = CType(Me.Tag, Byte())
        creatDir(txtLj.Text)
        ' FileMode.Create overwrites an existing file of that name unless ReNameFile chose another
        ' one.
        Using midLogRdsb As FileStream = New FileStream(file, FileMode.Create)
            midLogRdsb.Write(head, 0, 80)
            ' The prefix is a byte count, not a character count, because it must match the bytes
            ' written right after it.
            Dim Length As UInt32 = System.Text.Encoding.Default.GetByteCount(txtXs.Text)
            Dim data_length As Byte() = System.BitConverter.GetBytes(Length)
            ' BitConverter gives machine byte order, little-endian on Windows; reversing stores
            ' the most significant byte first, which btHeadRead_Click reads back with its
            ' 16777216/65536/256 sum.
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 4)
            Dim data(Length - 1) As Byte
            data = System.Text.Encoding.Default.GetBytes(txtXs.Text)
            midLogRdsb.Write(data, 0, Length)
            ' Fixed marker written as 8 bytes most significant first, separating the name field
            ' from the intro field.
            data_length = System.BitConverter.GetBytes(CLng("&H1100010000020000"))
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 8)
            ' UTF-16 big-endian takes two bytes per character in the basic plane, so a
            ' 10-character intro gets a prefix of 20.
            Length = System.Text.Encoding.BigEndianUnicode.GetByteCount(txtJj.Text)
            data_length = System.BitConverter.GetBytes(Length)
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 4)
            ReDim data(Length - 1)
            data = System.Text.Encoding.BigEndianUnicode.GetBytes(txtJj.Text)
            midLogRdsb.Write(data, 0, Length)
            ' Second fixed marker, between the intro and the author fields.
            data_length = System.BitConverter.GetBytes(CLng("&H0200040000030000"))
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 8)
            Length = System.Text.Encoding.Default.GetByteCount(txtZz.Text)
            data_length = System.BitConverter.GetBytes(Length)
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 4)
            ReDim data(Length - 1)
            data = System.Text.Encoding.Default.GetBytes(txtZz.Text)
            midLogRdsb.Write(data, 0, Length)
            For i = 0 To LvSky.Items.Count - 1
                ' Each chapter i writes three records whose markers embed a running counter 3i+4,
                ' 3i+5 and 3i+6 as four hex digits. For i=0, Hex(4) is "4", padded with
                ' Left("0000",3) to "0004", giving &H0300010000040000; for i=5, 3*5+4=19 is "13",
                ' padded to "0013".
                data_length = System.BitConverter.GetBytes(CLng("&H03000100" & Microsoft.VisualBasic.Left("0000", 4 - Len(Hex(3 * i + 4))) & Hex(3 * i + 4) & "0000"))
                Array.Reverse(data_length)
                midLogRdsb.Write(data_length, 0, 8)
                Length = System.Text.Encoding.BigEndianUnicode.GetByteCount(LvSky.Items.Item(i).SubItems.Item(1).Text)
                data_length = System.BitConverter.GetBytes(Length)
                Array.Reverse(data_length)
                midLogRdsb.Write(data_length, 0, 4)
                ReDim data(Length - 1)
                data = System.Text.Encoding.BigEndianUnicode.GetBytes(LvSky.Items.Item(i).SubItems.Item(1).Text)
                midLogRdsb.Write(data, 0, Length)
                data_length = System.BitConverter.GetBytes(CLng("&H04000100" & Microsoft.VisualBasic.Left("0000", 4 - Len(Hex(3 * i + 5))) & Hex(3 * i + 5) & "0000"))
                Array.Reverse(data_length)
                midLogRdsb.Write(data_length, 0, 8)
                ' Content has CRLF turned into LF before counting and encoding; both calls use the
                ' same replaced text so the prefix matches the bytes.
                Length = System.Text.Encoding.BigEndianUnicode.GetByteCount(Replace(LvSky.Items.Item(i).SubItems.Item(2).Text, vbCrLf, vbLf))
                data_length = System.BitConverter.GetBytes(Length)
                Array.Reverse(data_length)
                midLogRdsb.Write(data_length, 0, 4)
                ReDim data(Length - 1)
                data = System.Text.Encoding.BigEndianUnicode.GetBytes(Replace(LvSky.Items.Item(i).SubItems.Item(2).Text, vbCrLf, vbLf))
                midLogRdsb.Write(data, 0, Length)
                ' Third record of each chapter is a navigation footer.
                data_length = System.BitConverter.GetBytes(CLng("&H06000100" & Microsoft.VisualBasic.Left("0000", 4 - Len(Hex(3 * i + 6))) & Hex(3 * i + 6) & "0000"))
                Array.Reverse(data_length)
                midLogRdsb.Write(data_length, 0, 8)
                ' The last chapter, which is also the only one in a one-chapter book, gets
                ' end-of-book text instead of navigation.
                If (LvSky.Items.Count = 1) Or (i = LvSky.Items.Count - 1) Then
                    Length = System.Text.Encoding.BigEndianUnicode.GetByteCount("" & Chr(10) & Chr(10) & "本书结束" & Chr(10) & Chr(10) & "")
                    data_length = System.BitConverter.GetBytes(Length)
                    Array.Reverse(data_length)
                    midLogRdsb.Write(data_length, 0, 4)
                    ReDim data(Length - 1)
                    data = System.Text.Encoding.BigEndianUnicode.GetBytes("" & Chr(10) & Chr(10) & "本书结束" & Chr(10) & Chr(10) & "")
                    midLogRdsb.Write(data, 0, Length)
                Else
                    ' The first chapter names only the next title, later ones name both
                    ' neighbours; with three chapters and i=1 the footer shows item 0's title as
                    ' previous and item 2's as next.
                    If i = 0 Then
                        aim = "" & Chr(10) & Chr(10) & "下一章：" & LvSky.Items.Item(i + 1).SubItems.Item(1).Text & "" & Chr(10) & Chr(10) & ""
                    Else
                        aim = "" & Chr(10) & Chr(10) & "上一章：" & LvSky.Items.Item(i - 1).SubItems.Item(1).Text & "" & Chr(10) & "下一章：" & LvSky.Items.Item(i + 1).SubItems.Item(1).Text & "" & Chr(10) & Chr(10) & ""
                    End If
                    Length = System.Text.Encoding.BigEndianUnicode.GetByteCount(aim)
                    data_length = System.BitConverter.GetBytes(Length)
                    Array.Reverse(data_length)
                    midLogRdsb.Write(data_length, 0, 4)
                    ReDim data(Length - 1)
                    data = System.Text.Encoding.BigEndianUnicode.GetBytes(aim)
                    midLogRdsb.Write(data, 0, Length)
                End If
            Next
        End Using
        ' explorer /select opens the folder with the new file highlighted.
        If MsgBox("制作完成，是否浏览文件？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell("explorer /select," & file, AppWinStyle.NormalFocus, False)
        End If
    End Sub

    ''' <summary>
    ''' Each dropped .txt overwrites both title and content, so when several are dropped the last
    ''' one wins. Nothing reaches the list until Skyts保存_Click, which runs here automatically when
    ''' ckbSkyAuto is checked.
    ''' </summary>
    Private Sub txtNr_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtNr.DragDrop
        If LvSky.SelectedItems.Count = 0 Then MessageBox.Show("请先在左侧列表选择章节", "提示") : Exit Sub
        For Each names As String In e.Data.GetData(DataFormats.FileDrop)
            If (File.Exists(names)) AndAlso (LCase(Microsoft.VisualBasic.Right(names, 4)) = ".txt") Then
                txtBt.Text = Path.GetFileNameWithoutExtension(names)
                txtNr.Text = File.ReadAllText(names, System.Text.Encoding.Default)
            End If
        Next
        If Setting.ckbSkyAuto.Checked = True Then Skyts保存_Click(Nothing, Nothing)
    End Sub

    Private Sub txtNr_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtNr.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If

    End Sub

    ''' <summary>
    ''' Every item is re-enabled when the menu closes, so each opening starts from all enabled and
    ''' cmsSky_Opening alone decides what to disable; without this an item disabled once would stay
    ''' disabled.
    ''' </summary>
    Private Sub cmsSky_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmsSky.Closed
        Sky制作.Enabled = True
        Sky导出章节.Enabled = True
        Sky清除章节.Enabled = True
        Sky第N章命名.Enabled = True
        Sky导出选中章节.Enabled = True
        Sky清除选中章节.Enabled = True
        Sky阅读模式.Enabled = True
        Sky章节移动.Enabled = True
        Sky选中内容清空.Enabled = True
        Sky按顺序命N.Enabled = True
    End Sub

    ''' <summary>
    ''' An empty list disables every list-dependent item; a non-empty list with no selection
    ''' disables only the selection-dependent ones.
    ''' </summary>
    Private Sub cmsSky_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsSky.Opening
        If LvSky.Items.Count = 0 Then
            Sky制作.Enabled = False
            Sky导出章节.Enabled = False
            Sky清除章节.Enabled = False
            Sky第N章命名.Enabled = False
            Sky导出选中章节.Enabled = False
            Sky清除选中章节.Enabled = False
            Sky阅读模式.Enabled = False
            Sky章节移动.Enabled = False
            Sky选中内容清空.Enabled = False
            Sky按顺序命N.Enabled = False
        Else
            If LvSky.SelectedItems.Count = 0 Then
                Sky导出选中章节.Enabled = False
                Sky清除选中章节.Enabled = False
                Sky阅读模式.Enabled = False
                Sky章节移动.Enabled = False
                Sky选中内容清空.Enabled = False
                Sky按顺序命N.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the box on every focus, which removes the gray "搜索" placeholder and also any earlier
    ''' query.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        txtSearch.ForeColor = Color.Black
        txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If LvSky.Items.Count = 0 Then Exit Sub
        ' Only Enter starts a search; other keys just edit the query.
        If e.KeyCode() = Keys.Enter Then
            SearchTxt(LvSky, LCase(txtSearch.Text))
        End If
    End Sub

    ''' <summary>
    ''' Restores the placeholder only when the box is left empty.
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text = "" Then
            txtSearch.Text = "搜索"
            txtSearch.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub btOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.Click
        ' Creates the folder first so explorer has something to open.
        creatDir(txtLj.Text)
        Shell("explorer.exe " & txtLj.Text, AppWinStyle.NormalFocus, False)
    End Sub

    ''' <summary>
    ''' Saves the current header, meaning 80 bytes of Me.Tag plus the name, intro and author fields
    ''' in the same layout as Sky制作_Click, to Mrper\SkyHead.hd under the startup folder;
    ''' btHeadRead_Click reads that file before the built-in resource.
    ''' </summary>
    Private Sub btHead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHead.Click
        Dim head() As Byte = CType(Me.Tag, Byte())
        Using midLogRdsb As FileStream = New FileStream(Application.StartupPath & "\Mrper\SkyHead.hd", FileMode.Create)
            midLogRdsb.Write(head, 0, 80)
            Dim Length As UInt32 = System.Text.Encoding.Default.GetByteCount(txtXs.Text)
            Dim data_length As Byte() = System.BitConverter.GetBytes(Length)
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 4)
            Dim data(Length - 1) As Byte
            data = System.Text.Encoding.Default.GetBytes(txtXs.Text)
            midLogRdsb.Write(data, 0, Length)
            data_length = System.BitConverter.GetBytes(CLng("&H1100010000020000"))
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 8)
            Length = System.Text.Encoding.BigEndianUnicode.GetByteCount(txtJj.Text)
            data_length = System.BitConverter.GetBytes(Length)
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 4)
            ReDim data(Length - 1)
            data = System.Text.Encoding.BigEndianUnicode.GetBytes(txtJj.Text)
            midLogRdsb.Write(data, 0, Length)
            data_length = System.BitConverter.GetBytes(CLng("&H0200040000030000"))
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 8)
            Length = System.Text.Encoding.Default.GetByteCount(txtZz.Text)
            data_length = System.BitConverter.GetBytes(Length)
            Array.Reverse(data_length)
            midLogRdsb.Write(data_length, 0, 4)
            ReDim data(Length - 1)
            data = System.Text.Encoding.Default.GetBytes(txtZz.Text)
            midLogRdsb.Write(data, 0, Length)
        End Using
        tsLblShow.Text = "已将头部信息存放在Mrper\SkyHead.hd，下次新建时直接调用！"
    End Sub

    ''' <summary>
    ''' Writes each selected chapter's content as book_number_title.txt in txtLj, e.g. book "书",
    ''' item 3 titled "第三章" gives "书_3_第三章.txt"; File.WriteAllText overwrites a file of the same
    ''' name. With nothing selected no file is written but the prompt still appears.
    ''' </summary>
    Private Sub Sky导出选中章节_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky导出选中章节.Click
        creatDir(txtLj.Text)
        For i = 0 To LvSky.SelectedItems.Count - 1
            File.WriteAllText(txtLj.Text & "\" & txtXs.Text & "_" & LvSky.SelectedItems(i).Text & "_" & LvSky.SelectedItems(i).SubItems(1).Text & ".txt", LvSky.SelectedItems(i).SubItems(2).Text, System.Text.Encoding.Default)
        Next

        If MsgBox("导出完成，是否浏览所在目录？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell("explorer.exe " & txtLj.Text, AppWinStyle.NormalFocus, False)
        End If
    End Sub

    ''' <summary>
    ''' Same naming and encoding as the selected export, applied to every chapter.
    ''' </summary>
    Private Sub Sky导出全部章节_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky导出全部章节.Click
        If LvSky.Items.Count = 0 Then Exit Sub
        creatDir(txtLj.Text)
        For i = 0 To LvSky.Items.Count - 1
            File.WriteAllText(txtLj.Text & "\" & txtXs.Text & "_" & LvSky.Items(i).Text & "_" & LvSky.Items(i).SubItems(1).Text & ".txt", LvSky.Items(i).SubItems(2).Text, System.Text.Encoding.Default)
        Next
        If MsgBox("导出完成，是否浏览所在目录？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Shell("explorer.exe " & txtLj.Text, AppWinStyle.NormalFocus, False)
        End If
    End Sub

    Private Sub Sky清除全部章节_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky清除全部章节.Click
        LvSky.Items.Clear()
        ' cmsSky_Closed enables this item again once the context menu closes.
        Sky制作.Enabled = False
    End Sub

    Private Sub Sky清除选中章节_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky清除选中章节.Click
        ' Count is read once; removing SelectedItems(0) on each pass shrinks the selection, so
        ' index 0 always points at a selected item still present, and three selected items give
        ' three removals.
        For i = 0 To LvSky.SelectedItems.Count - 1
            LvSky.SelectedItems(0).Remove()
        Next
        ReList()
    End Sub

    Private Sub Sky全选_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky全选.Click
        For i = 0 To LvSky.Items.Count - 1
            LvSky.Items.Item(i).Selected = True
        Next
    End Sub

    ''' <summary>
    ''' N becomes the item's 1-based position within the selection, not its list number, and every
    ''' uppercase N is replaced, so "第N章" on the second selected item gives "第2章". InputBox returns
    ''' an empty string on cancel, which ends the method.
    ''' </summary>
    Private Sub Sky按顺序命N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky按顺序命N.Click
        If LvSky.SelectedItems.Count = 0 Then Exit Sub
        Dim ReNN As String = InputBox("N将对应选中顺序号，其他文字自己设置补充。" & Chr(13) & Chr(10) & "只可识别大写N，并且几个N替换几个", "章节名设置", "第N章")
        If ReNN = "" Then Exit Sub
        For i = 0 To LvSky.SelectedItems.Count - 1
            LvSky.SelectedItems(i).SubItems(1).Text = Replace(ReNN, "N", i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Same renaming, but N is each item's 1-based position in the whole list.
    ''' </summary>
    Private Sub Sky全部命名N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky全部命名N.Click
        If LvSky.Items.Count = 0 Then Exit Sub
        Dim ReNN As String = InputBox("N将对应章节序号，其他文字自己设置补充。" & Chr(13) & Chr(10) & "只可识别大写N，并且几个N替换几个", "章节名设置", "第N章")
        If ReNN = "" Then Exit Sub
        For i = 0 To LvSky.Items.Count - 1
            LvSky.Items.Item(i).SubItems(1).Text = Replace(ReNN, "N", i + 1)
        Next
    End Sub

    Private Sub btLvShow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLvShow.MouseLeave
        btLvShow.Visible = False
    End Sub

    ''' <summary>
    ''' The toggle button shows while the mouse is over the panel or the button and hides again when
    ''' it leaves the button.
    ''' </summary>
    Private Sub LvShow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btLvShow.MouseMove, PanelLvShow.MouseMove
        btLvShow.Visible = True
    End Sub

    Private Sub PanelLvShow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelLvShow.Resize
        ' Keeps the button vertically centred: a 300-pixel panel and a 40-pixel button give Y =
        ' 150 - 20 = 130.
        btLvShow.Location = New Point(btLvShow.Location.X, PanelLvShow.Height \ 2 - btLvShow.Height \ 2)
    End Sub

    Private Sub btLvShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLvShow.Click
        SplitSky.Panel1Collapsed = Not SplitSky.Panel1Collapsed
    End Sub

    ''' <summary>
    ''' Entering reading mode toggles the list panel and hides the header and status panels,
    ''' optionally switching night mode on; leaving restores status and, per ckbSKYJs, the header,
    ''' but leaves the list panel as it is.
    ''' </summary>
    Private Sub Sky阅读模式_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky阅读模式.Click
        Sky阅读模式.Checked = Not Sky阅读模式.Checked
        If Sky阅读模式.Checked = True Then
            btLvShow_Click(Nothing, Nothing)
            pnlHead.Visible = False
            pnlStatus.Visible = False
            If Setting.ckbSKYNight.Checked Then 夜间模式.Checked = True
        Else
            If Setting.ckbSKYJs.Checked = False Then pnlHead.Visible = False Else pnlHead.Visible = True
            pnlStatus.Visible = True
        End If

    End Sub

    Private Sub 上一章_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 上一章.Click
        If LvSky.SelectedItems.Count > 0 Then
            If LvSky.SelectedItems(0).Index = 0 Then
                MessageBox.Show("这是开始章节", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' SelectedItems is ordered by index, so after selecting index-1 the new item is
                ' SelectedItems(0) and the old one is SelectedItems(1), which is then deselected;
                ' each change reloads the editors through LvSky_SelectedIndexChanged.
                LvSky.Items.Item(LvSky.SelectedItems(0).Index - 1).Selected = True
                LvSky.SelectedItems(1).Selected = False
            End If
        Else
            MessageBox.Show("请先在左测选中保存的章节！", "保存提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub 下一章_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 下一章.Click
        If LvSky.SelectedItems.Count > 0 Then
            If LvSky.SelectedItems(0).Index = LvSky.Items.Count - 1 Then
                MessageBox.Show("这是最后章节", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Here the new item lies after the old one, so the old one stays SelectedItems(0)
                ' and is the one deselected.
                LvSky.Items.Item(LvSky.SelectedItems(0).Index + 1).Selected = True
                LvSky.SelectedItems(0).Selected = False
            End If
        Else
            MessageBox.Show("请先在左测选中保存的章节！", "保存提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Painting lives here while 夜间模式_Click only flips Checked, so setting Checked from code, as
    ''' reading mode does, also recolours. Me.BackColor is set first because the strips and panels
    ''' copy it; in day mode it comes from Edit_Mrp's background.
    ''' </summary>
    Private Sub 夜间模式_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 夜间模式.CheckedChanged
        If 夜间模式.Checked = False Then
            Me.BackColor = Edit_Mrp.BackColor
            txtNr.BackColor = Color.White
            txtNr.ForeColor = Color.Black
            txtBt.BackColor = Color.White
            txtBt.ForeColor = Color.Black
            tsSetShow.BackColor = Me.BackColor
            LvSky.BackColor = Color.White
            LvSky.ForeColor = Color.Black
            pnlStatus.BackColor = Me.BackColor
            Status.BackColor = Me.BackColor
            tsWrite.BackColor = Me.BackColor
        Else
            Me.BackColor = Color.FromArgb(0, 62, 123)
            txtNr.BackColor = Color.FromArgb(9, 17, 57)
            txtNr.ForeColor = Color.FromArgb(99, 122, 230)
            txtBt.BackColor = Color.FromArgb(9, 17, 57)
            txtBt.ForeColor = Color.FromArgb(99, 122, 230)
            tsSetShow.BackColor = Me.BackColor
            tsWrite.BackColor = Me.BackColor
            LvSky.BackColor = Color.FromArgb(9, 17, 57)
            LvSky.ForeColor = Color.FromArgb(99, 122, 230)
            pnlStatus.BackColor = Me.BackColor
            Status.BackColor = Me.BackColor
        End If
    End Sub

    Private Sub 夜间模式_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 夜间模式.Click
        夜间模式.Checked = Not 夜间模式.Checked
    End Sub

    ''' <summary>
    ''' Only the content box changes, and the next night-mode switch overwrites this colour.
    ''' </summary>
    Private Sub 背景设置_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 背景设置.Click
        If ColorDlg.ShowDialog() = DialogResult.OK Then
            txtNr.BackColor = ColorDlg.Color
        End If
    End Sub

    Private Sub 字体设置_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 字体设置.Click
        ' The dialog is preloaded with the current font and colour so it opens on what the box
        ' already shows.
        FontDlg.Font = txtNr.Font
        FontDlg.Color = txtNr.ForeColor
        If FontDlg.ShowDialog() = DialogResult.OK Then
            txtNr.Font = FontDlg.Font
            txtNr.ForeColor = FontDlg.Color
        End If

    End Sub

    ''' <summary>
    ''' Characters the caret jumps per TimerRead tick, taken from TrackBar1.
    ''' </summary>
    Dim NumAuto As Integer

    Private Sub ckbAutoRun_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbAutoRun.CheckedChanged
        ' Flips the timer on every change, so checking the box starts auto-scroll and unchecking
        ' it stops it.
        TimerRead.Enabled = Not TimerRead.Enabled
        ' Scrolls at the speed the slider shows, also before it is first moved.
        NumAuto = TrackBar1.Value
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        NumAuto = TrackBar1.Value
        tsLblShow.Text = "当前滚速：" & NumAuto & " 字/秒"

    End Sub

    ''' <summary>
    ''' Each tick moves the caret NumAuto characters and scrolls to it. Once the caret is at the end
    ''' of the text and ckbReadNext is checked, the next chapter is selected, which reloads txtNr
    ''' through LvSky_SelectedIndexChanged; on the last chapter nothing changes and the timer keeps
    ''' ticking.
    ''' </summary>
    Private Sub TimerRead_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRead.Tick
        If txtNr.SelectionStart <> txtNr.TextLength Then
            txtNr.SelectionStart += NumAuto
            txtNr.ScrollToCaret()
        Else
            If ckbReadNext.Checked AndAlso LvSky.SelectedItems.Count > 0 Then
                Dim i As Integer = LvSky.SelectedItems(0).Index '指向第一个选中项的索引
                If i <> LvSky.Items.Count - 1 Then
                    LvSky.SelectedItems(0).Selected = False
                    LvSky.Items(i + 1).Selected = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends a display name to the format list and stores the SAPI format as that entry's item
    ''' data through the VB6 compatibility SetItemData; GetItemData reads it back by the same index
    ''' in the WAV export and format handlers.
    ''' </summary>
    Private Sub AddFmts(ByRef name As String, ByVal fmt As SpeechAudioFormatType)
        Dim index As String = Me.Voits音频格式.Items.Count
        Me.Voits音频格式.Items.Insert(index, name)
        SetItemData(Me.Voits音频格式.Control, index, fmt)
    End Sub

    ''' <summary>
    ''' Insertion order fixes the indices: four entries per rate (8-bit mono, 8-bit stereo, 16-bit
    ''' mono, 16-bit stereo) from 8kHz to 48kHz, 36 in all, so index 16 is "22kHz 8Bit Mono" and
    ''' DefaultFmt lands at 18.
    ''' </summary>
    Private Sub AddItemToFmtCB()
        AddFmts("8kHz 8Bit Mono", SpeechAudioFormatType.SAFT8kHz8BitMono)
        AddFmts("8kHz 8Bit Stereo", SpeechAudioFormatType.SAFT8kHz8BitStereo)
        AddFmts("8kHz 16Bit Mono", SpeechAudioFormatType.SAFT8kHz16BitMono)
        AddFmts("8kHz 16Bit Stereo", SpeechAudioFormatType.SAFT8kHz16BitStereo)
        AddFmts("11kHz 8Bit Mono", SpeechAudioFormatType.SAFT11kHz8BitMono)
        AddFmts("11kHz 8Bit Stereo", SpeechAudioFormatType.SAFT11kHz8BitStereo)
        AddFmts("11kHz 16Bit Mono", SpeechAudioFormatType.SAFT11kHz16BitMono)
        AddFmts("11kHz 16Bit Stereo", SpeechAudioFormatType.SAFT11kHz16BitStereo)
        AddFmts("12kHz 8Bit Mono", SpeechAudioFormatType.SAFT12kHz8BitMono)
        AddFmts("12kHz 8Bit Stereo", SpeechAudioFormatType.SAFT12kHz8BitStereo)
        AddFmts("12kHz 16Bit Mono", SpeechAudioFormatType.SAFT12kHz16BitMono)
        AddFmts("12kHz 16Bit Stereo", SpeechAudioFormatType.SAFT12kHz16BitStereo)
        AddFmts("16kHz 8Bit Mono", SpeechAudioFormatType.SAFT16kHz8BitMono)
        AddFmts("16kHz 8Bit Stereo", SpeechAudioFormatType.SAFT16kHz8BitStereo)
        AddFmts("16kHz 16Bit Mono", SpeechAudioFormatType.SAFT16kHz16BitMono)
        AddFmts("16kHz 16Bit Stereo", SpeechAudioFormatType.SAFT16kHz16BitStereo)
        AddFmts("22kHz 8Bit Mono", SpeechAudioFormatType.SAFT22kHz8BitMono)
        AddFmts("22kHz 8Bit Stereo", SpeechAudioFormatType.SAFT22kHz8BitStereo)
        AddFmts(Me.DefaultFmt, SpeechAudioFormatType.SAFT22kHz16BitMono)
        AddFmts("22kHz 16Bit Stereo", SpeechAudioFormatType.SAFT22kHz16BitStereo)
        AddFmts("24kHz 8Bit Mono", SpeechAudioFormatType.SAFT24kHz8BitMono)
        AddFmts("24kHz 8Bit Stereo", SpeechAudioFormatType.SAFT24kHz8BitStereo)
        AddFmts("24kHz 16Bit Mono", SpeechAudioFormatType.SAFT24kHz16BitMono)
        AddFmts("24kHz 16Bit Stereo", SpeechAudioFormatType.SAFT24kHz16BitStereo)
        AddFmts("32kHz 8Bit Mono", SpeechAudioFormatType.SAFT32kHz8BitMono)
        AddFmts("32kHz 8Bit Stereo", SpeechAudioFormatType.SAFT32kHz8BitStereo)
        AddFmts("32kHz 16Bit Mono", SpeechAudioFormatType.SAFT32kHz16BitMono)
        AddFmts("32kHz 16Bit Stereo", SpeechAudioFormatType.SAFT32kHz16BitStereo)
        AddFmts("44kHz 8Bit Mono", SpeechAudioFormatType.SAFT44kHz8BitMono)
        AddFmts("44kHz 8Bit Stereo", SpeechAudioFormatType.SAFT44kHz8BitStereo)
        AddFmts("44kHz 16Bit Mono", SpeechAudioFormatType.SAFT44kHz16BitMono)
        AddFmts("44kHz 16Bit Stereo", SpeechAudioFormatType.SAFT44kHz16BitStereo)
        AddFmts("48kHz 8Bit Mono", SpeechAudioFormatType.SAFT48kHz8BitMono)
        AddFmts("48kHz 8Bit Stereo", SpeechAudioFormatType.SAFT48kHz8BitStereo)
        AddFmts("48kHz 16Bit Mono", SpeechAudioFormatType.SAFT48kHz16BitMono)
        AddFmts("48kHz 16Bit Stereo", SpeechAudioFormatType.SAFT48kHz16BitStereo)
    End Sub

    ''' <summary>
    ''' Records the state that voidRead and Voits停止朗读_Click test.
    ''' </summary>
    Private Sub SetSpeakingState(ByVal bSpeaking As Boolean, ByVal bPaused As Boolean)
        isspeaking = bSpeaking
        ispaused = bPaused
    End Sub

    Private Sub Edit_Sky_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Voice is created before the lists are filled because the SelectedIndex assignments below
        ' raise handlers that use it. Voices are listed in GetVoices order so the same index finds
        ' the token again in Voits朗读人_SelectedIndexChanged.
        Voice = New SpVoice
        Dim token As ISpeechObjectToken
        For Each token In Voice.GetVoices
            Me.Voits朗读人.Items.Add(token.GetDescription)
        Next
        Me.Voits朗读人.SelectedIndex = 0
        AddItemToFmtCB()
        ' Index 16 is "22kHz 8Bit Mono" under the order built in AddItemToFmtCB.
        Me.Voits音频格式.SelectedIndex = 16
        SetSpeakingState(False, False)
    End Sub

    Private Sub ckbWarp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbWarp.CheckedChanged
        txtNr.WordWrap = ckbWarp.Checked
    End Sub

    ''' <summary>
    ''' Loads a .txt into the content box only, leaving the title as it was; saves at once when
    ''' ckbMBookAuto is checked.
    ''' </summary>
    Private Sub Skyts打开_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Skyts打开.Click
        If LvSky.SelectedItems.Count = 0 Then MessageBox.Show("请先在左侧列表选择章节", "提示") : Exit Sub
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "txt文本(*.txt)|*.txt"
        If OpenFileDlg.ShowDialog() = DialogResult.OK Then
            txtNr.Text = System.IO.File.ReadAllText(OpenFileDlg.FileName, System.Text.Encoding.Default)
            If Setting.ckbMBookAuto.Checked = True Then Skyts保存_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Writes both editors back to the first selected item; with ckbSkyNext checked the selection
    ''' then moves to the next chapter, which loads it into the editors, while on the last chapter
    ''' the selection stays.
    ''' </summary>
    Private Sub Skyts保存_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Skyts保存.Click
        If LvSky.SelectedItems.Count > 0 Then
            LvSky.SelectedItems(0).SubItems(1).Text = txtBt.Text
            LvSky.SelectedItems(0).SubItems(2).Text = txtNr.Text
            tsLblShow.Text = "已保存"
            If Setting.ckbSkyNext.Checked = False Then Exit Sub
            Dim i As Integer = LvSky.SelectedItems(0).Index '指向第一个选中项的索引
            If i <> LvSky.Items.Count - 1 Then
                LvSky.SelectedItems(0).Selected = False
                LvSky.Items(i + 1).Selected = True
            End If
        Else
            MessageBox.Show("请先在左测选中保存的章节！", "保存提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub Skyts撤销_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Skyts撤销.Click
        txtNr.Undo()
        tsLblShow.Text = "已撤销"
    End Sub

    Private Sub Sky章节上移_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky章节上移.Click
        ' Renumbers after the move so the shown numbers follow the new order.
        ListItem上移(LvSky)
        ReList()
    End Sub

    Private Sub Sky章节下移_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky章节下移.Click
        ListItem下移(LvSky)
        ReList()
    End Sub

    ''' <summary>
    ''' Loads header bytes from Mrper\SkyHead.hd when it can be read, else from the built-in
    ''' resource, keeps them in Me.Tag for Sky制作_Click and btHead_Click, and fills the name, author
    ''' and intro boxes from the fields found in them.
    ''' </summary>
    Public Sub btHeadRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHeadRead.Click
        Dim head As Byte(), fs As String, d As UInt32, a As UInt32, b As UInt32
        Try
            head = System.IO.File.ReadAllBytes(Application.StartupPath & "\Mrper\SkyHead.hd")
        Catch ex As Exception
            head = My.Resources.SkyHead
        End Try
        If Setting.ckbSKYJs.Checked = False Then pnlHead.Visible = False Else pnlHead.Visible = True
        Me.Tag = head
        Dim c As UInt32 = 0
        ' Builds a string from the decimal values of six consecutive bytes and compares it with
        ' fixed patterns; a match records a data start 12 bytes further on and skips ahead, and
        ' the "204003" match ends the scan by pushing c to UBound.
        While c <= UBound(head) - 5
            fs = "" & head(c) & head(c + 1) & head(c + 2) & head(c + 3) & head(c + 4) & head(c + 5)
            If fs = "104001" Then
                d = c + 12
                c += 12
            ElseIf fs = "204003" Then
                a = c + 12
                c = UBound(head)
            ElseIf fs = "1701002" Then
                b = c + 12
                c += 12
            Else
                c += 1
            End If
        End While
        ' The four bytes just before each data start hold its byte count most significant first;
        ' bytes 0,0,1,4 give 256 + 4 = 260.
        c = 1.6777216E+07 * head(d - 4) + 65536 * head(d - 3) + 256 * head(d - 2) + head(d - 1)
        txtXs.Text = New String(System.Text.Encoding.Default.GetChars(head, d, c))
        c = 1.6777216E+07 * head(a - 4) + 65536 * head(a - 3) + 256 * head(a - 2) + head(a - 1)
        txtZz.Text = New String(System.Text.Encoding.Default.GetChars(head, a, c))
        c = 1.6777216E+07 * head(b - 4) + 65536 * head(b - 3) + 256 * head(b - 2) + head(b - 1)
        ' The intro is decoded as UTF-16 big-endian while name and author use the default code
        ' page, the same encodings Sky制作_Click writes them with.
        txtJj.Text = New String(System.Text.Encoding.BigEndianUnicode.GetChars(head, b, c))
    End Sub

    ''' <summary>
    ''' Clears content only; titles and numbering stay.
    ''' </summary>
    Private Sub Sky选中内容清空_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky选中内容清空.Click
        If LvSky.SelectedItems.Count = 0 Then Exit Sub
        For i = 0 To LvSky.SelectedItems.Count - 1
            LvSky.SelectedItems(i).SubItems(2).Text = ""
        Next
    End Sub

    Private Sub Sky所有清空_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sky所有清空.Click
        If LvSky.Items.Count = 0 Then Exit Sub
        For i = 0 To LvSky.Items.Count - 1
            LvSky.Items(i).SubItems(2).Text = ""
        Next
    End Sub

    Private Sub lblLj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblLj.Click
        ' Clicking the path label shows or hides the header panel.
        pnlHead.Visible = Not pnlHead.Visible
    End Sub

    Private Sub Skyts全选_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skyts全选.Click
        ' Focus comes first so the selection is visible.
        txtNr.Focus()
        txtNr.SelectAll()
    End Sub

    Private Sub txt_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtZz.DragEnter, txtXs.DragEnter, txtSearch.DragEnter, txtLj.DragEnter, txtJj.DragEnter, txtBt.DragEnter
        ' Only plain-text drags are accepted here; dropped files are refused.
        If e.Data.GetDataPresent(DataFormats.Text) Then e.Effect = DragDropEffects.All
    End Sub

    Private Sub txt_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtZz.DragDrop, txtXs.DragDrop, txtSearch.DragDrop, txtLj.DragDrop, txtJj.DragDrop, txtBt.DragDrop
        ' Dropped text is appended at the end of the target box, not at the drop point.
        Dim txu As TextBox = sender, txb = CType(e.Data.GetData(DataFormats.Text), String)
        txu.Focus()
        txu.Text += txb

    End Sub

    Private Sub txt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtZz.MouseDown, txtXs.MouseDown, txtSearch.MouseDown, txtLj.MouseDown, txtJj.MouseDown, txtBt.MouseDown
        Dim txu As TextBox = sender
        ' Right-button drag copies the selected text. The target boxes accept it in txt_DragEnter
        ' and append it in txt_DragDrop.
        If (e.Button = Windows.Forms.MouseButtons.Right) AndAlso txu.SelectionLength > 0 Then Me.DoDragDrop(txu.SelectedText, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Result of the BeginInvoke that runs voidRead; polled by TimerVioce_Tick and checked by
    ''' Voits停止朗读_Click, and Nothing until the first reading starts.
    ''' </summary>
    Private iasyync_test As IAsyncResult
    ''' <summary>
    ''' Runs on a worker thread through dele_2.BeginInvoke. It speaks the content unless reading is
    ''' both paused and speaking, resumes the voice when paused, and on an exception marks speaking
    ''' as false while keeping the pause flag.
    ''' </summary>
    Private Sub voidRead()
        Try
            If Not (ispaused And isspeaking) Then
                Voice.Speak(Me.txtNr.Text, Me.m_speakFlags)
            End If
            If ispaused Then
                Voice.Resume()
            End If
            SetSpeakingState(True, False)
        Catch ex As Exception
            SetSpeakingState(False, ispaused)
        End Try
    End Sub

    ''' <summary>
    ''' Delegate instance whose BeginInvoke started the reading; EndInvoke has to be called on this
    ''' same instance.
    ''' </summary>
    Private dele_2 As dele_1

    Private Sub back_test(ByVal ar As IAsyncResult)
        dele_2.EndInvoke(ar)
    End Sub

    Private Delegate Sub dele_1()

    ''' <summary>
    ''' Reading starts on a background call so the form stays responsive; the buttons swap, and
    ''' TimerVioce swaps them back once the call finishes.
    ''' </summary>
    Private Sub Skyts语音朗读_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skyts语音朗读.Click
        If txtNr.Text = "" Then MsgBox("无内容", MsgBoxStyle.OkOnly, "提示") : Exit Sub
        If Voits朗读人.Items.Count <= 0 Then MsgBox("无tts语音资源，请从网上搜索下载！", MsgBoxStyle.OkOnly, "提示") : Exit Sub
        Try
            dele_2 = AddressOf voidRead
            iasyync_test = dele_2.BeginInvoke(Nothing, Nothing)
            Skyts语音朗读.Enabled = False : Voits停止朗读.Enabled = True
            TimerVioce.Start()
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The voice output is switched to a file stream, WaitUntilDone(-1) waits with no timeout, and
    ''' the output is set back to Nothing so later speech goes to the default audio output. Any
    ''' exception is swallowed with no message.
    ''' </summary>
    Private Sub Voits保存为WAV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Voits保存为WAV.Click
        Dim fileStream As ISpeechFileStream
        Try

            If Me.txtNr.Text = "" Then
                MsgBox("无内容")
                Exit Sub
            End If
            Me.SaveFileDlg.Title = "保存到声音文件"
            Me.SaveFileDlg.FileName = Me.txtBt.Text
            Me.SaveFileDlg.Filter = "所有文件(*.*)|*.*|声音文件(*.wav)|*.wav"
            Me.SaveFileDlg.FilterIndex = 2
            If Me.SaveFileDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub


            fileStream = New SpFileStream
            ' Format comes from the item data stored for the selected list entry by AddFmts.
            fileStream.Format.Type = GetItemData(Me.Voits音频格式.Control, Me.Voits音频格式.SelectedIndex)
            fileStream.Open(Me.SaveFileDlg.FileName, SpeechStreamFileMode.SSFMCreateForWrite, False)
            Voice.AllowAudioOutputFormatChangesOnNextSet = False
            Voice.AudioOutputStream = fileStream
            Voice.Speak(Me.txtNr.Text, Me.m_speakFlags)
            Voice.WaitUntilDone(-1)
            fileStream.Close()
            fileStream = Nothing : Voice.AudioOutputStream = Nothing
            MsgBox("WAV 文件成功保存!", 0, "文件存盘")

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the format on the current output stream and reassigns the stream so the voice picks it
    ''' up; failures are ignored.
    ''' </summary>
    Private Sub Voits音频格式_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Voits音频格式.SelectedIndexChanged
        Try
            Voice.AllowAudioOutputFormatChangesOnNextSet = False
            Voice.AudioOutputStream.Format.Type = GetItemData(Me.Voits音频格式.Control, Me.Voits音频格式.SelectedIndex)
            Voice.AudioOutputStream = Voice.AudioOutputStream
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Voits朗读人_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Voits朗读人.SelectedIndexChanged
        ' The list index matches the token order read in Edit_Sky_Load.
        Voice.Voice = Voice.GetVoices.Item(Me.Voits朗读人.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Once the worker finishes, EndInvoke completes the asynchronous call and the buttons return
    ''' to their idle state.
    ''' </summary>
    Private Sub TimerVioce_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVioce.Tick
        If iasyync_test.IsCompleted Then
            dele_2.EndInvoke(iasyync_test)
            TimerVioce.Stop()
            Skyts语音朗读.Enabled = True : Voits停止朗读.Enabled = False
        End If
    End Sub

    Private Sub Voits停止朗读_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Voits停止朗读.Click
        If Not iasyync_test.IsCompleted Then
            ' Speaking Nothing with the purge flag discards the current and queued speech before
            ' EndInvoke waits for voidRead to return.
            Voice.Speak(Nothing, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
            dele_2.EndInvoke(iasyync_test)
            Call SetSpeakingState(False, False)
            If ispaused Then
                Voice.Resume()
            End If
            TimerVioce.Stop()
            Skyts语音朗读.Enabled = True : Voits停止朗读.Enabled = False
        End If
    End Sub
End Class

End Namespace
