' Implements a hex editor window over the byte buffer HexByte. The view is drawn into a bitmap
' with 16 bytes per 18-pixel row: an eight-digit offset at x 0, hex pairs from x 80 in 22-pixel
' steps, and one character per byte from x 432 in 8-pixel steps. A cursor box (pctByte) covers the
' current byte, a text box (pctText) covers its character, and a one-digit box (pctByteOne) covers
' the nibble being typed; NowX, NowY and the scroll value locate them, and NowPos holds the
' absolute offset. Clicks choose the byte and the editing mode, KeyPress writes into HexByte, and
' edits, searches and scrolls end by calling VScbHex_Scroll to repaint.
Namespace Mrp编辑助手

Public Class HexEditor
    ''' <summary>
    ''' Renders NowByte twice: its character into a 10x18 bitmap for the text box, and its two hex
    ''' digits in bold into a 22x18 bitmap for the cursor box, so both boxes show the current value
    ''' over the view.
    ''' </summary>
    Public Sub byte_change()
        Dim b As New Bitmap(10, 18)
        Dim g As Graphics = Graphics.FromImage(b)
        g.DrawString(Chr(NowByte), New Font("宋体", 10), Brushes.AliceBlue, 0, 0)

        pctText.Image = b
        b = New Bitmap(22, 18)
        g = Graphics.FromImage(b)
        g.DrawString(NowByte.ToString("X2"), New Font("宋体", 10, FontStyle.Bold), Brushes.White, 0, 0)
        pctByte.Image = b
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Editing mode: 0 ignores keys, 1 and 2 type the high and low hex digit, and 3 types
    ''' characters; clicks on the cursor box or the text box set it.
    ''' </summary>
    Dim type As Short = 0
    ''' <summary>
    ''' NowX is the column 0 to 15 and NowY the row counted from the top visible row; with the
    ''' scroll value they give the offset 16*(NowY+VScbHex.Value)+NowX, e.g. row 2, column 5 at
    ''' scroll 3 is 85.
    ''' </summary>
    Friend NowX As Integer
    ''' <summary>
    ''' Encoding the searches use to turn buffer bytes into text.
    ''' </summary>
    Dim NowCodeType As System.Text.Encoding
    Friend NowY As Integer
    ''' <summary>
    ''' Absolute cursor offset, kept by pctByte_Move; repaints use it to find the cursor again
    ''' because NowX and NowY are reset when it leaves the view.
    ''' </summary>
    Friend NowPos As Integer
    ''' <summary>
    ''' Offset of the last match; it stays 0 when a search finds nothing, which also disables
    ''' find-next.
    ''' </summary>
    Dim strPos As Integer = 0
    Private Sub HexEditor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If type = 0 Then Exit Sub
        ' Only b(0), the low byte of the UTF-16 code unit on little-endian machines, is used
        ' below.
        Dim b() As Byte = BitConverter.GetBytes(e.KeyChar)
        If type = 3 Then
            NowByte = b(0)
            ' Text mode stores that byte at the cursor, then advances unless the cursor is on the
            ' last byte.
            HexByte(16 * (NowY + VScbHex.Value) + NowX) = NowByte
            If 16 * (NowY + VScbHex.Value) + NowX + 1 < HexByte.Length Then
                NowX = NowX + 1
                ' Past column 15 the cursor wraps to the next row; if that row is below the last
                ' visible one (pctHex.Height \ 18 rows, e.g. 20 for 360 pixels, so NowY 20 becomes
                ' 19) the view scrolls one row instead.
                If NowX > 15 Then
                    NowX = 0
                    NowY = NowY + 1
                    If NowY >= pctHex.Height \ 18 Then
                        NowY = pctHex.Height \ 18 - 1
                        VScbHex.Value += 1
                    End If
                End If
                NowByte = HexByte(16 * (NowY + VScbHex.Value) + NowX)
                pctByte.Location = New System.Drawing.Point(NowX * 22 + 80, NowY * 18 + Me.tsHex.Height)
            End If
            Me.byte_change()
            VScbHex_Scroll(Nothing, Nothing)
        ElseIf type = 2 Or type = 1 Then
            Dim c As Char
            ' Only 0-9 and A-F in either case are accepted; any other key leaves the byte
            ' unchanged.
            If b(0) >= 48 AndAlso b(0).ToString < 58 Then
                c = Chr(b(0))
            ElseIf UCase(Chr(b(0))) >= "A" AndAlso UCase(Chr(b(0))) <= "F" Then
                c = Chr(b(0))
            Else
                Exit Sub
            End If
            If type = 1 Then
                ' High-digit mode keeps the old low digit, so 3A typed over with 7 gives 7A. The
                ' mode then switches to the low digit and the nibble box moves 8 pixels right,
                ' while the cursor stays on the same byte.
                NowByte = CByte("&H" & c & Mid(NowByte.ToString("X2"), 2, 1))
                type = 2
                pctByteOne.Left = pctByte.Left + 8
                HexByte(16 * (NowY + VScbHex.Value) + NowX) = NowByte

            Else
                ' Low-digit mode keeps the old high digit (3A with 7 gives 37), returns to
                ' high-digit mode, and advances to the next byte as text mode does.
                NowByte = CByte("&H" & Mid(NowByte.ToString("X2"), 1, 1) & c)
                type = 1
                HexByte(16 * (NowY + VScbHex.Value) + NowX) = NowByte
                If 16 * (NowY + VScbHex.Value) + NowX + 1 < HexByte.Length Then
                    NowX = NowX + 1
                    If NowX > 15 Then
                        NowX = 0
                        NowY = NowY + 1
                        If NowY >= pctHex.Height \ 18 Then
                            NowY = pctHex.Height \ 18 - 1
                            VScbHex.Value += 1
                        End If
                    End If
                    NowByte = HexByte(16 * (NowY + VScbHex.Value) + NowX)
                    pctByte.Location = New System.Drawing.Point(NowX * 22 + 80, NowY * 18 + Me.tsHex.Height)
                End If
            End If
            ' Called directly because the box may not have moved. It re-reads NowByte from
            ' HexByte, so the byte must be stored first; it also hides the nibble box, so it must
            ' come before pctByteOne_Pic and Show.
            pctByte_Move(Nothing, Nothing)
            Me.VScbHex_Scroll(Nothing, Nothing)
            pctByteOne_Pic()
            pctByteOne.Show()
        End If
    End Sub
    Private Sub HexEditor_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Maximum - LargeChange + 1 is the largest value the user can scroll to. The wheel moves
        ' three rows, or one near either end; e.g. Maximum 100 and LargeChange 20 give a limit of
        ' 81, so from 79 the wheel goes to 80.
        If e.Delta < 0 AndAlso VScbHex.Value < VScbHex.Maximum - VScbHex.LargeChange + 1 Then
            If VScbHex.Value > VScbHex.Maximum - VScbHex.LargeChange + 1 - 3 Then
                VScbHex.Value += 1
            Else

                VScbHex.Value += 3
            End If
            VScbHex_Scroll(Nothing, Nothing)
        ElseIf e.Delta > 0 AndAlso VScbHex.Value > VScbHex.Minimum Then
            If VScbHex.Value < 3 Then
                VScbHex.Value -= 1
            Else
                VScbHex.Value -= 3
            End If
            VScbHex_Scroll(Nothing, Nothing)


        End If

    End Sub

    Private Sub pctHex_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctHex.MouseDown
        ' A click between x 80 and 545 picks column (X-80)\22 and row Y\18, so X 140, Y 40 gives
        ' column 2, row 2. A cell past the end of the buffer leaves the cursor where it is.
        If e.X >= 80 AndAlso e.X < 546 Then
            Dim x As Integer = (e.X - 80) \ 22
            Dim y As Integer = (e.Y) \ 18
            If 16 * (y + VScbHex.Value) + x < HexByte.Length Then
                NowX = x
                NowY = y
                ' Right of 432 the click is in the character column, where a byte is 8 pixels
                ' wide: X 460 gives (460-432)\8 = 3.
                If e.X > 432 Then NowX = (e.X - 432) \ 8
                pctByte.Location = New System.Drawing.Point(NowX * 22 + 80, NowY * 18 + Me.tsHex.Height)
            End If
            pctByte.Show()
        End If
    End Sub
    Private Sub pctByte_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctByte.MouseDown
        ' The left half of the 22-pixel box chooses the high digit, and the right half chooses the
        ' low digit, whose nibble box sits 8 pixels further right.
        If e.X < 11 Then
            type = 1
            pctByteOne.Left = pctByte.Left
        Else
            type = 2
            pctByteOne.Left = pctByte.Left + 8
        End If
        pctByteOne_Pic()
        pctByteOne.Show()
    End Sub

    ''' <summary>
    ''' Runs whenever the cursor box moves. It lines up the text box, hides the nibble box until a
    ''' click or key shows it again, recomputes NowPos, puts offset and decimal value in the status
    ''' bar, and redraws both cursor images.
    ''' </summary>
    Private Sub pctByte_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctByte.Move
        pctText.Top = pctByte.Top
        pctText.Left = NowX * 8 + 432
        pctByteOne.Hide()
        pctByteOne.Top = pctByte.Top
        If type = 2 Then pctByteOne.Left = pctByte.Left + 8 Else pctByteOne.Left = pctByte.Left
        NowPos = 16 * (NowY + VScbHex.Value) + NowX
        Status2.Text = "偏移：" & NowPos
        NowByte = HexByte(16 * (NowY + VScbHex.Value) + NowX)
        Status3.Text = "当前值：" + NowByte.ToString
        Me.byte_change()
    End Sub

    Private Sub HexEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        tsCodeTpye.SelectedIndex = 0
        NowCodeType = System.Text.Encoding.Default

    End Sub

    Private Sub tsCodeTpye_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCodeTpye.SelectedIndexChanged
        ' Each item sets the encoding of its name; ANSI is Encoding.Default, as Load pairs them.
        Select Case tsCodeTpye.Text
            Case "BigEndianUnicode" : NowCodeType = System.Text.Encoding.BigEndianUnicode
            Case "Unicode" : NowCodeType = System.Text.Encoding.Unicode
            Case "UTF-8" : NowCodeType = System.Text.Encoding.UTF8
            Case "UTF-7" : NowCodeType = System.Text.Encoding.UTF7
            Case Else : NowCodeType = System.Text.Encoding.Default
        End Select
    End Sub

    Private Sub pctByte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctByte.Click
        ' Click follows MouseDown, so the digit that MouseDown picked stays chosen for typing.
    End Sub

    Private Sub pctByteOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctByteOne.Click
    End Sub
    ''' <summary>
    ''' Mid with start type picks the first hex digit in mode 1 and the second in mode 2, so 3A
    ''' shows 3 or A; in other modes the old image stays.
    ''' </summary>
    Private Sub pctByteOne_Pic()
        If type = 1 OrElse type = 2 Then
            Dim b As New Bitmap(10, 14)
            Dim g As Graphics = Graphics.FromImage(b)
            g.DrawString(Mid(NowByte.ToString("X2"), type, 1), New Font("宋体", 10, FontStyle.Bold), Brushes.Brown, 0, 0)
            pctByteOne.Image = b
            b = New Bitmap(22, 18)
            g = Graphics.FromImage(b)
        End If

    End Sub

    Private Sub pctText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctText.Click
        pctByteOne.Hide()
        ' Text mode hides the nibble box, and each key then replaces a whole byte.
        type = 3
    End Sub

    Private Sub pctByte_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctByte.VisibleChanged
        ' The text box is shown and hidden together with the cursor box.
        pctText.Visible = pctByte.Visible
    End Sub

    Private Sub ts查找文本_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts查找文本.Click
        Dim 查找对象 As String = ts搜索文本.Text
        If 查找对象 = "" Then
            MsgBox("未填写需要查找的文本内容")
            Exit Sub
        End If
        ' Each window is as many bytes as the text encodes to (e.g. 2 for "AB" in UTF-8). Every
        ' start from 0 to Length minus that is decoded and compared, and the first equal one wins;
        ' with no match the cursor goes to offset 0.
        Dim 需要查找的位数 As Integer = NowCodeType.GetByteCount(查找对象)
        strPos = 0

        For i = 0 To HexByte.Length - 需要查找的位数

            If New String(NowCodeType.GetChars(HexByte, i, 需要查找的位数)) = 查找对象 Then
                strPos = i

                Exit For
            End If
        Next
        移到匹配处()


    End Sub

    ''' <summary>
    ''' Puts the cursor box and the status on the match at strPos, scrolling its row into view; shared
    ''' by find text, find hex and find next.
    ''' </summary>
    Private Sub 移到匹配处()
        ' The column is offset mod 16 and the row is offset \ 16. For example, offset 325 with 20
        ' visible rows at scroll 0 is row 20, column 5, so the view scrolls to 1 and NowY becomes
        ' 19.
        NowX = strPos Mod 16
        If strPos \ 16 < VScbHex.Value Then
            While VScbHex.Value > strPos \ 16
                VScbHex.Value -= 1
            End While
            NowY = 0
        Else
            NowY = strPos \ 16 - VScbHex.Value
            While NowY > pctHex.Height \ 18 - 1
                VScbHex.Value += 1
                NowY = strPos \ 16 - VScbHex.Value
            End While
        End If
        pctByte.Location = New System.Drawing.Point(NowX * 22 + 80, NowY * 18 + Me.tsHex.Height)
        ' Called directly because Move fires only when the location changes, as when the match
        ' lands where the cursor already stands in a scrolled view.
        pctByte_Move(Nothing, Nothing)
        pctByte.Show()
        VScbHex_Scroll(Nothing, Nothing)
    End Sub

    Private Sub ts查找16进制数_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts查找16进制数.Click
        Dim 查找对象 As String = ts搜索文本.Text

        If 查找对象 = "" Then
            MsgBox("未填写需要查找的文本内容")
            Exit Sub
        End If
        ' Same steps as the text search: the box text is encoded with the current encoding and
        ' matched by decoding, so hex digits typed here are compared as characters.
        Dim 需要查找的位数 As Integer = NowCodeType.GetByteCount(查找对象)
        strPos = 0

        For i = 0 To HexByte.Length - 需要查找的位数

            If New String(NowCodeType.GetChars(HexByte, i, 需要查找的位数)) = 查找对象 Then
                strPos = i

                Exit For
            End If
        Next
        移到匹配处()


    End Sub

    Private Sub ts继续查找_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts继续查找.Click
        ' Runs only after a match beyond offset 0; a match at 0, or no match, makes this do
        ' nothing.
        If strPos <= 0 Then Exit Sub

        Dim 查找对象 As String = ts搜索文本.Text
        If 查找对象 = "" Then
            MsgBox("未填写需要查找的文本内容")
            Exit Sub
        End If
        Dim 需要查找的位数 As Integer = NowCodeType.GetByteCount(查找对象)
        ' Resumes one byte after the last match, so overlapping matches are found; when none
        ' remains, the cursor stays put.
        Dim 开始位置 As Integer = strPos + 1
        Dim isfind As Boolean = False

        For i = 开始位置 To HexByte.Length - 需要查找的位数

            If New String(NowCodeType.GetChars(HexByte, i, 需要查找的位数)) = 查找对象 Then
                strPos = i
                isfind = True
                Exit For
            End If
        Next
        If isfind = False Then
            MsgBox("未找到继续匹配项")
            Exit Sub
        End If
        移到匹配处()


    End Sub

    Private Sub ts查找_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts查找.Click

    End Sub

    Private Sub ts保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts保存.Click
        ' Writes the bytes back into the entry the window was opened from, as the text editor's save does.
        Try
            ' The temporary file is named after the window title. Any failure, including a Tag
            ' that is not a ListViewItem, shows the same message.
            Dim TmpPath As String = IO.Path.GetTempPath() & IO.Path.GetFileName(Me.Text)
            IO.File.WriteAllBytes(TmpPath, HexByte)
            Edit_Mrp.Mrp压缩(TmpPath, True, CType(Me.Tag, ListViewItem).Index)
        Catch ex As Exception
            MessageBox.Show("压缩过程出错", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub ts另存为_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts另存为.Click
        ' The dialog proposes the window title as the file name; cancelling writes nothing.
        Using SaveDlg As New SaveFileDialog With {.FileName = Me.Text, .Filter = "所有文件(*.*)|*.*"}
            If SaveDlg.ShowDialog() = DialogResult.OK Then IO.File.WriteAllBytes(SaveDlg.FileName, HexByte)
        End Using
    End Sub

    ''' <summary>
    ''' Repaints the view into a new bitmap. All rows but the bottom visible one are drawn in the
    ''' loop, which stops at the end of the buffer; even and odd columns alternate between blue and
    ''' dark slate gray.
    ''' </summary>
    Private Sub VScbHex_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScbHex.Scroll
        Dim b As New Bitmap(pctHex.Width, pctHex.Height)
        Dim g As Graphics = Graphics.FromImage(b)
        Dim p() As Brush = {Brushes.Blue, Brushes.DarkSlateGray}

        For j = 0 To b.Height \ 18 - 2
            If 16 * (j + VScbHex.Value) >= HexByte.Length Then Exit For
            g.DrawString((16 * (j + VScbHex.Value)).ToString("X8") + ":", New Font("宋体", 10, FontStyle.Bold), Brushes.Black, 0, 18 * j)
            For i = 0 To 15
                If i + (j + VScbHex.Value) * 16 >= HexByte.Length Then Exit For
                Dim k As Byte = HexByte(i + (j + VScbHex.Value) * 16)
                g.DrawString(k.ToString("X2"), New Font("宋体", 10, FontStyle.Bold), p(i Mod 2), i * 22 + 80, 18 * j)
                g.DrawString(Chr(k), New Font("宋体", 10), Brushes.Blue, 432 + 8 * i, 18 * j)
            Next
        Next
        ' The bottom row is drawn separately, with Len as its last column. It is 15 normally, and
        ' less at the end when the length is not a multiple of 16: 100 bytes leave 100 mod 16 = 4,
        ' so Len is 3.
        Dim Len As Integer = 15
        If VScbHex.Value > VScbHex.Maximum - VScbHex.LargeChange AndAlso HexByte.Length Mod 16 > 0 Then Len = HexByte.Length Mod 16 - 1
        ' Data shorter than the view has no bytes in the bottom row.
        If 16 * (b.Height \ 18 - 1 + VScbHex.Value) >= HexByte.Length Then Len = -1
        If Len >= 0 Then g.DrawString((16 * (b.Height \ 18 - 1 + VScbHex.Value)).ToString("X8") + ":", New Font("宋体", 10, FontStyle.Bold), Brushes.Black, 0, 18 * (b.Height \ 18 - 1))
        For i = 0 To Len
            Dim k As Byte = HexByte(i + (b.Height \ 18 - 1 + VScbHex.Value) * 16)
            g.DrawString(k.ToString("X2"), New Font("宋体", 10, FontStyle.Bold), p(i Mod 2), i * 22 + 80, 18 * (b.Height \ 18 - 1))
            g.DrawString(Chr(k), New Font("宋体", 10), Brushes.Blue, 432 + 8 * i, 18 * (b.Height \ 18 - 1))
        Next
        g.Dispose()
        Me.pctHex.Image = b
        ' If NowPos lies in the visible rows, the cursor goes back over it, and a change of Top
        ' fires pctByte_Move. Otherwise both boxes are hidden and NowX and NowY reset, while
        ' NowPos keeps the offset for when it scrolls back into view.
        If VScbHex.Value * 16 <= NowPos AndAlso (VScbHex.Value + pctHex.Height \ 18) * 16 > NowPos Then

            NowX = NowPos Mod 16
            NowY = NowPos \ 16 - VScbHex.Value
            pctByte.Top = NowY * 18 + Me.tsHex.Height
            pctByte.Show()
        Else
            NowX = 0
            NowY = 0
            pctByte.Hide()
            pctByteOne.Hide()
        End If
    End Sub
End Class
End Namespace
