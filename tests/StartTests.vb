''' <summary>The program starts to its main window; toolbar, find files, settings, options saved and restored.</summary>
Public Class StartTests
    Private Shared Function MrpHead() As Byte()
        Return Global.My.Resources.Resources.MrpHead
    End Function

    ''' <summary>Runs the program's start in a child process with these command-line arguments.</summary>
    Private Shared Function StartWith(ByVal arg As String) As String
        ' The runner is looked up in the test assembly's base directory, so it has to be copied
        ' next to the test binaries.
        Dim runner = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppRun.exe")
        ' The runner path and the argument are each wrapped in double quotes, so a folder or file
        ' path with spaces still reaches the child as one argument.
        Dim psi As New ProcessStartInfo("mono", """" & runner & """ """ & arg & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p = Process.Start(psi)
            ' All standard output is read before WaitForExit: a child that fills the pipe while
            ' nobody reads it would block, and the wait would then hang.
            Dim output = p.StandardOutput.ReadToEnd()
            ' The wait is limited to 60000 ms, so a child that never exits fails this assert
            ' instead of stalling the test run.
            Assert.True(p.WaitForExit(60000))
            Return output
        End Using
    End Function

    ''' <summary>
    ''' Closing Main writes the options to Mrper\Mrper.ini, and the next StartMain reads them back
    ''' into the Setting form and applies them to Main.
    ''' </summary>
    <Fact>
    Public Sub StartShowsMainAndClosingSavesOptionsThatTheNextStartRestores()
        Dim main = AppStart.StartMain()
        Assert.True(Directory.Exists(Path.Combine(AppStart.Home, "Mrper")))
        Dim setting = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
        ' The current grid-line value is read first, so the test can set the opposite whatever the
        ' starting state is; the last line puts it back.
        Dim grid = Gui.Run(Function() setting.ckbGridLine.Checked)
        Gui.Do(Sub()
                   setting.txtHope.Text = "hello"
                   setting.ckbGridLine.Checked = Not grid
                   main.Close()
               End Sub)
        Dim ini = File.ReadAllLines(Path.Combine(AppStart.Home, "Mrper", "Mrper.ini"))
        Assert.Contains("txtHope=hello", ini)
        ' Booleans are saved through ToString, so each line reads "ckbGridLine=True" or
        ' "ckbGridLine=False".
        Assert.Contains("ckbGridLine=" & (Not grid).ToString(), ini)
        ' The controls are changed after the save, so the values seen after the second start can
        ' only have come from the ini file.
        Gui.Do(Sub()
                   setting.txtHope.Text = "other"
                   setting.ckbGridLine.Checked = grid
               End Sub)
        main = AppStart.StartMain()
        Assert.Equal("hello", Gui.Run(Function() setting.txtHope.Text))
        Assert.Equal(Not grid, Gui.Run(Function() setting.ckbGridLine.Checked))
        ' The restored option is also applied to the list, not only to the checkbox.
        Assert.Equal(Not grid, Gui.Run(Function() main.LvMrp.GridLines))
        Gui.Do(Sub() setting.ckbGridLine.Checked = grid)
    End Sub

    ''' <summary>
    ''' An emptied greeting is still saved as a key with an empty value, and the next start loads it
    ''' without errors and with the bare title.
    ''' </summary>
    <Fact>
    Public Sub AnEmptiedGreetingIsSavedAndTheNextStartStillOpens()
        Dim main = AppStart.StartMain()
        Dim setting = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
        Gui.Do(Sub()
                   setting.txtHope.Text = ""
                   main.Close()
               End Sub)
        Assert.Contains("txtHope=", File.ReadAllLines(Path.Combine(AppStart.Home, "Mrper", "Mrper.ini")))
        ' The greeting variable and the recorded GUI state are cleared, so the second start runs
        ' only on what it reads from the ini.
        Mrp编辑助手.Module1.HopeSay = Nothing
        Gui.Reset()
        main = AppStart.StartMain()
        Assert.Empty(Gui.Errors)
        ' With an empty greeting the title has no bracketed suffix, unlike "Mrp编辑助手（hi）" in the
        ' Setting test below.
        Assert.Equal("Mrp编辑助手", Gui.Run(Function() main.Text))
    End Sub

    ''' <summary>
    ''' Each start runs in its own child process, and its output reports the selected tab and the
    ''' rows of each list: .mrp gives tab 0, .sky gives tab 1 and .mwl gives tab 5.
    ''' </summary>
    <Fact>
    Public Sub CommandLineFileOpensInItsTabAndAFolderIsListed()
        Dim dir = AppStart.NewFolder()
        File.WriteAllBytes(Path.Combine(dir, "a.mrp"), MrpHead())
        File.WriteAllBytes(Path.Combine(dir, "b.sky"), Global.My.Resources.Resources.SkyHead)
        File.WriteAllBytes(Path.Combine(dir, "w.mwl"), New Byte() {77, 87, 1, 6, 1, 9, 0, 0, 1, 0, 3, 0, 97, 98, 99, 1, 0, 3, 0, 120, 121, 122})
        Dim output = StartWith(Path.Combine(dir, "a.mrp"))
        Assert.Contains("tab=0", output)
        Assert.Contains("LvMrp:a.mrp", output)
        output = StartWith(Path.Combine(dir, "b.sky"))
        Assert.Contains("tab=1", output)
        Assert.Contains("LvSky:b.sky", output)
        output = StartWith(Path.Combine(dir, "w.mwl"))
        Assert.Contains("tab=5", output)
        Assert.Contains("LvWordSource:abc", output)
        ' A folder argument lists files of both kinds into their own lists.
        output = StartWith(dir)
        Assert.Contains("LvMrp:a.mrp", output)
        Assert.Contains("LvSky:b.sky", output)
        ' The upper-case extension shows that the extension is matched without regard to case.
        File.WriteAllBytes(Path.Combine(dir, "C.MRP"), MrpHead())
        Assert.Contains("LvMrp:C.MRP", StartWith(Path.Combine(dir, "C.MRP")))
    End Sub

    <Fact>
    Public Sub FindListsTheFilesOfThePathIntoTheirTabs()
        Dim main = AppStart.StartMain()
        Dim setting = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
        Dim dir = AppStart.NewFolder()
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        File.WriteAllBytes(Path.Combine(dir, "a.mrp"), MrpHead())
        File.WriteAllBytes(Path.Combine(dir, "sub", "c.mrp"), MrpHead())
        File.WriteAllBytes(Path.Combine(dir, "b.sky"), Global.My.Resources.Resources.SkyHead)
        ' The search runs once without sub-folders and once with them; ckbAddClear keeps the
        ' second run from adding to the first run's rows, and the names are sorted so listing
        ' order does not matter.
        For Each deep In {False, True}
            Dim rows = Gui.Run(Function()
                                   setting.ckbAddClear.Checked = True
                                   setting.ckbAddDirSearch.Checked = deep
                                   main.txtLj.Text = dir
                                   main.tsFind.PerformClick()
                                   Return main.LvMrp.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).Concat(main.LvSky.Items.Cast(Of ListViewItem).Select(Function(r) r.Text)).OrderBy(Function(t) t).ToArray()
                               End Function)
            ' sub\c.mrp appears only when the folder search goes into sub-folders.
            Assert.Equal(If(deep, {"a.mrp", "b.sky", "c.mrp"}, {"a.mrp", "b.sky"}), rows)
        Next
        ' The search box selects the rows whose name holds its text.
        Dim selected = Gui.Run(Function()
                                   ' Tab 0 is selected so the search acts on LvMrp; "c.m" occurs
                                   ' in "c.mrp" but not in "a.mrp".
                                   main.Tab.SelectTab(0)
                                   main.txtSearch.TextBox.Focus()
                                   main.txtSearch.Text = "c.m"
                                   Gui.Raise(main.txtSearch.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                   Return main.LvMrp.SelectedItems.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray()
                               End Function)
        Assert.Equal({"c.mrp"}, selected)
    End Sub

    <Fact>
    Public Sub DroppedFilesAreAddedAndSelectAllAndClearSelectedWork()
        Dim main = AppStart.StartMain()
        Dim dir = AppStart.NewFolder()
        File.WriteAllBytes(Path.Combine(dir, "a.mrp"), MrpHead())
        File.WriteAllBytes(Path.Combine(dir, "b.mrp"), MrpHead())
        Gui.Do(Sub()
                   main.LvMrp.Items.Clear()
                   ' The drop carries both a file and the folder that holds it, so only a lower
                   ' bound on the row count is asserted.
                   Gui.Raise(main.LvMrp, "OnDragDrop", Gui.FileDrop(Path.Combine(dir, "a.mrp"), dir))
               End Sub)
        Assert.True(Gui.Run(Function() main.LvMrp.Items.Count) >= 2)
        Gui.Do(Sub() main.Mrp全选.PerformClick())
        ' Select-all leaves the selected count equal to the row count.
        Assert.Equal(Gui.Run(Function() main.LvMrp.Items.Count), Gui.Run(Function() main.LvMrp.SelectedItems.Count))
        Gui.Do(Sub()
                   main.LvMrp.SelectedItems.Clear()
                   ' Exactly one row is selected, so clearing the selected rows must remove
                   ' exactly one.
                   main.LvMrp.Items(0).Selected = True
               End Sub)
        Dim before = Gui.Run(Function() main.LvMrp.Items.Count)
        Gui.Do(Sub() main.Mrp清除选中.PerformClick())
        Assert.Equal(before - 1, Gui.Run(Function() main.LvMrp.Items.Count))
    End Sub

    <Fact>
    Public Sub SettingOkSetsTheTitleAndTheBarSelectsTabsAndKeepsItsImage()
        Dim main = AppStart.StartMain()
        ' The answer is an action run on the Setting dialog once it is shown: it sets the greeting
        ' and presses OK.
        Gui.Answer(New Action(Of Form)(Sub(f)
                                           Dim s = CType(f, Mrp编辑助手.Setting)
                                           s.txtHope.Text = "hi"
                                           s.OK_Button.PerformClick()
                                       End Sub))
        Gui.Do(Sub() main.tsSet.PerformClick())
        Assert.Equal("Mrp编辑助手（hi）", Gui.Run(Function() main.Text))
        Assert.True(Gui.Run(Function() main.TmrTopText.Enabled))
        ' The title timer fills tsTime asynchronously, so the test polls until the text is no
        ' longer empty.
        AppStart.WaitFor(Function() Gui.Run(Function() main.tsTime.Text) <> "")
        ' Clicking the image item on the bar selects tab 2.
        Gui.Raise(main.ToolImage, "OnItemClicked", New ToolStripItemClickedEventArgs(main.PicBtSKP))
        Assert.Equal(2, Gui.Run(Function() main.Tab.SelectedIndex))
        Dim png = Path.Combine(AppStart.NewFolder(), "bar.png")
        Using b As New Bitmap(8, 8)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        ' The PNG path is supplied beforehand as the answer to the file choice opened by the
        ' double-click; the chosen path is kept in the item's Tag and saved under the control's
        ' Name.
        Gui.Answer(png)
        Gui.Raise(main.PicBtSKP, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(png, Gui.Run(Function() CStr(main.PicBtSKP.Tag)))
        Gui.Do(Sub() main.Close())
        Assert.Contains(main.PicBtSKP.Name & "=" & png, File.ReadAllLines(Path.Combine(AppStart.Home, "Mrper", "Mrper.ini")))
    End Sub

    <Fact>
    Public Sub AboutReopensFromTheToolbarAndTheMenus()
        Dim main = AppStart.StartMain()
        Dim about = Gui.DefaultForm(Of Mrp编辑助手.AboutMe)()
        For Each item In {CType(main.tsAbout, ToolStripItem), main.Mrp关于, main.Skp关于, main.Bmp关于}
            ' The About form is hidden before each click, so its visibility proves that this
            ' particular item showed it again.
            Gui.Do(Sub() about.Hide())
            Gui.Do(Sub() item.PerformClick())
            Assert.True(Gui.Run(Function() about.Visible))
            Assert.StartsWith("版本 1.6.2", Gui.Run(Function() about.LabelVersion.Text))
        Next
        ' The form is hidden at the end so later tests find it closed.
        Gui.Do(Sub() about.Hide())
    End Sub
End Class
