' Shows and converts the pictures in the bitmap tab's list. Selecting an item previews it in
' pctMrp: items marked "√" load as ordinary images, and other files are read as two-byte pixel
' data, from an "SKBM" header, a "GJ" palette file or a headerless dump whose width must be
' chosen. The pixel bytes stay in pctMrp.Tag and the rendered picture in MySourcePic, so the width
' buttons, arrow keys, byte-order box and zoom buttons all re-render from the same data. Other
' handlers write marked images out as headerless two-byte-per-pixel .bmp files in the txtBmpLj
' folder, enable context-menu items to match the selection, and run assorted toolbar and list
' actions.
Option Explicit On
Imports System.Text
Imports System.IO
Imports System.Drawing.Imaging
Namespace Mrp编辑助手
Partial Public Class Main
    Inherits System.Windows.Forms.Form
#Region "List_SelectedIndexChanged"
    ''' <summary>
    ''' Picks a decoder from the selected item's mark and leading bytes. Each raw branch renders
    ''' through WidthChange and then reads pctMrp.Image back into MySourcePic. Any exception ends
    ''' the handler with a message box.
    ''' </summary>
    Private Sub LvBmp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvBmp.SelectedIndexChanged
        Try
            If LvBmp.SelectedItems.Count > 0 Then
                btBig.Visible = True : btSmall.Visible = True
                ' Column 1 holds the mark and column 4 the file path, here and in every handler
                ' below.
                If LvBmp.SelectedItems(0).SubItems(1).Text = "√" Then
                    GroupWidth.Visible = False
                    btSaveV5.Visible = False
                    ' Drawing into a new bitmap and then disposing the loaded image gives a copy
                    ' that no longer holds the file, since Image.FromFile keeps it locked until
                    ' disposed.
                    Dim SourceImg As Image = Image.FromFile(LvBmp.SelectedItems(0).SubItems(4).Text)
                    MySourcePic = New Bitmap(SourceImg.Width, SourceImg.Height)
                    Dim g As Graphics = Graphics.FromImage(MySourcePic)
                    Dim rec As New Rectangle(0, 0, SourceImg.Width, SourceImg.Height)
                    g.DrawImage(SourceImg, rec)
                    g.Dispose()
                    SourceImg.Dispose()
                    txtWidth.Text = MySourcePic.Width
                    txtHeight.Text = MySourcePic.Height
                    pctMrp.Image = MySourcePic
                Else
                    Dim ReadFile() As Byte = System.IO.File.ReadAllBytes(LvBmp.SelectedItems(0).SubItems(4).Text)
                    ' An "SKBM" file stores its width at offset 4 and its height at offset 6 as
                    ' little-endian Int16. Pixel data starts at offset 8, so bytes 0x40 0x00 at
                    ' offset 4 give width 64.
                    If New String(Encoding.Default.GetChars(ReadFile, 0, 4)) = "SKBM" Then ' Bmp编码自身
                        GroupWidth.Visible = False
                        txtWidth.Text = BitConverter.ToInt16(ReadFile, 4)
                        txtHeight.Text = BitConverter.ToInt16(ReadFile, 6)
                        Using MS As New MemoryStream
                            ' Drops the 8 header bytes so NewFile holds only pixels.
                            MS.Write(ReadFile, 8, ReadFile.Length - 8)
                            Dim NewFile() As Byte = MS.ToArray
                            WidthChange(NewFile, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                            MySourcePic = pctMrp.Image
                            pctMrp.Tag = NewFile
                            btSaveV5.Visible = True
                        End Using

                    ElseIf New String(Encoding.Default.GetChars(ReadFile, 0, 2)) = "GJ" Then ' Bmp编码GJ Bitmap
                        GroupWidth.Visible = False
                        ' The GJ header holds width in bytes 2–3, height in 4–5 and palette count
                        ' in 6–7, each little-endian, plus the bit depth in byte 9. The palette
                        ' starts at 10 with two bytes per entry, and pixels follow it. For
                        ' example, bytes 2 and 3 of 0x20 and 0x01 give width 256*1+32 = 288.
                        Dim BitDepth As Integer = ReadFile(9)
                        Dim PaletteQty As Integer = 256 * ReadFile(7) + ReadFile(6)
                        Dim BmpW As Integer = 256 * ReadFile(3) + ReadFile(2)
                        Dim BmpH As Integer = 256 * ReadFile(5) + ReadFile(4)
                        ' Fourteen spare bytes take the writes of the up to seven pad pixels past
                        ' the width in the last row. The trim below keeps exactly BmpW*BmpH*2 bytes.
                        Dim DstFile(BmpH * BmpW * 2 + 13) As Byte
                        txtWidth.Text = BmpW
                        If BitDepth = 8 Then
                            ' At 8 bits each source byte is a palette index w, and pixel i takes
                            ' the palette pair at 10+2w, so w = 3 copies bytes 16 and 17.
                            For i = 1 To BmpH * BmpW
                                Dim w As Byte = ReadFile((10 + 2 * PaletteQty) + i - 1)
                                DstFile(i * 2 - 2) = ReadFile(10 + 2 * w)
                                DstFile(i * 2 - 1) = ReadFile(10 + 2 * w + 1)
                            Next
                        Else
                            Const One As Integer = &H1
                            ' The byte count of all pixel data after the
                            ' palette. PixelBytes \ BmpH is the bytes per row, so rows padded to
                            ' whole bytes also yield pad pixels.
                            Dim PixelBytes As Integer = ReadFile.Length - 10 - 2 * PaletteQty
                            ' Below 8 bits each source byte packs 8\BitDepth pixels, highest bits
                            ' first, and rows are read one byte at a time.
                            For i = One To BmpH
                                For j = One To PixelBytes \ BmpH    ' 每行字节数
                                    ' 不考虑边角料
                                    For k = One To 8 \ BitDepth  ' 一字节有多少种
                                        ' The address of byte j in row i, counted from the start
                                        ' of the pixel data.
                                        Dim tmpAddr As UInteger = (10 + 2 * PaletteQty) + (i - One) * PixelBytes \ BmpH + j - One
                                        Dim m As Byte = ReadFile(tmpAddr) \ Math.Round(2 ^ (8 - k * BitDepth))
                                        ' Row i starts at byte 2*BmpW*(i-1). Byte j starts at
                                        ' pixel 8*(j-1)\BitDepth, which is byte 16*(j-1)\BitDepth,
                                        ' and field k adds 2*(k-1). At depth 2, j = 3 and k = 2
                                        ' give byte 18, which is pixel 9.
                                        DstFile(2 * BmpW * (i - One) + 16 * (j - One) \ BitDepth + 2 * k - 2) = ReadFile(10 + 2 * m)
                                        DstFile(2 * BmpW * (i - One) + 16 * (j - One) \ BitDepth + 2 * k - One) = ReadFile(11 + 2 * m)
                                        ReadFile(tmpAddr) = ReadFile(tmpAddr) Mod Math.Pow(2, 8 - k * BitDepth)
                                    Next
                                Next
                            Next
                        End If
                        ' Keeps exactly BmpW*BmpH two-byte pixels.
                        ReDim Preserve DstFile(BmpW * BmpH * 2 - 1)
                        ' GJ data is always rendered with the byte-order flag False, whatever
                        ' ckbSPR says.
                        WidthChange(DstFile, BmpW, txtHeight, False, pctMrp)
                        MySourcePic = pctMrp.Image
                        pctMrp.Tag = DstFile
                        btSaveV5.Visible = True
                    Else
                        ' A headerless dump shows the width controls, because its width has to be
                        ' chosen or guessed.
                        GroupWidth.Visible = True
                        btSaveV5.Visible = False
                        ' If ReadResource cannot supply a width, getWidth guesses one from the
                        ' pixel count (half the byte count). A locked width is kept in that case.
                        If Setting.ckbResource.Checked Then
                            If Not ReadResource(ReadFile, txtWidth) Then
                                If Not ckbLockWidth.Checked Then txtWidth.Text = getWidth(ReadFile.Length / 2)
                            End If
                        Else
                            ' Without the resource option, a locked width survives only if one row
                            ' of it fits in the file.
                            If Not (ckbLockWidth.Checked AndAlso txtWidth.Text * 2 <= ReadFile.Length) Then
                                txtWidth.Text = getWidth(ReadFile.Length / 2)
                            End If
                        End If

                        ' A final guard for every path: a blank width or a row longer than the
                        ' data is replaced by the guess. AndAlso keeps a blank box from being used
                        ' in arithmetic.
                        If Not (txtWidth.Text <> "" AndAlso 2 * txtWidth.Text <= ReadFile.Length) Then
                            txtWidth.Text = getWidth(ReadFile.Length / 2)
                        End If
                        ' Height is whole rows only. With 1000 bytes and width 24, 500 \ 24 gives
                        ' 20 rows, and the 20 leftover pixels are not shown.
                        txtHeight.Text = ReadFile.Length / 2 \ txtWidth.Text
                        WidthChange(ReadFile, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                        MySourcePic = pctMrp.Image
                        ' Width edits and the byte-order box re-render from these raw bytes.
                        pctMrp.Tag = ReadFile
                    End If
                End If
                tsLblShow.Text = LvBmp.SelectedItems(0).SubItems(4).Text
            Else
                ' With no selection the zoom buttons are hidden.
                btBig.Visible = False : btSmall.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
#Region "BMP处理点击图标显示部分"
    ''' <summary>
    ''' Re-enables everything Opening may have disabled, so each opening starts from an all-enabled
    ''' menu.
    ''' </summary>
    Private Sub cmsBmp_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmsBmp.Closed
        Bmp处理成Skp.Enabled = True
        Bmp处理选中.Enabled = True
        Bmp文件操作.Enabled = True
        Bmp移除选中项.Enabled = True
        Bmp转换图片格式.Enabled = True
        Bmp冒泡v5图标.Enabled = True
        Bmp处理Bin.Enabled = True
        Bmp高宽调整.Enabled = True
        Bmp主题图片制作.Enabled = True
        Bmp处理全部.Enabled = True
        BmpTtyy歌手.Enabled = True
    End Sub
    ''' <summary>
    ''' The whole-list action needs at least one item, and the per-item actions need a selection.
    ''' </summary>
    Private Sub cmsBmp_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsBmp.Opening
        If LvBmp.Items.Count = 0 Then Bmp处理全部.Enabled = False

        If LvBmp.SelectedItems.Count = 0 Then  ' 没选中任何内容时，禁用针对选中项的操作
            Bmp处理成Skp.Enabled = False
            Bmp处理选中.Enabled = False
            Bmp文件操作.Enabled = False
            Bmp移除选中项.Enabled = False
            Bmp转换图片格式.Enabled = False
            Bmp冒泡v5图标.Enabled = False
            Bmp处理Bin.Enabled = False
            Bmp高宽调整.Enabled = False
            Bmp主题图片制作.Enabled = False
            BmpTtyy歌手.Enabled = False
        Else
            ' The Mrp-window action is offered only while the Edit_Mrp form is open, because its
            ' handler calls Edit_Mrp.Mrp压缩.
            If My.Application.OpenForms("Edit_Mrp") IsNot Nothing Then
                Bmp处理至Mrp窗口.Enabled = True
            Else
                Bmp处理至Mrp窗口.Enabled = False
            End If
        End If
    End Sub
