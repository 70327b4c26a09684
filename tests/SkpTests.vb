''' <summary>The SKP tab of Main, the Edit_Skp picture-package editor, MsgSkp and DoSkpJpg.</summary>
Public Class SkpTests
    ''' <summary>
    ''' Encodes a solid-colour bitmap of w×h (24×32 unless given) in fmt, or JPEG when fmt is
    ''' Nothing, and returns the bytes. The tests rely on equal arguments giving equal arrays. For
    ''' example, Jpg(Color.FromArgb(80, 0, 0)) is compared with the picture bytes of MakeSkp's
    ''' second record.
    ''' </summary>
    Private Shared Function Jpg(ByVal c As Color, Optional ByVal w As Integer = 24, Optional ByVal h As Integer = 32, Optional ByVal fmt As Imaging.ImageFormat = Nothing) As Byte()
        Using b As New Bitmap(w, h), g = Graphics.FromImage(b), m As New MemoryStream
            g.Clear(c)
            b.Save(m, If(fmt, Imaging.ImageFormat.Jpeg))
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Big-endian 32-bit form: shifts bind tighter than And, so each byte is one masked shift. For
    ''' 320 (&amp;H140) it gives {0, 0, 1, 64}.
    ''' </summary>
    Private Shared Function BE(ByVal v As Integer) As Byte()
        Return {CByte(v >> 24 And 255), CByte(v >> 16 And 255), CByte(v >> 8 And 255), CByte(v And 255)}
    End Function

    ''' <summary>Writes an SKP package by the format: head, three head images, count, offsets, records.</summary>
    Private Shared Function MakeSkp(ByVal file As String, ByVal name As String, ByVal intro As String, ByVal pics As Integer) As String
        ' Offsets 0–15 are zero, width 240 and height 320 sit at 16 and 20, and 56 zero bytes pad
        ' to offset 80. The name and intro lengths use String.Length, so only ASCII text keeps the
        ' length fields equal to the byte counts.
        Dim s As New List(Of Byte)(New Byte(15) {})
        s.AddRange(BE(240)) : s.AddRange(BE(320)) : s.AddRange(New Byte(55) {})
        s.AddRange(BE(name.Length)) : s.AddRange(Text.Encoding.ASCII.GetBytes(name)) : s.AddRange(BE(2))
        s.AddRange(BE(intro.Length)) : s.AddRange(Text.Encoding.ASCII.GetBytes(intro))
        ' Three 8×8 gray head images, each written as tag, length, JPEG bytes. The editor lists
        ' them before the records, numbered -2, -1 and 0.
        For Each id In {&H11, &H12, &H14}
            Dim j = Jpg(Color.Gray, 8, 8)
            s.AddRange(BE(id)) : s.AddRange(BE(j.Length)) : s.AddRange(j)
        Next
        ' The record count is followed by one absolute 4-byte offset per record, then the records
        ' themselves.
        s.AddRange(BE(pics))
        ' Records are built apart from the head so each offset is first taken relative to the
        ' start of recs and shifted once the head size is known.
        Dim recs As New List(Of Byte), offs As New List(Of Integer)
        For i = 1 To pics
            offs.Add(recs.Count)
            ' Record i holds note "n"&i (tag &H81), description "d"&i (tag &H82) and a red JPEG of
            ' 40*i (tag &H91). Since FromArgb rejects components above 255, pics can be at most 6.
            Dim note = "n" & i, desc = "d" & i, j = Jpg(Color.FromArgb(40 * i, 0, 0))
            recs.AddRange(BE(&H81)) : recs.AddRange(BE(note.Length)) : recs.AddRange(Text.Encoding.ASCII.GetBytes(note))
            recs.AddRange(BE(&H82)) : recs.AddRange(BE(desc.Length)) : recs.AddRange(Text.Encoding.ASCII.GetBytes(desc))
            recs.AddRange(BE(&H91)) : recs.AddRange(BE(j.Length)) : recs.AddRange(j)
        Next
        ' The first record starts after the head plus the offset table still to be written. With 2
        ' pictures and s.Count = N, records begin at N+8 and the offsets written are N+8 and
        ' N+8+len(record 1).
        Dim start = s.Count + 4 * pics
        For Each o In offs : s.AddRange(BE(start + o)) : Next
        s.AddRange(recs)
        IO.File.WriteAllBytes(file, s.ToArray())
        Return file
    End Function

    ''' <summary>
    ''' Starts Main, switches to the third tab and resets Gui so each test begins from the SKP tab
    ''' with nothing recorded.
    ''' </summary>
    Private Shared Function Start() As Mrp编辑助手.Main
        Dim m = AppStart.StartMain()
        Gui.Do(Sub() m.Tab.SelectedIndex = 2)
        Gui.Reset()
        Return m
    End Function

    ''' <summary>Runs the action; after 30 s closes the dialogs left open and fails.</summary>
    Private Shared Sub UI(ByVal a As Action)
        ' Runs the action from the thread pool so this thread can give up after 30 s when a dialog
        ' waits for an answer that was never queued.
        Dim t = Threading.Tasks.Task.Run(Sub() Gui.Do(a))
        If t.Wait(30000) Then Exit Sub
        ' The open modal forms are named before they are cancelled, because cancelling closes
        ' them. Cancelling also lets the blocked UI call return before the exception is thrown.
        Dim left = Gui.Run(Function() String.Join(", ", Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).Select(Function(f) f.GetType().Name & ":" & f.Text)))
        Gui.Do(Sub()
                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList() : f.DialogResult = DialogResult.Cancel : Next
               End Sub)
        Throw New TimeoutException(left & " / " & String.Join(" / ", Gui.Errors.Select(Function(e) e.ToString())))
    End Sub

    ''' <summary>
    ''' Goes through UI so any dialog a menu item opens is covered by the timeout.
    ''' </summary>
    Private Shared Sub Click(ByVal item As ToolStripItem)
        UI(Sub() item.PerformClick())
    End Sub

    ''' <summary>An answer for the program's own dialog: fills it, then clicks a button after the timer tick.</summary>
    Private Shared Function Dlg(Of T As Form)(ByVal fill As Action(Of T), ByVal button As Func(Of T, Button)) As Action(Of Form)
        ' The button function runs inside the posted call, not beforehand, so it can still change
        ' the form before naming the button to click; one test writes "3x" into the width there.
        Return Sub(f)
                   fill(CType(f, T))
                   f.BeginInvoke(New Action(Sub() button(CType(f, T)).PerformClick()))
               End Sub
    End Function

    ''' <summary>Clears the SKP list and lists the files' folder through the path box and 查找.</summary>
    Private Shared Sub AddSkp(ByVal m As Mrp编辑助手.Main, ByVal ParamArray files() As String)
        ' Only the folder of files(0) is typed and searched, so every file passed must sit in that
        ' folder; the listing comes from the search, not from the list of names.
        Click(m.Skp清空列表)
        Gui.Do(Sub() m.txtLj.Text = Path.GetDirectoryName(files(0)))
        Click(m.tsFind)
    End Sub

    ''' <summary>
    ''' First throws when no row has the text, which makes a missing file fail the test at once.
    ''' </summary>
    Private Shared Function Idx(ByVal lv As ListView, ByVal text As String) As Integer
        Return Gui.Run(Function() lv.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = text).Index)
    End Function

    ''' <summary>Drops the files on the control through its protected OnDragDrop.</summary>
    Private Shared Sub Drop(ByVal c As Control, ByVal ParamArray files() As String)
        ' Gui.Raise calls the control's protected OnDragDrop by name with drag data holding the
        ' file paths.
        UI(Sub() Gui.Raise(c, "OnDragDrop", Gui.FileDrop(files)))
    End Sub


    ''' <summary>
    ''' The same default editor form is reused, so opening another package refills this one form's
    ''' list.
    ''' </summary>
    Private Shared Function Skp() As Mrp编辑助手.Edit_Skp
        Return Gui.DefaultForm(Of Mrp编辑助手.Edit_Skp)()
    End Function

    ''' <summary>Lists the package and opens it through 提取/合成; returns Edit_Skp.</summary>
    Private Shared Function Open(ByVal m As Mrp编辑助手.Main, ByVal file As String) As Mrp编辑助手.Edit_Skp
        ' Lists the folder, selects only the package's row and opens it. The editor's list then
        ' shows head images first and records after.
        AddSkp(m, file)
        SelectOnly(m.LvSkp, Idx(m.LvSkp, Path.GetFileName(file)))
        Click(m.Skp提取合成)
        Return Skp()
    End Function

    ''' <summary>
    ''' Each list item's Tag holds that picture's bytes, in list order: the three head images, then
    ''' one entry per record.
    ''' </summary>
    Private Shared Function Tags(ByVal e As Mrp编辑助手.Edit_Skp) As List(Of Byte())
        Return Gui.Run(Function() e.LvSkp.Items.Cast(Of ListViewItem)().Select(Function(x) CType(x.Tag, Byte())).ToList())
    End Function

    ''' <summary>
    ''' Column 0 first. Judging by the assertions, column 1 is width×height, 2 the name, 3 the size,
    ''' 5 the intro and 6 the picture count.
    ''' </summary>
    Private Shared Function Row(ByVal lv As ListView, ByVal i As Integer) As String()
        Return Gui.Run(Function() lv.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text).ToArray())
    End Function

    <Fact>
    Public Sub ListsSkpFilesWithSizeNameIntroAndCount()
        Dim m = Start(), d = AppStart.NewFolder()
        AddSkp(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "First pack", 2), MakeSkp(Path.Combine(d, "b.skp"), "Beta", "Second", 3))
        Assert.Equal(2, Gui.Run(Function() m.LvSkp.Items.Count))
        Dim r = Row(m.LvSkp, Idx(m.LvSkp, "b.skp"))
        Assert.Equal({"b.skp", "240×320", "Beta"}, r.Take(3))
        Assert.Equal({"Second", "3"}, r.Skip(5).Take(2))
        Assert.Equal({"Alpha", "3KB"}, Row(m.LvSkp, Idx(m.LvSkp, "a.skp")).Skip(2).Take(2))
    End Sub

    <Fact>
    Public Sub MsgSkpEditsNameAndIntroOnDiskRestoresAndCancels()
        Dim m = Start(), d = AppStart.NewFolder()
        Dim f = MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "First pack", 2)
        AddSkp(m, f)
        SelectOnly(m.LvSkp, 0)
        Gui.Answer(Dlg(Of Mrp编辑助手.MsgSkp)(Sub(x)
                                                 x.txtXs.Text = "Longer name" : x.txtJs.Text = "Intro"
                                             End Sub, Function(x) x.btOK))
        Click(m.Skp编辑信息)
        Dim e = Open(m, f)
        ' Columns 2 and 5 are the name and the intro.
        Assert.Equal({"Longer name", "Intro"}, Row(m.LvSkp, 0).Where(Function(t, i) i = 2 OrElse i = 5))
        ' Skip(4) then the even positions picks columns 4 and 6, the note and the description;
        ' item 4 is the second record.
        Assert.Equal({"n2", "d2"}, Row(e.LvSkp, 4).Skip(4).Where(Function(t, i) i Mod 2 = 0))
        Assert.Equal(Jpg(Color.FromArgb(80, 0, 0)), Tags(e)(4))
        ' The second dialog presses the restore button after typing junk; the name it brings back
        ' is the saved one. Cancel must leave the file byte for byte as it was.
        Dim before = File.ReadAllBytes(f), restored = ""
        Gui.Answer(Dlg(Of Mrp编辑助手.MsgSkp)(Sub(x)
                                                 x.txtXs.Text = "Junk"
                                                 x.btResume.PerformClick()
                                                 restored = x.txtXs.Text
                                                 x.txtJs.Text = "Other"
                                             End Sub, Function(x) x.btCancel))
        Click(m.Skp编辑信息)
        Assert.Equal("Longer name", restored)
        Assert.Equal(before, File.ReadAllBytes(f))
    End Sub

    <Fact>
    Public Sub RenamesMovesCopiesDeletesAndOpensTheFolder()
        Dim m = Start(), d = AppStart.NewFolder(), d2 = AppStart.NewFolder(), d3 = AppStart.NewFolder(), log = Path.Combine(d, "log.txt")
        AddSkp(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 1), MakeSkp(Path.Combine(d, "b.skp"), "Beta", "y", 1))
        SelectOnly(m.LvSkp, Idx(m.LvSkp, "a.skp"))
        Click(m.Skp显示名)
        Assert.True(File.Exists(Path.Combine(d, "Alpha.skp")))
        SelectOnly(m.LvSkp, Idx(m.LvSkp, "b.skp"))
        Gui.Answer("Custom.skp")
        Click(m.Skp自定义名)
        Assert.Equal({"Alpha.skp", "Custom.skp"}, Directory.GetFiles(d, "*.skp").Select(AddressOf Path.GetFileName).OrderBy(Function(x) x))
        SelectOnly(m.LvSkp, 0, 1)
        Gui.Answer(d2, d3)
        Click(m.Skp移动文件)
        Click(m.Skp复制文件)
        ' The move empties d, and the copy works from the moved files in d2.
        Assert.Empty(Directory.GetFiles(d, "*.skp"))
        Assert.Equal(2, Directory.GetFiles(d2, "*.skp").Length)
        Assert.Equal(2, Directory.GetFiles(d3, "*.skp").Length)
        Environment.SetEnvironmentVariable("STANDIN_LOG", log)
        ' Opening the folder passes "/select," with the moved path, which is recorded in the log
        ' file named by the variable.
        Click(m.Skp打开文件目录)
        AppStart.WaitFor(Function() File.Exists(log))
        Assert.Contains("/select," & d2, File.ReadAllText(log))
        ' Deleting removes the files and their rows. Gui.Said staying empty shows that none of
        ' these actions showed a message.
        Click(m.Skp删除文件)
        Assert.Empty(Directory.GetFiles(d2))
        Assert.Equal(0, Gui.Run(Function() m.LvSkp.Items.Count))
        Assert.Empty(Gui.Said)
    End Sub

    <Fact>
    Public Sub ExtractsEveryPictureOfThePackages()
        Dim m = Start(), d = AppStart.NewFolder()
        AddSkp(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 2), MakeSkp(Path.Combine(d, "b.skp"), "Beta", "y", 3))
        SelectOnly(m.LvSkp, 0)
        Gui.Answer(DialogResult.No)
        Click(m.Skp全部释放图片)
        Assert.Equal(5, Directory.GetFiles(Path.Combine(d, "a"), "*.jpg").Length)
        Assert.Equal(Jpg(Color.FromArgb(120, 0, 0)), File.ReadAllBytes(Path.Combine(d, "b", "6.jpg")))
        Assert.Single(Gui.Said)
    End Sub

    <Fact>
    Public Sub OpensAPackageAndListsItsPictures()
        Dim m = Start(), d = AppStart.NewFolder()
        Dim e = Open(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 2))
        Assert.True(Gui.Run(Function() e.Visible))
        Assert.Equal({"-2", "-1", "0", "1", "2"}, Gui.Run(Function() e.LvSkp.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray()))
        Assert.Equal({"n1", "d1"}, Row(e.LvSkp, 3).Skip(4).Where(Function(t, i) i Mod 2 = 0))
        Assert.Equal(Jpg(Color.FromArgb(40, 0, 0)), Tags(e)(3))
        Assert.Equal({"240", "320", "Alpha", Path.Combine(d, "a")}, Gui.Run(Function() {e.txtCc1.Text, e.txtCc2.Text, e.txtXs.Text, e.txtLj.Text}))
        MakeSkp(Path.Combine(d, "b.skp"), "Beta", "y", 3)
        AddSkp(m, Path.Combine(d, "b.skp"))
        SelectOnly(m.LvSkp, Idx(m.LvSkp, "b.skp"))
        ' A double-click opens b.skp into the same editor: 3 head images plus 3 records make 6
        ' items.
        UI(Sub() Gui.Raise(m.LvSkp, "OnDoubleClick", EventArgs.Empty))
        Assert.Equal(6, Gui.Run(Function() Skp().LvSkp.Items.Count))
        Assert.Equal("Beta", Gui.Run(Function() Skp().txtXs.Text))
    End Sub

    <Fact>
    Public Sub NewPackageFromTheTemplateAndSavedHead()
        Dim m = Start(), hd = Path.Combine(AppStart.Home, "Mrper", "SkpHead.hd")
        Dim kept = If(File.Exists(hd), File.ReadAllBytes(hd), Nothing)
        Try
            File.Delete(hd)
            Click(m.Skp新建)
            Dim e = Skp()
            Assert.Equal({"240", "320", "NewSkp", "New SKP album", "0"}, Gui.Run(Function() {e.txtCc1.Text, e.txtCc2.Text, e.txtXs.Text, e.txtJs.Text, CStr(e.LvSkp.Items.Count)}))
            Gui.Do(Sub()
                       e.txtCc1.Text = "176" : e.txtCc2.Text = "220" : e.txtXs.Text = "Mine" : e.txtJs.Text = "My intro"
                       e.btHead.PerformClick()
                   End Sub)
            ' The saved head stores width and height big-endian at offset 16, as in MakeSkp. Its
            ' length is 80 + 4 + 4 ("Mine") + 4 + 4 + 8 ("My intro") = 104.
            Dim b = File.ReadAllBytes(hd)
            Assert.Equal(BE(176).Concat(BE(220)), b.Skip(16).Take(8))
            Assert.Equal(80 + 4 + 4 + 4 + 4 + 8, b.Length)
            ' A second new package loads the saved head. The Finally block puts back any head file
            ' that existed before the test.
            Click(m.Skp新建)
            Assert.Equal({"176", "220", "Mine", "My intro"}, Gui.Run(Function() {e.txtCc1.Text, e.txtCc2.Text, e.txtXs.Text, e.txtJs.Text}))
        Finally
            File.Delete(hd)
            If kept IsNot Nothing Then File.WriteAllBytes(hd, kept)
        End Try
    End Sub

    <Fact>
    Public Sub AddsPicturesByMenuAndDropAndImportsAPackage()
        Dim m = Start(), d = AppStart.NewFolder(), p = MakeSkp(Path.Combine(d, "p.skp"), "P", "x", 2)
        Dim fmts = {Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png, Imaging.ImageFormat.Gif}
        Dim files = {"a.jpg", "b.bmp", "c.png", "d.gif"}.Select(Function(n) Path.Combine(d, n)).ToArray()
        For i = 0 To 3 : File.WriteAllBytes(files(i), Jpg(Color.Blue, 20 + i, 30, fmts(i))) : Next
        Click(m.Skp新建)
        Dim e = Skp()
        AppStart.LinkBackslashNames(Path.GetTempPath() & "\Mrper\mrp.temp")
        ' The menu import gets a.jpg, b.bmp and p.skp; the drop that follows adds c.png, d.gif and
        ' p.skp again after the Yes answer.
        Gui.Answer(CObj(New String() {files(0), files(1), p}))
        Click(e.Skp导入图片)
        Gui.Answer(DialogResult.Yes)
        Drop(e.LvSkp, files(2), files(3), p)
        ' The list holds a and b at 0–1, p's five pictures at 2–6, c and d at 7–8, and p again at
        ' 9–13: 14 items numbered -2 to 11.
        Dim t = Tags(e), pics = {t(0), t(1), t(7), t(8)}
        Assert.Equal(Enumerable.Range(-2, 14).Select(Function(x) CStr(x)), Gui.Run(Function() e.LvSkp.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray()))
        ' Every added file starts with the JPEG marker FF D8 and keeps its width, so non-JPEG
        ' pictures were re-encoded.
        Assert.Equal({20, 21, 22, 23}, pics.Select(Function(b) Image.FromStream(New MemoryStream(b)).Width))
        Assert.All(pics, Sub(b) Assert.Equal(New Byte() {&HFF, &HD8}, b.Take(2)))
        Assert.Equal({Jpg(Color.FromArgb(40, 0, 0)), Jpg(Color.FromArgb(80, 0, 0))}, {t(5), t(6)})
        Assert.Equal({t(5), t(6)}, {t(12), t(13)})
        ' Only one question was recorded, so the package was split into pictures once without
        ' asking and once after the drop's question.
        Assert.Equal({"您添加的是Skp文件，是否提取其中图片添加进列表？"}, Gui.Said)
    End Sub

    <Fact>
    Public Sub PreviewsAutoPlaysAndEditsNoteAndDescription()
        Dim m = Start(), d = AppStart.NewFolder(), d2 = AppStart.NewFolder()
        Dim e = Open(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 2)), t = Tags(e)
        ' Auto play walks the list and unchecks itself at the end. The last item stays selected,
        ' and each row shows the size of its picture.
        Click(e.Skp自动播放)
        AppStart.WaitFor(Function() Not Gui.Run(Function() e.Skp自动播放.Checked))
        Assert.Equal({"8×8", "8×8", "8×8", "24×32", "24×32"}, Gui.Run(Function() e.LvSkp.Items.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(1).Text).ToArray()))
        Assert.Equal(4, Gui.Run(Function() e.LvSkp.SelectedIndices(0)))
        SelectOnly(e.LvSkp, 3)
        Click(e.Skp编辑说明)
        Assert.Equal({"n1", "d1", "True"}, Gui.Run(Function() {e.txtZj.Text, e.txtSm.Text, CStr(e.gbReadMe.Visible)}))
        ' The first OK stores the note and description on item 3. The second OK, with nothing
        ' selected, produces the first recorded message and changes nothing.
        UI(Sub()
               e.txtZj.Text = "Note" : e.txtSm.Text = "A longer text"
               e.btReadOk.PerformClick()
               e.LvSkp.SelectedItems.Clear()
               e.btReadOk.PerformClick()
               e.txtLj.Text = d2
           End Sub)
        Gui.Answer(DialogResult.No)
        Click(e.Skp合成)
        Open(m, Path.Combine(d2, "Alpha.skp"))
        ' After saving and reopening, item 3 shows the note, its length 4, the description and its
        ' length 13, while all pictures are unchanged.
        Assert.Equal({"Note", "4", "A longer text", "13"}, Row(Skp().LvSkp, 3).Skip(4))
        Assert.Equal(t, Tags(Skp()))
        Assert.Equal({"请先选择需要保存的图片", "合成完成，是否浏览文件？"}, Gui.Said)
    End Sub

    <Fact>
    Public Sub MovesRemovesAndClearsPictures()
        Dim m = Start(), d = AppStart.NewFolder()
        Dim e = Open(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 3))
        Dim t = Tags(e)
        ' Moving 5 up gives t0 t1 t2 t3 t5 t4, and moving 3 down then gives t0 t1 t2 t5 t3 t4.
        SelectOnly(e.LvSkp, 5) : Click(e.Skp图片上移)
        SelectOnly(e.LvSkp, 3) : Click(e.Skp图片下移)
        Assert.Equal({t(0), t(1), t(2), t(5), t(3), t(4)}, Tags(e))
        ' Removing items 1 and 4 leaves t0 t2 t5 t4, and the numbers restart at -2.
        SelectOnly(e.LvSkp, 1, 4) : Click(e.Skp清除选中图片)
        Assert.Equal({t(0), t(2), t(5), t(4)}, Tags(e))
        Assert.Equal({"-2", "-1", "0", "1"}, Gui.Run(Function() e.LvSkp.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray()))
        Click(e.Skp清空图片)
        Assert.Equal(0, Gui.Run(Function() e.LvSkp.Items.Count))
    End Sub

    <Fact>
    Public Sub ExtractsSelectedOrAllPictures()
        Dim m = Start(), d = AppStart.NewFolder(), d2 = AppStart.NewFolder(), log = Path.Combine(d, "log.txt")
        Dim e = Open(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 2)), t = Tags(e)
        Gui.Do(Sub() e.txtLj.Text = d2)
        SelectOnly(e.LvSkp, 3, 4)
        ' Two answers are queued for the two extractions; the later Yes is followed by the folder
        ' being opened, which the log records.
        Gui.Answer(DialogResult.No, DialogResult.Yes)
        Click(e.Skp提取选中图片)
        Assert.Equal({"4.jpg", "5.jpg"}, Directory.GetFiles(d2).Select(AddressOf Path.GetFileName).OrderBy(Function(x) x))
        Assert.Equal(t(4), File.ReadAllBytes(Path.Combine(d2, "5.jpg")))
        Environment.SetEnvironmentVariable("STANDIN_LOG", log)
        Gui.Do(Sub() e.txtLj.Text = Path.Combine(d2, "all"))
        ' Extracting all into a new "all" folder writes 1.jpg to 5.jpg equal to the list's tags in
        ' order.
        Click(e.Skp提取全部图片)
        Assert.Equal(t, Enumerable.Range(1, 5).Select(Function(i) File.ReadAllBytes(Path.Combine(d2, "all", i & ".jpg"))))
        AppStart.WaitFor(Function() File.Exists(log))
        Assert.Contains(Path.Combine(d2, "all"), File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub MakesAPackageThatReopensTheSame()
        Dim m = Start(), d = AppStart.NewFolder(), d2 = AppStart.NewFolder()
        Dim e = Open(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "Intro", 2))
        Dim pics = Tags(e)
        Gui.Do(Sub() e.txtLj.Text = d2)
        Gui.Answer(DialogResult.No)
        Click(e.Skp合成)
        Assert.Equal({"合成完成，是否浏览文件？"}, Gui.Said)
        Dim made = File.ReadAllBytes(Path.Combine(d2, "Alpha.skp"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(d, "a.skp")), made)
        Open(m, Path.Combine(d2, "Alpha.skp"))
        Assert.Equal(pics, Tags(Skp()))
    End Sub

    <Fact>
    Public Sub DoSkpJpgMakesSizedJpegsForTheFolderAndEditSkp()
        Dim m = AppStart.StartMain(), d = AppStart.NewFolder(), d2 = AppStart.NewFolder(), r As New Random(7)
        Gui.Do(Sub() m.Tab.SelectedTab = m.TabBmp)
        Gui.Reset()
        Dim pics = {"a.png", "b.bmp"}.Select(Function(n) Path.Combine(d, n)).ToArray()
        For Each p In pics
            Using b As New Bitmap(60, 80)
                For y = 0 To 79 : For x = 0 To 59 : b.SetPixel(x, y, Color.FromArgb(r.Next(256), r.Next(256), r.Next(256))) : Next : Next
                b.Save(p, If(p.EndsWith("png"), Imaging.ImageFormat.Png, Imaging.ImageFormat.Bmp))
            End Using
        Next
        Click(m.Bmp清空列表)
        Gui.Answer(CObj(pics))
        Click(m.Bmp添加)
        SelectOnly(m.LvBmp, 0, 1)
        AppStart.LinkBackslashNames(d2 & "\1.jpg", d2 & "\2.jpg", Path.Combine(d, "MrpPics") & "\1.jpg", Path.Combine(d, "MrpPics") & "\2.jpg")
        Click(m.Skp新建)
        ' The first dialog makes 30×40 pictures at quality 95 into d2 and sends them to the
        ' editor; Yes answers the question that follows.
        Gui.Answer(Dlg(Of Mrp编辑助手.DoSkpJpg)(Sub(x)
                                                   x.txtWidth.Text = "30" : x.txtHeight.Text = "40" : x.TrackBar1.Value = 95 : x.txtLj.Text = d2
                                               End Sub, Function(x) x.btToSkp), DialogResult.Yes)
        Click(m.Bmp处理成Skp)
        Dim high = {1, 2}.Select(Function(i) File.ReadAllBytes(Path.Combine(d2, i & ".jpg"))).ToArray()
        Assert.Equal(high, Tags(Skp()))
        ' The second run sets quality 10 and writes "3x" into the width before clicking. OK
        ' answers the number message and No the folder question, and the pictures still land in
        ' MrpPics beside the sources.
        Gui.Answer(Dlg(Of Mrp编辑助手.DoSkpJpg)(Sub(x) x.TrackBar1.Value = 10, Function(x)
                                                                                 x.txtWidth.Text = "3x"
                                                                                 Return x.btToFolder
                                                                             End Function), DialogResult.OK, DialogResult.No)
        Click(m.Bmp处理成Skp)
        Dim low = {1, 2}.Select(Function(i) File.ReadAllBytes(Path.Combine(d, "MrpPics", i & ".jpg"))).ToArray()
        ' All four outputs are 30×40, and the low-quality pair is smaller.
        Assert.All(high.Concat(low), Sub(b) Assert.Equal(New Size(30, 40), Image.FromStream(New MemoryStream(b)).Size))
        Assert.True(low(0).Length < high(0).Length AndAlso low(1).Length < high(1).Length)
        Assert.Equal({"已添加到Skp合成窗口，是否关闭处理窗口？", "请输入正确数字", "已处理到对应文件夹，是否打开所在文件夹？"}, Gui.Said)
    End Sub

    <Fact>
    Public Sub MakingAgainCreatesTheFolderThenRenamesOrOverwrites()
        Dim m = Start(), d = AppStart.NewFolder(), o = Path.Combine(d, "out"), s = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
        Dim e = Open(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 1)), was = Gui.Run(Function() s.ckbSameReName.Checked)
        Try
            Gui.Do(Sub() e.txtLj.Text = o)
            Gui.Do(Sub() s.ckbSameReName.Checked = True)
            Gui.Answer(DialogResult.No, DialogResult.No, DialogResult.No)
            Click(e.Skp合成) : Click(e.Skp合成)
            Gui.Do(Sub() s.ckbSameReName.Checked = False)
            Gui.Do(Sub() e.txtJs.Text = "New intro")
            Click(e.Skp合成)
        Finally
            Gui.Do(Sub() s.ckbSameReName.Checked = was)
        End Try
        ' The first make creates the missing folder and Alpha.skp, and the second, with renaming
        ' on, writes Alpha_N.skp. The third overwrites Alpha.skp, which alone carries the new
        ' intro.
        Assert.Equal({"Alpha.skp", "Alpha_N.skp"}, Directory.GetFiles(o).Select(AddressOf Path.GetFileName).OrderBy(Function(x) x))
        Assert.Equal(File.ReadAllBytes(Path.Combine(d, "a.skp")), File.ReadAllBytes(Path.Combine(o, "Alpha_N.skp")))
        AddSkp(m, Path.Combine(o, "Alpha.skp"))
        Assert.Equal("New intro", Row(m.LvSkp, Idx(m.LvSkp, "Alpha.skp"))(5))
    End Sub

    <Fact>
    Public Sub MistakesShowTheirMessagesAndWriteNothing()
        Dim m = Start(), d = AppStart.NewFolder()
        Dim e = Open(m, MakeSkp(Path.Combine(d, "a.skp"), "Alpha", "x", 1))
        SelectOnly(e.LvSkp, 3)
        Click(e.Skp清除选中图片)
        Gui.Do(Sub() e.txtLj.Text = d)
        Click(e.Skp合成)
        Assert.False(File.Exists(Path.Combine(d, "Alpha.skp")))
        File.WriteAllText(Path.Combine(d, "bad.jpg"), "not a picture")
        ' A text file named .jpg is not added, so the three head images remain.
        Drop(e.LvSkp, Path.Combine(d, "bad.jpg"))
        Assert.Equal(3, Gui.Run(Function() e.LvSkp.Items.Count))
        ' A 41-byte .skp is too short to list, so only a.skp shows.
        File.WriteAllBytes(Path.Combine(d, "short.skp"), New Byte(40) {})
        AddSkp(m, Path.Combine(d, "a.skp"))
        Assert.Equal(1, Gui.Run(Function() m.LvSkp.Items.Count))
        ' The row stays after its file is deleted. The two actions on it give the only two
        ' messages in the list.
        File.Delete(Path.Combine(d, "a.skp"))
        SelectOnly(m.LvSkp, 0)
        Click(m.Skp编辑信息)
        Click(m.Skp提取合成)
        Assert.Equal({"请确保是否添加正确文件！", "请确保你加入的文件存在且未损坏"}, Gui.Said)
    End Sub
End Class
