''' <summary>The BMP tab (picture list, preview, RGB565, ICO, bin, formats, resizing, theme PNG).</summary>
Public Class BmpTests
    ''' <summary>
    ''' Each test gets a fresh empty temp folder, because xUnit builds a new instance of the class
    ''' for every test; all pictures and raw files the helpers write land here.
    ''' </summary>
    Private ReadOnly d As String = AppStart.NewFolder()
    Private ReadOnly st As Mrp编辑助手.Setting = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
    Private ReadOnly m As Mrp编辑助手.Main

    ''' <summary>
    ''' Every test starts from the same state: Gui is reset, the BMP tab is shown with an empty
    ''' list, and byte-order swapping, width lock and path lock are off. In the Setting form,
    ''' auto-add-clear and resource lookup are off and automatic ICO sizing is on.
    ''' </summary>
    Public Sub New()
        Gui.Reset()
        m = AppStart.StartMain()
        Gui.Do(Sub()
                   m.Tab.SelectedTab = m.TabBmp
                   m.LvBmp.Items.Clear()
                   m.ckbSPR.Checked = False : m.ckbLockWidth.Checked = False : m.ckb路径锁定.Checked = False
                   st.ckbAddClear.Checked = False : st.ckbResource.Checked = False : st.ckbICOAuto.Checked = True
               End Sub)
    End Sub

    ' A w*h picture of colour c with a red top-left pixel, saved as PNG or the format given.
    Private Function Pic(ByVal name As String, ByVal w As Integer, ByVal h As Integer, ByVal c As Color, Optional ByVal fmt As Imaging.ImageFormat = Nothing) As String
        Using b As New Bitmap(w, h)
            ' Only the pixel where x + y = 0, the top-left one, is red, so tests can check both
            ' the first-pixel colour and the fill colour of any output.
            For y = 0 To h - 1 : For x = 0 To w - 1 : b.SetPixel(x, y, If(x + y = 0, Color.Red, c)) : Next : Next
            ' When no format is given, If(fmt, ...) falls back to PNG, whatever extension the name
            ' carries.
            b.Save(Path.Combine(d, name), If(fmt, Imaging.ImageFormat.Png))
        End Using
        Return Path.Combine(d, name)
    End Function

    ' Raw RGB565 (low byte first): a red pixel, then blue ones.
    Private Function Raw(ByVal name As String, ByVal bytes As Integer) As String
        Dim b(bytes - 1) As Byte
        ' Each step writes one little-endian RGB565 pixel. At i = 0 the bytes are 00 F8 (red), and
        ' every later pixel is 1F 00 (blue). The loop stops at bytes - 2, so an odd count leaves a
        ' trailing zero byte, and Raw(name, 1) writes a single zero byte.
        For i = 0 To bytes - 2 Step 2 : b(i) = If(i = 0, 0, &H1F) : b(i + 1) = If(i = 0, &HF8, 0) : Next
        File.WriteAllBytes(Path.Combine(d, name), b)
        Return Path.Combine(d, name)
    End Function

    ' A paletted BMP (1, 4 or 8 bits) with biClrUsed set and biClrImportant 0; rows from the top.
    Private Function PalBmp(ByVal name As String, ByVal bits As Integer, ByVal pal As Color(), ByVal topDown As Boolean, ByVal ParamArray rows As Integer()()) As String
        ' Rows are padded to a multiple of 4 bytes. For w = 9 at 4 bits, (36 + 31) \ 32 * 4 gives
        ' 8 bytes; for w = 10 at 1 bit, (10 + 31) \ 32 * 4 gives 4 bytes.
        Dim w = rows(0).Length, h = rows.Length, stride = ((w * bits + 31) \ 32) * 4
        Using ms As New MemoryStream, bw As New BinaryWriter(ms)
            ' The pixel offset is 54 because the 14-byte file header plus the 40-byte info header
            ' come before the palette, which takes 4 bytes per colour.
            bw.Write(New Byte() {66, 77}) : bw.Write(54 + 4 * pal.Length + stride * h) : bw.Write(0) : bw.Write(54 + 4 * pal.Length)
            ' A negative height marks rows as stored top-down, which is how the topDown flag is
            ' expressed.
            bw.Write(40) : bw.Write(w) : bw.Write(If(topDown, -h, h)) : bw.Write(CShort(1)) : bw.Write(CShort(bits))
            ' The field after bits per pixel is the compression field, written as 0 here. The test
            ' that later sets byte 30 to 1 is changing exactly this field.
            bw.Write(0) : bw.Write(stride * h) : bw.Write(2835) : bw.Write(2835) : bw.Write(pal.Length) : bw.Write(0)
            For Each c In pal : bw.Write(New Byte() {c.B, c.G, c.R, 0}) : Next
            For r = 0 To h - 1
                ' For bottom-up files the last given row is written first, so rows(0) is always
                ' the top row of the picture.
                Dim row = rows(If(topDown, r, h - 1 - r))
                Dim line(stride - 1) As Byte
                ' A pixel's bits start at (x * bits) Mod 8 within its byte, counted from the top
                ' bit. At 4 bits, x = 0 shifts by 4 into the high nibble and x = 1 shifts by 0; at
                ' 1 bit, x = 0 shifts by 7.
                For x = 0 To w - 1 : line(x * bits \ 8) = line(x * bits \ 8) Or CByte(row(x) << (8 - bits - (x * bits) Mod 8)) : Next
                bw.Write(line)
            Next
            File.WriteAllBytes(Path.Combine(d, name), ms.ToArray)
        End Using
        Return Path.Combine(d, name)
    End Function

    Private Sub Add(ByVal ParamArray files As String())
        ' CObj makes the string array travel as a single argument instead of being spread as
        ' several, so the Add button's file dialog receives the whole selection.
        Gui.Answer(CObj(files))
        Gui.Do(Sub() m.Bmp添加.PerformClick())
    End Sub

    Private Sub Drop(ByVal ParamArray files As String())
        Dim e = Gui.FileDrop(files)
        Gui.Raise(m.LvBmp, "OnDragEnter", e)
        ' The drag-enter handler must accept the files before the drop is raised; otherwise the
        ' drop would test nothing.
        Assert.Equal(DragDropEffects.All, e.Effect)
        Gui.Raise(m.LvBmp, "OnDragDrop", e)
    End Sub

    Private Sub Sel(ByVal ParamArray idx As Integer())
        SelectOnly(m.LvBmp, idx)
    End Sub

    Private Sub Key(ByVal box As Control, ByVal k As Keys)
        Gui.Raise(box, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Private Sub Wheel(ByVal box As Control, ByVal delta As Integer)
        Gui.Raise(box, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta))
    End Sub

    Private Function Shown() As String
        ' The text before the slash is the width and height boxes, and the text after it is the
        ' picture actually shown. "300x10/20x10" therefore means a width was typed but not
        ' applied.
        Return Gui.Run(Function() m.txtWidth.Text & "x" & m.txtHeight.Text & "/" & m.pctMrp.Image.Width & "x" & m.pctMrp.Image.Height)
    End Function

    Private Function Px(ByVal x As Integer, ByVal y As Integer) As Color
        Return Gui.Run(Function() CType(m.pctMrp.Image, Bitmap).GetPixel(x, y))
    End Function

    Private Function Out(ByVal name As String) As String
        Return Path.Combine(Gui.Run(Function() m.txtBmpLj.Text), name)
    End Function

    ' Links each "folder\name" that Image.Save writes to folder/name (see AppStart.LinkBackslashNames).
    Private Sub Lnk(ByVal ParamArray names As String())
        ' Output names are joined with a backslash to the output folder, so the links match what
        ' Image.Save is handed on Mono.
        AppStart.LinkBackslashNames(names.Select(Function(n) Gui.Run(Function() m.txtBmpLj.Text) & "\" & n).ToArray())
    End Sub

    Private Shared Function Size(ByVal file As String) As String
        Using i = Image.FromFile(file)
            Return i.Width & "x" & i.Height
        End Using
    End Function

    <Fact>
    Public Sub AddDropRemoveDeleteClearAndFolders()
        Dim a = Pic("a.png", 4, 2, Color.Blue), r = Raw("r.bmp", 40), b = Pic("b.bmp", 3, 3, Color.Blue, Imaging.ImageFormat.Bmp)
        File.WriteAllText(Path.Combine(d, "x.txt"), "x")
        Add(a, r)
        Drop(b, Path.Combine(d, "x.txt"))
        ' r.bmp carries a .bmp name but holds raw RGB565, so it is marked × while the real
        ' pictures get √. The text file does not appear in the list at all.
        Assert.Equal("a.png√ r.bmp× b.bmp√", Gui.Run(Function() String.Join(" ", m.LvBmp.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & i.SubItems(1).Text))))
        Assert.Equal(Path.Combine(d, "MrpPics"), Gui.Run(Function() m.txtBmpLj.Text))
        Dim log = Path.Combine(d, "explorer.log")
        ' The test sets STANDIN_LOG and waits for that log file to appear to prove the Open button
        ' launched the folder browser with the output folder. The variable is then cleared so
        ' later launches do not log.
        Environment.SetEnvironmentVariable("STANDIN_LOG", log)
        Gui.Do(Sub() m.btOpen.PerformClick())
        AppStart.WaitFor(Function() File.Exists(log))
        Environment.SetEnvironmentVariable("STANDIN_LOG", Nothing)
        Assert.Contains(Path.Combine(d, "MrpPics"), File.ReadAllText(log))
        Assert.True(Directory.Exists(Path.Combine(d, "MrpPics")))
        Gui.Answer(Path.Combine(d, "o"))
        Gui.Do(Sub() m.btBmpChangeDir.PerformClick())
        Assert.Equal(Path.Combine(d, "o"), Gui.Run(Function() m.txtBmpLj.Text))
        ' After a.png is removed from the list, index 0 is r.bmp, so the delete step removes
        ' r.bmp's file while a.png's file stays on disk.
        Sel(0)
        Gui.Do(Sub() m.Bmp移除选中项.PerformClick())
        Sel(0)
        Gui.Do(Sub() m.Bmp删除文件.PerformClick())
        Assert.True(File.Exists(a))
        Assert.False(File.Exists(r))
        Assert.Equal("b.bmp1", Gui.Run(Function() m.LvBmp.Items(0).Text & m.LvBmp.Items.Count))
        Gui.Do(Sub() m.Bmp清空列表.PerformClick())
        Assert.Equal(0, Gui.Run(Function() m.LvBmp.Items.Count))
    End Sub

    <Fact>
    Public Sub PreviewZoomRawWidthByteOrderLibraryAndSave()
        ' Mrper.rs lives beside the program, not in the temp folder. The Finally block strips the
        ' 444= entry so the saved width does not leak into other tests.
        Dim rs = Path.Combine(AppStart.Home, "Mrper", "Mrper.rs")
        Try
            ' r.bmp is 400 bytes, which is 200 pixels and shows as 20x10. s.dat and t.dat are 444
            ' bytes, which is 222 pixels: first 37x6, then 6x37 once width 6 is stored for that
            ' size.
            Add(Pic("a.png", 6, 4, Color.Blue), Raw("r.bmp", 400), Raw("s.dat", 444), Raw("t.dat", 444))
            Sel(0)
            Assert.Equal("6x4/6x4", Shown())
            Gui.Do(Sub() m.btBig.PerformClick())
            Assert.Equal("6x4/12x8", Shown())
            ' The Down key and the wheel are sent to the height box; the next assertion shows the
            ' picture back at 6x4 after btSmall.
            Key(m.txtHeight, Keys.Down)
            Wheel(m.txtHeight, 120)
            Gui.Do(Sub() m.btSmall.PerformClick())
            Assert.Equal("6x4/6x4", Shown())
            Sel(1)
            Assert.Equal("20x10/20x10", Shown())
            Assert.Equal(Color.FromArgb(248, 0, 0), Px(0, 0))
            Assert.Equal(Color.FromArgb(0, 0, 248), Px(1, 0))
            Dim steps As New List(Of String)
            For Each b In {m.btAdd1, m.btAdd4, m.btAdd16, m.btMinus16, m.btMinus4, m.btMinus1, m.bt176}
                Gui.Do(Sub() b.PerformClick())
                steps.Add(Shown())
            Next
            ' The height is the whole number of rows that 200 pixels fill. For example, 200 \ 21 =
            ' 9, 200 \ 41 = 4 and 200 \ 176 = 1, while the button steps add up as 20 + 1 + 4 + 16
            ' = 41.
            Assert.Equal("21x9/21x9 25x8/25x8 41x4/41x4 25x8/25x8 21x9/21x9 20x10/20x10 176x1/176x1", String.Join(" ", steps))
            Gui.Do(Sub() m.txtWidth.Text = "10")
            Key(m.txtWidth, Keys.Enter)
            Assert.Equal("10x20/10x20", Shown())
            Key(m.txtWidth, Keys.Up)
            ' Up raises the width to 11, and 200 \ 11 = 18.
            Assert.Equal("11x18/11x18", Shown())
            Wheel(m.txtWidth, -120)
            Assert.Equal("10x20/10x20", Shown())
            Gui.Do(Sub() m.ckbSPR.Checked = True)
            ' With bytes swapped, the first pixel 00 F8 is read as 00F8. Green is (00F8 >> 5) And
            ' 3F = 7, shown as 28, and blue is 18 hex, shown as 192.
            Assert.Equal(Color.FromArgb(0, 28, 192), Px(0, 0))
            Gui.Do(Sub() m.ckbSPR.Checked = False)
            Gui.Do(Sub() st.ckbResource.Checked = True)
            Sel(2)
            Assert.Equal("37x6/37x6", Shown())
            Gui.Do(Sub() m.txtWidth.Text = "6")
            Key(m.txtWidth, Keys.Enter)
            Gui.Do(Sub() m.btResource.PerformClick())
            ' Pressing Enter with width 6 and then btResource records the width under the byte
            ' count, which is why t.dat, also 444 bytes, opens at 6x37.
            Assert.Contains("444=6", File.ReadAllLines(rs))
            Sel(3)
            Assert.Equal("6x37/6x37", Shown())
            Gui.Answer(Path.Combine(d, "saved.bmp"))
            Gui.Do(Sub() m.btResume.PerformClick())
            Assert.Equal("6x37", Size(Path.Combine(d, "saved.bmp")))
            Assert.Empty(Gui.Said)
        Finally
            If File.Exists(rs) Then File.WriteAllLines(rs, File.ReadAllLines(rs).Where(Function(l) Not l.StartsWith("444=")))
        End Try
    End Sub

    <Fact>
    Public Sub ProcessSelectedAllAndToMrpWindow()
        Add(Pic("a.png", 2, 1, Color.Blue), Pic("b.bmp", 1, 1, Color.Blue, Imaging.ImageFormat.Bmp), Raw("r.dat", 8))
        Sel(0, 1, 2)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() m.Bmp处理至文件夹.PerformClick())
        ' Output is headerless RGB565 with the low byte first: a.png's red and blue pixels give 00
        ' F8 1F 00. r.dat is raw and counts as the one failure.
        Assert.Equal({&H0, &HF8, &H1F, &H0}, File.ReadAllBytes(Out("a.bmp")))
        Assert.Equal({&H0, &HF8}, File.ReadAllBytes(Out("b.bmp")))
        Gui.Do(Sub() m.ckbSPR.Checked = True)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() m.Bmp处理全部.PerformClick())
        ' With ckbSPR checked the same pixels are written high byte first.
        Assert.Equal({&HF8, &H0, &H0, &H1F}, File.ReadAllBytes(Out("a.bmp")))
        Assert.Equal({"共处理3项，失败1项。是否浏览所在目录？", "共处理3项，失败1项。是否浏览所在目录？"}, Gui.Said.ToArray)
        Dim em = Gui.DefaultForm(Of Mrp编辑助手.Edit_Mrp)()
        Try
            Gui.Do(Sub() m.Mrp新建Mrp电子书.PerformClick())
            Sel(0, 1)
            Gui.Answer(DialogResult.No)
            Gui.Do(Sub() m.cmsBmp.Show(m.LvBmp, 0, 0))
            Gui.Do(Sub() m.Bmp处理至Mrp窗口.PerformClick())
            Gui.Do(Sub() m.cmsBmp.Close())
            ' The new e-book project's files come first, and the two selected pictures are
            ' appended to the Mrp window's list after them.
            Assert.Equal("start.mr menu_MyEBook.txt MyEBook.con a.bmp b.bmp", Gui.Run(Function() String.Join(" ", em.LvMrp.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))))
            Assert.Equal("共处理2项，失败0项。是否前往Mrp解压/打包窗口？", Gui.Said.Last)
        Finally
            Gui.Do(Sub() em.Close())
        End Try
    End Sub

    <Fact>
    Public Sub TtyyAndBubbleV5Icons()
        Add(Pic("a.png", 4, 2, Color.Blue), Raw("r.dat", 8))
        Sel(0, 1)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() m.Bmp小屏.PerformClick())
        Dim ico = File.ReadAllBytes(Out("a.ico"))
        Assert.Equal({83, 75, 66, 77, 96, 0, 96, 0}, ico.Take(8).Select(Function(x) CInt(x)).ToArray)
        ' The output is 96x96 whatever the source size: an 8-byte header plus two bytes for each
        ' pixel.
        Assert.Equal(8 + 96 * 96 * 2, ico.Length)
        Assert.Equal("共处理2项，失败1项。是否浏览所在目录？", Gui.Said.Last)
        Sel(0)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() m.Bmp原图一致.PerformClick())
        ' This button keeps the 4x2 source size, so the header holds 4 and 2, followed by the red
        ' and then the blue pixel, low byte first.
        Assert.Equal({83, 75, 66, 77, 4, 0, 2, 0, 0, &HF8, &H1F, 0}, File.ReadAllBytes(Out("a.ico")).Take(12).Select(Function(x) CInt(x)).ToArray)
        Add(Out("a.ico"))
        Sel(2)
        Assert.Equal("4x2/4x2", Shown())
        Assert.Equal(Color.FromArgb(248, 0, 0), Px(0, 0))
        Assert.True(Gui.Run(Function() m.btSaveV5.Visible))
        Sel(0)
        For Each n In {"100", "1000"}
            Gui.Do(Sub() m.Bmp输入V5编号.Text = n)
            Gui.Answer(DialogResult.No)
            ' Each pass presses Enter in the V5 number box; after the first pass automatic ICO
            ' sizing is off and byte swapping is on.
            Key(m.Bmp输入V5编号.Control, Keys.Enter)
            Gui.Do(Sub() st.ckbICOAuto.Checked = False)
            Gui.Do(Sub() m.ckbSPR.Checked = True)
        Next
        Dim v5 = File.ReadAllBytes(Out("34.ico")), v8 = File.ReadAllBytes(Out("V8.ico"))
        Assert.Equal({40, 0, 40, 0}, v5.Skip(4).Take(4).Select(Function(x) CInt(x)).ToArray)
        ' The second output keeps the 4x2 size, and with swapping on the red pixel is written F8
        ' 00.
        Assert.Equal({4, 0, 2, 0, &HF8, 0, 0, &H1F}, v8.Skip(4).Take(8).Select(Function(x) CInt(x)).ToArray)
    End Sub

    <Fact>
    Public Sub BinFromPalettedAndGreyPictures()
        Dim pal = {Color.FromArgb(255, 0, 0), Color.FromArgb(0, 255, 0), Color.FromArgb(0, 0, 255), Color.FromArgb(255, 255, 255)}
        Add(PalBmp("p4.bmp", 4, pal, False, {0, 1, 2, 0, 1, 2, 0, 1, 2}, {2, 2, 1, 1, 0, 0, 2, 1, 0}),
            PalBmp("p1.bmp", 1, {Color.Black, Color.White}, True, {1, 0, 1, 1, 0, 0, 1, 0, 1, 1}, {0, 1, 0, 0, 1, 1, 0, 1, 0, 1}),
            Pic("g.png", 2, 2, Color.FromArgb(128, 128, 128)))
        Sel(0)
        Gui.Do(Sub() m.Bmp8位Bin.PerformClick())
        Dim bb = Gui.DefaultForm(Of Mrp编辑助手.Bmp_Bin)()
        ' p4 uses only palette entries 0, 1 and 2, so three colour entries are listed although the
        ' palette holds four.
        Assert.Equal(3, Gui.Run(Function() bb.pnlBin.Controls.Count))
        Dim l2 = Gui.Run(Function() bb.pnlBin.Controls(2))
        Gui.Raise(l2, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
        Gui.Answer(Color.White)
        ' The third entry is blue; answering the colour dialog with white makes it FFFF in the
        ' output and white in the preview below.
        Gui.Raise(l2, "OnDoubleClick", EventArgs.Empty)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() bb.btnOK.PerformClick())
        ' After the size 9 and 2 and the colour count 3, the colours follow as RGB565: red F800,
        ' green 07E0 and the replaced white FFFF.
        Assert.Equal({71, 74, 9, 0, 2, 0, 3, 0, 2, 2, 0, &HF8, &HE0, 7, &HFF, &HFF, &H18, &H61, &H80, &HA5, 9, 0}, File.ReadAllBytes(Out("p4.bin")).Select(Function(x) CInt(x)).ToArray)
        Gui.Do(Sub() bb.Close())
        Sel(1)
        Gui.Do(Sub() m.Bmp8位Bin.PerformClick())
        bb = Gui.DefaultForm(Of Mrp编辑助手.Bmp_Bin)()
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() bb.btnOK.PerformClick())
        Gui.Do(Sub() bb.Close())
        ' For the 1-bit picture the width is 10, the height 2 and the colour count 2, with black
        ' 0000 then white FFFF.
        Assert.Equal({71, 74, 10, 0, 2, 0, 2, 0, 1, 1, 0, 0, &HFF, &HFF, &HB2, &HC0, &H4D, &H40}, File.ReadAllBytes(Out("p1.bin")).Select(Function(x) CInt(x)).ToArray)
        Dim p1 = Out("p1.bin")
        Sel(2)
        Lnk("g.bmp")
        Gui.Do(Sub() m.Bmp灰度处理Bin.PerformClick())
        bb = Gui.DefaultForm(Of Mrp编辑助手.Bmp_Bin)()
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() bb.btnOK.PerformClick())
        Gui.Do(Sub() bb.Close())
        Assert.Equal({71, 74, 2, 0, 2, 0, 2, 0, 0, 1, &H69, &H4A, &H10, &H84, &H40, &HC0}, File.ReadAllBytes(Out("g.bin")).Select(Function(x) CInt(x)).ToArray)
        Drop(Out("p4.bin"))
        Sel(3)
        Assert.Equal("9x2/9x2", Shown())
        ' Row 0 starts 0, 1, 2 (red, green, white) and row 1 starts with index 2, which was also
        ' made white.
        Assert.Equal({Color.FromArgb(248, 0, 0), Color.FromArgb(0, 252, 0), Color.FromArgb(248, 252, 248), Color.FromArgb(248, 252, 248)}, {Px(0, 0), Px(1, 0), Px(2, 0), Px(0, 1)})
        ' A 1-bit row of width 10 ends in six pad pixels.
        Drop(p1)
        Sel(4)
        Assert.Equal("10x2/10x2", Shown())
        ' From row 0 = 1, 0, …, 1 and row 1 = 0, …, the picture reads white, black, white, then
        ' black at the start of the next row.
        Assert.Equal({Color.FromArgb(248, 252, 248), Color.FromArgb(0, 0, 0), Color.FromArgb(248, 252, 248), Color.FromArgb(0, 0, 0)}, {Px(0, 0), Px(1, 0), Px(9, 0), Px(0, 1)})
        Assert.Empty(Gui.Said.Where(Function(s) Not s.StartsWith("转换完成")))
    End Sub

    <Fact>
    Public Sub ConvertFormatsAndAnimatedGif()
        Add(Pic("a.png", 4, 2, Color.Blue), Pic("b.bmp", 4, 2, Color.Lime, Imaging.ImageFormat.Bmp))
        Sel(0, 1)
        ' Links are made for both pictures in every format that is picked below.
        Lnk("a.jpg", "b.jpg", "a.bmp", "b.bmp", "a.png", "b.png", "a.gif", "b.gif")
        Gui.Answer(DialogResult.No)
        ' Index 1 of the format list produces an animated GIF of the two selected pictures.
        Gui.Do(Sub() m.Bmp转换格式.SelectedIndex = 1)
        Dim gif = File.ReadAllBytes(Out("a.gif"))
        Dim hex = BitConverter.ToString(gif)
        Assert.StartsWith("GIF89a", Text.Encoding.ASCII.GetString(gif, 0, 6))
        ' The loop extension is block size 3, sub-block 1, loop count 0 (repeat forever), then the
        ' terminator.
        Assert.Contains(BitConverter.ToString(Text.Encoding.ASCII.GetBytes("NETSCAPE2.0")) & "-03-01-00-00-00", hex)
        ' Each graphic control extension header is eight characters in the hex text, so the
        ' removed length divided by 8 counts the frames: one per picture.
        Assert.Equal(2, (hex.Length - hex.Replace("21-F9-04", "").Length) \ 8)
        ' The frame delay 32 hex is 50 hundredths of a second.
        Assert.Contains("21-F9-04-00-32-00", hex)
        Using g = Image.FromFile(Out("a.gif"))
            Assert.Equal(2, g.GetFrameCount(Imaging.FrameDimension.Time))
        End Using
        For Each i In {2, 3, 4, 0}
            Gui.Answer(DialogResult.No)
            Gui.Do(Sub() m.Bmp转换格式.SelectedIndex = i)
            For Each n In {"a.", "b."}
                Assert.Equal("4x2", Size(Out(n & m.Bmp转换格式.Items(i))))
            Next
        Next
        Assert.Equal("共转换 2 张图片，装换失败 0 张。", Gui.Run(Function() m.tsLblShow.Text))
        ' The dialog is answered five times in this test: once for the GIF and once for each of
        ' the four other formats.
        Assert.Equal(5, Gui.Said.Where(Function(s) s = "转换完成，是否浏览所在目录？").Count)
    End Sub

    <Fact>
    Public Sub ThemePngLargeIconAndResize()
        Add(Pic("a.png", 4, 2, Color.Blue), Pic("b.bmp", 3, 3, Color.Lime, Imaging.ImageFormat.Bmp))
        Sel(0, 1)
        Lnk("a.sky", "b.sky", "a.bmp", "a.jpg", "a.png", "a.gif", "b.bmp", "b.jpg", "b.png", "b.gif")
        Gui.Answer(DialogResult.No, DialogResult.No)
        Gui.Do(Sub() m.Bmp主题类PNG.PerformClick())
        Gui.Do(Sub() m.Bmp大屏.PerformClick())
        For Each n In {"a", "b"}
            Dim sky = File.ReadAllBytes(Out(n & ".sky"))
            ' Bytes 2 and 3 hold the file length less the 8-byte header, little-endian, and 89 50
            ' is the start of the PNG signature.
            Assert.Equal({&H13, 1, (sky.Length - 8) Mod 256, (sky.Length - 8) \ 256, 0, &H40, 1, &HF, &H89, &H50}, sky.Take(10).Select(Function(x) CInt(x)).ToArray)
            ' The large-screen icon is 160x160 at two bytes per pixel, plus the 8-byte header.
            Assert.Equal(8 + 160 * 160 * 2, File.ReadAllBytes(Out(n & ".ico")).Length)
        Next
        For Each i In {0, 1}
            Sel(i)
            Gui.Do(Sub() m.Bmp高宽调整.PerformClick())
            Dim wh = Gui.DefaultForm(Of Mrp编辑助手.WH_Change)()
            For Each x In {0, 1, 2, 3}
                Gui.Do(Sub() wh.txtWidth.Text = "8")
                Gui.Do(Sub() wh.txtHeight.Text = CStr(5 + x))
                Gui.Do(Sub() wh.cmbSpecial.SelectedIndex = x Mod 5)
                Gui.Do(Sub() wh.cmbExt.SelectedIndex = x)
                Gui.Answer(DialogResult.No)
                Gui.Do(Sub() wh.btnOK.PerformClick())
                ' The output is named after the window's title and written with the extension
                ' chosen in cmbExt.
                Assert.Equal("8x" & (5 + x), Size(Out(Path.GetFileNameWithoutExtension(wh.Text) & "." & wh.cmbExt.Items(x))))
            Next
            Gui.Do(Sub() wh.txtWidth.Text = "x")
            ' A non-digit entry is refused, so the width box keeps 8.
            Assert.Equal("8", Gui.Run(Function() wh.txtWidth.Text))
            Gui.Do(Sub() wh.Close())
        Next
        ' Two of these messages are expected across the two pictures that go through the resize
        ' window.
        Assert.Equal(2, Gui.Said.Where(Function(s) s = "请输入正确数字").Count)
    End Sub

    <Fact>
    Public Sub RawWidthGuardsMenuStatesAndRejectedInput()
        Add(Raw("r.dat", 400), Raw("s.dat", 400), Raw("t.dat", 10), Raw("u.dat", 2))
        Sel(1)
        ' A width of 240 exceeds the 200 pixels the raw file holds, so the view stays at 20x10.
        Gui.Do(Sub() m.bt240.PerformClick())
        Assert.Equal("20x10/20x10", Shown())
        Gui.Do(Sub() m.txtWidth.Text = "300")
        Key(m.txtWidth, Keys.Enter)
        Assert.Equal("300x10/20x10", Shown())
        Gui.Do(Sub() m.txtWidth.Text = "3")
        Gui.Do(Sub() m.btMinus4.PerformClick())
        ' Subtracting 4 from a width of 3 is not applied, so the box keeps 3.
        Assert.Equal("3x10", Shown().Substring(0, 4))
        Gui.Do(Sub() m.txtWidth.Text = "200")
        Gui.Do(Sub() m.btAdd1.PerformClick())
        Key(m.txtWidth, Keys.Up)
        Wheel(m.txtWidth, 120)
        ' The +1 button, the Up key and the wheel all leave the width box at 200.
        Assert.Equal("200x10", Shown().Substring(0, 6))
        ' A width that is not a number is left as it is by the keys, the wheel and the buttons.
        Gui.Do(Sub() m.txtWidth.Text = "ab")
        For Each k In {Keys.Enter, Keys.Up, Keys.Down} : Key(m.txtWidth, k) : Next
        Wheel(m.txtWidth, 120)
        Gui.Do(Sub() m.btAdd1.PerformClick())
        Gui.Do(Sub() m.btMinus1.PerformClick())
        Assert.Equal("abx10", Shown().Substring(0, 5))
        Gui.Do(Sub() m.txtWidth.Text = "8")
        Gui.Do(Sub() m.ckbLockWidth.Checked = True)
        Sel(0)
        ' With the width locked at 8, the 200 pixels of r.dat show as 8x25.
        Assert.Equal("8x25/8x25", Shown())
        Sel(2)
        ' t.dat holds only 5 pixels, fewer than the locked width, so it shows as a single row of
        ' 5.
        Assert.Equal("5x1/5x1", Shown())
        Sel(3)
        ' u.dat holds one pixel, and selecting it produces a message.
        Assert.NotEmpty(Gui.Said)
        Drop(Raw("e.bin", 1))
        Drop(Raw("n.bin", 4), Pic("a.png", 1, 1, Color.Blue))
        ' The list stays at four items, so none of these drops adds an entry.
        Assert.Equal(4, Gui.Run(Function() m.LvBmp.Items.Count))
        Add(Pic("c.bmp", 2, 2, Color.Blue, Imaging.ImageFormat.Bmp))
        Add(PalBmp("z.bmp", 8, {Color.Black}, False, {0, 0}))
        Dim z = File.ReadAllBytes(Path.Combine(d, "z.bmp"))
        ' Byte 30 is the compression field written by PalBmp, so this file now reads as
        ' compressed.
        z(30) = 1
        File.WriteAllBytes(Path.Combine(d, "z.bmp"), z)
        ' Earlier messages are cleared so the assertion below sees only the two rejections.
        Gui.Reset()
        For Each i In {4, 5}
            Sel(i)
            ' c.bmp is expected to be refused for its bit depth, and z.bmp for compression.
            Gui.Do(Sub() m.Bmp8位Bin.PerformClick())
        Next
        Assert.Equal({"只支持8位（256色）或以下的bmp图片", "只支持未压缩的bmp图片"}, Gui.Said.ToArray)
        Sel()
        Gui.Do(Sub() m.cmsBmp.Show(m.LvBmp, 0, 0))
        ' With nothing selected, opening the menu disables "process selected" but leaves "process
        ' all" enabled; closing the menu enables it again.
        Assert.Equal("False True", Gui.Run(Function() m.Bmp处理选中.Enabled & " " & m.Bmp处理全部.Enabled))
        Gui.Do(Sub() m.cmsBmp.Close())
        Assert.True(Gui.Run(Function() m.Bmp处理选中.Enabled))
        Sel(0)
        Gui.Do(Sub() m.cmsBmp.Show(m.LvBmp, 0, 0))
        ' With one picture selected, "to Mrp window" is disabled when the menu opens.
        Assert.False(Gui.Run(Function() m.Bmp处理至Mrp窗口.Enabled))
        Gui.Do(Sub() m.cmsBmp.Close())
    End Sub
End Class