#End Region
#Region "地址按钮栏"

    ''' <summary>
    ''' The step is read from the button name: Mid("btMinus16", 8) is "16".
    ''' </summary>
    Private Sub btMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMinus1.Click, btMinus4.Click, btMinus16.Click
        WidthMinus(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, Mid(CType(sender, Button).Name, 8))
        MySourcePic = pctMrp.Image
    End Sub

    ''' <summary>
    ''' Mid("btAdd4", 6) gives the step "4".
    ''' </summary>
    Private Sub btAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd1.Click, btAdd4.Click, btAdd16.Click
        WidthAdd(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, Mid(CType(sender, Button).Name, 6))
        MySourcePic = pctMrp.Image
    End Sub

    ''' <summary>
    ''' The last three characters of the name, "240" or "176", are the width passed on.
    ''' </summary>
    Private Sub bt240_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt240.Click, bt176.Click
        WidthFull(pctMrp, txtWidth, txtHeight, ckbSPR.Checked, Microsoft.VisualBasic.Right(CType(sender, Button).Name, 3))
        MySourcePic = pctMrp.Image
    End Sub
    ''' <summary>
    ''' Only raw dumps (width group visible) re-render when the byte order changes. SKBM and GJ
    ''' previews keep their first rendering.
    ''' </summary>
    Private Sub ckb展讯_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbSPR.CheckedChanged
        If GroupWidth.Visible Then WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
    End Sub
    ''' <summary>
    ''' Both buttons save the picture the preview currently holds, copied into a new Bitmap, as a
    ''' BMP named after the list item.
    ''' </summary>
    Private Sub btResume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResume.Click, btSaveV5.Click
        If LvBmp.SelectedItems.Count = 0 Then Exit Sub
        SaveFileDlg.FileName = Path.GetFileNameWithoutExtension(LvBmp.SelectedItems(0).Text)
        SaveFileDlg.Filter = "BMP位图(*.bmp)|*.bmp"
        If SaveFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim MyBitmap As Bitmap = New Bitmap(pctMrp.Image)
            MyBitmap.Save(SaveFileDlg.FileName, ImageFormat.Bmp)
            tsLblShow.Text = "保存为：" & SaveFileDlg.FileName
        End If
    End Sub
    Private Sub txtWidth_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles txtWidth.KeyDown
        If Not GroupWidth.Visible Then Exit Sub
        ' A width that is not a number is left for the user to correct.
        If Not IsNumeric(txtWidth.Text) Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' Enter applies a width only if it is positive and twice the width is below the data
            ' length.
            If CInt(txtWidth.Text) * 2 < pctMrp.Tag.length AndAlso CInt(txtWidth.Text) > 0 Then
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                MySourcePic = pctMrp.Image
            End If
        ElseIf e.KeyCode = Keys.Up AndAlso txtWidth.Text * 2 < pctMrp.Tag.length Then
            txtWidth.Text += 1
            WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
            MySourcePic = pctMrp.Image
        ElseIf e.KeyCode = Keys.Down AndAlso txtWidth.Text > 1 Then
            txtWidth.Text -= 1
            WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
            MySourcePic = pctMrp.Image
        End If
    End Sub
#End Region
    Private Sub btBmpChangeDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBmpChangeDir.Click
        ' The dialog opens at the txtLj folder when it exists, but the choice is written to
        ' txtBmpLj.
        If Directory.Exists(txtLj.Text) Then FolderDlg.SelectedPath = txtLj.Text
        FolderDlg.Description = "请选择文件夹："
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then txtBmpLj.Text = FolderDlg.SelectedPath
    End Sub
    ''' <summary>
    ''' Writes the image top row first as headerless RGB565, two bytes per pixel. The default order
    ''' puts the low byte (low three green bits above five blue bits) first. ckbSPR puts the high
    ''' byte (five red bits above the top three green bits) first. Pure red writes 0 then 248.
    ''' </summary>
    Private Sub File2Mrp(ByVal MyItem As ListViewItem)
        Dim NewPic As New Bitmap(Image.FromFile(MyItem.SubItems(4).Text))
        ' The output file is named after the item with its extension changed to .bmp, in txtBmpLj.
        ' FileMode.Create overwrites an existing file.
        Using SF1 As FileStream = New FileStream(txtBmpLj.Text & "\" & Replace(MyItem.Text, Path.GetExtension(MyItem.Text), ".bmp"), FileMode.Create)
            If Not ckbSPR.Checked Then
                For j = 0 To NewPic.Height - 1
                    For k = 0 To NewPic.Width - 1
                        Dim myc As Color = NewPic.GetPixel(k, j)
                        SF1.WriteByte(32 * ((myc.G Mod 32) \ 4) + myc.B \ 8)
                        SF1.WriteByte(8 * (myc.R \ 8) + myc.G \ 32)
                    Next
                Next
            Else
                For j = 0 To NewPic.Height - 1
                    For k = 0 To NewPic.Width - 1
                        Dim myc As Color = NewPic.GetPixel(k, j)
                        SF1.WriteByte(8 * (myc.R \ 8) + myc.G \ 32)
                        SF1.WriteByte(32 * ((myc.G Mod 32) \ 4) + myc.B \ 8)
                    Next
                Next
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Only "√" items are converted. Every other item is counted as a failure against the total
    ''' item count.
    ''' </summary>
    Private Sub Bmp处理全部_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp处理全部.Click
        Dim CanotQty As Integer = 0
        creatDir(txtBmpLj.Text)
        For i = 0 To LvBmp.Items.Count - 1
            If LvBmp.Items(i).SubItems(1).Text = "√" Then
                File2Mrp(LvBmp.Items(i))
            Else
                CanotQty += 1
            End If
        Next
        If MsgBox("共处理" & LvBmp.Items.Count & "项，失败" & CanotQty & "项。是否浏览所在目录？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then Process.Start("explorer.exe", """" & txtBmpLj.Text & """")
    End Sub
    ''' <summary>
    ''' Shared by two menu items. For the Mrp-window item, each written file is also passed to
    ''' Edit_Mrp.Mrp压缩, and tmpstr then holds the other prompt, which also decides what a Yes answer
    ''' does.
    ''' </summary>
    Private Sub Bmp处理至文件夹_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp处理至文件夹.Click, Bmp处理至Mrp窗口.Click
        Dim CanotQty As Integer = 0
        Dim tmpstr As String = "是否浏览所在目录？"
        creatDir(txtBmpLj.Text)
        For i As Integer = 0 To LvBmp.SelectedItems.Count - 1
            If LvBmp.SelectedItems(i).SubItems(1).Text = "√" Then
                File2Mrp(LvBmp.SelectedItems(i))
                If CType(sender, ToolStripMenuItem).Name = "Bmp处理至Mrp窗口" Then
                    Edit_Mrp.Mrp压缩(txtBmpLj.Text & "\" & Replace(LvBmp.SelectedItems(i).Text, Path.GetExtension(LvBmp.SelectedItems(i).Text), ".bmp"), False, 0)
                    tmpstr = "是否前往Mrp解压/打包窗口？"
                End If
            Else
                CanotQty += 1
            End If
        Next
        If MsgBox("共处理" & LvBmp.SelectedItems.Count & "项，失败" & CanotQty & "项。" & tmpstr, MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            If tmpstr = "是否浏览所在目录？" Then
                Process.Start("explorer.exe", """" & txtBmpLj.Text & """")
            Else
                Edit_Mrp.Focus()
            End If


        End If
    End Sub
    ''' <summary>
    ''' Only even-indexed toolbar items select a tab, at half their index, so index 4 opens tab 2.
    ''' </summary>
    Private Sub ToolImage_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolImage.ItemClicked
        Dim index = ToolImage.Items.IndexOf(e.ClickedItem)
        If index Mod 2 = 0 Then
            Tab.SelectTab(index \ 2)
        End If
    End Sub
    Private Sub sky编辑信息_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky编辑信息.Click
        ' The dialog opens only when the selected item's Tag names an existing file.
        If LvSky.SelectedItems.Count = 0 OrElse File.Exists(LvSky.SelectedItems(0).Tag) = False Then Exit Sub
        MsgSky.ShowDialog()
    End Sub


    ''' <summary>
    ''' Clicking the picture moves focus to the box whose arrow keys act on this kind of preview.
    ''' </summary>
    Private Sub pctMrp_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pctMrp.MouseDown
        If GroupWidth.Visible Then
            txtWidth.Focus()
        Else
            txtHeight.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Shared by the picture buttons. The chosen image becomes the button's picture, and its path
    ''' goes into Tag.
    ''' </summary>
    Private Sub PicBtMRP_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBtMRP.DoubleClick, PicBtSKY.DoubleClick, PicBtSKP.DoubleClick, PicBtBMP.DoubleClick, PicBtEncode.DoubleClick, PicBtWord.DoubleClick, PicBtMid.DoubleClick
        Dim PicBt As ToolStripItem = sender
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "支持的图片格式(*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.ico)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.ico|JPG图片(*.jpg;*.jpeg)|*.jpg;*.jpeg|BMP位图(*.bmp)|*.bmp|GIF图片(*.gif)|*.gif|PNG图片(*.png)|*.png|ICO图标(*.ico)|*.ico"
        If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK AndAlso OpenFileDlg.FileName <> "" Then

            Try
                Dim New_PicBt As Bitmap = Image.FromFile(OpenFileDlg.FileName)
                PicBt.Image = New_PicBt
                PicBt.Tag = OpenFileDlg.FileName
                New_PicBt = Nothing
            Catch ex As Exception
                MsgBox("请确保选择的是正常图片！", MsgBoxStyle.Information)
            End Try
        End If
    End Sub
    Private Sub ToolHomePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolHomePage.Click
        Process.Start("http://homepage.example/")
    End Sub
    Private Sub ToolSysShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSysShow.Click
        ControlBox = Not (ControlBox)
    End Sub
    Private Sub ToolTitleShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTitleShow.Click
        ' An empty title means it is hidden: restoring puts back MyTitle and restarts TmrTopText,
        ' and hiding saves the title first and stops the timer.
        If Text = "" Then
            Text = MyTitle
            TmrTopText.Start()
        Else
            MyTitle = Text
            Text = ""
            TmrTopText.Stop()
        End If
    End Sub

    Private Sub ToolExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolExit.Click
        Close()
    End Sub
    Private Sub tsSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSet.Click, Mrp设置.Click, Sky设置.Click, Skp设置.Click, Bmp设置.Click
        Setting.ShowDialog()
    End Sub
    Public Sub tsTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTime.Click
        ' Keeps Setting.ckbTopSearch as the inverse of the search bar's visibility.
        ToolSearch.Visible = Not (ToolSearch.Visible)
        Setting.ckbTopSearch.Checked = Not (ToolSearch.Visible)
    End Sub
    Private Sub btResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResource.Click
        ' Stores the selected file's bytes with the current width through AddSource.
        AddSource(System.IO.File.ReadAllBytes(LvBmp.SelectedItems(0).SubItems(4).Text), txtWidth.Text)
        tsLblShow.Text = "已存入宽度库文件。"
    End Sub
    Private Sub btBig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBig.Click
        ' Zooms from MySourcePic, the picture stored after the last decode or width change, rather
        ' than from the image now shown.
        PictureChange(pctMrp, "Big", MySourcePic)
    End Sub
    Private Sub btSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSmall.Click
        PictureChange(pctMrp, "Small", MySourcePic)
    End Sub
    Private Sub List删除文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp删除文件.Click, Sky删除文件.Click, Skp删除文件.Click
        Dim myview As ListView = LvMrp
        ' The target list comes from the first three letters of the menu item's name, and LvMrp is
        ' the default.
        Select Case Microsoft.VisualBasic.Left(CType(sender, ToolStripMenuItem).Name, 3)
            Case "Sky"
                myview = LvSky
            Case "Skp"
                myview = LvSkp
        End Select
        ' Each pass takes SelectedItems(0), because Remove drops the item from the selection. The
        ' count is read once, before the loop.
        For i = 0 To myview.SelectedItems.Count - 1
            Try
                File.Delete(myview.SelectedItems(0).Tag)
                myview.SelectedItems(0).Remove()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
        tsLblShow.Text = "删除操作完成。"
    End Sub
    Private Sub 删除生成的文件夹_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp删除生成的文件夹.Click
        Dim DeleteDir(LvMrp.SelectedItems.Count - 1) As String
        Dim Msgstr As String = ""
        For i = 0 To LvMrp.SelectedItems.Count - 1
            ' The folder is the Tag file's directory plus the name, without extension, of the text
            ' in column 1 up to its first null character. Doubled backslashes are then collapsed.
            DeleteDir(i) = Path.GetDirectoryName(LvMrp.SelectedItems(i).Tag) & "\" & Path.GetFileNameWithoutExtension(Split(LvMrp.SelectedItems(i).SubItems(1).Text, vbNullChar)(0))
            DeleteDir(i) = Replace(DeleteDir(i), "\\", "\")
            Msgstr &= DeleteDir(i) & vbCrLf
        Next
        If MessageBox.Show(
            "删除则无法恢复，确定删除可能存在的以下文件夹？" & vbCrLf & Msgstr, "删除提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim fail As Integer = 0
            For i = 0 To DeleteDir.Length - 1
                Try
                    ' Recursive delete. A folder that doesn't exist raises an exception and is
                    ' counted as a failure.
                    Directory.Delete(DeleteDir(i), True)
                Catch ex As Exception
                    fail += 1
                End Try
            Next
            tsLblShow.Text = "共删除" & DeleteDir.Length & "文件夹。其中失败" & fail & "个。"
        End If
    End Sub
End Class
End Namespace
