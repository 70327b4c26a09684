''' <summary>The MRP tab of Main, the package editor Edit_Mrp, MsgMrp and HexEditor.</summary>
Public Class MrpTests
    Implements IDisposable
    ''' <summary>
    ''' ASCII is used to build and read every header field and test entry in this class.
    ''' </summary>
    Private Shared ReadOnly A As Text.Encoding = Text.Encoding.ASCII
    Private ReadOnly M As Mrp编辑助手.Main
    Private ReadOnly S As Mrp编辑助手.Setting
    Private ReadOnly Dir As String

    Public Sub New()
        ' Main and Setting are shared default forms that live across tests. The constructor
        ' therefore puts every option these tests depend on into a fixed state and empties Main's
        ' list first.
        M = AppStart.StartMain()
        S = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
        Dir = AppStart.NewFolder()
        Gui.Do(Sub()
                   ' These options are set on the UI thread before any test step, so no test sees
                   ' options left behind by another.
                   S.ckbAddClear.Checked = False : S.ckbMRPTh.Checked = True : S.ckbHexCloseSave.Checked = False
                   S.ckbMRPName.Checked = True : S.ckbSameReName.Checked = True : S.ckbResource.Checked = False
                   S.ckbSPR.Checked = False : S.ckbMRPJs.Checked = True : S.txtMRPHex.Text = ""
                   M.LvMrp.Items.Clear()
               End Sub)
        ' Reset runs last so that messages and answers from the setup steps cannot leak into the
        ' test.
        Gui.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Gui.Do(Sub()
                   ' Only HexEditor and Edit_Mrp forms are closed; Main and Setting stay open for
                   ' the next test. ToList takes a copy because closing a form changes
                   ' Application.OpenForms while it is being walked.
                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is Mrp编辑助手.HexEditor OrElse TypeOf x Is Mrp编辑助手.Edit_Mrp).ToList()
                       f.Close()
                   Next
               End Sub)
        ' Deleting the test folder is best effort. A file still held open, for example by a
        ' MiniHex process, must not fail the test.
        Try : Directory.Delete(Dir, True) : Catch : End Try
    End Sub

    Private Shared Function Gz(ByVal b As Byte()) As Byte()
        Using ms As New MemoryStream
            ' The GZipStream must be disposed before ToArray, because disposing flushes the
            ' compressed tail into the MemoryStream.
            Using z As New Compression.GZipStream(ms, Compression.CompressionMode.Compress) : z.Write(b, 0, b.Length) : End Using
            Return ms.ToArray()
        End Using
    End Function

    Private Shared Function UnGz(ByVal b As Byte()) As Byte()
        ' Only data starting with the gzip magic 1F 8B is decompressed, and anything shorter than
        ' 3 bytes is returned as it is. Tests can therefore read stored and gzipped entries alike.
        If b.Length < 3 OrElse b(0) <> &H1F OrElse b(1) <> &H8B Then Return b
        Using z As New Compression.GZipStream(New MemoryStream(b), Compression.CompressionMode.Decompress), o As New MemoryStream
            z.CopyTo(o) : Return o.ToArray()
        End Using
    End Function

    ''' <summary>Writes an MRP: header fields, then the index and data records of the (name, stored bytes) pairs.</summary>
    Private Function MakeMrp(ByVal file As String, ByVal intName As String, ByVal shown As String, ByVal flags As Byte, ByVal ParamArray entries() As Object) As String
        ' The header is 240 bytes. The entry pairs alternate name and stored bytes, so n is the
        ' number of entries, half the argument count.
        Dim h(239) As Byte, n = entries.Length \ 2, u = Function(v As Integer) BitConverter.GetBytes(v)
        Dim put = Sub(p As Integer, b As Byte()) Array.Copy(b, 0, h, p, b.Length)
        ' The header gets the magic at 0, the length 240 at 12, the internal name at 16, the
        ' display name at 28, 1234 at 68 and 3 at 72, all as little-endian integers. Main later
        ' shows 1234 and 3 as columns 3 and 4.
        put(0, A.GetBytes("MRPG")) : put(12, u(240)) : put(16, A.GetBytes(intName)) : put(28, A.GetBytes(shown)) : put(68, u(1234)) : put(72, u(3))
        ' Offset 76 holds the flags byte; Main shows 是 for 5 and 否 for 4 in column 9. Offset 192
        ' repeats 1234 big-endian, 4 × 256 + 210, and 196 repeats 3.
        h(76) = flags : put(88, A.GetBytes("Author")) : put(128, A.GetBytes("About " & shown)) : put(192, New Byte() {0, 0, 4, 210}) : put(196, New Byte() {0, 0, 0, 3})
        ' Each index entry is 17 bytes plus the name's length, so data records start at idxEnd.
        ' For example, "a.txt" and "b.bin" give 240 + 22 + 22 = 284.
        Dim idxEnd = 240 + Enumerable.Range(0, n).Sum(Function(k) CStr(entries(2 * k)).Length + 17), off = idxEnd
        Using ms As New MemoryStream
            Dim w = Sub(b As Byte()) ms.Write(b, 0, b.Length)
            w(h)
            For k = 0 To n - 1
                Dim nm = A.GetBytes(entries(2 * k) & vbNullChar), d As Byte() = entries(2 * k + 1)
                ' The stored offset skips the record's 4-byte name length, the name with its null
                ' and the 4-byte data length. For the first entry, "a.txt" gives 284 + 6 + 8 =
                ' 298.
                w(u(nm.Length)) : w(nm) : w(u(off + nm.Length + 8)) : w(u(d.Length)) : w(u(0))
                ' Off advances by one whole record, so each entry's offset points into its own
                ' record.
                off += nm.Length + 8 + d.Length
            Next
            For k = 0 To n - 1
                Dim nm = A.GetBytes(entries(2 * k) & vbNullChar), d As Byte() = entries(2 * k + 1)
                ' Records repeat the name and hold the size before the data, in the same order as
                ' the index.
                w(u(nm.Length)) : w(nm) : w(u(d.Length)) : w(d)
            Next
            Dim all = ms.ToArray()
            ' After everything is written, offset 4 gets idxEnd − 8 and offset 8 gets the total
            ' file length. Only then are the bytes saved.
            Array.Copy(u(idxEnd - 8), 0, all, 4, 4) : Array.Copy(u(all.Length), 0, all, 8, 4)
            Dim p = Path.Combine(Dir, file)
            IO.File.WriteAllBytes(p, all)
            Return p
        End Using
    End Function

    Private Function Two() As String()
        ' one.mrp holds a gzipped text and a raw 3-byte entry with flags 5, shown 是. two.mrp holds
        ' one gzipped text with flags 4, shown 否.
        Return {MakeMrp("one.mrp", "intA.mrp", "ShowA", 5, "a.txt", Gz(A.GetBytes("alpha")), "b.bin", New Byte() {1, 2, 3}),
                MakeMrp("two.mrp", "intB.mrp", "ShowB", 4, "c.txt", Gz(A.GetBytes("gamma")))}
    End Function

    Private Sub AddToMain(ByVal ParamArray paths() As String)
        ' One path is queued as a String and several as one String array, the two forms Gui
        ' accepts for a file dialog. CObj stops the array being spread over Answer's ParamArray as
        ' separate answers.
        Gui.Answer(If(paths.Length = 1, CObj(paths(0)), CObj(paths)))
        Gui.Do(Sub() M.Mrp添加.PerformClick())
    End Sub

    Private Shared Sub UI(ByVal ParamArray steps() As Action)
        Gui.Do(Sub()
                   ' All steps run in one Invoke, in order, with no other UI work queued between
                   ' them.
                   For Each st In steps : st() : Next
               End Sub)
    End Sub

    Private Shared Sub Click(ByVal item As ToolStripItem)
        Gui.Do(Sub() item.PerformClick())
    End Sub

    Private Shared Function Ed() As Mrp编辑助手.Edit_Mrp
        Return Gui.DefaultForm(Of Mrp编辑助手.Edit_Mrp)()
    End Function

    Private Function Open(ByVal file As String) As Mrp编辑助手.Edit_Mrp
        AddToMain(file)
        ' The file just added is the list's last row, so only that row is selected before 解压打包
        ' opens it.
        SelectOnly(M.LvMrp, Gui.Run(Function() M.LvMrp.Items.Count) - 1)
        Click(M.Mrp解压打包)
        Return Ed()
    End Function

    Private Shared Function Names(ByVal e As Mrp编辑助手.Edit_Mrp) As String()
        Return Gui.Run(Function() e.LvMrp.Items.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(1).Text).ToArray())
    End Function

    Private Shared Function Bytes(ByVal e As Mrp编辑助手.Edit_Mrp, ByVal row As Integer) As Byte()
        ' Row Tags hold the stored bytes, so they are ungzipped only when they carry the gzip
        ' magic.
        Return UnGz(Gui.Run(Function() CType(e.LvMrp.Items(row).Tag, Byte())))
    End Function

    Private Shared Function Data(ByVal e As Mrp编辑助手.Edit_Mrp, ByVal row As Integer) As String
        Return A.GetString(Bytes(e, row))
    End Function

    Private Shared Function CmdLine(ByVal pid As String) As String
        ' A process can exit between listing /proc and reading its cmdline, so a failed read
        ' counts as an empty command line.
        Try : Return File.ReadAllText("/proc/" & pid & "/cmdline") : Catch : Return "" : End Try
    End Function

    Private Function Viewers() As Integer()
        ' Only MiniHex processes whose command line mentions this test's folder are counted.
        ' Viewers started by other tests or runs are therefore left out.
        Return Directory.GetDirectories("/proc").Select(Function(p) Path.GetFileName(p)).Where(Function(p) IsNumeric(p) AndAlso CmdLine(p).Contains("MiniHex.exe") AndAlso CmdLine(p).Contains(Dir)).Select(Function(p) CInt(p)).ToArray()
    End Function

    Private Function Cell(ByVal row As Integer, ByVal col As Integer) As String
        ' Header fields are null-padded, so trailing nulls are cut before comparing a cell.
        Return Gui.Run(Function() M.LvMrp.Items(row).SubItems(col).Text).TrimEnd(vbNullChar(0))
    End Function

    Private Shared Function Txt(ByVal c As Control) As String
        Return Gui.Run(Function() c.Text)
    End Function

    <Fact>
    Public Sub ListsMrpFilesWithTheirHeaderFields()
        AddToMain(Two())
        Assert.Equal(2, Gui.Run(Function() M.LvMrp.Items.Count))
        ' The columns show the file name, the internal name, the display name, the two numbers
        ' from offsets 68 and 72, the author and the about text. Column 9 holds 是 for flags 5 and
        ' column 10 holds the entry count 2.
        Assert.Equal({"one.mrp", "intA.mrp", "ShowA", "1234", "3", "Author", "About ShowA", "是", "2"}, {0, 1, 2, 3, 4, 5, 8, 9, 10}.Select(Function(c) Cell(0, c)).ToArray())
        Assert.Equal({"two.mrp", "intB.mrp", "ShowB", "否"}, {0, 1, 2, 9}.Select(Function(c) Cell(1, c)).ToArray())
    End Sub

    <Fact>
    Public Sub RenamesByDisplayInternalAndCustomNameAndDropsTheExtension()
        AddToMain(Two())
        SelectOnly(M.LvMrp, 0, 1)
        ' Renaming by display name renames the files on disk. Renaming by internal name afterwards
        ' also updates each row's first column.
        Click(M.Mrp显示名)
        Assert.True(File.Exists(Path.Combine(Dir, "ShowA.mrp")) AndAlso File.Exists(Path.Combine(Dir, "ShowB.mrp")))
        Click(M.Mrp内部名)
        Assert.Equal({"intA.mrp", "intB.mrp"}, {Cell(0, 0), Cell(1, 0)})
        Assert.True(File.Exists(Path.Combine(Dir, "intA.mrp")) AndAlso File.Exists(Path.Combine(Dir, "intB.mrp")))
        SelectOnly(M.LvMrp, 1)
        Gui.Answer("custom.mrp")
        Click(M.Mrp自定义名)
        Assert.True(File.Exists(Path.Combine(Dir, "custom.mrp")))
        ' A name that is taken is refused with its error, and the row keeps its name.
        Gui.Answer("intA.mrp")
        Click(M.Mrp自定义名)
        ' The refusal message names the file that already exists, and neither row changes.
        Assert.Contains("intA.mrp", Gui.Said.Last())
        Assert.Equal({"intA.mrp", "custom.mrp"}, {Cell(0, 0), Cell(1, 0)})
        SelectOnly(M.LvMrp, 0, 1)
        ' Dropping the extension renames the files on disk too, not only the rows.
        Click(M.去掉后缀ToolStripMenuItem)
        Assert.Equal({"intA", "custom"}, {Cell(0, 0), Cell(1, 0)})
        Assert.True(File.Exists(Path.Combine(Dir, "intA")) AndAlso File.Exists(Path.Combine(Dir, "custom")))
    End Sub

    <Fact>
    Public Sub MovesCopiesDeletesFilesAndTheGeneratedFolders()
        AddToMain(Two())
        Dim copyTo = Directory.CreateDirectory(Path.Combine(Dir, "copy")).FullName, moveTo = Directory.CreateDirectory(Path.Combine(Dir, "move")).FullName
        SelectOnly(M.LvMrp, 0, 1)
        ' Each folder dialog gets its own queued path just before its click. The copy targets
        ' copyTo and the move targets moveTo.
        Gui.Answer(copyTo) : Click(M.Mrp复制文件)
        Gui.Answer(moveTo) : Click(M.Mrp移动文件)
        Assert.True(File.Exists(Path.Combine(copyTo, "one.mrp")) AndAlso File.Exists(Path.Combine(copyTo, "two.mrp")))
        Assert.True(File.Exists(Path.Combine(moveTo, "two.mrp")) AndAlso Not File.Exists(Path.Combine(Dir, "one.mrp")))
        ' The folders named after each internal name without ".mrp" stand for the generated
        ' folders. Mrp删除生成的文件夹 must find them next to the moved files.
        Directory.CreateDirectory(Path.Combine(moveTo, "intA")) : Directory.CreateDirectory(Path.Combine(moveTo, "intB"))
        Click(M.Mrp删除生成的文件夹)
        Assert.StartsWith("删除则无法恢复", Gui.Said.Last())
        Assert.False(Directory.Exists(Path.Combine(moveTo, "intA")) OrElse Directory.Exists(Path.Combine(moveTo, "intB")))
        Click(M.Mrp删除文件)
        ' Mrp删除文件 removes both the moved files and their rows.
        Assert.Empty(Directory.GetFiles(moveTo))
        Assert.Equal(0, Gui.Run(Function() M.LvMrp.Items.Count))
    End Sub

    <Fact>
    Public Sub WritesDisplayNameFromFileNameChangesAppIdAndTogglesVisibility()
        Dim files = Two()
        AddToMain(files)
        SelectOnly(M.LvMrp, 0, 1)
        Click(M.Mrp显示名2文件名)
        Assert.Equal("显示名更换完成2项。", Gui.Said.Last())
        ' The file name "one" replaces the display name at offset 28, and the rest of the 23 bytes
        ' checked is nulls.
        Assert.Equal("one" & New String(vbNullChar(0), 20), A.GetString(File.ReadAllBytes(files(0)), 28, 23))
        Gui.Do(Sub() M.Mrp输入编号.Text = "4321")
        ' Enter in the id box writes 4321 into both selected files.
        Gui.Raise(M.Mrp输入编号, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Click(M.Mrp一键列表可见切换)
        For Each f In files
            Dim b = File.ReadAllBytes(f)
            Assert.Equal(4321, BitConverter.ToInt32(b, 68))
            ' The id is kept twice, little-endian at 68 and big-endian at 192. Here 0x10E1 = 16 ×
            ' 256 + 225 = 4321.
            Assert.Equal(New Byte() {0, 0, &H10, &HE1}, b.Skip(192).Take(4).ToArray())
        Next
        ' The visibility toggle flips the lowest bit of the flags byte, so 5 becomes 4 and 4
        ' becomes 5. Column 9 swaps with it.
        Assert.Equal({4, 5}, files.Select(Function(f) CInt(File.ReadAllBytes(f)(76))).ToArray())
        Assert.Equal({"否", "是"}, {Cell(0, 9), Cell(1, 9)})
    End Sub

    <Fact>
    Public Sub MsgMrpEditsTheHeaderOnDiskRestoresAndCancels()
        Dim files = Two()
        AddToMain(files)
        SelectOnly(M.LvMrp, 0)
        Gui.Answer(New Action(Of Form)(Sub(f)
                                           Dim d = CType(f, Mrp编辑助手.MsgMrp)
                                           ' btResume brings back the display name from the file,
                                           ' so "Lost" never reaches the disk.
                                           d.txtXs.Text = "Lost" : d.btResume.PerformClick()
                                           ' Writer, id 77 and version 9 are written when btOK is
                                           ' clicked. Ticking ckbNotView clears the flag's lowest
                                           ' bit, so 5 becomes 4.
                                           d.txtZz.Text = "Writer" : d.txtBh.Text = "77" : d.txtBb.Text = "9" : d.ckbNotView.Checked = True
                                           d.btOK.PerformClick()
                                       End Sub))
        Click(M.Mrp编辑信息)
        Dim b = File.ReadAllBytes(files(0))
        Assert.Equal("ShowA", A.GetString(b, 28, 23).TrimEnd(vbNullChar(0)))
        Assert.Equal("Writer", A.GetString(b, 88, 39).TrimEnd(vbNullChar(0)))
        Assert.Equal({77, 9, 4}, {BitConverter.ToInt32(b, 68), BitConverter.ToInt32(b, 72), CInt(b(76))})
        ' Id and version are also written big-endian at offsets 192 and 196, matching the fields
        ' at 68 and 72.
        Assert.Equal(New Byte() {0, 0, 0, 77, 0, 0, 0, 9}, b.Skip(192).Take(8).ToArray())
        Assert.Equal({"Writer", "否"}, {Cell(0, 5), Cell(0, 9)})
        SelectOnly(M.LvMrp, 1)
        Dim before = File.ReadAllBytes(files(1))
        Gui.Answer(New Action(Of Form)(Sub(f)
                                           CType(f, Mrp编辑助手.MsgMrp).txtXs.Text = "Nope"
                                           CType(f, Mrp编辑助手.MsgMrp).btCancel.PerformClick()
                                       End Sub))
        Click(M.Mrp编辑信息)
        ' Cancel leaves the file byte for byte as it was.
        Assert.Equal(before, File.ReadAllBytes(files(1)))
        ' An ID that is not a number is refused before anything is written.
        Gui.Answer(New Action(Of Form)(Sub(f)
                                           Dim d = CType(f, Mrp编辑助手.MsgMrp)
                                           d.txtXs.Text = "Half" : d.txtBh.Text = "x"
                                           ' The clicks are posted to run after this answer
                                           ' returns. The message box that btOK opens is then
                                           ' answered by a later timer tick. Finally makes sure
                                           ' btCancel still closes the dialog.
                                           d.BeginInvoke(New Action(Sub()
                                                                        Try
                                                                            d.btOK.PerformClick()
                                                                        Finally
                                                                            d.btCancel.PerformClick()
                                                                        End Try
                                                                    End Sub))
                                       End Sub))
        Click(M.Mrp编辑信息)
        Assert.Equal(before, File.ReadAllBytes(files(1)))
        Assert.Equal("编号或版本无效", Gui.Said.Last())
    End Sub

    <Fact>
    Public Sub OpensTheFilesFolder()
        Dim log = Path.Combine(Dir, "explorer.log"), pathVar = Environment.GetEnvironmentVariable("PATH")
        ' Main calls "Explorer" (capital E): the explorer stand-in is linked under that name until stubs/bin-standins has it.
        Process.Start("ln", "-s " & pathVar.Split(":"c).Select(Function(d) Path.Combine(d, "explorer")).First(AddressOf File.Exists) & " " & Path.Combine(Dir, "Explorer")).WaitForExit()
        Environment.SetEnvironmentVariable("STANDIN_LOG", log)
        ' Dir goes first on PATH so the "Explorer" link is found. PATH is a process-wide setting,
        ' so it is put back in Finally.
        Environment.SetEnvironmentVariable("PATH", Dir & ":" & pathVar)
        Try
            AddToMain(Two())
            SelectOnly(M.LvMrp, 1)
            Click(M.Mrp打开文件目录)
            AppStart.WaitFor(Function() File.Exists(log))
            Assert.Contains("/select,", File.ReadAllText(log))
            Assert.Contains("two.mrp", File.ReadAllText(log))
        Finally
            Environment.SetEnvironmentVariable("STANDIN_LOG", Nothing)
            Environment.SetEnvironmentVariable("PATH", pathVar)
        End Try
    End Sub

    <Fact>
    Public Sub OpensAnMrpByMenuOrDoubleClickAndListsItsEntries()
        Dim files = Two()
        Dim e = Open(files(0))
        Assert.True(Gui.Run(Function() e.Visible))
        ' Edit_Mrp's title is "MRP解压/打包_" followed by the package's file name.
        Assert.Equal("MRP解压/打包_one.mrp", Txt(e))
        Assert.Equal({"a.txt", "b.bin"}, Names(e))
        Assert.Equal({"alpha", A.GetString(New Byte() {1, 2, 3})}, {Data(e, 0), Data(e, 1)})
        ' Column 3 is the stored size, 3 for the raw b.bin.
        Assert.Equal("3", Gui.Run(Function() e.LvMrp.Items(1).SubItems(3).Text))
        Assert.Equal("ShowA", Txt(e.txtXs).TrimEnd(vbNullChar(0)))
        AddToMain(files(1))
        SelectOnly(M.LvMrp, 1)
        ' A double-click on Main's list opens the selected package just as the menu does.
        Gui.Raise(M.LvMrp, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"c.txt"}, Names(Ed()))
    End Sub

    <Fact>
    Public Sub NewMrpFromTheTemplateAndNewEBookWithItsThreeEntries()
        ' With MrpHead.hd removed, Mrp新建 starts from its built-in header: 240 bytes long, 240 at
        ' offset 12 and an odd flags byte.
        File.Delete(Path.Combine(AppStart.Home, "Mrper", "MrpHead.hd"))
        Click(M.Mrp新建)
        Dim e = Ed()
        Assert.Equal({"NewMrp.mrp", "NewMrp", "MRP解压/打包_NewMrp.mrp"}, {Txt(e.txtNb), Txt(e.txtXs), Txt(e)})
        Dim head = Gui.Run(Function() CType(e.Tag, Byte()))
        Assert.Equal({240, 240, 1}, {BitConverter.ToInt32(head, 12), head.Length, head(76) Mod 2})
        Click(M.Mrp新建Mrp电子书)
        Assert.Equal({"start.mr", "menu_MyEBook.txt", "MyEBook.con"}, Names(e))
        Assert.StartsWith("APPID", Data(e, 0))
        ' Splitting on "title" yields one more piece than there are matches. Three pieces
        ' therefore mean start.mr holds the tag twice.
        Assert.Equal(2, Data(e, 0).Split({"title"}, StringSplitOptions.None).Length - 1)
        Assert.StartsWith(Chr(12) & "|" & vbCrLf, Data(e, 2))
    End Sub

    <Fact>
    Public Sub PreviewsTextPictureAndRawImageKeepsWidthsAndSavesTheImage()
        Dim rs = Path.Combine(AppStart.Home, "Mrper", "Mrper.rs")
        ' Lines starting with "2468=" are records for the raw entry, whose length is 2468 bytes.
        ' They are dropped before and after the test, so an earlier run's width cannot change what
        ' is shown.
        Dim drop = Sub() If File.Exists(rs) Then File.WriteAllLines(rs, File.ReadAllLines(rs).Where(Function(l) Not l.StartsWith("2468=")).ToArray())
        drop()
        Dim png As New MemoryStream
        Call New Bitmap(3, 2).Save(png, Imaging.ImageFormat.Png)
        ' The four entries are a UTF-16 text, a 3×2 PNG, a raw 2468-byte image and a GJ picture.
        ' Their rows are 0 to 3.
        Dim e = Open(MakeMrp("p.mrp", "p", "p", 1, "t.txt", Gz(Text.Encoding.Unicode.GetBytes("Hi")), "p.png", png.ToArray(), "r.bmp", Gz(New Byte(2467) {}), "g.bin", Gz(New Byte() {71, 74, 9, 0, 1, 0, 2, 0, 1, 1, 0, 0, &HFF, &HFF, &H80, &H80})))
        Try
            SelectOnly(e.LvMrp, 0)
            Dim shown = {e.Ansi编码, e.UTF8编码, e.Unicode编码, e.BigEnUni编码, e.UTF7编码, e.UTF32编码}.Select(Function(i) Gui.Run(Function()
                                                                                                                           i.PerformClick() : Return e.txtMrp.Text
                                                                                                                       End Function)).ToArray()
            ' The text's UTF-16LE bytes read as single-byte text give four characters, as UTF-16LE
            ' they give "Hi", and read big-endian they give two other characters.
            Assert.Equal({"H i ", "H i ", "Hi", "䠀椀"}, shown.Take(4).ToArray())
            SelectOnly(e.LvMrp, 1)
            Assert.Equal({"3", "2"}, {Txt(e.txtWidth), Txt(e.txtHeight)})
            ' A 1-bit GJ picture 9 pixels wide ends its row in seven pad pixels.
            SelectOnly(e.LvMrp, 3)
            Assert.Equal({"9", "1"}, {Txt(e.txtWidth), Txt(e.txtHeight)})
            Assert.Equal({Color.FromArgb(248, 252, 248), Color.FromArgb(0, 0, 0), Color.FromArgb(248, 252, 248)}, Gui.Run(Function() {0, 1, 8}.Select(Function(x) CType(e.pctMrp.Image, Bitmap).GetPixel(x, 0)).ToArray()))
            SelectOnly(e.LvMrp, 2)
            ' The guessed size assumes two bytes per pixel: 617 × 2 × 2 = 2468 bytes.
            Assert.Equal({"617", "2"}, {Txt(e.txtWidth), Txt(e.txtHeight)})
            UI(Sub() e.btMinus16.PerformClick(), Sub() e.btAdd4.PerformClick())
            ' 617 − 16 + 4 = 605.
            Assert.Equal("605", Txt(e.txtWidth))
            ' A width that is not a number is left as it is by the keys, the wheel and the buttons; a
            ' locked one gives way to a guessed width.
            Gui.Do(Sub() e.txtWidth.Text = "ab")
            For Each k In {Keys.Return, Keys.Up, Keys.Down} : Gui.Raise(e.txtWidth, "OnKeyDown", New KeyEventArgs(k)) : Next
            Gui.Raise(e.txtWidth, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
            UI(Sub() e.btAdd1.PerformClick(), Sub() e.btMinus1.PerformClick())
            Assert.Equal("ab", Txt(e.txtWidth))
            Gui.Do(Sub() e.ckbLockWidth.Checked = True)
            SelectOnly(e.LvMrp, 0) : SelectOnly(e.LvMrp, 2)
            ' A locked width that is not a number is replaced by the guessed 617 when the entry is
            ' selected again.
            Assert.Equal("617", Txt(e.txtWidth))
            Gui.Do(Sub() e.ckbLockWidth.Checked = False)
            UI(Sub() e.bt240.PerformClick(), Sub() e.btAddSource.PerformClick())
            ' With width 240, 2468 / (240 × 2) = 5.14, so the height is 5. btAddSource records
            ' "2468=240" in Mrper.rs.
            Assert.Equal({"240", "5"}, {Txt(e.txtWidth), Txt(e.txtHeight)})
            Gui.Do(Sub() S.ckbResource.Checked = True)
            SelectOnly(e.LvMrp, 0) : SelectOnly(e.LvMrp, 2)
            ' With ckbResource ticked, the recorded width 240 is used instead of a guess.
            Assert.Equal("240", Txt(e.txtWidth))
            Gui.Answer(DialogResult.No)
            UI(Sub() e.bt176.PerformClick(), Sub() e.btAddSource.PerformClick())
            ' Adding a second width for the same size asks before overwriting. No keeps the old
            ' record, "2468=240".
            Assert.Equal("已经存在相应记录，是否覆盖？", Gui.Said.Last())
            Assert.Contains("2468=240", File.ReadAllLines(rs))
            Dim saved = Path.Combine(Dir, "fixed.bmp")
            Gui.Answer(saved)
            Gui.Do(Sub() e.btResume.PerformClick())
            ' The image is saved at the width shown, 176, and the height that follows from it:
            ' 2468 / (176 × 2) = 7.01, so 7.
            Using b As New Bitmap(saved) : Assert.Equal({176, 7}, {b.Width, b.Height}) : End Using
        Finally
            drop()
        End Try
    End Sub

    <Fact>
    Public Sub EditsAnEntrysTextAndSavesItBack()
        Dim e = Open(Two()(0))
        SelectOnly(e.LvMrp, 0)
        Gui.Do(Sub() e.Ansi编码.PerformClick())
        Assert.Equal("alpha", Txt(e.txtMrp))
        Gui.Do(Sub() e.txtMrp.Text = "changed text")
        Gui.Do(Sub() e.ts保存.PerformClick())
        ' The saved text starts with the preamble of Text.Encoding.Default, followed by its ASCII
        ' bytes.
        Dim expected = Text.Encoding.Default.GetPreamble().Concat(A.GetBytes("changed text")).ToArray()
        Assert.Equal(expected, UnGz(Gui.Run(Function() CType(e.LvMrp.Items(0).Tag, Byte()))))
        ' Column 3 holds the stored length, which is the gzipped Tag here, and column 4 the
        ' unpacked length.
        Assert.Equal({CStr(Gui.Run(Function() CType(e.LvMrp.Items(0).Tag, Byte()).Length)), CStr(expected.Length)}, {Gui.Run(Function() e.LvMrp.Items(0).SubItems(3).Text), Gui.Run(Function() e.LvMrp.Items(0).SubItems(4).Text)})
        Gui.Answer(Path.Combine(Dir, "copy.txt"))
        Gui.Do(Sub() e.ts另存为.PerformClick())
        ' Save-as writes the unpacked bytes, not the stored ones.
        Assert.Equal(expected, File.ReadAllBytes(Path.Combine(Dir, "copy.txt")))
    End Sub

    <Fact>
    Public Sub ExtractsSelectedOrAllEntriesDecompressedAndRaw()
        Dim e = Open(Two()(0))
        Dim out = Path.Combine(Dir, "out"), all = Path.Combine(Dir, "all"), raw = Path.Combine(Dir, "raw")
        Gui.Do(Sub() e.txtLj.Text = out)
        SelectOnly(e.LvMrp, 0, 1)
        ' Each extract action asks one question, and No is queued for it. Mrp解压到文件夹 writes only
        ' the selected entries, unpacked.
        Gui.Answer(DialogResult.No) : Click(e.Mrp解压到文件夹)
        Assert.Equal("alpha", File.ReadAllText(Path.Combine(out, "a.txt")))
        Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes(Path.Combine(out, "b.bin")))
        Gui.Do(Sub() e.txtLj.Text = all)
        Gui.Answer(DialogResult.No) : Click(e.Mrp解压全部文件)
        Assert.Equal("alpha", File.ReadAllText(Path.Combine(all, "a.txt")))
        Assert.True(File.Exists(Path.Combine(all, "b.bin")))
        Gui.Do(Sub() e.txtLj.Text = raw)
        Gui.Answer(DialogResult.No) : Click(e.Mrp提取到文件夹)
        ' Mrp提取到文件夹 writes the stored bytes as they are, so a.txt is still gzipped.
        Assert.Equal(Gz(A.GetBytes("alpha")), File.ReadAllBytes(Path.Combine(raw, "a.txt")))
        Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes(Path.Combine(raw, "b.bin")))
    End Sub

    <Fact>
    Public Sub ExtractsAndOpensInTheConfiguredHexEditorOrMiniHex()
        Dim e = Open(Two()(0))
        Dim log = Path.Combine(Dir, "hex.log"), tool = Path.Combine(Dir, "hex.sh")
        ' The script appends its first argument to the log, one line per file it is asked to open.
        File.WriteAllText(tool, "#!/bin/sh" & vbLf & "printf '%s\n' ""$1"" >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x " & tool).WaitForExit()
        UI(Sub() S.txtMRPHex.Text = tool, Sub() e.txtLj.Text = Path.Combine(Dir, "hexout"))
        SelectOnly(e.LvMrp, 0, 1)
        Click(e.Mrp解压并MiniHex)
        ' The configured editor runs once per selected entry, so two log lines mean both were
        ' extracted and opened.
        AppStart.WaitFor(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Length = 2)
        ' Only the last path part is compared, whether the program used backslashes or slashes.
        ' The entries are sorted because the two launches may finish in any order.
        Assert.Equal({"a.txt", "b.bin"}, File.ReadAllLines(log).Select(Function(l) l.Split("\"c, "/"c).Last()).OrderBy(Function(x) x).ToArray())
        Assert.Equal("alpha", File.ReadAllText(Path.Combine(Dir, "hexout", "a.txt")))
        ' With no hex editor configured, MiniHex is started instead. Its processes are found
        ' through /proc and killed so none outlive the test.
        UI(Sub() S.txtMRPHex.Text = "", Sub() e.txtLj.Text = Path.Combine(Dir, "minihex"))
        Click(e.Mrp提取并MiniHex)
        AppStart.WaitFor(Function() Viewers().Length = 2)
        For Each id In Viewers() : Process.GetProcessById(id).Kill() : Next
        Assert.Empty(Gui.Said)
    End Sub

    <Fact>
    Public Sub ImportsByMenuAndDropThroughGzipMergingMrpAndConvertingBmp()
        Click(M.Mrp新建)
        Dim e = Ed(), txt = Path.Combine(Dir, "n.txt"), bmp = Path.Combine(Dir, "pic.bmp")
        File.WriteAllText(txt, "new entry")
        Using b As New Bitmap(2, 1)
            b.SetPixel(0, 0, Color.Red) : b.SetPixel(1, 0, Color.Blue) : b.Save(bmp, Imaging.ImageFormat.Bmp)
        End Using
        ' A text file and a whole package are imported together. The package's entries are merged
        ' in after n.txt.
        Gui.Answer(CObj(New String() {txt, Two()(0)}))
        Click(e.Mrp导入文件)
        Assert.Equal({"n.txt", "a.txt", "b.bin"}, Names(e))
        Assert.Equal("new entry", Data(e, 0))
        ' An imported text is stored gzipped, so its Tag starts with 0x1F.
        Assert.Equal(&H1F, Gui.Run(Function() CType(e.LvMrp.Items(0).Tag, Byte())(0)))
        Gui.Raise(e.LvMrp, "OnDragDrop", Gui.FileDrop(bmp))
        Assert.Equal("pic.bmp", Names(e).Last())
        ' The dropped 2×1 BMP is converted to raw pixels, two bytes per pixel, four bytes in all.
        Assert.Equal(New Byte() {0, 248, 31, 0}, Bytes(e, 3))
        File.WriteAllText(txt, "replaced")
        ' The path answers the file dialog and Yes answers the replace question. The entry is
        ' replaced in place, so the count stays 4.
        Gui.Answer(txt, DialogResult.Yes)
        Click(e.Mrp导入文件)
        Assert.Equal("发现同文件名文件，是否替换？", Gui.Said.Last())
        Assert.Equal({4, "replaced"}, {Names(e).Length, Data(e, 0)})
        Dim empty = Path.Combine(Dir, "e.txt")
        File.WriteAllBytes(empty, {})
        Gui.Raise(e.LvMrp, "OnDragDrop", Gui.FileDrop(empty))
        ' A dropped empty file still becomes an entry, with empty contents.
        Assert.Equal({"e.txt", ""}, {Names(e).Last(), Data(e, 4)})
    End Sub

    <Fact>
    Public Sub RenamesMovesRemovesClearsSelectsAndSearchesEntries()
        Dim e = Open(MakeMrp("m.mrp", "m", "m", 1, "x1.txt", New Byte() {1}, "x2.txt", New Byte() {2}, "y3.txt", New Byte() {3}))
        SelectOnly(e.LvMrp, 0)
        ' The queued name answers the rename prompt. Move up and move down then reorder the rows
        ' one place at a time.
        Gui.Answer("z0.txt")
        Click(e.Mrp文件更名)
        SelectOnly(e.LvMrp, 2)
        Click(e.Mrp选中上移)
        Assert.Equal({"z0.txt", "y3.txt", "x2.txt"}, Names(e))
        SelectOnly(e.LvMrp, 0)
        Click(e.Mrp选中下移)
        Assert.Equal({"y3.txt", "z0.txt", "x2.txt"}, Names(e))
        Click(e.Mrp全选)
        Assert.Equal(3, Gui.Run(Function() e.LvMrp.SelectedItems.Count))
        Gui.Do(Sub() e.txtSearch.Text = "x2")
        ' Enter in the search box selects only the rows whose names contain the text, replacing
        ' the select-all.
        Gui.Raise(e.txtSearch, "OnKeyDown", New KeyEventArgs(Keys.Return))
        Assert.Equal({"x2.txt"}, Gui.Run(Function() e.LvMrp.SelectedItems.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(1).Text).ToArray()))
        Click(e.Mrp清除选中文件)
        Assert.Equal({"y3.txt", "z0.txt"}, Names(e))
        Click(e.Mrp清空文件)
        Assert.Empty(Names(e))
    End Sub

    <Fact>
    Public Sub SuperFindReplaceReimportsEverySelectedRow()
        Dim e = Open(MakeMrp("f.mrp", "f", "f", 1, "a.txt", Gz(A.GetBytes("old a")), "b.txt", Gz(A.GetBytes("old b")), "c.txt", Gz(A.GetBytes("old c")), "d.txt", Gz(A.GetBytes("old d"))))
        Dim src = Directory.CreateDirectory(Path.Combine(Dir, "src")).FullName
        For Each n In {"a", "b", "c"} : File.WriteAllText(Path.Combine(src, n & ".txt"), "new " & n) : Next
        Gui.Do(Sub() e.txtLj.Text = src)
        SelectOnly(e.LvMrp, 1, 2, 3)
        ' Each selected row is replaced by the file of the same name in txtLj. a.txt is not
        ' selected and keeps "old a".
        Click(e.Mrp超级查找替换)
        Assert.Equal({"old a", "new b", "new c", "old d"}, Enumerable.Range(0, 4).Select(Function(r) Data(e, r)).ToArray())
        ' d.txt is missing from the folder, so it keeps its data and its name is reported in a
        ' message.
        Assert.Equal({"没找到""d.txt""文件"}, Gui.Said.ToArray())
    End Sub

    <Fact>
    Public Sub PacksIntoAnMrpThatReopensAndPacksEachEntryAlone()
        Dim e = Open(Two()(0)), out = Path.Combine(Dir, "out")
        ' Only the display name is changed before packing. The reopened header keeps every other
        ' field of one.mrp.
        UI(Sub() e.txtLj.Text = out, Sub() e.txtXs.Text = "Packed")
        Gui.Answer(DialogResult.No) : Click(e.Mrp打包)
        ' Mrp各文件分别打包 writes one package per entry, named after the entry with ".mrp" added.
        Gui.Answer(DialogResult.No) : Click(e.Mrp各文件分别打包)
        Gui.Do(Sub() e.Close())
        Dim r = Open(Path.Combine(out, "one.mrp"))
        Assert.Equal({"a.txt", "b.bin"}, Names(r))
        Assert.Equal({"alpha", A.GetString(New Byte() {1, 2, 3})}, {Data(r, 0), Data(r, 1)})
        ' The repacked file was added last, so its row is the list's last.
        Dim row = Gui.Run(Function() M.LvMrp.Items.Count) - 1
        Assert.Equal({"intA.mrp", "Packed", "1234", "3", "Author", "About ShowA", "是", "2"}, {1, 2, 3, 4, 5, 8, 9, 10}.Select(Function(c) Cell(row, c)).ToArray())
        Gui.Do(Sub() r.Close())
        Assert.Equal("alpha", Data(Open(Path.Combine(out, "a.txt.mrp")), 0))
        Assert.Equal({"b.bin"}, Names(Open(Path.Combine(out, "b.bin.mrp"))))
    End Sub

    <Fact>
    Public Sub EditsHeaderFieldsAndKeepsThemAsTheTemplate()
        Dim hd = Path.Combine(AppStart.Home, "Mrper", "MrpHead.hd")
        Try
            Click(M.Mrp新建)
            Dim e = Ed()
            ' btHead saves the current header as MrpHead.hd, and the next Mrp新建 starts from it.
            UI(Sub() e.txtNb.Text = "tmpl.mrp", Sub() e.txtXs.Text = "Template", Sub() e.txtJs.Text = "Kept text", Sub() e.btHead.PerformClick())
            Dim b = File.ReadAllBytes(hd)
            Assert.Equal({240, 240}, {b.Length, BitConverter.ToInt32(b, 12)})
            ' The internal name is read from 16 in a 12-byte field, the display name from 28 in a
            ' 24-byte field, and the text from 128 in a 64-byte field.
            Assert.Equal({"tmpl.mrp", "Template", "Kept text"}, {A.GetString(b, 16, 12), A.GetString(b, 28, 24), A.GetString(b, 128, 64)}.Select(Function(s) s.TrimEnd(vbNullChar(0))).ToArray())
            Gui.Do(Sub() e.Close())
            Click(M.Mrp新建)
            Assert.Equal({"tmpl.mrp", "Template", "Kept text"}, {Txt(Ed().txtNb), Txt(Ed().txtXs), Txt(Ed().txtJs)})
        Finally
            ' The template is removed so later tests get the built-in header.
            File.Delete(hd)
        End Try
    End Sub

    <Fact>
    Public Sub HexEditorViewsFindsEditsSavesAndSavesAs()
        Dim e = Open(MakeMrp("h.mrp", "h", "h", 1, "h.bin", Gz(A.GetBytes("0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcd")), "g.dat", New Byte() {9}))
        SelectOnly(e.LvMrp, 0)
        Click(e.Mrp进制编辑)
        Dim h = Gui.DefaultForm(Of Mrp编辑助手.HexEditor)()
        Assert.True(Gui.Run(Function() h.Visible))
        ' The window is titled with the entry's name, and the status shows the unpacked length, 40
        ' bytes.
        Assert.Equal({"h.bin", "总长度:40"}, {Txt(h), Gui.Run(Function() h.Status1.Text)})
        UI(Sub() h.ts搜索文本.Text = "KLM", Sub() h.ts查找文本.PerformClick())
        ' "KLM" starts after ten digits and ten letters, so its first byte is at offset 20.
        Assert.Equal(20, CInt(Gui.Field(h, "strPos")))
        Gui.Raise(h.pctText, "OnClick", EventArgs.Empty)
        ' After a click on the text pane, a typed character replaces the byte at the cursor. 'q'
        ' replaces 'K' at 20 and the cursor moves on to 21.
        Gui.Raise(h, "OnKeyPress", New KeyPressEventArgs("q"c))
        SelectOnly(e.LvMrp, 1)
        ' Another row is selected before saving. The editor still writes back to the entry it was
        ' opened on, entry 0.
        Click(h.ts保存)
        Assert.Equal("0123456789ABCDEFGHIJqLMNOPQRSTUVWXYZabcd", Data(e, 0))
        Gui.Answer(Path.Combine(Dir, "h.out"))
        Click(h.ts另存为)
        Assert.Equal("0123456789ABCDEFGHIJqLMNOPQRSTUVWXYZabcd", File.ReadAllText(Path.Combine(Dir, "h.out")))
        ' A click on the left of the byte box picks its first digit, and two typed digits replace the byte.
        Gui.Raise(h.pctByte, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 3, 5, 0))
        Gui.Raise(h.pctByte, "OnClick", EventArgs.Empty)
        Gui.Raise(h, "OnKeyPress", New KeyPressEventArgs("7"c))
        Gui.Raise(h, "OnKeyPress", New KeyPressEventArgs("5"c))
        Gui.Answer(Path.Combine(Dir, "h2.out"))
        Click(h.ts另存为)
        Assert.Equal("0123456789ABCDEFGHIJquMNOPQRSTUVWXYZabcd", File.ReadAllText(Path.Combine(Dir, "h2.out")))
        Assert.Empty(Gui.Errors)
    End Sub

    <Fact>
    Public Sub HexEditorFindAndFindNextPutTheCursorOnEachMatch()
        Dim text = New String("."c, 900) & "needle" & New String("."c, 44) & "needle" & New String("."c, 44)
        Dim e = Open(MakeMrp("f.mrp", "f", "f", 1, "f.bin", Gz(A.GetBytes(text))))
        SelectOnly(e.LvMrp, 0)
        Click(e.Mrp进制编辑)
        Dim h = Gui.DefaultForm(Of Mrp编辑助手.HexEditor)()
        UI(Sub() h.ts搜索文本.Text = "needle", Sub() h.ts查找文本.PerformClick())
        ' Offset 900 lies in 16-byte rows at 900 = 56 × 16 + 4, so the cursor box is at column 4,
        ' row 56. The next match, 950 = 59 × 16 + 6, gives column 6, row 59.
        Assert.Equal("偏移：900 4,56", Cursor(h))
        Click(h.ts继续查找)
        Assert.Equal("偏移：950 6,59", Cursor(h))
        Assert.Empty(Gui.Errors)
    End Sub

    ''' <summary>The status, then the cursor box's column and row in the data.</summary>
    Private Shared Function Cursor(ByVal h As Mrp编辑助手.HexEditor) As String
        ' Columns are 22 pixels wide starting at x = 80, and rows are 18 pixels high below the
        ' toolbar. The scroll value is added, so the row counts from the start of the data.
        Return Gui.Run(Function() h.Status2.Text & " " & (h.pctByte.Left - 80) \ 22 & "," & (h.VScbHex.Value + (h.pctByte.Top - h.tsHex.Height) \ 18))
    End Function

    <Fact>
    Public Sub HexEditorFindsTextInTheEncodingChosenInItsBox()
        Dim e = Open(MakeMrp("u.mrp", "u", "u", 1, "t_uni.txt", Gz(Text.Encoding.Unicode.GetBytes("Unicode 统一码")), "t_be.txt", Gz(Text.Encoding.BigEndianUnicode.GetBytes("BigEndian 大端"))))
        ' "Unicode " is 8 characters and "BigEndian " is 10, each 2 bytes in UTF-16. The matches
        ' start at 16 (column 0, row 1) and 20 (column 4, row 1).
        For Each c In {"0 Unicode 统一码 偏移：16 0,1", "1 BigEndianUnicode 大端 偏移：20 4,1"}
            Dim p = c.Split(" "c)
            SelectOnly(e.LvMrp, CInt(p(0)))
            Click(e.Mrp进制编辑)
            Dim h = Gui.DefaultForm(Of Mrp编辑助手.HexEditor)()
            UI(Sub() h.tsCodeTpye.SelectedItem = p(1), Sub() h.ts搜索文本.Text = p(2), Sub() h.ts查找文本.PerformClick())
            Assert.Equal(p(3) & " " & p(4), Cursor(h))
        Next
    End Sub

    <Fact>
    Public Sub HexEditorFindHexPutsTheCursorOnTheMatch()
        ' The bytes run 0x20 to 0x47, with "needle" written over offsets 3 and 25. "?@AB" is then
        ' found at 0x3F − 0x20 = 31, which is column 15, row 1.
        Dim b = Enumerable.Range(&H20, 40).Select(Function(v) CByte(v)).ToArray()
        A.GetBytes("needle").CopyTo(b, 3) : A.GetBytes("needle").CopyTo(b, 25)
        Dim e = Open(MakeMrp("x.mrp", "x", "x", 1, "x.bin", Gz(b)))
        SelectOnly(e.LvMrp, 0)
        Click(e.Mrp进制编辑)
        Dim h = Gui.DefaultForm(Of Mrp编辑助手.HexEditor)()
        For Each c In {"needle 偏移：3 3,0", "?@AB 偏移：31 15,1"}
            ' The cursor is put on byte 7 first, yet the first "needle" is still reported at
            ' offset 3, as the first expected case shows.
            Gui.Raise(h.pctHex, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 80 + 22 * 7, 5, 0))
            UI(Sub() h.ts搜索文本.Text = c.Split(" "c)(0), Sub() h.ts查找16进制数.PerformClick())
            Assert.Equal(c.Substring(c.IndexOf(" "c) + 1), Cursor(h))
        Next
        Assert.Empty(Gui.Errors)
    End Sub

    <Fact>
    Public Sub HexEditorOpenedAgainOnAShorterEntryStartsAtByteZero()
        Dim e = Open(MakeMrp("r.mrp", "r", "r", 1, "long.bin", Gz(New Byte(999) {}), "short.bin", Gz(A.GetBytes("0123456789012345678901234567890123456789"))))
        SelectOnly(e.LvMrp, 0)
        Click(e.Mrp进制编辑)
        Dim h = Gui.DefaultForm(Of Mrp编辑助手.HexEditor)()
        ' A click in column 3 of row 19 is at offset 19 × 16 + 3 = 307.
        Gui.Raise(h.pctHex, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 80 + 22 * 3, 18 * 19 + 5, 0))
        Assert.Equal("偏移：307", Gui.Run(Function() h.Status2.Text))
        SelectOnly(e.LvMrp, 1)
        Click(e.Mrp进制编辑)
        ' Opened again on a 40-byte entry, the editor starts at offset 0, whose byte is the digit
        ' '0', value 48.
        Assert.Equal({"short.bin", "偏移：0", "当前值：48"}, Gui.Run(Function() {h.Text, h.Status2.Text, h.Status3.Text}))
        Assert.Empty(Gui.Said)
    End Sub

    <Fact>
    Public Sub MistakesAreRefused_EmptyPackNamesOutsideTheFolderEmptyHexEntry()
        Click(M.Mrp新建)
        Dim pack = Path.Combine(Dir, "pack")
        Gui.Do(Sub() Ed().txtLj.Text = pack)
        ' Packing a new package with no entries creates no output folder.
        Click(Ed().Mrp打包)
        Assert.False(Directory.Exists(pack))
        Dim e = Open(MakeMrp("bad.mrp", "b", "b", 1, "..\esc.txt", Gz(A.GetBytes("x")), "empty.dat", New Byte() {}))
        Gui.Do(Sub() e.txtLj.Text = Path.Combine(Dir, "out"))
        SelectOnly(e.LvMrp, 0)
        ' One No is queued for each of the four actions that follow.
        Gui.Answer(DialogResult.No, DialogResult.No, DialogResult.No, DialogResult.No)
        Click(e.Mrp解压到文件夹) : Click(e.Mrp提取到文件夹) : Click(e.Mrp解压全部文件) : Click(e.Mrp各文件分别打包)
        ' The entry named "..\esc.txt" is written nowhere outside the output folder. Only
        ' empty.dat is packed on its own.
        Assert.Empty(Directory.GetFiles(Dir, "esc*"))
        Assert.Equal({"empty.dat.mrp"}, Directory.GetFiles(Path.Combine(Dir, "out"), "*.mrp").Select(Function(f) Path.GetFileName(f)).ToArray())
        SelectOnly(e.LvMrp, 1)
        Click(e.Mrp进制编辑)
        ' An entry with no bytes is refused by the hex editor with a message.
        Assert.Equal("文件内没有内容，请选择其他文件！", Gui.Said.Last())
    End Sub

    <Fact>
    Public Sub DamagedFilesAndBadNumbersShowTheirMessages()
        Dim bad = MakeMrp("cut.mrp", "c", "c", 1, "a.txt", New Byte() {1})
        ' Setting offset 12 to 99999 makes the package invalid. Opening it shows the damage
        ' message, and no Edit_Mrp form is left open.
        Dim b = File.ReadAllBytes(bad) : Array.Copy(BitConverter.GetBytes(99999), 0, b, 12, 4) : File.WriteAllBytes(bad, b)
        Open(bad)
        Assert.Equal("请确保你加入的文件存在且未损坏", Gui.Said.Last())
        Assert.False(Gui.Run(Function() Application.OpenForms.OfType(Of Mrp编辑助手.Edit_Mrp)().Any()))
        Gui.Do(Sub() M.Mrp输入编号.Text = "abc")
        ' An id that is not a number leaves 1234 at offset 68. Its message is the second one
        ' counted.
        Gui.Raise(M.Mrp输入编号, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(1234, BitConverter.ToInt32(File.ReadAllBytes(bad), 68))
        Assert.Equal(2, Gui.Said.Count)
        Assert.Empty(Gui.Errors)
    End Sub
End Class
