''' <summary>E-sky: the SKY tab of Main, MsgSky, and the Edit_Sky e-book editor with speech.</summary>
Public Class SkyTests
    Private Shared ReadOnly A As Text.Encoding = Text.Encoding.Default
    Private Shared ReadOnly U As Text.Encoding = Text.Encoding.BigEndianUnicode

    ''' <summary>One record: marker k 00 (4 or 1) 00, the u16 counter n, 00 00, u32 length, data.</summary>
    Private Shared Sub W(ByVal m As MemoryStream, ByVal k As Integer, ByVal n As Integer, ByVal d As Byte())
        m.Write({CByte(k), 0, CByte(If(k = 1 OrElse k = 2, 4, 1)), 0, CByte(n \ 256), CByte(n Mod 256), 0, 0, 0, 0, CByte(d.Length \ 256), CByte(d.Length Mod 256)}, 0, 12)
        m.Write(d, 0, d.Length)
    End Sub

    ''' <summary>A .sky as the format says: head with the number at 8, name, intro, author, then title/content pairs.</summary>
    Friend Shared Function Sky(ByVal num As Byte(), ByVal name As String, ByVal author As String, ByVal intro As String, ByVal ParamArray ch() As String) As Byte()
        Dim m As New MemoryStream
        m.Write(New Byte(7) {}, 0, 8) : m.Write(num, 0, 4) : m.Write(New Byte(59) {}, 0, 60)
        W(m, 1, 1, A.GetBytes(name)) : W(m, &H11, 2, U.GetBytes(intro)) : W(m, 2, 3, A.GetBytes(author))
        For i = 0 To ch.Length \ 2 - 1
            W(m, 3, 3 * i + 4, U.GetBytes(ch(2 * i))) : W(m, 4, 3 * i + 5, U.GetBytes(ch(2 * i + 1))) : W(m, 6, 3 * i + 6, U.GetBytes(vbLf & "end"))
        Next
        Return m.ToArray()
    End Function

    Private Shared Function Put(ByVal dir As String, ByVal name As String, ByVal data As Byte()) As String
        File.WriteAllBytes(Path.Combine(dir, name), data)
        Return Path.Combine(dir, name)
    End Function

    ''' <summary>Main from the start with the settings these jobs assume, its SKY list filled from a new folder of two books.</summary>
    Private Function Books(ByRef dir As String) As Mrp编辑助手.Main
        Dim main = AppStart.StartMain()
        dir = AppStart.NewFolder()
        Put(dir, "a.sky", Sky({0, 1, 2, 3}, "BookA", "AuthA", "IntroA", "Ch1", "line1" & vbLf & "line2", "Ch2", "two"))
        Put(dir, "b.sky", Sky({0, 0, 0, 10}, "BookB", "AuthB", "IntroB", "B1", "b one", "B2", "b two"))
        Dim d = dir
        Gui.Do(Sub()
                   Dim s = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
                   s.ckbAddClear.Checked = True : s.ckbAddDirSearch.Checked = False : s.ckbSKYJs.Checked = True : s.ckbSKYName.Checked = True
                   s.ckbSameReName.Checked = False : s.ckbSkyNext.Checked = True : s.ckbSkyAuto.Checked = False : s.ckbItemDrag.Checked = False : s.ckbSKYNight.Checked = True
                   Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)().Close()
                   main.txtLj.Text = d
                   main.Tab.SelectTab(main.TabSky)
               End Sub)
        Raise(main.LvSky, "OnDragDrop", Drop(Path.Combine(dir, "a.sky"), Path.Combine(dir, "b.sky")))
        Gui.Reset()
        Return main
    End Function

    Private Shared Function Row(ByVal lv As ListView, ByVal i As Integer) As String()
        Return Gui.Run(Function() lv.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
    End Function

    Private Shared Sub SelectOnly(ByVal lv As ListView, ByVal ParamArray idx() As Integer)
        Gui.Do(Sub()
                   For Each it As ListViewItem In lv.Items
                       it.Selected = idx.Contains(it.Index)
                   Next
               End Sub)
    End Sub

    ''' <summary>Opens row i of Main's SKY list in Edit_Sky through 导出/制作.</summary>
    Private Function Open(ByVal main As Mrp编辑助手.Main, ByVal i As Integer) As Mrp编辑助手.Edit_Sky
        SelectOnly(main.LvSky, i)
        Gui.Do(Sub() main.Sky导出制作.PerformClick())
        Return Gui.DefaultForm(Of Mrp编辑助手.Edit_Sky)()
    End Function

    Private Shared Function Chapters(ByVal ed As Mrp编辑助手.Edit_Sky) As String()
        Return Gui.Run(Function() ed.LvSky.Items.Cast(Of ListViewItem)().Select(Function(it) it.Text & "|" & it.SubItems(1).Text & "|" & it.SubItems(2).Text).ToArray())
    End Function

    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        Gui.Do(Sub() c.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e}))
    End Sub

    Private Shared Function Drop(ByVal ParamArray files() As String) As DragEventArgs
        Dim d As New DataObject(DataFormats.FileDrop, files)
        Return New DragEventArgs(d, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    ''' <summary>Clicks, answering the program's own dialog with act; a failure is recorded and closes it, and the dialog is disposed after.</summary>
    Private Shared Sub Modal(ByVal click As Action, ByVal act As Action(Of Form))
        Dim shown As Form = Nothing
        Gui.Answer(New Action(Of Form)(Sub(f)
                                           shown = f
                                           Try
                                               act(f)
                                           Catch ex As Exception
                                               Gui.Errors.Add(ex) : f.Close()
                                           End Try
                                       End Sub))
        Gui.Do(click)
        If shown IsNot Nothing Then Gui.Do(Sub() shown.Dispose())
    End Sub

    <Fact>
    Public Sub Job01_ListsSkyFilesWithNumberNameAuthorIntro()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        Gui.Do(Sub() main.tsFind.PerformClick())
        Assert.Equal(2, Gui.Run(Function() main.LvSky.Items.Count))
        Dim a = Row(main.LvSky, 0), b = Row(main.LvSky, 1)
        If a(0) = "b.sky" Then a = b : b = Row(main.LvSky, 0)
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
    Public Sub Job02_EditInfoWritesBackRestoresAndCancels()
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
        Raise(main.LvSky, "OnDragDrop", Drop(Path.Combine(dir, "a.sky"), Path.Combine(dir, "b.sky")))
        Assert.Equal("NewName", Row(main.LvSky, 0)(2))
        ' 取消 writes nothing.
        SelectOnly(main.LvSky, 1)
        Modal(Sub() main.Sky编辑信息.PerformClick(), Sub(f)
                           CType(f, Mrp编辑助手.MsgSky).txtXs.Text = "Nope"
                           CType(f, Mrp编辑助手.MsgSky).btCancel.PerformClick()
                       End Sub)
        Assert.Equal("BookB", Row(main.LvSky, 1)(2))
        Assert.Equal(Sky({0, 0, 0, 10}, "BookB", "AuthB", "IntroB", "B1", "b one", "B2", "b two"), File.ReadAllBytes(Path.Combine(dir, "b.sky")))
        Assert.Empty(Gui.Errors)
    End Sub

    <Fact>
    Public Sub Job03_ExportsSelectedOrAllBooksToTxt()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        SelectOnly(main.LvSky, 1)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() main.Sky全本导出.PerformClick())
        Assert.Equal("B1" & vbCrLf & "b one" & vbCrLf & "B2" & vbCrLf & "b two" & vbCrLf, File.ReadAllText(Path.Combine(dir, "b.txt")))
        Assert.False(File.Exists(Path.Combine(dir, "a.txt")))
        SelectOnly(main.LvSky, 1)
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() main.Sky全部导出.PerformClick())
        Assert.Equal("Ch1" & vbCrLf & "line1" & vbCrLf & "line2" & vbCrLf & "Ch2" & vbCrLf & "two" & vbCrLf, File.ReadAllText(Path.Combine(dir, "a.txt")))
        Assert.Equal({"导出完成，是否浏览导出文件？", "导出完成，是否浏览导出文件？"}, Gui.Said)
    End Sub

    <Fact>
    Public Sub Job04_RenamesByDisplayNameNumberCustomAndNameFromFile()
        Dim dir As String = Nothing
        Dim main = Books(dir)
        SelectOnly(main.LvSky, 0, 1)
        Gui.Do(Sub() main.Sky显示名.PerformClick())
        Assert.True(File.Exists(Path.Combine(dir, "BookA.sky")) AndAlso File.Exists(Path.Combine(dir, "BookB.sky")))
        Assert.Equal("BookB.sky", Row(main.LvSky, 1)(0))
        SelectOnly(main.LvSky, 0)
        Gui.Do(Sub() main.Sky编号名.PerformClick())
        Assert.True(File.Exists(Path.Combine(dir, "66051.sky")))
        Assert.Equal(dir & "\66051.sky", Gui.Run(Function() main.LvSky.Items(0).Tag))
        ' A custom name, then the display name taken from that file name.
        Gui.Answer("Mine.sky")
        Gui.Do(Sub() main.Sky自定义名.PerformClick())
        Assert.True(File.Exists(Path.Combine(dir, "Mine.sky")))
        Gui.Do(Sub() main.Sky显示名2文件名.PerformClick())
        Assert.Equal("Mine", Row(main.LvSky, 0)(2))
        Raise(main.LvSky, "OnDragDrop", Drop(Path.Combine(dir, "Mine.sky"), Path.Combine(dir, "BookB.sky")))
        Assert.Equal({"Mine.sky", "66051", "Mine", "AuthA"}, Row(main.LvSky, 0).Take(4).ToArray())
        ' Renaming onto an existing name fails with a message and keeps the file.
        File.WriteAllText(Path.Combine(dir, "10.sky"), "")
        SelectOnly(main.LvSky, 1)
        Gui.Do(Sub() main.Sky编号名.PerformClick())
        Assert.Contains("10.sky", Gui.Said.Last())
        Assert.True(File.Exists(Path.Combine(dir, "BookB.sky")))
        Assert.Equal("BookB.sky", Row(main.LvSky, 1)(0))
    End Sub
End Class
