''' <summary>The SKY tab of Main, MsgSky, and the Edit_Sky e-book editor with speech.</summary>
Public Class SkyTests
    ''' <summary>
    ''' Name and author records are encoded with A, the platform's default encoding, while intro,
    ''' chapter titles, contents and trailers use U, UTF-16 big-endian, so each of their characters
    ''' takes two bytes.
    ''' </summary>
    Private Shared ReadOnly A As Text.Encoding = Text.Encoding.Default
    Private Shared ReadOnly U As Text.Encoding = Text.Encoding.BigEndianUnicode

    ''' <summary>One record: marker k 00 (4 or 1) 00, the u16 counter n, 00 00, u32 length, data.</summary>
    Private Shared Sub W(ByVal m As MemoryStream, ByVal k As Integer, ByVal n As Integer, ByVal d As Byte())
        ' The 12-byte header for W(m, 1, 1, bytes of "BookA") is 01 00 04 00 00 01 00 00 00 00 00
        ' 05. Kinds 1 and 2 get 4 in the third byte and every other kind gets 1. The counter and
        ' the length are each written high byte then low byte, and CByte throws OverflowException
        ' once either reaches 65536, so both must stay below that.
        m.Write({CByte(k), 0, CByte(If(k = 1 OrElse k = 2, 4, 1)), 0, CByte(n \ 256), CByte(n Mod 256), 0, 0, 0, 0, CByte(d.Length \ 256), CByte(d.Length Mod 256)}, 0, 12)
        m.Write(d, 0, d.Length)
    End Sub

    ''' <summary>A .sky as the format says: head with the number at 8, name, intro, author, then title/content pairs.</summary>
    Friend Shared Function Sky(ByVal num As Byte(), ByVal name As String, ByVal author As String, ByVal intro As String, ByVal ParamArray ch() As String) As Byte()
        Dim m As New MemoryStream
        ' The head is 72 bytes: eight zeros, the four number bytes at offset 8, then sixty zeros.
        ' The number is read big-endian, so {0, 1, 2, 3} is 0x00010203 = 65536 + 512 + 3 = 66051,
        ' the value the SKY list shows for a.sky.
        m.Write(New Byte(7) {}, 0, 8) : m.Write(num, 0, 4) : m.Write(New Byte(59) {}, 0, 60)
        ' The order and counters are fixed: name 1, intro 2 with kind &H11, author 3. Several
        ' tests compare whole files with this output, so any change here changes what they expect.
        W(m, 1, 1, A.GetBytes(name)) : W(m, &H11, 2, U.GetBytes(intro)) : W(m, 2, 3, A.GetBytes(author))
        ' The chapters arrive as title/content pairs. Integer division drops an odd trailing
        ' element. With no pairs the loop runs zero times and gives a header-only book, which the
        ' template tests use.
        For i = 0 To ch.Length \ 2 - 1
            ' Chapter i gets counters 3i+4, 3i+5 and 3i+6 for title, content and trailer: i = 0
            ' gives 4, 5, 6 and i = 2 gives 10, 11, 12. Every trailer is kind 6 holding LF
            ' followed by "end".
            W(m, 3, 3 * i + 4, U.GetBytes(ch(2 * i))) : W(m, 4, 3 * i + 5, U.GetBytes(ch(2 * i + 1))) : W(m, 6, 3 * i + 6, U.GetBytes(vbLf & "end"))
        Next
        Return m.ToArray()
    End Function

    Private Shared Function Put(ByVal dir As String, ByVal name As String, ByVal data As Byte()) As String
        ' The file is overwritten if it already exists. The full path is returned so callers can
        ' drop the file or read it back.
        File.WriteAllBytes(Path.Combine(dir, name), data)
        Return Path.Combine(dir, name)
    End Function

    ''' <summary>Main from the start with the settings these jobs assume, its SKY list filled from a new folder of two books.</summary>
    Private Function Books(ByRef dir As String) As Mrp编辑助手.Main
        ' Each test gets its own Main and a new folder, and the folder is handed back through the
        ' ByRef dir.
        Dim main = AppStart.StartMain()
        dir = AppStart.NewFolder()
        Put(dir, "a.sky", Sky({0, 1, 2, 3}, "BookA", "AuthA", "IntroA", "Ch1", "line1" & vbLf & "line2", "Ch2", "two"))
        Put(dir, "b.sky", Sky({0, 0, 0, 10}, "BookB", "AuthB", "IntroB", "B1", "b one", "B2", "b two"))
        ' Visual Basic does not allow a ByRef parameter inside a lambda, so the folder is copied
        ' into a local before the UI call uses it.
        Dim d = dir
        Gui.Do(Sub()
                   Dim s = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
                   ' Every checkbox the tests depend on is set before any book is loaded; for
                   ' example, MakesTheSkyAndItReopensTheSame later clears ckbSKYName to change how
                   ' a made file is named.
                   s.ckbAddClear.Checked = True : s.ckbAddDirSearch.Checked = False : s.ckbSKYJs.Checked = True : s.ckbSKYName.Checked = True
                   s.ckbSameReName.Checked = False : s.ckbSkyNext.Checked = True : s.ckbSkyAuto.Checked = False : s.ckbItemDrag.Checked = False : s.ckbSKYNight.Checked = True
                   ' Closing the default Edit_Sky keeps an editor left open by an earlier test
                   ' from carrying over.
                   Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)().Close()
                   main.txtLj.Text = d
                   main.Tab.SelectTab(main.TabSky)
               End Sub)
        ' Dropping both files fills the list with a.sky at row 0 and b.sky at row 1, the order
        ' most tests assume when they open row 0 as BookA.
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "a.sky"), Path.Combine(dir, "b.sky")))
        Gui.Reset()
        Return main
    End Function

    Private Shared Function Row(ByVal lv As ListView, ByVal i As Integer) As String()
        ' Returns every subitem text of row i. The tests read column 0 as the file name, 1 as the
        ' number, 2 as the display name, 3 as the author and 6 as the intro.
        Return Gui.Run(Function() lv.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
    End Function

    ''' <summary>Opens row i of Main's SKY list in Edit_Sky through 导出/制作.</summary>
    Private Function Open(ByVal main As Mrp编辑助手.Main, ByVal i As Integer) As Mrp编辑助手.Edit_Sky
        ' Only row i is selected so that the click acts on a single book. The editor returned is
        ' the default instance that later DefaultForm calls also reach.
        SelectOnly(main.LvSky, i)
        Gui.Do(Sub() main.Sky导出制作.PerformClick())
        Return Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)()
    End Function

    ''' <summary>Edit_Sky's chapters as "title|content".</summary>
    Private Shared Function Chapters(ByVal ed As Mrp编辑助手.Edit_Sky) As String()
        ' Column 0 is skipped because it holds the running position (1, 2, 3) that some tests
        ' check separately.
        Return Gui.Run(Function() ed.LvSky.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(1).Text & "|" & it.SubItems(2).Text).ToArray())
    End Function

    Private Shared Function Sel(ByVal lv As ListView) As Integer()
        Return Gui.Run(Function() lv.SelectedIndices.Cast(Of Integer)().ToArray())
    End Function

    Private Shared Function Has(ByVal data As Byte(), ByVal part As Byte()) As Boolean
        ' Tries every start offset in turn. A 6-byte marker in a 1000-byte file means 995 tries.
        ' If part is longer than data the count is negative and Enumerable.Range throws
        ' ArgumentOutOfRangeException.
        Return Enumerable.Range(0, data.Length - part.Length + 1).Any(Function(i) data.Skip(i).Take(part.Length).SequenceEqual(part))
    End Function

    ''' <summary>
    ''' The template path sits under AppStart.Home and is shared by every test that creates a book
    ''' from a template.
    ''' </summary>
    Private Shared ReadOnly Hd As String = Path.Combine(AppStart.Home, "Mrper", "SkyHead.hd")

    ''' <summary>Runs body with Mrper\SkyHead.hd set to head (Nothing: absent), then puts the shared file back.</summary>
    Private Shared Sub WithTemplate(ByVal head As Byte(), ByVal body As Action)
        ' Nothing stands for a missing file, so the Finally block deletes the file again rather
        ' than leaving an empty one behind.
        Dim saved = If(File.Exists(Hd), File.ReadAllBytes(Hd), Nothing)
        Try
            ' File.Delete does not throw when the file is absent, so a missing template is fine in
            ' both branches.
            If head Is Nothing Then File.Delete(Hd) Else File.WriteAllBytes(Hd, head)
            body()
        Finally
            If saved Is Nothing Then File.Delete(Hd) Else File.WriteAllBytes(Hd, saved)
        End Try
    End Sub


    ''' <summary>Clicks, answering the program's own dialog with act; a failure is recorded and closes it.</summary>
    Private Shared Sub Modal(ByVal click As Action, ByVal act As Action(Of Form))
        ' The handler is registered before the click because a modal dialog blocks until it is
        ' closed. Closing the form after an exception lets the click return, and the tests then
        ' check Gui.Errors to be empty.
        Gui.Answer(New Action(Of Form)(Sub(f)
                                           Try
                                               act(f)
                                           Catch ex As Exception
                                               Gui.Errors.Add(ex) : f.Close()
                                           End Try
                                       End Sub))
        Gui.Do(click)
    End Sub

    <Fact>
    Public Sub ListsSkyFilesWithNumberNameAuthorIntro()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        ' After tsFind rescans, the row order is not assumed, so the next lines swap the rows when
        ' b.sky comes first.
        Gui.Do(Sub() main.tsFind.PerformClick())
        Assert.Equal(2, Gui.Run(Function() main.LvSky.Items.Count))
        Dim a = Row(main.LvSky, 0), b = Row(main.LvSky, 1)
        If a(0) = "b.sky" Then a = b : b = Row(main.LvSky, 0)
        ' "66051" is the big-endian number {0, 1, 2, 3} from the head.
        Assert.Equal({"a.sky", "66051", "BookA", "AuthA"}, a.Take(4).ToArray())
        Assert.Equal("IntroA", a(6))
        Assert.Equal({"b.sky", "10", "BookB", "AuthB"}, b.Take(4).ToArray())
        Assert.Equal(Path.Combine(dir, "b.sky"), Gui.Run(Function() main.LvSky.FindItemWithText("b.sky").Tag))
        ' A .sky without the records gets no row.
        Put(dir, "c.sky", New Byte(99) {})
        Gui.Do(Sub() main.tsFind.PerformClick())
        Assert.Equal(2, Gui.Run(Function() main.LvSky.Items.Count))
    End Sub

    <Fact>
    Public Sub EditInfoWritesBackRestoresAndCancels()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim before = File.ReadAllBytes(Path.Combine(dir, "a.sky"))
        SelectOnly(main.LvSky, 0)
        Dim seen As String() = Nothing
        Modal(Sub() main.Sky编辑信息.PerformClick(), Sub(f)
                           Dim m = CType(f, Mrp编辑助手.MsgSky)
                           m.txtXs.Text = "X" : m.btResume.PerformClick()
                           seen = {m.txtWj.Text, m.txtLj.Text, m.txtBh.Text, m.txtXs.Text, m.txtZz.Text, m.txtJs.Text, m.txtXs.MaxLength & m.txtZz.MaxLength & m.txtJs.MaxLength}
                           m.txtXs.Text = "NewName" : m.txtZz.Text = "Me" : m.txtJs.Text = "A longer intro"
                           m.btOK.PerformClick()
                       End Sub)
        Assert.Equal({"a.sky", Path.Combine(dir, "a.sky"), "66051", "BookA", "AuthA", "IntroA", "112363"}, seen)
        Assert.Equal({"NewName", "Me"}, Row(main.LvSky, 0).Skip(2).Take(2).ToArray())
        Assert.Equal("A longer intro", Row(main.LvSky, 0)(6))
        ' The file holds exactly the new records and the rest unchanged.
        Dim want = Sky({0, 1, 2, 3}, "NewName", "Me", "A longer intro", "Ch1", "line1" & vbLf & "line2", "Ch2", "two")
        Assert.Equal(want, File.ReadAllBytes(Path.Combine(dir, "a.sky")))
        ' Dropping the file again makes the list read from disk, which shows that the new name was
        ' written into the file and not only into the row.
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "a.sky"), Path.Combine(dir, "b.sky")))
        Assert.Equal("NewName", Row(main.LvSky, 0)(2))
        ' 取消 writes nothing.
        SelectOnly(main.LvSky, 1)
        Modal(Sub() main.Sky编辑信息.PerformClick(), Sub(f)
                           ' The name is typed and then cancelled, so both the row and the bytes
                           ' of b.sky must still match the original build.
                           CType(f, Mrp编辑助手.MsgSky).txtXs.Text = "Nope"
                           CType(f, Mrp编辑助手.MsgSky).btCancel.PerformClick()
                       End Sub)
        Assert.Equal("BookB", Row(main.LvSky, 1)(2))
        Assert.Equal(Sky({0, 0, 0, 10}, "BookB", "AuthB", "IntroB", "B1", "b one", "B2", "b two"), File.ReadAllBytes(Path.Combine(dir, "b.sky")))
        Assert.Empty(Gui.Errors)
    End Sub

    <Fact>
    Public Sub ExportsSelectedOrAllBooksToTxt()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        SelectOnly(main.LvSky, 1)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() main.Sky全本导出.PerformClick())
        Assert.Equal("B1" & vbCrLf & "b one" & vbCrLf & "B2" & vbCrLf & "b two" & vbCrLf, File.ReadAllText(Path.Combine(dir, "b.txt")))
        Assert.False(File.Exists(Path.Combine(dir, "a.txt")))
        SelectOnly(main.LvSky, 1)
        Gui.Answer(DialogResult.No)
        ' Only row 1 is selected, yet a.txt appears, so Sky全部导出 exports every row whatever the
        ' selection.
        Gui.Do(Sub() main.Sky全部导出.PerformClick())
        Assert.Equal("Ch1" & vbCrLf & "line1" & vbCrLf & "line2" & vbCrLf & "Ch2" & vbCrLf & "two" & vbCrLf, File.ReadAllText(Path.Combine(dir, "a.txt")))
        Assert.Equal({"导出完成，是否浏览导出文件？", "导出完成，是否浏览导出文件？"}, Gui.Said)
        ' A book whose extension is upper case is exported beside it, not over it.
        Dim upper = Put(dir, "C.SKY", Sky({0, 0, 0, 11}, "BookC", "AuthC", "IntroC", "C1", "c one"))
        Dim before = File.ReadAllBytes(upper)
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(upper))
        SelectOnly(main.LvSky, 0)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() main.Sky全本导出.PerformClick())
        Assert.Equal("C1" & vbCrLf & "c one" & vbCrLf, File.ReadAllText(Path.Combine(dir, "C.txt")))
        Assert.Equal(before, File.ReadAllBytes(upper))
    End Sub

    <Fact>
    Public Sub RenamesByDisplayNameNumberCustomAndNameFromFile()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        SelectOnly(main.LvSky, 0, 1)
        ' Both selected files are renamed after their display names, and the row's file-name
        ' column follows the rename.
        Gui.Do(Sub() main.Sky显示名.PerformClick())
        Assert.True(File.Exists(Path.Combine(dir, "BookA.sky")) AndAlso File.Exists(Path.Combine(dir, "BookB.sky")))
        Assert.Equal("BookB.sky", Row(main.LvSky, 1)(0))
        SelectOnly(main.LvSky, 0)
        Gui.Do(Sub() main.Sky编号名.PerformClick())
        Assert.True(File.Exists(Path.Combine(dir, "66051.sky")))
        ' The Tag is built with a backslash joining the folder and the new name, so it is compared
        ' as a joined string.
        Assert.Equal(dir & "\66051.sky", Gui.Run(Function() main.LvSky.Items(0).Tag))
        ' A custom name, then the display name taken from that file name.
        Gui.Answer("Mine.sky")
        Gui.Do(Sub() main.Sky自定义名.PerformClick())
        Assert.True(File.Exists(Path.Combine(dir, "Mine.sky")))
        Gui.Do(Sub() main.Sky显示名2文件名.PerformClick())
        Assert.Equal("Mine", Row(main.LvSky, 0)(2))
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "Mine.sky"), Path.Combine(dir, "BookB.sky")))
        Assert.Equal({"Mine.sky", "66051", "Mine", "AuthA"}, Row(main.LvSky, 0).Take(4).ToArray())
        ' Renaming onto an existing name fails with a message and keeps the file.
        File.WriteAllText(Path.Combine(dir, "10.sky"), "")
        SelectOnly(main.LvSky, 1)
        Gui.Do(Sub() main.Sky编号名.PerformClick())
        Assert.Contains("10.sky", Gui.Said.Last())
        Assert.True(File.Exists(Path.Combine(dir, "BookB.sky")))
        Assert.Equal("BookB.sky", Row(main.LvSky, 1)(0))
    End Sub

    <Fact>
    Public Sub MovesCopiesAndDeletesFiles()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim other = AppStart.NewFolder(), third = AppStart.NewFolder()
        SelectOnly(main.LvSky, 0, 1)
        Gui.Answer(other)
        Gui.Do(Sub() main.Sky复制文件.PerformClick())
        Assert.True(File.Exists(Path.Combine(other, "a.sky")) AndAlso File.Exists(Path.Combine(other, "b.sky")))
        ' Copying onto existing names fails item by item.
        Gui.Answer(other)
        ' Both names now exist in the target, so each item reports its own failure, which gives
        ' two messages.
        Gui.Do(Sub() main.Sky复制文件.PerformClick())
        Assert.Equal(2, Gui.Said.Count)
        Gui.Answer(third)
        ' After the move a.sky is gone from dir, and row 1's Tag points into the new folder.
        Gui.Do(Sub() main.Sky移动文件.PerformClick())
        Assert.False(File.Exists(Path.Combine(dir, "a.sky")))
        Assert.True(File.Exists(Path.Combine(third, "b.sky")))
        Assert.Equal(third & "\b.sky", Gui.Run(Function() main.LvSky.Items(1).Tag))
        ' The delete removes the files at their moved locations and clears every row.
        Gui.Do(Sub() main.Sky删除文件.PerformClick())
        Assert.False(File.Exists(Path.Combine(third, "a.sky")) OrElse File.Exists(Path.Combine(third, "b.sky")))
        Assert.Equal(0, Gui.Run(Function() main.LvSky.Items.Count))
    End Sub

    <Fact>
    Public Sub OpensABookAndListsItsChapters()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 0)
        Assert.True(Gui.Run(Function() ed.Visible))
        ' Stored LF line breaks are shown in the editor as CRLF.
        Assert.Equal({"Ch1|line1" & vbCrLf & "line2", "Ch2|two"}, Chapters(ed))
        Assert.Equal({"BookA", "AuthA", "IntroA", dir & "/a", "SKY导出/制作_a.sky"}, Gui.Run(Function() {ed.txtXs.Text, ed.txtZz.Text, ed.txtJj.Text, ed.txtLj.Text, ed.Text}))
        SelectOnly(main.LvSky, 1)
        ' Double-clicking a row opens the same editor with that book's chapters.
        Gui.Raise(main.LvSky, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"B1|b one", "B2|b two"}, Chapters(Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)()))
        ' A book gone from disk: a message, and the editor is closed.
        File.Delete(Path.Combine(dir, "a.sky"))
        ' The file was deleted while its row remained, so opening it shows a message and leaves
        ' the editor hidden.
        Open(main, 0)
        Assert.Equal({"请确保你加入的文件存在且未损坏"}, Gui.Said)
        Assert.False(Gui.Run(Function() Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)().Visible))
    End Sub

    <Fact>
    Public Sub NewBookStartsFromTheTemplate()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        WithTemplate(Nothing, Sub()
                                  Gui.Do(Sub() main.Sky新建.PerformClick())
                                  Dim ed = Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)()
                                  ' With no template file, the new book gets these fixed defaults
                                  ' and no chapters.
                                  Assert.Equal({"NewSky", "Sky", "New SKY book", AppStart.Home, "SKY导出/制作_NewSky.sky", "0"}, Gui.Run(Function() {ed.txtXs.Text, ed.txtZz.Text, ed.txtJj.Text, ed.txtLj.Text, ed.Text, ed.LvSky.Items.Count.ToString()}))
                                  ' Making an empty book writes nothing; with two chapters the file starts with the template.
                                  Gui.Do(Sub()
                                             ed.txtLj.Text = dir
                                             ' Making a book with zero chapters writes no file at
                                             ' all.
                                             ed.Sky制作.PerformClick()
                                         End Sub)
                                  Assert.False(File.Exists(Path.Combine(dir, "NewSky.sky")))
                                  Gui.Answer(DialogResult.No)
                                  Gui.Do(Sub()
                                             ed.Sky新增.PerformClick()
                                             ed.Sky新增.PerformClick()
                                             ed.Sky制作.PerformClick()
                                         End Sub)
                                  Assert.Equal({"第1章", "第2章"}, Chapters(ed).Select(Function(c) c.Split("|"c)(0)))
                                  Dim head = Sky({0, 0, 0, 0}, "NewSky", "Sky", "New SKY book")
                                  ' Only the prefix is compared: the 72-byte head with an all-zero
                                  ' number followed by the name, intro and author records of the
                                  ' defaults.
                                  Assert.Equal(head, File.ReadAllBytes(Path.Combine(dir, "NewSky.sky")).Take(head.Length))
                              End Sub)
    End Sub

    <Fact>
    Public Sub AddsChaptersFromTxtAndImportsAnotherSky()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 1)
        Dim t1 = Put(dir, "T1.txt", A.GetBytes("text one")), t2 = Put(dir, "T2.TXT", A.GetBytes("text two"))
        For Each f In {t1, Path.Combine(dir, "a.sky")}
            Gui.Answer(f)
            ' A .txt file becomes one chapter titled by its file name without the extension. A
            ' .sky file has all of its chapters appended in order.
            Gui.Do(Sub() ed.Sky导入文件.PerformClick())
        Next
        Assert.Equal({"B1|b one", "B2|b two", "T1|text one", "Ch1|line1" & vbCrLf & "line2", "Ch2|two"}, Chapters(ed))
        Gui.Answer(DialogResult.Yes)
        ' The upper-case .TXT is accepted. The Yes answer goes to the confirmation shown when
        ' files are dropped on the chapter list.
        Gui.Raise(ed.LvSky, "OnDragDrop", Gui.FileDrop(t2, Path.Combine(dir, "b.sky")))
        Assert.Equal({"T2|text two", "B1|b one", "B2|b two"}, Chapters(ed).Skip(5))
        Assert.Equal("共添加1个章节。", Gui.Run(Function() ed.tsLblShow.Text))
        ' A .sky cut inside a chapter is refused with a message.
        Dim bad = Put(dir, "bad.sky", File.ReadAllBytes(Path.Combine(dir, "a.sky")).Take(File.ReadAllBytes(Path.Combine(dir, "a.sky")).Length - 22).ToArray())
        Gui.Answer(DialogResult.Yes)
        Gui.Raise(ed.LvSky, "OnDragDrop", Gui.FileDrop(bad))
        Assert.Equal("请确保正确添加文件！", Gui.Said.Last())
    End Sub

    <Fact>
    Public Sub EditsSavesUndoesAndGoesToTheNextChapter()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 0)
        ' No chapter is selected yet, so saving only shows a message.
        Gui.Do(Sub() ed.Skyts保存.PerformClick())
        Assert.Equal({"请先在左测选中保存的章节！"}, Gui.Said)
        SelectOnly(ed.LvSky, 0)
        Assert.Equal("Ch1", Gui.Run(Function() ed.txtBt.Text))
        Gui.Do(Sub()
                   ed.txtBt.Text = "First"
                   ed.txtNr.Text = "new text"
                   ed.Skyts保存.PerformClick()
               End Sub)
        Assert.Equal({"First|new text", "Ch2|two"}, Chapters(ed))
        Assert.Equal({1}, Sel(ed.LvSky))
        Assert.Equal({"Ch2", "two"}, Gui.Run(Function() {ed.txtBt.Text, ed.txtNr.Text}))
        Gui.Do(Sub()
                   ed.txtNr.SelectAll()
                   ed.txtNr.SelectedText = "typed"
               End Sub)
        Assert.Equal("typed", Gui.Run(Function() ed.txtNr.Text))
        ' Undo brings back the text that was there before the typed replacement and reports it in
        ' the status label.
        Gui.Do(Sub() ed.Skyts撤销.PerformClick())
        Assert.Equal({"two", "已撤销"}, Gui.Run(Function() {ed.txtNr.Text, ed.tsLblShow.Text}))
    End Sub

    <Fact>
    Public Sub MovesRenamesDeletesClearsAndSearchesChapters()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 0)
        ' The new chapter is named 第3章 because two chapters already exist.
        Gui.Do(Sub() ed.Sky新增.PerformClick())
        SelectOnly(ed.LvSky, 2)
        Gui.Do(Sub() ed.Sky章节上移.PerformClick())
        Assert.Equal({"Ch1", "第3章", "Ch2"}, Chapters(ed).Select(Function(c) c.Split("|"c)(0)))
        ' Column 0 is renumbered after a move, so positions stay 1 to 3 while the titles change
        ' places.
        Assert.Equal({"1", "2", "3"}, Gui.Run(Function() ed.LvSky.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()))
        SelectOnly(ed.LvSky, 1)
        Gui.Do(Sub() ed.Sky章节下移.PerformClick())
        Assert.Equal("第3章", Chapters(ed)(2).Split("|"c)(0))
        SelectOnly(ed.LvSky, 0, 2)
        Gui.Answer("Part N")
        ' N in the answer is replaced by 1, 2 in order across the selected rows only, and row 1
        ' keeps Ch2.
        Gui.Do(Sub() ed.Sky按顺序命N.PerformClick())
        Assert.Equal({"Part 1", "Ch2", "Part 2"}, Chapters(ed).Select(Function(c) c.Split("|"c)(0)))
        ' A cancelled name leaves them; 全部命名 numbers by position.
        Gui.Answer(DialogResult.Cancel, "C-N")
        Gui.Do(Sub()
                   ed.Sky全部命名N.PerformClick()
                   ed.Sky全部命名N.PerformClick()
               End Sub)
        Assert.Equal({"C-1", "C-2", "C-3"}, Chapters(ed).Select(Function(c) c.Split("|"c)(0)))
        Gui.Do(Sub() ed.txtSearch.Text = "C-2")
        ' Pressing Enter in the search box selects the row whose title matches.
        Gui.Raise(ed.txtSearch, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal({1}, Sel(ed.LvSky))
        Gui.Do(Sub() ed.Sky选中内容清空.PerformClick())
        Assert.Equal({"C-1|line1" & vbCrLf & "line2", "C-2|"}, Chapters(ed).Take(2))
        ' Removing the selected row renumbers the rest as 1 and 2.
        Gui.Do(Sub() ed.Sky清除选中章节.PerformClick())
        Assert.Equal({"1", "2"}, Gui.Run(Function() ed.LvSky.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()))
        Gui.Do(Sub() ed.Sky所有清空.PerformClick())
        Assert.Equal({"C-1|", "C-3|"}, Chapters(ed))
        ' With no chapters left, Sky制作 is disabled.
        Gui.Do(Sub() ed.Sky清除全部章节.PerformClick())
        Assert.Equal({"0", "False"}, Gui.Run(Function() {ed.LvSky.Items.Count.ToString(), ed.Sky制作.Enabled.ToString()}))
    End Sub

    <Fact>
    Public Sub MakesTheSkyAndItReopensTheSame()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 0)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() ed.Sky制作.PerformClick())
        Assert.Equal({"制作完成，是否浏览文件？"}, Gui.Said)
        ' The made book goes into the a folder taken from txtLj, keeping the file name a.sky.
        Dim made = Path.Combine(dir, "a", "a.sky")
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(made))
        Assert.Equal({"a.sky", "66051", "BookA", "AuthA"}, Row(main.LvSky, 0).Take(4).ToArray())
        Assert.Equal("IntroA", Row(main.LvSky, 0)(6))
        Assert.Equal({"Ch1|line1" & vbCrLf & "line2", "Ch2|two"}, Chapters(Open(main, 0)))
        ' Without 以SKY名命名 the file is named after the display name.
        Gui.Do(Sub() Gui.DefaultForm(Of Mrp编辑助手.Setting)().ckbSKYName.Checked = False)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)().Sky制作.PerformClick())
        Assert.True(File.Exists(Path.Combine(dir, "a", "a", "BookA.sky")))
    End Sub

    <Fact>
    Public Sub MadeBookKeepsLineBreaksCountersAndTrailers()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        ' Four chapters give the made file counters up to 3 × 3 + 6 = 15.
        Put(dir, "c.sky", Sky({0, 0, 0, 3}, "C", "D", "E", "T1", "x" & vbLf & "y", "T2", "b", "T3", "c", "T4", "d"))
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "c.sky")))
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() Open(main, 0).Sky制作.PerformClick())
        Dim made = File.ReadAllBytes(Path.Combine(dir, "c", "c.sky"))
        Assert.True(Has(made, U.GetBytes("x" & vbLf & "y")))
        ' No UTF-16 CRLF is present, so the editor's CRLF is turned back into LF when the book is
        ' made.
        Assert.False(Has(made, U.GetBytes(vbCrLf)))
        ' Each marker is the first six header bytes: kind, 0, 1, 0, counter high, counter low.
        ' T3's title is 3 × 2 + 4 = 10, T4's content is 3 × 3 + 5 = 14 and T4's trailer is 3 × 3 +
        ' 6 = 15, the same scheme Sky uses.
        For Each m As Byte() In {New Byte() {3, 0, 1, 0, 0, 10}, New Byte() {4, 0, 1, 0, 0, 14}, New Byte() {6, 0, 1, 0, 0, 15}}
            Assert.True(Has(made, m))
        Next
        ' The made trailers no longer hold "end"; they name the neighbouring chapters' titles, and
        ' the last one stands alone.
        For Each t In {vbLf & vbLf & "下一章：T2" & vbLf & vbLf, vbLf & vbLf & "上一章：T2" & vbLf & "下一章：T4" & vbLf & vbLf, vbLf & vbLf & "本书结束" & vbLf & vbLf}
            Assert.True(Has(made, U.GetBytes(t)))
        Next
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "c", "c.sky")))
        Assert.Equal({"T1|x" & vbCrLf & "y", "T2|b", "T3|c", "T4|d"}, Chapters(Open(main, 0)))
    End Sub

    <Fact>
    Public Sub BookOfNinetyChaptersOpensAndIsMadeAgainWithAllOfThem()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        ' Ninety chapters push the counters to 3 × 89 + 6 = 273, past one byte. Chapter 90's title
        ' counter 271 is stored as 1 and 15, which exercises the high byte.
        Put(dir, "n.sky", Sky({0, 0, 0, 9}, "N", "A", "I", Enumerable.Range(1, 90).SelectMany(Function(i) {"T" & i, "c" & i}).ToArray()))
        Dim all = Enumerable.Range(1, 90).Select(Function(i) "T" & i & "|c" & i).ToArray()
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "n.sky")))
        Dim ed = Open(main, 0)
        Assert.Equal(all, Chapters(ed))
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() ed.Sky制作.PerformClick())
        Gui.Raise(main.LvSky, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "n", "n.sky")))
        Assert.Equal(all, Chapters(Open(main, 0)))
    End Sub

    <Fact>
    Public Sub ExportsSelectedOrAllChaptersToTxt()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 0)
        SelectOnly(ed.LvSky, 1)
        ' One No answer is queued for each of the two exports' prompts.
        Gui.Answer(DialogResult.No, DialogResult.No)
        Gui.Do(Sub() ed.Sky导出选中章节.PerformClick())
        ' Each chapter file is named from the book name, the chapter's 1-based position and its
        ' title, and is written into the a folder. It holds only the content, with CRLF line
        ' breaks.
        Assert.Equal({"BookA_2_Ch2.txt"}, Directory.GetFiles(Path.Combine(dir, "a")).Select(Function(f) Path.GetFileName(f)))
        Gui.Do(Sub() ed.Sky导出全部章节.PerformClick())
        Assert.Equal("line1" & vbCrLf & "line2", File.ReadAllText(Path.Combine(dir, "a", "BookA_1_Ch1.txt")))
        Assert.Equal("two", File.ReadAllText(Path.Combine(dir, "a", "BookA_2_Ch2.txt")))
        Assert.Equal(2, Gui.Said.Count)
    End Sub

    <Fact>
    Public Sub SavesTheHeaderAsTheTemplate()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 1)
        WithTemplate(Nothing, Sub()
                                  Gui.Do(Sub()
                                             ed.txtXs.Text = "Tmpl"
                                             ed.txtZz.Text = "Me2"
                                             ed.txtJj.Text = "Intro2"
                                             ed.btHead.PerformClick()
                                         End Sub)
                                  ' The template is a header-only book carrying the open book's
                                  ' number {0, 0, 0, 10} and the edited fields.
                                  Assert.Equal(Sky({0, 0, 0, 10}, "Tmpl", "Me2", "Intro2"), File.ReadAllBytes(Hd))
                                  Gui.Do(Sub()
                                             ed.txtXs.Text = ""
                                             ed.btHeadRead.PerformClick()
                                         End Sub)
                                  Assert.Equal({"Tmpl", "Me2", "Intro2"}, Gui.Run(Function() {ed.txtXs.Text, ed.txtZz.Text, ed.txtJj.Text}))
                                  Gui.Do(Sub() main.Sky新建.PerformClick())
                                  ' Sky新建 now takes its name from the saved template.
                                  Assert.Equal("SKY导出/制作_Tmpl.sky", Gui.Run(Function() ed.Text))
                                  ' A template without the author record cannot be read.
                                  File.WriteAllBytes(Hd, Sky({0, 0, 0, 0}, "X", "Y", "Z").Take(110).ToArray())
                                  ' Reading the cut template makes the exception escape the click.
                                  Assert.ThrowsAny(Of Exception)(Sub() Gui.Do(Sub() ed.btHeadRead.PerformClick()))
                              End Sub)
    End Sub

    <Fact>
    Public Sub ReadingModeNightModeFontAndAutoScroll()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 0)
        SelectOnly(ed.LvSky, 0)
        Gui.Do(Sub() ed.Sky阅读模式.PerformClick())
        ' Reading mode collapses the chapter list, hides the head and status panels, and turns
        ' night mode on.
        Assert.Equal({True, False, False, True}, Gui.Run(Function() {ed.SplitSky.Panel1Collapsed, ed.pnlHead.Visible, ed.pnlStatus.Visible, ed.夜间模式.Checked}))
        Assert.Equal(Color.FromArgb(9, 17, 57).ToArgb(), Gui.Run(Function() ed.txtNr.BackColor.ToArgb()))
        Gui.Do(Sub()
                   ed.夜间模式.PerformClick()
                   ed.Sky阅读模式.PerformClick()
               End Sub)
        Assert.Equal({False, True, True}, Gui.Run(Function() {ed.夜间模式.Checked, ed.pnlHead.Visible, ed.pnlStatus.Visible}))
        Assert.Equal(Color.White.ToArgb(), Gui.Run(Function() ed.txtNr.BackColor.ToArgb()))
        Gui.Answer(New Action(Of Form)(Sub(f)
                                           ' The handler reaches the FontDialog through the form's
                                           ' "owner" field, picks 20-point monospace and closes
                                           ' the dialog with OK.
                                           CType(Gui.Field(f, "owner"), FontDialog).Font = New Font(FontFamily.GenericMonospace, 20)
                                           f.DialogResult = DialogResult.OK
                                       End Sub))
        Gui.Do(Sub() ed.字体设置.PerformClick())
        Assert.Equal(20, Gui.Run(Function() CInt(ed.txtNr.Font.Size)))
        ' Auto-scroll at 100 characters a second runs to the end, then on to the next chapter.
        Gui.Do(Sub()
                   ed.TrackBar1.Value = 100
                   ed.ckbReadNext.Checked = True
                   ed.txtNr.SelectionStart = 0
               End Sub)
        ' Moving the slider to 100 updates the status label with the new speed.
        Gui.Raise(ed.TrackBar1, "OnScroll", EventArgs.Empty)
        Assert.Equal("当前滚速：100 字/秒", Gui.Run(Function() ed.tsLblShow.Text))
        Gui.Do(Sub() ed.ckbAutoRun.Checked = True)
        ' With ckbReadNext set, scrolling past the end moves the selection to the next chapter,
        ' row 1.
        AppStart.WaitFor(Function() Sel(ed.LvSky).SequenceEqual({1}), 10)
        Gui.Do(Sub() ed.ckbAutoRun.Checked = False)
        ' Unchecking auto-run stops TimerRead.
        Assert.False(Gui.Run(Function() ed.TimerRead.Enabled))
    End Sub

    <Fact>
    Public Sub AutoScrollRunsAtTheSpeedTheSliderShowsBeforeItIsMoved()
        Dim dir As String = Nothing
        Dim ed = Open(Books(dir), 0)
        SelectOnly(ed.LvSky, 0)
        Gui.Do(Sub()
                   ed.Sky阅读模式.PerformClick()
                   ed.txtNr.Text = New String("x"c, 40)
                   ed.txtNr.SelectionStart = 0
                   ed.ckbAutoRun.Checked = True
               End Sub)
        ' The slider is never touched, so scrolling runs at the value it started with.
        AppStart.WaitFor(Function() Gui.Run(Function() ed.txtNr.SelectionStart) > 0, 5)
        Gui.Do(Sub() ed.ckbAutoRun.Checked = False)
        ' The slider reads 15 and the caret has moved 15 characters, so each step advances by the
        ' value the slider shows even before it is moved.
        Assert.Equal({15, 15}, Gui.Run(Function() {ed.TrackBar1.Value, ed.txtNr.SelectionStart}))
    End Sub

    <Fact>
    Public Sub ReadsAloudStopsAndSavesWav()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Dim ed = Open(main, 0)
        Assert.True(Gui.Run(Function() ed.Voits朗读人.Items.Count > 1 AndAlso Not ed.Voits停止朗读.Enabled))
        Gui.Do(Sub() ed.Skyts语音朗读.PerformClick())
        ' Reading aloud with no chapter selected only shows a message.
        Assert.Equal({"无内容"}, Gui.Said)
        SelectOnly(ed.LvSky, 0)
        Dim during = Gui.Run(Function()
                                 ' Starting, checking and stopping all happen in one UI call, so
                                 ' the enabled states are captured while speech is running. The
                                 ' wait below then expects both buttons to return to their idle
                                 ' state.
                                 ed.Skyts语音朗读.PerformClick()
                                 Dim r = {ed.Skyts语音朗读.Enabled, ed.Voits停止朗读.Enabled}
                                 ed.Voits停止朗读.PerformClick()
                                 Return r
                             End Function)
        Assert.Equal({False, True}, during)
        AppStart.WaitFor(Function() Gui.Run(Function() ed.Skyts语音朗读.Enabled AndAlso Not ed.Voits停止朗读.Enabled), 10)
        ' Two WAV files in two formats and voices.
        Dim fmt = {New Integer() {31, 2, 44100, 16}, New Integer() {0, 1, 8000, 8}}
        For i = 0 To 1
            Dim f = fmt(i), wav = Path.Combine(dir, "w" & i & ".wav")
            Gui.Do(Sub()
                       ed.Voits朗读人.SelectedIndex = i
                       ed.Voits音频格式.SelectedIndex = f(0)
                   End Sub)
            Gui.Answer(wav)
            Gui.Do(Sub() ed.Voits保存为WAV.PerformClick())
            Dim b = File.ReadAllBytes(wav)
            ' In the standard 44-byte WAVE header, offset 22 holds the channels, 24 the sample
            ' rate and 34 the bits per sample.
            Assert.Equal({f(1), f(2), f(3)}, {CInt(BitConverter.ToInt16(b, 22)), BitConverter.ToInt32(b, 24), CInt(BitConverter.ToInt16(b, 34))})
            ' The data size at offset 40 must equal the file length minus the 44 header bytes and
            ' exceed 1000, so actual audio was written.
            Assert.True(BitConverter.ToInt32(b, 40) > 1000 AndAlso BitConverter.ToInt32(b, 40) = b.Length - 44)
        Next
        Assert.Equal("WAV 文件成功保存!", Gui.Said.Last())
        Assert.Empty(Gui.Errors)
    End Sub
End Class
