''' <summary>The MRP e-book guide window (MRPBook) opened from Edit_Mrp's 图书引导.</summary>
Public Class MrpBookTests
    ''' <summary>
    ''' Edit_Mrp and MRPBook are the programs' My.Forms default instances. Each call returns the
    ''' same live form until it is closed, so the helpers share state across calls.
    ''' </summary>
    Private Shared Function Edit() As Mrp编辑助手.Edit_Mrp
        Return Gui.DefaultForm(Of Mrp编辑助手.Edit_Mrp)()
    End Function

    Private Shared Function Book() As Mrp编辑助手.MRPBook
        Return Gui.DefaultForm(Of Mrp编辑助手.MRPBook)()
    End Function

    ''' <summary>Selects the row named name in Edit_Mrp, opens its context menu and clicks 图书引导.</summary>
    Private Shared Sub OpenGuide(ByVal name As String)
        Dim ed = Edit()
        Gui.Do(Sub()
                   ' A row is selected only when its second column, the entry name, equals name.
                   ' Every other row is deselected, so the guide opens on exactly that entry.
                   For Each it As ListViewItem In ed.LvMrp.Items
                       it.Selected = it.SubItems(1).Text = name
                   Next
                   ' The context menu is shown at (5, 5) inside LvMrp before its item is clicked,
                   ' so the click runs as it would from the menu. The menu is closed afterwards so
                   ' it does not stay open for the next step.
                   ed.cmsMrp.Show(ed.LvMrp, New Point(5, 5))
                   ed.Mrp图书引导.PerformClick()
                   ed.cmsMrp.Close()
               End Sub)
    End Sub

    ''' <summary>Closes the guide without writing back, then Edit_Mrp.</summary>
    Private Shared Sub CloseAll()
        ' The queued No answers the write-back question that closing the guide may ask. An
        ' unanswered message box would instead get its first button.
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub()
                   ' The guide is closed only if it is open, because Book() would otherwise create
                   ' a new default instance just to close it.
                   If Application.OpenForms("MRPBook") IsNot Nothing Then Book().Close()
                   Edit().Close()
               End Sub)
        ' Answers left unused are cleared, so they cannot reach a dialog in the next test.
        Gui.Reset()
    End Sub

    Private Shared Function Pages() As String()
        ' Each page becomes "title=body" from the second and third columns. This lets one assert
        ' compare a whole book.
        Return Gui.Run(Function() Book().LvMBook.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text & "=" & r.SubItems(2).Text).ToArray())
    End Function

    ''' <summary>A reader (.mr) with APPID 77777 and a 32-byte title, as the caller scans it.</summary>
    Private Shared Function Reader(ByVal title As String) As Byte()
        Dim mr(127) As Byte
        ' The reader is a 128-byte block: "APPID" at 0, the five-digit id "77777" at 11, a "title"
        ' tag at 32, and the title padded with spaces to 32 characters at 38 to 69. A second
        ' "title" tag follows at 72.
        Text.Encoding.ASCII.GetBytes("APPID").CopyTo(mr, 0) : mr(7) = 6 : Text.Encoding.ASCII.GetBytes("77777").CopyTo(mr, 11)
        Text.Encoding.ASCII.GetBytes("title").CopyTo(mr, 32) : Text.Encoding.ASCII.GetBytes(title.PadRight(32)).CopyTo(mr, 38)
        Text.Encoding.ASCII.GetBytes("title").CopyTo(mr, 72)
        Return mr
    End Function

    ''' <summary>A .mrp package (240-byte header, entry list, data records) with the entries stored as they are.</summary>
    Private Shared Function Package(ByVal ParamArray entries As Object()) As Byte()
        Dim head(239) As Byte
        ' Only the magic, the header length 240 at offset 12 and the internal name at 16 are
        ' filled; the rest of the 240-byte header stays zero.
        Text.Encoding.ASCII.GetBytes("MRPGxxxx").CopyTo(head, 0) : BitConverter.GetBytes(240).CopyTo(head, 12)
        Text.Encoding.ASCII.GetBytes("Book.mrp").CopyTo(head, 16)
        Dim names = Enumerable.Range(0, entries.Length \ 2).Select(Function(i) CStr(entries(2 * i))).ToList()
        Dim datas = Enumerable.Range(0, entries.Length \ 2).Select(Function(i) CType(entries(2 * i + 1), Byte())).ToList()
        ' Each list entry takes 17 bytes plus the name's length: a 4-byte length, the name with
        ' its terminating null, then offset, size and 4 zero bytes. For example, "Book.con" takes
        ' 8 + 17 = 25 bytes.
        Dim listEnd = 240 + names.Sum(Function(n) n.Length + 17)
        Dim list As New List(Of Byte), rec As New List(Of Byte), pos = listEnd
        For i = 0 To names.Count - 1
            Dim nm = Text.Encoding.ASCII.GetBytes(names(i) & vbNullChar)
            list.AddRange(BitConverter.GetBytes(nm.Length)) : list.AddRange(nm)
            ' The stored offset skips the record's 4-byte name length, the name and the 4-byte
            ' data length. The offset therefore points straight at the data.
            list.AddRange(BitConverter.GetBytes(pos + 8 + nm.Length)) : list.AddRange(BitConverter.GetBytes(datas(i).Length)) : list.AddRange(New Byte(3) {})
            rec.AddRange(BitConverter.GetBytes(nm.Length)) : rec.AddRange(nm) : rec.AddRange(BitConverter.GetBytes(datas(i).Length)) : rec.AddRange(datas(i))
            ' The position advances by one whole data record, so the next entry's offset follows
            ' it.
            pos += 8 + nm.Length + datas(i).Length
        Next
        Return head.Concat(list).Concat(rec).ToArray()
    End Function

    ''' <summary>Adds the .mrp to Main's list (Open dialog) and opens it in Edit_Mrp with 解压打包.</summary>
    Private Shared Sub OpenMrp(ByVal file As String)
        ' StartMain returns the running Main form, and the queued path answers the Open dialog
        ' that Mrp添加 shows.
        Dim main = AppStart.StartMain()
        Gui.Answer(file)
        Gui.Do(Sub()
                   main.Mrp添加.PerformClick()
                   For Each it As ListViewItem In main.LvMrp.Items
                       ' Rows are matched by their Tag, which holds the full path, so only the
                       ' package just added is selected for 解压打包.
                       it.Selected = CStr(it.Tag) = file
                   Next
                   main.Mrp解压打包.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub NewEBookGuideShowsPagesAppIdAndTitle()
        Dim main = AppStart.StartMain()
        Gui.Reset()
        ' A new e-book adds three entries, start.mr, a menu text and MyEBook.con. The guide is
        ' opened on the .con one.
        Gui.Do(Sub() main.Mrp新建Mrp电子书.PerformClick())
        OpenGuide("MyEBook.con")
        Try
            Assert.True(Gui.Run(Function() Book().Visible AndAlso Edit().Mrp图书引导.Checked))
            Assert.Equal({"Page 1=This is page one." & vbCrLf & "Edit it in the MRP book window.", "Page 2=This is page two."}, Pages())
            ' A new e-book's guide shows the id 10000 and the title MyEBook, and the window is
            ' titled with the entry's name.
            Assert.Equal("10000", Gui.Run(Function() Book().tsTxtBh.Text))
            Assert.Equal("MyEBook", Gui.Run(Function() Book().txtTitle.Text))
            Assert.Equal("MyEBook.con", Gui.Run(Function() Book().Text))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Body3 holds the text "intro" before the first page marker, a form feed followed by "|" and
    ''' CRLF. After each marker comes a title line, then the body lines. The text before the first
    ''' marker is not a page, and the guide shows three pages, One to Three.
    ''' </summary>
    Private Shared ReadOnly Body3 As Byte() = Text.Encoding.ASCII.GetBytes("intro" & vbCrLf & Chr(12) & "|" & vbCrLf & "One" & vbCrLf & "a1" & vbCrLf & "a2" & vbCrLf & Chr(12) & "|" & vbCrLf & "Two" & vbCrLf & "b1" & vbCrLf & Chr(12) & "|" & vbCrLf & "Three" & vbCrLf & "c1" & vbCrLf)

    Private Shared Function SaveMrp(ByVal ParamArray entries As Object()) As String
        Dim file = Path.Combine(AppStart.NewFolder(), "Book.mrp")
        IO.File.WriteAllBytes(file, Package(entries))
        Return file
    End Function

    Private Shared Function Setting() As Mrp编辑助手.Setting
        Return Gui.DefaultForm(Of Mrp编辑助手.Setting)()
    End Function

    <Fact>
    Public Sub MrpGuideShowsPagesAppIdAndTitle()
        Gui.Reset()
        ' Page Four's title is followed at once by the next page, so its body is empty.
        Dim body = Body3.Concat(Text.Encoding.ASCII.GetBytes(Chr(12) & "|" & vbCrLf & "Four" & vbCrLf & Chr(12) & "|" & vbCrLf & "Five" & vbCrLf & "d1" & vbCrLf)).ToArray()
        ' The package holds the reader and the book. The guide needs both: without start.mr it
        ' refuses to open.
        OpenMrp(SaveMrp("start.mr", Reader("Old Title"), "Book.con", body))
        OpenGuide("Book.con")
        Try
            ' The body lines of a page are joined with CRLF and lose the trailing newline. For
            ' example, "a1" CRLF "a2" CRLF becomes "a1" CRLF "a2". The intro text appears on no
            ' page.
            Assert.Equal({"One=a1" & vbCrLf & "a2", "Two=b1", "Three=c1", "Four=", "Five=d1"}, Pages())
            Assert.Equal("77777", Gui.Run(Function() Book().tsTxtBh.Text))
            ' The reader's "Old Title", padded to 32, comes back as "OldTitle". The padding and
            ' the inner space are both gone, and the box allows at most 32 characters, the width
            ' of the field.
            Assert.Equal("OldTitle", Gui.Run(Function() Book().txtTitle.Text))
            Assert.Equal(32, Gui.Run(Function() Book().txtTitle.MaxLength))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SaveStoresThePageAndShowsTheNextOne()
        OpenMrp(SaveMrp("start.mr", Reader("T"), "Book.con", Body3))
        OpenGuide("Book.con")
        ' Setting is a shared default form, so the option's earlier state is kept and put back in
        ' the Finally block. This stops the change leaking into other tests.
        Dim was = Gui.Run(Function() Setting().ckbMBookNext.Checked)
        Try
            Gui.Do(Sub()
                       Setting().ckbMBookNext.Checked = True
                       Book().LvMBook.Items(0).Selected = True
                   End Sub)
            Assert.Equal("a1" & vbCrLf & "a2", Gui.Run(Function() Book().txtNr.Text))
            Gui.Do(Sub()
                       Book().txtNr.Text = "edited"
                       Book().MBookts保存.PerformClick()
                   End Sub)
            Assert.Equal("One=edited", Pages()(0))
            ' With ckbMBookNext ticked, saving a page moves the selection to the next row and
            ' loads that row's body.
            Assert.Equal(1, Gui.Run(Function() Book().LvMBook.SelectedItems(0).Index))
            Assert.Equal("b1", Gui.Run(Function() Book().txtNr.Text))
        Finally
            Gui.Do(Sub() Setting().ckbMBookNext.Checked = was)
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub OpenTxtReplacesThePageAndSavesIt()
        OpenMrp(SaveMrp("start.mr", Reader("T"), "Book.con", Body3))
        OpenGuide("Book.con")
        Dim txt = Path.Combine(AppStart.NewFolder(), "p.txt")
        IO.File.WriteAllText(txt, "from file" & vbCrLf & "line 2")
        ' With ckbMBookAuto ticked, a text loaded through MBookts打开 replaces the selected page's
        ' body and is stored without a separate save.
        Dim was = Gui.Run(Function() Setting().ckbMBookAuto.Checked)
        Try
            Gui.Do(Sub()
                       Setting().ckbMBookAuto.Checked = True
                       Book().LvMBook.Items(2).Selected = True
                   End Sub)
            Gui.Answer(txt)
            Gui.Do(Sub() Book().MBookts打开.PerformClick())
            Assert.Equal("Three=from file" & vbCrLf & "line 2", Pages()(2))
        Finally
            Gui.Do(Sub() Setting().ckbMBookAuto.Checked = was)
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub WriteBackIsPackedAndReopens()
        Dim file = SaveMrp("start.mr", Reader("Old"), "Book.con", Body3)
        OpenMrp(file)
        OpenGuide("Book.con")
        Try
            Gui.Do(Sub()
                       Book().LvMBook.Items(1).Selected = True
                       Book().txtNr.Text = "new b1" & vbCrLf & "new b2"
                       Book().MBookts保存.PerformClick()
                       ' The id and title are written into start.mr by 写回, together with the saved
                       ' page. Packing then keeps both.
                       Book().tsTxtBh.Text = "12345"
                       Book().txtTitle.Text = "NewTitle"
                       Book().MBookts写回.PerformClick()
                   End Sub)
            ' These answer, in order, the next two dialogs opened by closing the guide, packing
            ' and closing Edit_Mrp.
            Gui.Answer(DialogResult.No, DialogResult.No)
            Gui.Do(Sub()
                       Book().Close()
                       Edit().Mrp打包.PerformClick()
                       Edit().Close()
                   End Sub)
            ' Packing writes into a folder named after the package without its extension. Single
            ' fails unless exactly one .mrp landed there.
            Dim packed = Directory.GetFiles(Path.ChangeExtension(file, Nothing), "*.mrp").Single()
            OpenMrp(packed)
            ' The repacked package still holds exactly two entries, start.mr and Book.con.
            Assert.Equal(2, Gui.Run(Function() Edit().LvMrp.Items.Count))
            OpenGuide("Book.con")
            Assert.Equal({"One=a1" & vbCrLf & "a2", "Two=new b1" & vbCrLf & "new b2", "Three=c1"}, Pages())
            Assert.Equal("12345", Gui.Run(Function() Book().tsTxtBh.Text))
            Assert.Equal("NewTitle", Gui.Run(Function() Book().txtTitle.Text))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub GuideWithoutReaderSaysFileMissing()
        Gui.Reset()
        ' This package has no start.mr, so the guide is refused with a message. No MRPBook form is
        ' left open, and the menu item stays unticked.
        OpenMrp(SaveMrp("Book.con", Body3))
        Try
            OpenGuide("Book.con")
            Assert.Contains("文件缺失，请重新解压！", Gui.Said)
            Assert.Null(Gui.Run(Function() Application.OpenForms("MRPBook")))
            Assert.False(Gui.Run(Function() Edit().Mrp图书引导.Checked))
        Finally
            CloseAll()
        End Try
    End Sub

    Private Shared Function Entry(ByVal name As String) As Byte()
        ' Mrp解压 turns the row's stored bytes, kept in its Tag, into the entry's contents. The
        ' reader can then be checked byte by byte.
        Return Gui.Run(Function() CType(Edit().Mrp解压(Edit().LvMrp.Items.Cast(Of ListViewItem)().Single(Function(r) r.SubItems(1).Text = name).Tag), Byte()))
    End Function

    <Fact>
    Public Sub ClosingAsksToWriteBackExceptWhenEditMrpClosesIt()
        Dim main = AppStart.StartMain()
        Gui.Do(Sub() main.Mrp新建Mrp电子书.PerformClick())
        OpenGuide("MyEBook.con")
        Try
            Gui.Reset()
            ' Yes answers the write-back question asked when the guide is closed by itself.
            Gui.Answer(DialogResult.Yes)
            Gui.Do(Sub()
                       Book().txtTitle.Text = "Closed"
                       Book().Close()
                   End Sub)
            Assert.Equal("是否将修改写回Mrp？", Gui.Said(0))
            ' The new title was written at offset 38 of start.mr, padded with spaces to 32
            ' characters.
            Assert.Equal("Closed".PadRight(32), Text.Encoding.ASCII.GetString(Entry("start.mr"), 38, 32))
            ' The write-back changed start.mr in place, so Edit_Mrp still lists the e-book's three
            ' entries.
            Assert.Equal(3, Gui.Run(Function() Edit().LvMrp.Items.Count))
            Assert.False(Gui.Run(Function() Edit().Mrp图书引导.Checked))
            OpenGuide("MyEBook.con")
            Assert.NotNull(Gui.Run(Function() Application.OpenForms("MRPBook")))
            Gui.Reset()
            Gui.Answer(DialogResult.Yes)
            Gui.Do(Sub() Edit().Close())
            ' Closing Edit_Mrp with the guide open shows just one message box and closes the guide
            ' too. MBookOk ends False.
            Assert.Equal(1, Gui.Said.Count)
            Assert.Null(Gui.Run(Function() Application.OpenForms("MRPBook")))
            Assert.False(Mrp编辑助手.Module1.MBookOk)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub WriteBackKeepsFieldLengthsAndThePageForm()
        OpenMrp(SaveMrp("start.mr", Reader("Old"), "Book.con", Body3))
        OpenGuide("Book.con")
        Try
            Gui.Do(Sub()
                       ' The id field takes five characters, so "12" is written as "12" and three
                       ' nulls. The byte after the field stays null.
                       Book().tsTxtBh.Text = "12"
                       ' A 40-character title is cut to the field's 32 characters. The two bytes
                       ' before the second "title" tag stay null, and the reader keeps its 128
                       ' bytes.
                       Book().txtTitle.Text = New String("x"c, 40)
                       Book().MBookts写回.PerformClick()
                   End Sub)
            Dim mr = Entry("start.mr")
            Assert.Equal(128, mr.Length)
            Assert.Equal("12" & New String(vbNullChar, 3) & vbNullChar, Text.Encoding.ASCII.GetString(mr, 11, 6))
            Assert.Equal(New String("x"c, 32) & vbNullChar & vbNullChar & "title", Text.Encoding.ASCII.GetString(mr, 38, 39))
            Dim nl = vbCrLf, ff = Chr(12) & "|" & vbCrLf
            ' The rewritten book starts at the first page marker and keeps the page form, marker
            ' then title then body lines each ending in CRLF. Body3's intro text is dropped.
            Assert.Equal(ff & "One" & nl & "a1" & nl & "a2" & nl & ff & "Two" & nl & "b1" & nl & ff & "Three" & nl & "c1" & nl, Text.Encoding.ASCII.GetString(Entry("Book.con")))
            ' Errors lists exceptions that reached the UI message loop unhandled. It must stay
            ' empty, since a failing event handler would otherwise go unnoticed.
            Assert.Empty(Gui.Errors)
        Finally
            CloseAll()
        End Try
    End Sub
End Class
