' Adds custom commands to the window's system menu and runs the Code tab. Text typed into txtWb is
' shown as hex bytes in five encodings, and hex typed into one of those boxes is decoded back into
' txtWb. The Focused checks in the two TextChanged handlers stop them from feeding each other
' endlessly. The file also holds the drag, copy, clipboard and clock helpers and a loader for
' files that begin with "MW". tsFind_Click walks a folder and hands each .mrp, .sky or .skp file
' to AppMrp, AppSky or AppSkp; each adds a list row first and removes it again if parsing throws.
Imports System.Text
Imports System.IO
Namespace Mrp编辑助手
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends two separators and four commands to the form's system menu. Command IDs 0 to 3 are
    ''' the WParam values WndProc tests, so an ID changed here must also change there. The
    ''' separators use IDs 4 and 5, which WndProc ignores.
    ''' </summary>
    Private Sub AddSysMenu()
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        Const MF_SEPARATOR As Integer = &H800
        AppendMenu(hMenu, MF_SEPARATOR, 4, "-")
        Const MF_STRING As Integer = &H0
        AppendMenu(hMenu, MF_STRING, 0, "程序置顶(&T)")
        AppendMenu(hMenu, MF_STRING, 1, "设置文件关联(&S)")
        AppendMenu(hMenu, MF_SEPARATOR, 5, "-")
        AppendMenu(hMenu, MF_STRING, 2, "访问作者主页(&L)")
        AppendMenu(hMenu, MF_STRING, 3, "关于Mrper(&A)")
    End Sub   '功能：添加自定义系统菜单中的菜单项    
    ''' <summary>
    ''' Only WM_SYSCOMMAND messages are checked for the custom IDs 0 to 3. Every message, custom or
    ''' not, still reaches the base handler at the end, so standard commands such as move and close
    ''' keep working.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SYSCOMMAND As Integer = &H112
        ' 系统菜单发出的消息是 WM_SYSCOMMAND    
        If m.Msg = WM_SYSCOMMAND Then    ' 具体是那个菜单项按下则从这个消息的wParam值传给应用程序   
            If m.WParam = 2 Then
                System.Diagnostics.Process.Start("http://homepage.example/")
            ElseIf m.WParam = 1 Then
                ' Calls the settings form's handler directly with Nothing arguments, so that
                ' handler must not use sender or e.
                Setting.btnFileLink_Click(Nothing, Nothing)
            ElseIf m.WParam = 3 Then
                AboutMe_Click(Nothing, Nothing)
            ElseIf m.WParam = 0 Then
                ' Inverts the current TopMost state, so each click toggles it.
                TopSet(Not Me.TopMost)
            End If
        End If
        MyBase.WndProc(m)
    End Sub    '重载WndProc 接受并处理Windows消息

    ''' <summary>
    ''' Always encodes txtWb.Text, whatever the target box is, and writes two hex digits per byte.
    ''' Example: "A" in UTF8 is byte 65, shown as "41", or as "\x41" when ckbShowX is checked.
    ''' ckbChangeS switches to lowercase, so "é" in UTF8 becomes "c3a9".
    ''' </summary>
    Private Sub TxtToEncoding(ByVal txtName As TextBox, ByVal CodeType As System.Text.Encoding)
        Dim txtTmptxt As String = ""
        Dim cx As String = "X2"
        Dim bytef(CodeType.GetByteCount(txtWb.Text) - 1) As Byte
        If ckbChangeS.Checked Then cx = "x2"
        bytef = CodeType.GetBytes(txtWb.Text)
        If ckbShowX.Checked Then
            For i = 0 To bytef.Length - 1
                ' The two-digit "X2" format pads bytes below 16 (5 becomes "05"), which lets
                ' txtChange_TextChanged read the text back in fixed pairs.
                txtTmptxt &= "\x" & Int(bytef(i)).ToString(cx)
            Next
        Else
            For i = 0 To bytef.Length - 1
                txtTmptxt &= Int(bytef(i)).ToString(cx)
            Next
        End If
        txtName.Text = txtTmptxt
    End Sub    '文本框实例 和显示编码
    ''' <summary>
    ''' Only text data gets a drop effect; any other data keeps the default None, so the drop is
    ''' refused.
    ''' </summary>
    Private Sub txt_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles txtAnsi.DragEnter, txtUni.DragEnter, txtBigEnUni.DragEnter, txtUTF8.DragEnter, txtUTF7.DragEnter, txtWb.DragEnter, txtWordSource.DragEnter, txtWordChange.DragEnter, txtWordLj.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then e.Effect = DragDropEffects.All
    End Sub
    ''' <summary>
    ''' Focuses the target before appending. txtChange_TextChanged only decodes when its box has
    ''' focus, so hex dropped into an encoding box is decoded into txtWb. The caret is then moved to
    ''' the end of the text.
    ''' </summary>
    Private Sub txt_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles txtAnsi.DragDrop, txtUni.DragDrop, txtBigEnUni.DragDrop, txtUTF8.DragDrop, txtUTF7.DragDrop, txtWb.DragDrop, txtWordSource.DragDrop, txtWordChange.DragDrop, txtWordLj.DragDrop
        Dim str As String = e.Data.GetData(DataFormats.Text)
        With CType(sender, TextBox)
            .Focus()
            .Text &= str
            .SelectionStart = .TextLength
        End With
    End Sub
    ''' <summary>
    ''' A right-button press over a selection starts a copy drag of the selected text. This only
    ''' happens in boxes whose AllowDrop is on, which ckbAllowDrop_CheckedChanged switches.
    ''' </summary>
    Private Sub txt_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtAnsi.MouseDown, txtUni.MouseDown, txtBigEnUni.MouseDown, txtUTF8.MouseDown, txtUTF7.MouseDown, txtWb.MouseDown, txtWordSource.MouseDown, txtWordChange.MouseDown, txtWordLj.MouseDown
        Dim TxtTemp As TextBox = CType(sender, TextBox)
        If TxtTemp.AllowDrop Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If TxtTemp.SelectionLength > 0 Then
                    Me.DoDragDrop(TxtTemp.SelectedText, DragDropEffects.Copy)
                End If
            End If
        End If
    End Sub 'MouseDown，通过文本框实现拖动

    ''' <summary>
    ''' Also runs when either checkbox changes, so the hex case and the \x prefix are redrawn at
    ''' once. The box being edited is skipped: when the user types hex in txtUni, decoding sets
    ''' txtWb.Text, which calls this handler, and rewriting txtUni would overwrite what they are
    ''' typing.
    ''' </summary>
    Private Sub txtWb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWb.TextChanged, ckbShowX.CheckedChanged, ckbChangeS.CheckedChanged
        Dim txtTmptxt As String = ""
        LblError.Hide()
        If Not txtAnsi.Focused Then    '避免应用String转换中Unicode导致的死循环
            TxtToEncoding(txtAnsi, System.Text.Encoding.Default)
        End If
        If Not txtUni.Focused Then
            TxtToEncoding(txtUni, System.Text.Encoding.Unicode)
        End If
        If Not txtBigEnUni.Focused Then
            TxtToEncoding(txtBigEnUni, System.Text.Encoding.BigEndianUnicode)
        End If
        If Not txtUTF8.Focused Then
            TxtToEncoding(txtUTF8, System.Text.Encoding.UTF8)
        End If
        If Not txtUTF7.Focused Then
            TxtToEncoding(txtUTF7, System.Text.Encoding.UTF7)
        End If
    End Sub
    ''' <summary>
    ''' Picks the encoding by the sending control's Name. A renamed control falls through to the
    ''' Default encoding without any error.
    ''' </summary>
    Private Sub txtChange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnsi.TextChanged, txtUni.TextChanged, txtBigEnUni.TextChanged, txtUTF8.TextChanged, txtUTF7.TextChanged
        Dim txtTemp As TextBox = CType(sender, TextBox)
        Dim Code As System.Text.Encoding = System.Text.Encoding.Default
        Select Case txtTemp.Name
            Case "txtAnsi"
                Code = System.Text.Encoding.Default
            Case "txtUni"
                Code = System.Text.Encoding.Unicode
            Case "txtBigEnUni"
                Code = System.Text.Encoding.BigEndianUnicode
            Case "txtUTF8"
                Code = System.Text.Encoding.UTF8
            Case "txtUTF7"
                Code = System.Text.Encoding.UTF7
        End Select
        ' Updates that TxtToEncoding writes happen in boxes without focus, so they are ignored
        ' here. Only user edits are decoded.
        If txtTemp.Focused Then
            ' Spaces and "\x" are removed so that both display forms, and hand-spaced input, parse
            ' the same way.
            Dim s As String = Replace((txtTemp.Text), " ", "")
            s = Replace(s, "\x", "")
            Try
                ' The text is read as Length \ 2 byte pairs, so an odd last digit is dropped.
                ' Example: "41424" gives two bytes, 0x41 and 0x42.
                Dim bytef(s.Length \ 2 - 1) As Byte
                For i = 0 To bytef.Length - 1
                    ' CByte on "&H" plus the pair throws for non-hex digits. The Catch shows the
                    ' error label instead of changing txtWb.
                    bytef(i) = CByte("&H" & Mid(s, (i * 2 + 1), 2))
                Next i
                LblError.Hide()
                ' Setting txtWb.Text fires txtWb_TextChanged, which redraws every other encoding
                ' box from the decoded text.
                txtWb.Text = Code.GetChars(bytef)
            Catch ex As Exception
                ' An empty box counts as valid input, so no error label is shown for it. Otherwise
                ' the label is placed 15 pixels above the box.
                If txtTemp.Text <> "" Then
                    LblError.Left = txtTemp.Location.X
                    LblError.Top = txtTemp.Location.Y - 15
                    LblError.Show()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds the text box by its position in TabCode.Controls, at index 23 minus the button's
    ''' TabIndex. For example, a button with TabIndex 12 copies Controls(11). Changing the control
    ''' order or the tab indices breaks this pairing.
    ''' </summary>
    Private Sub btCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btWb.Click, BtUTF7.Click, btBigEnUni.Click, btUni.Click, btUTF8.Click, btAnsi.Click
        Dim btClick As Button = CType(sender, Button)
        Dim xTxt As TextBox = TabCode.Controls(23 - btClick.TabIndex)
        xTxt.SelectAll()
        xTxt.Copy()
        ' The confirmation appears only when text was actually copied.
        If xTxt.TextLength <> 0 Then MsgBox(xTxt.Text & vbCrLf & "已复制到剪贴板", MsgBoxStyle.DefaultButton1 Or MsgBoxStyle.OkOnly, "提示")
    End Sub

    Private Sub ckbAllowDrop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAllowDrop.CheckedChanged
        Dim xTxt As TextBox
        Dim bl As Boolean = ckbAllowDrop.Checked
        ' Switches AllowDrop on TabCode.Controls(11) down to Controls(6). These are six entries
        ' chosen by position, like in btCopy_Click.
        For i = 0 To 5
            xTxt = TabCode.Controls(11 - i)
            xTxt.AllowDrop = bl
        Next
    End Sub

    Private Sub TmrClip_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrClip.Tick
        ' Each tick copies any non-empty clipboard text into txtWb, which re-encodes it into every
        ' encoding box not being edited. An empty clipboard leaves txtWb as it is.
        If Windows.Forms.Clipboard.GetText <> "" Then txtWb.Text = Windows.Forms.Clipboard.GetText
    End Sub
    Private Sub ckbClip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbClip.CheckedChanged
        TmrClip.Enabled = ckbClip.Checked
    End Sub
    Private Sub TmrTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrTime.Tick
        ' The current Date is converted to text with VB's implicit conversion, so the display
        ' follows the system's date format.
        tsTime.Text = Now
    End Sub
    ''' <summary>
    ''' Checks for the ASCII "MW" marker and reads the next four bytes as decimal digits, so bytes
    ''' 1, 6, 2, 0 give version 1620. Versions below 1620 fill the two word lists; later ones fill
    ''' the temporary list. A file without the marker changes nothing, and any exception is shown in
    ''' a message box.
    ''' </summary>
    Public Sub ReadMWL(ByVal MWLFile As String)
        Try
            Using FileRead As New FileStream(MWLFile, FileMode.Open, FileAccess.Read)
                Dim FileLn(1) As Byte
                FileRead.Read(FileLn, 0, 2)
                If New String(System.Text.Encoding.Default.GetChars(FileLn)) = "MW" Then
                    Dim VerTmp As Integer = FileRead.ReadByte * 1000 + FileRead.ReadByte * 100 + FileRead.ReadByte * 10 + FileRead.ReadByte
                    If VerTmp < 1620 Then
                        Dim WordNe, WordCh, NumMNe, NumMCh As UInt16
                        ' New rows are numbered after the rows already present, so appended lists
                        ' continue the numbering. Clearing first resets the numbering to 0.
                        WordNe = LvWordSource.Items.Count
                        WordCh = LvWordChange.Items.Count
                        If ckbWordClear.Checked Then
                            LvWordSource.Items.Clear()
                            LvWordChange.Items.Clear()
                            WordNe = 0
                            WordCh = 0
                        End If
                        With FileRead
                            ' Jumps to offset 8, which skips the two bytes after the version. Each
                            ' list is a little-endian UInt16 count, followed by that many entries.
                            ' Each entry is a UInt16 length and then that many bytes.
                            .Position = 8
                            .Read(FileLn, 0, 2)
                            NumMNe = System.BitConverter.ToUInt16(FileLn, 0)
                            If NumMNe <> 0 Then
                                For i = 0 To NumMNe - 1
                                    With LvWordSource.Items.Add(WordNe + i)
                                        FileRead.Read(FileLn, 0, 2)
                                        Dim LengTt As UInt16 = BitConverter.ToUInt16(FileLn, 0)
                                        Dim ByteX(LengTt - 1) As Byte
                                        FileRead.Read(ByteX, 0, LengTt)
                                        .SubItems.Add(New String(System.Text.Encoding.Default.GetChars(ByteX)))
                                        .SubItems.Add(LengTt)
                                        ' The raw bytes are kept in Tag. The decoded text and the
                                        ' length are only the visible columns.
                                        .Tag = ByteX
                                    End With
                                Next
                            End If
                            ' The second list starts right after the last entry of the first one,
                            ' in the same layout.
                            .Read(FileLn, 0, 2)
                            NumMCh = System.BitConverter.ToUInt16(FileLn, 0)
                            If NumMCh <> 0 Then
                                For i = 0 To NumMCh - 1
                                    With LvWordChange.Items.Add(WordCh + i)
                                        FileRead.Read(FileLn, 0, 2)
                                        Dim LengTt As UInt16 = BitConverter.ToUInt16(FileLn, 0)
                                        Dim ByteX(LengTt - 1) As Byte
                                        FileRead.Read(ByteX, 0, LengTt)
                                        .SubItems.Add(New String(System.Text.Encoding.Default.GetChars(ByteX)))
                                        .SubItems.Add(LengTt)
                                        .Tag = ByteX
                                    End With
                                Next
                            End If
                        End With
                    Else
                        ' In this layout the UInt16 count comes right after the version, at offset
                        ' 6. Every entry is a UInt32 length and then its bytes. Both temporary
                        ' lists are always cleared here, whatever ckbWordClear says.
                        Dim FileLnST(3) As Byte, NumWord As UInt16
                        With FileRead
                            .Read(FileLnST, 0, 2)
                            NumWord = System.BitConverter.ToUInt16(FileLnST, 0)
                            cmbWordTmp.Items.Clear()
                            LvWordTmp.Items.Clear()
                            ' Step 2 makes one item for every two counted. Example: a count of 6
                            ' gives i = 1, 3, 5, which become items 临时项0 to 临时项2, with row texts
                            ' 1, 3 and 5.
                            For i = 1 To NumWord Step 2
                                cmbWordTmp.Items.Add("临时项" & (i - 1) \ 2)
                                .Read(FileLnST, 0, 4)
                                Dim LengTemp As UInt32 = BitConverter.ToUInt32(FileLnST, 0)
                                With LvWordTmp.Items.Add(i)
                                    Dim ByeTemp(LengTemp - 1) As Byte
                                    FileRead.Read(ByeTemp, 0, LengTemp)
                                    .Tag = ByeTemp
                                End With
                            Next
                            If ckbWordClear.Checked Then cmbWordTmp.SelectedIndex = 0
                        End With
                    End If
                End If

            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    
    Private Sub AboutMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky关于.Click, Mrp关于.Click, tsAbout.Click, Skp关于.Click, Bmp关于.Click
        ' Also reached from system-menu command 3, which WndProc sends with Nothing arguments.
        beforeUse = True
        AboutMe.Show()
    End Sub
    ''' <summary>
    ''' The counters go up for every file with a matching extension, even when the Append method
    ''' removed its row after a parse error. The status text says as much.
    ''' </summary>
    Public Sub tsFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFind.Click
        Dim NumMrp, NumSky, NumSkp As Integer
        If Setting.ckbAddClear.Checked Then
            LvMrp.Items.Clear()
            LvSky.Items.Clear()
            LvSkp.Items.Clear()
        End If
        Dim dirSearchOption As IO.SearchOption = _
          IO.SearchOption.TopDirectoryOnly
        If Setting.ckbAddDirSearch.Checked Then
            dirSearchOption = IO.SearchOption.AllDirectories
        End If
        Dim arrayf() As String = IO.Directory.GetFiles(txtLj.Text, "*", dirSearchOption)
        For Each filePath As String In arrayf
            ' The extension is lowercased so that ".MRP" and ".mrp" both match.
            Dim expName As String = LCase(System.IO.Path.GetExtension(filePath))
            Dim fullpath As String, shortname As String
            fullpath = filePath
            shortname = System.IO.Path.GetFileName(filePath)
            If expName = ".mrp" Then
                AppMrp(fullpath, shortname)
                NumMrp += 1
            ElseIf expName = ".sky" Then
                AppSky(fullpath, shortname)
                NumSky += 1
            ElseIf expName = ".skp" Then
                AppSkp(fullpath, shortname)
                NumSkp += 1
            End If
        Next
        tsLblShow.Text = "共找到" & NumMrp & "个MRP文件；" & NumSky & "个SKY文件；" & NumSkp & "个SKP文件。(含添加出错项数)"
    End Sub
    ''' <summary>
    ''' The row is added before parsing so that the fields fill in as they are read. Any exception
    ''' removes the whole row. ReadAllBytes is outside the Try, so a file that can't be read throws
    ''' to the caller.
    ''' </summary>
    Public Sub AppMrp(ByVal FilePt As String, ByVal FileTt As String)
        Dim TmpMrp As New ListViewItem(FileTt)
        Dim FileInfo As New IO.FileInfo(FilePt)
        Dim b() As Byte = IO.File.ReadAllBytes(FilePt)
        Try
            With TmpMrp
                LvMrp.Items.Add(TmpMrp)
                ' Fixed header fields are decoded with the Default encoding: 11 bytes from offset
                ' 16 here and 23 bytes from offset 28 in the next line. Later fields are 39 bytes
                ' from 88 and 63 bytes from 128.
                TmpMrp.SubItems.Add(New String(System.Text.Encoding.Default.GetChars(b, 16, 11)))
                TmpMrp.SubItems.Add(New String(System.Text.Encoding.Default.GetChars(b, 28, 23)))
                Dim TmptByte(3) As Byte
                ' Bytes 192 to 195 are copied in reverse, so BitConverter reads them as a
                ' big-endian integer. Example: 00 00 01 02 becomes 258. Bytes 196 to 199 are read
                ' the same way.
                For i = 0 To 3
                    TmptByte(i) = b(195 - i)
                Next
                TmpMrp.SubItems.Add(BitConverter.ToInt32(TmptByte, 0))
                For i = 0 To 3
                    TmptByte(i) = b(199 - i)
                Next
                TmpMrp.SubItems.Add(BitConverter.ToInt32(TmptByte, 0))
                TmpMrp.SubItems.Add(New String(System.Text.Encoding.Default.GetChars(b, 88, 39)))
                ' The size is shown in whole kilobytes, rounded down, so 1500 bytes shows as
                ' "1KB".
                .SubItems.Add(FileInfo.Length \ 1024 & "KB")
                TmpMrp.SubItems.Add(FileInfo.CreationTime)
                TmpMrp.SubItems.Add(New String(System.Text.Encoding.Default.GetChars(b, 128, 63)))
                ' Byte 76 is split in two: its lowest bit gives 是 or 否, and the rest (b(76) \ 2)
                ' fills the next column. Example: 7 gives 是 and 3.
                If b(76) Mod 2 = 0 Then
                    TmpMrp.SubItems.Add("否")
                Else
                    TmpMrp.SubItems.Add("是")
                End If
                TmpMrp.SubItems.Add(b(76) \ 2)
                .Tag = FilePt
                tsLblShow.Text = FilePt
            End With
        Catch ex As Exception
            TmpMrp.Remove()
        End Try
        ' Redraws after each file so the list grows visibly during a long folder scan.
        LvMrp.Refresh()
    End Sub
    Public Sub AppSky(ByVal FilePt As String, ByVal FileTt As String)
        Dim TmpSky As New ListViewItem(FileTt)
        Dim FileInfo As New IO.FileInfo(FilePt)
        Dim b() As Byte = IO.File.ReadAllBytes(FilePt)
        Dim PtStart As UInteger = 0
        Dim MiddleLen, TxtLen01, TxtLen02, stxtlen As UInteger
        Try
            With TmpSky
                LvSky.Items.Add(TmpSky)
                ' Bytes 8 to 11 are joined as hex into a big-endian UInteger. Example: 00 00 01 0A
                ' becomes "&H0000010A", which is 266.
                TmpSky.SubItems.Add(CType("&H" & b(8).ToString("X2") & b(9).ToString("X2") & b(10).ToString("X2") & b(11).ToString("X2"), UInteger))
                ' Scans for six-byte markers. The match key joins each byte's decimal value, so
                ' bytes 1, 0, 4, 0, 0, 1 form "104001". For each marker, the text starts 12 bytes
                ' after the marker and its length is in the four bytes just before that.
                Do While (PtStart <= UBound(b) - 5)
                    Select Case b(PtStart) & b(PtStart + 1) & b(PtStart + 2) & b(PtStart + 3) & b(PtStart + 4) & b(PtStart + 5)
                        Case "104001" '中文/英语
                            MiddleLen = PtStart + 12
                            PtStart = PtStart + 12
                        Case "204003" '文件名标题
                            TxtLen01 = PtStart + 12
                            ' Setting PtStart to UBound ends the loop, so the other two markers
                            ' are only found if they come before this one. A marker that is never
                            ' found leaves its offset at 0, and reading b(-4) then throws, which
                            ' removes the row.
                            PtStart = UBound(b)
                        Case "1701002" '简介
                            TxtLen02 = PtStart + 12
                            PtStart = PtStart + 12
                        Case Else
                            PtStart = PtStart + 1
                    End Select
                Loop

                ' Builds a big-endian length from the four bytes before the text. Example: 00 00
                ' 00 0C gives 12.
                stxtlen = (16777216.0 * b(MiddleLen - 4) + 65536.0 * b(MiddleLen - 3) + 256 * b(MiddleLen - 2) + b(MiddleLen - 1))
                TmpSky.SubItems.Add(New String(Encoding.Default.GetChars(b, MiddleLen, stxtlen)))
                stxtlen = (16777216.0 * b(TxtLen01 - 4) + 65536.0 * b(TxtLen01 - 3) + 256 * b(TxtLen01 - 2) + b(TxtLen01 - 1))
                TmpSky.SubItems.Add(New String(Encoding.Default.GetChars(b, TxtLen01, stxtlen)))
                .SubItems.Add(FileInfo.Length \ 1024 & "KB")
                TmpSky.SubItems.Add(FileInfo.CreationTime)
                stxtlen = (16777216.0 * b(TxtLen02 - 4) + 65536.0 * b(TxtLen02 - 3) + 256 * b(TxtLen02 - 2) + b(TxtLen02 - 1))
                ' This text is decoded as big-endian UTF-16; the other texts use the Default
                ' encoding.
                TmpSky.SubItems.Add(New String(Encoding.BigEndianUnicode.GetChars(b, TxtLen02, stxtlen)))
                .Tag = FilePt
                tsLblShow.Text = FilePt
            End With
        Catch ex As Exception
            TmpSky.Remove()
        End Try
    End Sub

    Public Sub AppSkp(ByVal FilePt As String, ByVal FileTt As String)
        Dim TmpSkp As New ListViewItem(FileTt)
        Dim FileInfo As New IO.FileInfo(FilePt)
        Dim bytef() As Byte = IO.File.ReadAllBytes(FilePt)
        Try
            With TmpSkp
                LvSkp.Items.Add(TmpSkp)
                ' Bytes 16 to 19 and 20 to 23 are each reversed into one half of TmptByte. They
                ' are shown as two big-endian UInt32 values joined by "×".
                Dim TmptByte(7) As Byte
                For i = 0 To 3
                    TmptByte(i) = bytef(19 - i)
                Next
                For i = 4 To 7
                    TmptByte(i) = bytef(27 - i)
                Next
                TmpSkp.SubItems.Add(BitConverter.ToUInt32(TmptByte, 0) & "×" & BitConverter.ToUInt32(TmptByte, 4))
                ' A big-endian UInt32 length at offset 80 gives the size of the text that starts
                ' at 84. NUL characters are removed from that text before it is shown.
                For i = 0 To 3
                    TmptByte(i) = bytef(83 - i)
                Next
                Dim mlength As UInt32 = BitConverter.ToUInt32(TmptByte, 0)
                TmpSkp.SubItems.Add(Replace(New String(System.Text.Encoding.Default.GetChars(bytef, 84, mlength)), Chr(0), ""))
                TmpSkp.SubItems.Add(FileInfo.Length \ 1024 & "KB")
                TmpSkp.SubItems.Add(FileInfo.CreationTime)
                ' With the first length m, reads the big-endian UInt32 at 88+m to 91+m as the
                ' length of the next text, which starts at 92+m.
                For i = 4 To 7
                    TmptByte(i) = bytef(95 + BitConverter.ToUInt32(TmptByte, 0) - i)
                Next
                TmpSkp.SubItems.Add(New String(System.Text.Encoding.Default.GetChars(bytef, 92 + BitConverter.ToUInt32(TmptByte, 0), BitConverter.ToUInt32(TmptByte, 4))))
                ' Iterator now points just past that second text.
                Dim [Iterator] As Long = 92 + BitConverter.ToUInt32(TmptByte, 0) + BitConverter.ToUInt32(TmptByte, 4)
                ' Three blocks follow, each with an 8-byte header whose last four bytes give the
                ' body length as big-endian. Each step moves Iterator past the header and the
                ' body. Example: if Iterator is 200 and bytes 204 to 207 are 00 00 00 10, Iterator
                ' becomes 224.
                For i = 0 To 3
                    TmptByte(i) = bytef([Iterator] + 7 - i)
                Next
                [Iterator] += BitConverter.ToUInt32(TmptByte, 0) + 8
                For i = 0 To 3
                    TmptByte(i) = bytef([Iterator] + 7 - i)
                Next
                [Iterator] += BitConverter.ToUInt32(TmptByte, 0) + 8
                For i = 0 To 3
                    TmptByte(i) = bytef([Iterator] + 7 - i)
                Next
                [Iterator] += BitConverter.ToUInt32(TmptByte, 0) + 8
                ' Reads the fourth byte of the area that Iterator now points to.
                TmpSkp.SubItems.Add(bytef([Iterator] + 3)) 'SKPVer
                TmpSkp.SubItems.Add([Iterator])  '文件数据开始处
                .Tag = FilePt
                tsLblShow.Text = FilePt
            End With
        Catch ex As Exception
            ' Any index past the end of the file, for example from a large length field, lands
            ' here and removes the row.
            TmpSkp.Remove()
        End Try
    End Sub

End Class
End Namespace
