' Converts a palette-indexed bitmap into a compact .bin file with a reduced palette. Loading
' parses the bitmap's header, palette and pixel rows into per-pixel palette indexes. It shows one
' 16×16 label in pnlBin for each palette entry the pixels use, then renumbers the indexes to
' follow the labels' order. The labels act as the editable palette: double-click recolors an entry
' in the shown picture, right-click picks the transparent index, and the reset button restores the
' file's colors. Saving writes a short header, the labels' colors as 16-bit RGB565 values, and the
' renumbered indexes packed at 1, 2, 4 or 8 bits per pixel.
Namespace Mrp编辑助手
Public Class Bmp_Bin

  Private BmpWidth, BmpHeight As Integer
  Private PosNum As Integer
  Private DefaultTran As Integer
  ''' <summary>
  ''' Palette as read from the file, four bytes per entry in blue, green, red, reserved order.
  ''' </summary>
  Private BmpPaleteeBytes() As Byte
  Private DeepBmp As Integer '位图位数
  ''' <summary>
  ''' Zero-byte padding that ends each stored pixel row, so that the row stride is a multiple of 4.
  ''' </summary>
  Private SpNum As Integer
  ''' <summary>
  ''' Per-pixel indexes in row-major order, top row first; after loading they hold label positions
  ''' in pnlBin, not file palette indexes.
  ''' </summary>
  Private Indexs() As Byte

  Private Sub LblNew_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button = Windows.Forms.MouseButtons.Right Then
      Dim l As Label = sender
      ' Labels are added in the same order as the renumbered indexes, so the label's position in
      ' the panel is the index that saving writes as transparent.
      LblColorNum.Text = Me.pnlBin.Controls.IndexOf(l)
      LblColorNum.BackColor = l.BackColor
    End If
  End Sub

  Private Sub LblNew_DlClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim l As Label = sender
    ColorDlg.Color = l.BackColor
    If ColorDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
      Dim c As Color = ColorDlg.Color
      Dim b As Bitmap = PctBmp.Image
      Dim pcp As Imaging.ColorPalette = b.Palette
      l.BackColor = c
      ' The tooltip ends with the original palette index formatted as three digits.
      Dim index As Integer = Strings.Right(tltBin.GetToolTip(l), 3)
      ' The shown image still uses the file's original indexes, so the original palette slot is
      ' recolored.
      pcp.Entries(index) = c
      b.Palette = pcp
      PctBmp.Image = b
      Me.tltBin.SetToolTip(l, "RGB(" & ColorDlg.Color.R & "," & ColorDlg.Color.G & "," & ColorDlg.Color.B & ")索引:" & index.ToString("D3"))
      If (l.TabIndex = LblColorNum.Text) Then
        LblColorNum.BackColor = c
      End If
    End If
  End Sub
  Private Sub Bmp_Bin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    For i = 0 To Me.pnlBin.Controls.Count - 1
      ' Each Dispose removes the label from the collection, so the first item is disposed
      ' repeatedly for the starting count.
      Me.pnlBin.Controls(0).Dispose()
    Next
  End Sub
  Private Sub Bmp_Bin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim BmpFormat As Bitmap
    Try
      ' The bit depth is read from the label's text before that text is replaced with the summary
      ' below.
      DeepBmp = LblInfo.Text
      Dim lenth As Integer
      Dim BmpCaiseBytes() As Byte
      Using fs As New System.IO.FileStream(BmpPt, IO.FileMode.Open, IO.FileAccess.Read)
        fs.Position = 14
        ' Offset 14 holds the info header's size; adding 14 gives the offset where the palette
        ' starts, such as 54 for a 40-byte header.
        Dim index As Integer = fs.ReadByte + 14
        Dim b() As Byte
        fs.Position = 22
        ReDim b(3)
        fs.Read(b, 0, 4)
        ' Bytes 22–25 hold the signed height; a negative value marks rows stored top-down.
        lenth = BitConverter.ToInt32(b, 0)
        fs.Position = index - 8
        ' Only the low byte of the colors-used count is read, from 8 bytes before the palette.
        PosNum = fs.ReadByte()
        If PosNum = 0 Then
          ' A count of zero means the full 2^depth entries, for example 16 entries (64 bytes) at 4
          ' bits.
          ReDim BmpPaleteeBytes(4 * 2 ^ DeepBmp - 1)
          PosNum = 2 ^ DeepBmp
        Else
          ReDim BmpPaleteeBytes(4 * PosNum - 1)
        End If
        ' After reading one byte, skipping 7 more moves the stream to the palette start.
        fs.Position = fs.Position + 7
        fs.Read(BmpPaleteeBytes, 0, BmpPaleteeBytes.Length)
        ' Everything after the palette is read as pixel data, starting directly after the palette.
        ReDim BmpCaiseBytes(CInt(fs.Length - BmpPaleteeBytes.Length - index - 1))
        fs.Read(BmpCaiseBytes, 0, BmpCaiseBytes.Length)
        ' The picture is read from its own copy of the file from the start: fs stands at its end
        ' and is closed below, and GDI+ needs the stream for as long as the picture lives.
        BmpFormat = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(BmpPt)))
      End Using
      BmpWidth = BmpFormat.Width
      BmpHeight = BmpFormat.Height
      LblInfo.Text = "位数：" & DeepBmp & "位（" & 2 ^ DeepBmp & "色）" & vbCrLf & "宽度：" & BmpWidth & vbCrLf & "高度：" & BmpHeight
      Dim LineNum As Integer = (DeepBmp * BmpFormat.Width + 7) \ 8
      SpNum = 4 - LineNum Mod 4 '每行带位0的个数
      ' A row already on a 4-byte boundary would otherwise get 4 padding bytes; for example width
      ' 5 at 4 bits gives 3 data bytes, 1 padding byte and a stride of 4.
      If SpNum = 4 Then SpNum = 0
      PctBmp.Image = BmpFormat
      cmbNotUse.Items.Clear()
      Dim IsUsed((PosNum - 1)) As Byte '颜色项是否被使用过
      Dim nums As Integer = 0
      Dim Tmps As Integer = LineNum + SpNum '每行实际数
      ' Pixels per byte: 8, 2 or 1 for depths 1, 4 or 8.
      Dim ConvertNum As Integer = 8 / DeepBmp '一个字节可转换的完整像素数
      '对可能的添加像素输入初始化
      ReDim Preserve Indexs(BmpWidth * BmpHeight + ConvertNum)
      If lenth < 0 Then
        For i = 0 To BmpHeight - 1
          nums = 0
          Do While nums < BmpWidth
            Dim M As Byte = BmpCaiseBytes(i * Tmps + nums \ ConvertNum)
            For j = 0 To 7 Step DeepBmp '根据颜色位数去掉不需要的位
                ' Takes the depth-sized bit group starting j bits from the top; for example, at 4
                ' bits M = 58 gives 3 for j = 0 and 10 for j = 4.
                Indexs(i * BmpWidth + nums + j \ DeepBmp) = (M Mod 2 ^ (8 - j)) \ 2 ^ (8 - j - DeepBmp)
                Try
                  ' An index beyond the palette length has no IsUsed slot, and the empty catch
                  ' ignores it.
                  IsUsed(Indexs(i * BmpWidth + nums + j \ DeepBmp)) = 1
                Catch ex As Exception

                End Try
            Next
            nums = nums + ConvertNum
          Loop
        Next
      Else
        For i = 0 To BmpHeight - 1
          nums = 0
          Do While nums < BmpWidth
            ' Bottom-up files store the last image row first, so rows are read in reverse.
            Dim M As Byte = BmpCaiseBytes((BmpHeight - 1 - i) * Tmps + nums \ ConvertNum)
            For j = 0 To ConvertNum - 1 '根据颜色位数去掉不需要的位
                Indexs(i * BmpWidth + nums + j) = (M Mod 2 ^ (8 - j * DeepBmp)) \ 2 ^ (8 - j * DeepBmp - DeepBmp)
                Try
                  IsUsed(Indexs(i * BmpWidth + nums + j)) = 1
                Catch ex As Exception

                End Try
            Next
            nums = nums + ConvertNum
          Loop
        Next
      End If
      '对像素转换索引去掉不需要的多余项
      ReDim Preserve Indexs(BmpWidth * BmpHeight - 1)
      '画调色板
      Dim cr As Integer = 0
      For i = 0 To IsUsed.Length - 1
        If IsUsed(i) = 1 Then
          Dim ps As New Label
          ps.Name = "LblNew" & i
          Me.pnlBin.Controls.Add(ps)
          ' Labels fill a grid 16 wide; for example, the 17th used color (cr = 16) goes to (0,16).
          ps.Location = New System.Drawing.Point(16 * (cr Mod 16), cr \ 16 * 16)
          ps.Size = New Size(16, 16)
          Dim r As Integer = BmpPaleteeBytes(CInt(i * 4 + 2))
          Dim g As Integer = BmpPaleteeBytes(CInt(i * 4 + 1))
          Dim b As Integer = BmpPaleteeBytes(CInt(i * 4))
          ps.BackColor = Color.FromArgb(r, g, b)
          ps.Cursor = Cursors.Cross
          tltBin.SetToolTip(ps, " RGB(" & r & "," & g & "," & b & ")索引:" & i.ToString("D3"))
          AddHandler ps.MouseDown, AddressOf LblNew_MouseDown
          AddHandler ps.DoubleClick, AddressOf LblNew_DlClick
          ps = Nothing
          '改变索引值位图被使用的颜色索引
          For j = 0 To Indexs.Length - 1
            ' The new index cr is never greater than i, and later values of i exceed every earlier
            ' cr, so a renumbered pixel is never matched again.
            If Indexs(j) = i Then Indexs(j) = cr
          Next
          cr = cr + 1
        End If
      Next
      For i = 0 To IsUsed.Length - 1 '统计未使用的颜色位置
        If IsUsed(i) = 0 Then
          cmbNotUse.Items.Add(i)
        End If
      Next
      ' More than 255 used colors leave no free byte value, so transparency is forced on because
      ' 255 would otherwise mark "no transparency" in the saved header.
      If PosNum - cmbNotUse.Items.Count > 255 Then '实际颜色数256一定要启用透明
        ckbTranCor.Checked = True
        ckbTranCor.Enabled = False
      Else
        ckbTranCor.Enabled = True
      End If
      LblColorNum.BackColor = BmpFormat.GetPixel(0, 0) '默认透明颜色位图的左上角的颜色
      LblTrueNum.Text = "使用颜色数:" & PosNum - cmbNotUse.Items.Count
      ' The default transparent index is the renumbered index of the top-left pixel.
      DefaultTran = Indexs(0)
      LblColorNum.Text = DefaultTran
    Catch ex As Exception
      MsgBox(ex.Message)
      Me.Close()
    End Try
  End Sub

  Private Sub btnResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResume.Click
    Dim b As Bitmap = PctBmp.Image
    Dim pcp As Imaging.ColorPalette = b.Palette
    Try
      For i = 0 To Me.pnlBin.Controls.Count - 1
        Dim l As Label = Me.pnlBin.Controls(i)
        ' The label name is "LblNew" plus the original palette index, so the text from character 7
        ' on is that index.
        Dim index As Integer = Mid(l.Name, 7)
        Dim c As Color = Color.FromArgb(BmpPaleteeBytes(4 * index + 2), BmpPaleteeBytes(4 * index + 1), BmpPaleteeBytes(4 * index))
        pcp.Entries(index) = c
        l.BackColor = c
        Me.tltBin.SetToolTip(l, "RGB(" & c.R & "," & c.G & "," & c.B & ")索引:" & index.ToString("D3"))
      Next
      b.Palette = pcp
      PctBmp.Image = b
      Dim k As Integer = LblColorNum.Text
      ' The selected transparent index is a panel position, so its label supplies the restored
      ' color.
      LblColorNum.BackColor = Me.pnlBin.Controls(k).BackColor
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    creatDir(txtLj.Text)
    Dim newname As String = IO.Path.ChangeExtension(txtLj.Text & "\" & Me.Text, "bin")
    Dim DepthOfColor As Integer = Me.pnlBin.Controls.Count
    Try
      ' Chooses the smallest depth that fits the label count: 10 colors give 4 bits and 3 colors
      ' give 2 bits.
      If DepthOfColor > 16 Then
        DepthOfColor = 8
      ElseIf DepthOfColor > 4 Then
        DepthOfColor = 4
      ElseIf DepthOfColor > 2 Then
        DepthOfColor = 2
      Else
        DepthOfColor = 1
      End If
      Using s = New IO.FileStream(newname, IO.FileMode.Create)
        s.WriteByte(71)
        s.WriteByte(74)
        ' Writes only the low two bytes of each value, so width, height and color count are stored
        ' as 16-bit values.
        s.Write(BitConverter.GetBytes(BmpWidth), 0, 2)
        s.Write(BitConverter.GetBytes(BmpHeight), 0, 2)
        s.Write(BitConverter.GetBytes(pnlBin.Controls.Count), 0, 2)
        If ckbTranCor.Checked Then
          s.WriteByte(LblColorNum.Text)
        Else
          ' 0xFF in the transparency byte marks that no color is transparent.
          s.WriteByte(&HFF)
        End If
        s.WriteByte(DepthOfColor)
        For Each l As Label In Me.pnlBin.Controls
          Dim r As Byte = l.BackColor.R And &HF8
          Dim g As Byte = l.BackColor.G And &HFC
          Dim b As Byte = l.BackColor.B And &HF8
          ' Packs the color into RGB565 with the low byte first; white (after masking 248, 252,
          ' 248) gives 255 then 255.
          s.WriteByte(((g Mod 32) \ 4) * 32 + b \ 8)
          s.WriteByte(8 * (r \ 8) + g \ 32)
        Next
        ' LineNum counts whole packed bytes per row; unlike the source bitmap, rows are not padded
        ' to 4 bytes.
        Dim LineNum As Integer = DepthOfColor * BmpWidth \ 8
        Dim PtNum As Integer
        If LineNum <> 0 Then
          ' Leftover pixels that do not fill a last byte; for example width 5 at 4 bits gives 2
          ' full bytes and 1 leftover.
          PtNum = BmpWidth Mod (8 \ DepthOfColor)
        Else
          PtNum = BmpWidth
        End If
        If DepthOfColor = 8 Then
          ' At 8 bits each index is one byte, so the trimmed array is written as is.
          s.Write(Indexs, 0, Indexs.Length)
        ElseIf DepthOfColor = 4 Then
          Dim n As Integer = 0
          For i = 0 To BmpHeight - 1
            If LineNum <> 0 Then
              For j = 1 To LineNum
                Dim b As Byte = 16 * Indexs(n) + Indexs(n + 1)
                s.WriteByte(b)
                n = n + 2
              Next
            End If
            If PtNum <> 0 Then
              ' A single leftover pixel goes in the high nibble, and the low nibble stays zero.
              s.WriteByte(16 * (Indexs(n)))
              n = n + 1
            End If
          Next
        ElseIf DepthOfColor = 2 Then
          Dim n As Integer = 0
          For i = 0 To BmpHeight - 1
            If LineNum <> 0 Then
              For j = 1 To LineNum
                Dim b As Byte = 64 * Indexs(n) + 16 * Indexs(n + 1) + 4 * Indexs(n + 2) + Indexs(n + 3)
                s.WriteByte(b)
                n = n + 4
              Next
            End If
            If PtNum <> 0 Then
              Dim b As Byte = 0
              For j = 0 To PtNum - 1
                ' Leftover pixels are placed from the top bits down, 2 bits each.
                b = b + Indexs(n + j) * 4 ^ (3 - j)
              Next
              s.WriteByte(b)
              n = n + PtNum
            End If
          Next
        ElseIf DepthOfColor = 1 Then
          Dim n As Integer = 0
          For i = 0 To BmpHeight - 1
            If LineNum <> 0 Then
              For j = 1 To LineNum
                Dim b As Byte = 128 * Indexs(n) + 64 * Indexs(n + 1) + 32 * Indexs(n + 2) + 16 * Indexs(n + 3) + 8 * Indexs(n + 4) + 4 * Indexs(n + 5) + 2 * Indexs(n + 6) + Indexs(n + 7)
                s.WriteByte(b)
                n = n + 8
              Next
            End If
            If PtNum <> 0 Then
              Dim b As Byte = 0
              For j = 0 To PtNum - 1
                b = b + Indexs(n + j) * 2 ^ (7 - j)
              Next
              s.WriteByte(b)
              n = n + PtNum
            End If
          Next
        End If
      End Using
    Catch ex As Exception
      MsgBox(ex.Message)

    End Try
    ' The prompt follows the Try block, so it is shown whether or not writing raised an error.
    If MessageBox.Show("转换完成，是否浏览转换后文件？", "完成提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
      Shell("explorer /select,""" & newname & """", AppWinStyle.NormalFocus)
    End If
  End Sub
  Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
    If Me.FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
      txtLj.Text = FolderDlg.SelectedPath
    End If
  End Sub
  Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
    creatDir(txtLj.Text)
    System.Diagnostics.Process.Start(txtLj.Text)
  End Sub

  Private Sub btnTran_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTran.MouseLeave
    pctBin.Visible = False
  End Sub

  Private Sub btnTran_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTran.MouseMove
    ' Works on a copy so that the shown picture keeps its colors; the preview is hidden again when
    ' the mouse leaves the button.
    Dim b As New Bitmap(PctBmp.Image)
    b.MakeTransparent(LblColorNum.BackColor)
    pctBin.Image = b
    pctBin.Visible = True
  End Sub

  Private Sub btnBackTran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackTran.Click
    ' DefaultTran is a renumbered index, so it is also the position of its label in the panel.
    Dim l As Label = Me.pnlBin.Controls(DefaultTran)
    LblColorNum.BackColor = l.BackColor
    LblColorNum.Text = DefaultTran
  End Sub

  Private Sub PctBmp_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PctBmp.MouseMove
    Dim b As New Bitmap(PctBmp.Image)
    ' The picture box can be larger than the image, so positions outside the bitmap are skipped.
    If e.X < b.Width AndAlso e.Y < b.Height Then
      Dim c As Color = b.GetPixel(e.X, e.Y)
      tltBin.SetToolTip(PctBmp, "(x=" & e.X & ",y=" & e.Y & ")RGB(" & c.R & "," & c.G & "," & c.B & ")")
    End If
  End Sub

End Class
End Namespace
