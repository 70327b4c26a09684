''' <summary>The code tab, word replacement with .mwl lists, the MIDI player and the Setting dialog's shortcut, file association and hex editor.</summary>
Public Class TabsTests

    Private Shared Function Txt(ByVal c As Control) As String
        Return Gui.Run(Function() c.Text)
    End Function

    ''' <summary>
    ''' The allowed effects are All and the current effect starts as None, so whatever effect a
    ''' DragEnter handler sets can be read afterwards.
    ''' </summary>
    Private Shared Function DropArgs(ByVal format As String, ByVal data As Object) As DragEventArgs
        Return New DragEventArgs(New DataObject(format, data), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    ''' <summary>
    ''' Each text gets its own Enter key press; an empty entry is sent too, and the word test shows
    ''' it adds no row.
    ''' </summary>
    Private Shared Sub Enter(ByVal box As TextBox, ByVal ParamArray texts() As String)
        For Each t In texts
            box.Text = t
            Gui.Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Next
    End Sub

    ''' <summary>
    ''' Column i of every row joined by "|", e.g. "abc|de|fghi"; an empty list gives "".
    ''' </summary>
    Private Shared Function Col(ByVal lv As ListView, ByVal i As Integer) As String
        Return Gui.Run(Function() String.Join("|", lv.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(i).Text)))
    End Function

    ''' <summary>Main on the given tab (4 code, 5 word, 6 MIDI) with empty word lists and no answers pending.</summary>
    Private Shared Function Tab(ByVal index As Integer) As Mrp编辑助手.Main
        Dim m = AppStart.StartMain()
        Gui.Reset()
        Gui.Do(Sub()
                   m.Tab.SelectedIndex = index
                   ' Both the word lists and the temporary sets are cleared, so entries from
                   ' earlier tests never appear in the column checks.
                   m.btnWordClear.PerformClick()
                   m.btnWordTmpClr.PerformClick()
               End Sub)
        Return m
    End Function

    ''' <summary>
    ''' The old value is restored in Finally even when the action throws; a previous Nothing removes
    ''' the variable again.
    ''' </summary>
    Private Shared Sub WithEnv(ByVal name As String, ByVal value As String, ByVal a As Action)
        Dim old = Environment.GetEnvironmentVariable(name)
        Environment.SetEnvironmentVariable(name, value)
        Try
            a()
        Finally
            Environment.SetEnvironmentVariable(name, old)
        End Try
    End Sub

    ''' <summary>A one-track MIDI file at 120 bpm (96 ticks a beat) whose note lasts the given ticks.</summary>
    Private Shared Function Midi(ByVal folder As String, ByVal name As String, ByVal ticks As Integer) As String
        ' Track events: a tempo meta event at delta 0, then a note-on for key 60 at velocity 100.
        Dim track As New List(Of Byte) From {0, &HFF, &H51, 3, 7, &HA1, &H20, 0, &H90, 60, 100}
        ' The note-off delta is a two-byte MIDI variable-length number: the high 7 bits with the
        ' continuation bit, then the low 7 bits. With ticks = 96 this gives &H80, &H60. Values of
        ' 16384 or more overflow CByte. End-of-track follows.
        track.AddRange({CByte(&H80 Or (ticks >> 7)), CByte(ticks And &H7F), &H80, 60, 0, 0, &HFF, &H2F, 0})
        Dim b As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("MThd"))
        ' Header chunk of length 6: format 0, one track, 96 ticks per quarter note.
        b.AddRange({0, 0, 0, 6, 0, 0, 0, 1, 0, 96})
        b.AddRange(Text.Encoding.ASCII.GetBytes("MTrk"))
        ' The track length is big-endian with only its low byte set; the track is always 20 bytes,
        ' so it fits.
        b.AddRange({0, 0, 0, CByte(track.Count)})
        b.AddRange(track)
        Dim p = Path.Combine(folder, name)
        File.WriteAllBytes(p, b.ToArray())
        Return p
    End Function

    ''' <summary>Opens the Setting dialog from Main's toolbar; the action runs in it once shown, then the dialog closes.</summary>
    Private Shared Sub InSetting(ByVal act As Action(Of Mrp编辑助手.Setting), ByVal ParamArray answers() As Object)
        Dim m = AppStart.StartMain()
        Threading.Thread.Sleep(200)
        Gui.Reset()
        ' BeginInvoke posts the action to the dialog's message queue, so it runs only once the
        ' shown dialog is pumping messages; Close then ends the dialog.
        Gui.Answer(New Action(Of Form)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                                  act(CType(f, Mrp编辑助手.Setting))
                                                                                  f.Close()
                                                                              End Sub))))
        ' Extra answers serve dialogs that the action itself opens, such as a file choice.
        Gui.Answer(answers)
        Gui.Do(Sub() m.tsSet.PerformClick())
    End Sub

    ' ---------- Code tab ----------

    <Fact>
    Public Sub CodeTabShowsTextAsHexAndDecodesTypedHex()
        Dim m = Tab(4)
        Gui.Do(Sub()
                   m.ckbShowX.Checked = True
                   m.ckbChangeS.Checked = False
                   m.txtWb.Text = "A+"
               End Sub)
        ' With \x display on and lower-case off, "A+" is shown in ANSI, UTF-16 LE, UTF-16 BE,
        ' UTF-8 and UTF-7; UTF-7 writes "+" as "+-", which adds the trailing \x2D.
        Assert.Equal({"\x41\x2B", "\x41\x00\x2B\x00", "\x00\x41\x00\x2B", "\x41\x2B", "\x41\x2B\x2D"}, {Txt(m.txtAnsi), Txt(m.txtUni), Txt(m.txtBigEnUni), Txt(m.txtUTF8), Txt(m.txtUTF7)})
        Gui.Do(Sub() m.ckbChangeS.Checked = True)
        ' ckbChangeS switches the hex digits to lower case.
        Assert.Equal("\x00\x41\x00\x2b", Txt(m.txtBigEnUni))
        Gui.Do(Sub() m.ckbShowX.Checked = False)
        ' Without \x display, the byte pairs run together with no separator, still in lower case.
        Assert.Equal("41002b00", Txt(m.txtUni))
        Gui.Do(Sub()
                   m.txtUni.Focus()
                   ' Typed hex may mix spaces and \x escapes; the lone trailing "4" adds no
                   ' character, so 48 00 69 00 decodes to "Hi".
                   m.txtUni.Text = "48 00 \x69 00 4"
               End Sub)
        Assert.True(Gui.Run(Function() m.txtUni.Focused))
        Assert.Equal("Hi", Txt(m.txtWb))
        ' The other boxes are re-encoded from the decoded text.
        Assert.Equal("4869", Txt(m.txtAnsi))
        ' "G" is not a hex digit, so the error label shows and the text keeps its last valid value
        ' "Hi".
        Gui.Do(Sub() m.txtUni.Text = "4G00")
        Assert.True(Gui.Run(Function() m.LblError.Visible))
        Assert.Equal("Hi", Txt(m.txtWb))
        ' The display options are put back for later tests.
        Gui.Do(Sub()
                   m.txtWb.Focus()
                   m.ckbShowX.Checked = True
                   m.ckbChangeS.Checked = False
               End Sub)
    End Sub

    <Fact>
    Public Sub CodeTabCopiesWatchesTheClipboardAndTakesDrops()
        Dim m = Tab(4)
        Gui.Do(Sub()
                   m.txtWb.Focus()
                   m.ckbShowX.Checked = True
                   m.ckbChangeS.Checked = False
                   m.txtWb.Text = "Ok"
               End Sub)
        Gui.Do(Sub() m.btUni.PerformClick())
        ' The copied text is reported followed by a clipboard notice line.
        Assert.Equal("\x4F\x00\x6B\x00" & vbCrLf & "已复制到剪贴板", Gui.Said.Single())
        Assert.Equal("\x4F\x00\x6B\x00", Gui.Run(Function() Clipboard.GetText()))
        Gui.Do(Sub()
                   m.txtWb.Text = ""
                   m.btWb.PerformClick()
               End Sub)
        Assert.Single(Gui.Said)
        Gui.Do(Sub()
                   Clipboard.SetText("Zq")
                   m.ckbClip.Checked = True
               End Sub)
        ' With ckbClip on, a timer copies the clipboard text into the box, so the test polls until
        ' "Zq" arrives.
        AppStart.WaitFor(Function() Txt(m.txtWb) = "Zq")
        Gui.Do(Sub() m.ckbClip.Checked = False)
        Assert.False(Gui.Run(Function() m.TmrClip.Enabled))
        Gui.Do(Sub() m.ckbAllowDrop.Checked = False)
        ' The drop option is applied to all six text boxes.
        Assert.DoesNotContain(True, Gui.Run(Function() {m.txtWb, m.txtAnsi, m.txtUni, m.txtBigEnUni, m.txtUTF8, m.txtUTF7}.Select(Function(t) t.AllowDrop).ToArray()))
        Gui.Do(Sub() m.ckbAllowDrop.Checked = True)
        Assert.True(Gui.Run(Function() m.txtUTF7.AllowDrop AndAlso m.txtWb.AllowDrop))
        Dim enter = DropArgs(DataFormats.Text, "!")
        Gui.Do(Sub()
                   Gui.Raise(m.txtWb, "OnDragEnter", enter)
                   Gui.Raise(m.txtWb, "OnDragDrop", DropArgs(DataFormats.Text, "!"))
               End Sub)
        Assert.Equal(DragDropEffects.All, enter.Effect)
        ' Dropped text is appended to the existing "Zq", and the ANSI box follows with 5A 71 21.
        Assert.Equal("Zq!", Txt(m.txtWb))
        Assert.Equal("\x5A\x71\x21", Txt(m.txtAnsi))
    End Sub

    <Fact>
    Public Sub CalculatorButtonStartsCalc()
        Dim log = Path.Combine(AppStart.NewFolder(), "standin.log")
        Dim m = Tab(4)
        ' The calculator launch is observed through the log named by STANDIN_LOG, which it polls
        ' until a "calc:" entry appears.
        WithEnv("STANDIN_LOG", log, Sub()
                                        Gui.Do(Sub() m.btCal.PerformClick())
                                        AppStart.WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).Contains("calc:"))
                                    End Sub)
        Assert.Empty(Gui.Errors)
    End Sub

    ' ---------- Word replacement ----------

    <Fact>
    Public Sub WordListsTakeEnterDeleteMoveAndClear()
        Dim m = Tab(5)
        Gui.Do(Sub()
                   ' The empty entry adds no row; column 0 holds the row index and column 2 the
                   ' text length.
                   Enter(m.txtWordSource, "abc", "de", "", "fghi")
                   Enter(m.txtWordChange, "xy")
               End Sub)
        Assert.Equal("abc|de|fghi", Col(m.LvWordSource, 1))
        Assert.Equal("0|1|2", Col(m.LvWordSource, 0))
        Assert.Equal("3|2|4", Col(m.LvWordSource, 2))
        Assert.Equal("xy", Col(m.LvWordChange, 1))
        Assert.Equal("", Txt(m.txtWordSource))
        Gui.Do(Sub()
                   m.LvWordSource.Items(2).Selected = True
                   ' Row 2 moves up one place and the indexes are renumbered.
                   m.btnWordUp.PerformClick()
               End Sub)
        Assert.Equal("abc|fghi|de", Col(m.LvWordSource, 1))
        Assert.Equal("0|1|2", Col(m.LvWordSource, 0))
        Gui.Do(Sub()
                   m.LvWordSource.SelectedItems.Clear()
                   m.LvWordSource.Items(0).Selected = True
                   ' Row 0 moves down one place; "abc|fghi|de" becomes "fghi|abc|de".
                   m.btnWordDown.PerformClick()
               End Sub)
        Assert.Equal("fghi|abc|de", Col(m.LvWordSource, 1))
        ' The selection stays on the moved "abc", so deleting removes it, and the remaining rows
        ' are renumbered.
        Gui.Do(Sub() m.btnDelWord.PerformClick())
        Assert.Equal("fghi|de", Col(m.LvWordSource, 1))
        Assert.Equal("0|1", Col(m.LvWordSource, 0))
        Gui.Do(Sub() m.btnWordClear.PerformClick())
        Assert.Equal(0, Gui.Run(Function() m.LvWordSource.Items.Count + m.LvWordChange.Items.Count))
    End Sub

    <Fact>
    Public Sub ReplaceWritesTheFileIntoMrpWordKeepingLengths()
        Dim dir = AppStart.NewFolder()
        Dim src = Path.Combine(dir, "text.bin")
        File.WriteAllBytes(src, Text.Encoding.ASCII.GetBytes("abc-ABC-END"))
        Dim m = Tab(5)
        ' Pressing OK without a chosen file only prompts.
        Gui.Do(Sub() m.btnWordOK.PerformClick())
        Assert.Equal("请先选择正确的文件", Gui.Said.Last())
        ' The path is the answer for the file choice that btnFileChange opens.
        Gui.Answer(src)
        Gui.Do(Sub()
                   m.btnFileChange.PerformClick()
                   m.cmbWordCode.SelectedIndex = 0
                   ' ckbSameReName is turned on, so a second output of the same name gets a "_N"
                   ' suffix (see text_N.bin below).
                   Gui.DefaultForm(Of Mrp编辑助手.Setting)().ckbSameReName.Checked = True
                   Enter(m.txtWordSource, "abc", "END")
                   ' Source and change words pair up by position: abc→Q, END→LONGER.
                   Enter(m.txtWordChange, "Q", "LONGER")
                   m.ckb匹配大小写.Checked = True
               End Sub)
        ' The output folder is MrpWord next to the source file; backslashes are replaced before
        ' the comparison.
        Assert.Equal(Path.Combine(dir, "MrpWord"), Txt(m.txtWordLj).Replace("\", "/"))
        ' No answers the question about viewing the file.
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub() m.btnWordOK.PerformClick())
        Dim out = Path.Combine(dir, "MrpWord", "text.bin")
        Assert.Equal("替换成功项：-0-1-" & vbNewLine & "替换后文件存放为：" & Txt(m.txtWordLj) & "\text.bin" & vbNewLine & "是否浏览该文件？", Gui.Said.Last())
        ' File length is kept: "Q" is padded with two zero bytes to the length of "abc", and
        ' "LONGER" is cut to "LON". "ABC" stays because matching is case-sensitive, so
        ' "abc-ABC-END" becomes "Q\0\0-ABC-LON".
        Assert.Equal("Q" & ChrW(0) & ChrW(0) & "-ABC-LON", Text.Encoding.ASCII.GetString(File.ReadAllBytes(out)))
        Dim log = Path.Combine(dir, "standin.log")
        ' The second run ignores case, so "ABC" is replaced as well; answering Yes opens the file,
        ' which the log records with "/select,".
        WithEnv("STANDIN_LOG", log, Sub()
                                        Gui.Answer(DialogResult.Yes)
                                        Gui.Do(Sub()
                                                   m.ckb匹配大小写.Checked = False
                                                   m.btnWordOK.PerformClick()
                                               End Sub)
                                        AppStart.WaitFor(Function() File.Exists(log))
                                    End Sub)
        Assert.Equal("Q" & ChrW(0) & ChrW(0) & "-Q" & ChrW(0) & ChrW(0) & "-LON", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(dir, "MrpWord", "text_N.bin"))))
        Assert.Contains("/select,", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub ReplaceAddsTheResultToTheOpenMrpEditor()
        Dim dir = AppStart.NewFolder()
        Dim src = Path.Combine(dir, "word.txt")
        File.WriteAllText(src, "say hello")
        Dim m = Tab(5)
        Dim ed = Gui.DefaultForm(Of Mrp编辑助手.Edit_Mrp)()
        ' Creating a new Mrp opens the Edit_Mrp form, which enables the add-to-Mrp button on the
        ' word tab.
        Gui.Do(Sub() m.Tab.SelectedIndex = 0)
        Gui.Do(Sub() m.Mrp新建.PerformClick())
        Gui.Do(Sub() m.Tab.SelectedIndex = 5)
        Assert.True(Gui.Run(Function() m.btnWordAddMrp.Enabled))
        ' Answers: the file array for the file choice, then No for the question about going to the
        ' Mrp window.
        Gui.Answer(New String() {src}, DialogResult.No)
        Gui.Do(Sub()
                   m.btnFileChange.PerformClick()
                   m.cmbWordCode.SelectedIndex = 0
                   Enter(m.txtWordSource, "hello")
                   Enter(m.txtWordChange, "world")
                   m.btnWordAddMrp.PerformClick()
               End Sub)
        Assert.Contains("已添加至Mrp打包列表，是否前往Mrp解压/打包窗口？", Gui.Said.Last())
        Dim added = Gui.Run(Function() ed.LvMrp.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(1).Text).ToArray())
        ' The single output file in MrpWord appears in column 1 of the editor's list.
        Assert.Contains(Path.GetFileName(Directory.GetFiles(Path.Combine(dir, "MrpWord")).Single()), added)
        ' "hello" and "world" have the same length, so the text is replaced without padding.
        Assert.Equal("say world", File.ReadAllText(Directory.GetFiles(Path.Combine(dir, "MrpWord")).Single()))
        Gui.Do(Sub() ed.Close())
        ' Switching tabs after the editor has closed refreshes the button, which is now disabled.
        Gui.Do(Sub()
                   m.Tab.SelectedIndex = 0
                   m.Tab.SelectedIndex = 5
               End Sub)
        Assert.False(Gui.Run(Function() m.btnWordAddMrp.Enabled))
    End Sub

    <Fact>
    Public Sub TemporarySetsAddChooseDeleteClear()
        Dim m = Tab(5)
        ' Adding a set with both lists empty, or deleting when no set exists, only shows a
        ' message.
        Gui.Do(Sub() m.btnWordAddTmp.PerformClick())
        Assert.Equal("两列表没有文字，请先填写好两列表内容！", Gui.Said.Last())
        Gui.Do(Sub() m.btnWordTmpDel.PerformClick())
        Assert.Equal("临时列表中无项目，无法删除！", Gui.Said.Last())
        Gui.Do(Sub()
                   Enter(m.txtWordSource, "one")
                   Enter(m.txtWordChange, "uno")
                   m.btnWordAddTmp.PerformClick()
                   m.btnWordClear.PerformClick()
                   ' Set 1 holds two source words but one change word; the lists do not have to
                   ' match in length.
                   Enter(m.txtWordSource, "two", "2")
                   Enter(m.txtWordChange, "dos")
                   m.btnWordAddTmp.PerformClick()
                   Enter(m.txtWordSource, "three")
                   ' The lists are not cleared before this add, so set 2 holds "two", "2" and
                   ' "three".
                   m.btnWordAddTmp.PerformClick()
               End Sub)
        ' Sets are named 临时项 followed by their position.
        Assert.Equal({"临时项0", "临时项1", "临时项2"}, Gui.Run(Function() m.cmbWordTmp.Items.Cast(Of String).ToArray()))
        Gui.Do(Sub() m.cmbWordTmp.SelectedIndex = 0)
        Assert.Equal("one", Col(m.LvWordSource, 1))
        Assert.Equal("uno", Col(m.LvWordChange, 1))
        Gui.Do(Sub() m.cmbWordTmp.SelectedIndex = 2)
        Assert.Equal("two|2|three", Col(m.LvWordSource, 1))
        ' Column 2 holds the lengths: two→3, 2→1, three→5.
        Assert.Equal("3|1|5", Col(m.LvWordSource, 2))
        Gui.Do(Sub()
                   m.cmbWordTmp.SelectedIndex = 1
                   ' After set 1 is deleted, the names are renumbered, so the former set 2 becomes
                   ' 临时项1.
                   m.btnWordTmpDel.PerformClick()
               End Sub)
        Assert.Empty(Gui.Errors)
        Assert.Equal({"临时项0", "临时项1"}, Gui.Run(Function() m.cmbWordTmp.Items.Cast(Of String).ToArray()))
        Gui.Do(Sub() m.cmbWordTmp.SelectedIndex = 1)
        Assert.Equal("two|2|three", Col(m.LvWordSource, 1))
        Gui.Do(Sub() m.btnWordTmpClr.PerformClick())
        Assert.Equal(0, Gui.Run(Function() m.cmbWordTmp.Items.Count + m.LvWordTmp.Items.Count))
        ' With no sets left, the combo shows "空".
        Assert.Equal("空", Txt(m.cmbWordTmp))
    End Sub

    <Fact>
    Public Sub WordListsSaveAsMwlAndLoadBack()
        Dim dir = AppStart.NewFolder()
        Dim plain = Path.Combine(dir, "plain.mwl"), withTmp = Path.Combine(dir, "tmp.mwl")
        Dim m = Tab(5)
        ' Saving with both lists empty only shows a message.
        Gui.Do(Sub() m.btnWordSaveList.PerformClick())
        Assert.Equal("两列表内无文字，请输入文字后保存列表文件！", Gui.Said.Last())
        Gui.Answer(plain)
        Gui.Do(Sub()
                   m.ckbWordAddTmp.Checked = True
                   m.ckbWordClear.Checked = True
                   Enter(m.txtWordSource, "abc", "de")
                   Enter(m.txtWordChange, "xyz")
                   m.btnWordSaveList.PerformClick()
               End Sub)
        Dim b = File.ReadAllBytes(plain)
        ' The exact file bytes expected for source words "abc", "de" and change word "xyz" with no
        ' temporary sets.
        Assert.Equal(New Byte() {77, 87, 1, 6, 2, 0, 2, 0, 18, 0, 0, 0, 2, 0, 3, 0, 97, 98, 99, 2, 0, 100, 101, 1, 0, 3, 0, 120, 121, 122}, b)
        Gui.Answer(plain)
        Gui.Do(Sub()
                   m.btnWordClear.PerformClick()
                   m.btnWordAddList.PerformClick()
               End Sub)
        Assert.Equal("abc|de", Col(m.LvWordSource, 1))
        Assert.Equal("xyz", Col(m.LvWordChange, 1))
        ' Loading the plain file fills both lists and also produces one temporary set.
        Assert.Equal({"临时项0"}, Gui.Run(Function() m.cmbWordTmp.Items.Cast(Of String).ToArray()))
        Gui.Answer(withTmp)
        Gui.Do(Sub()
                   m.btnWordClear.PerformClick()
                   m.btnWordTmpClr.PerformClick()
                   Enter(m.txtWordSource, "k")
                   m.btnWordAddTmp.PerformClick()
                   m.btnWordClear.PerformClick()
                   Enter(m.txtWordSource, "main")
                   Enter(m.txtWordChange, "MAIN")
                   m.btnWordSaveList.PerformClick()
                   m.btnWordClear.PerformClick()
                   m.btnWordTmpClr.PerformClick()
                   ' The drop holds an existing list file and a missing one; the missing one is
                   ' passed over without errors.
                   Gui.Raise(m.LvWordSource, "OnDragDrop", DropArgs(DataFormats.FileDrop, New String() {withTmp, Path.Combine(dir, "none.mwl")}))
               End Sub)
        ' The byte at offset 6 differs from the 2 at the same offset in the plain file.
        Assert.Equal(4, File.ReadAllBytes(withTmp)(6))
        Assert.Equal("main", Col(m.LvWordSource, 1))
        Assert.Equal({"临时项0", "临时项1"}, Gui.Run(Function() m.cmbWordTmp.Items.Cast(Of String).ToArray()))
        Gui.Do(Sub() m.cmbWordTmp.SelectedIndex = 1)
        ' The second set is the "k" set, which had no change words.
        Assert.Equal("k", Col(m.LvWordSource, 1))
        Assert.Equal(0, Gui.Run(Function() m.LvWordChange.Items.Count))
        Assert.Empty(Gui.Errors)
    End Sub

    ' ---------- MIDI ----------

    <Fact>
    Public Sub MidiListAddsFilesFoldersDropsRemovesClearsSelectsAll()
        Dim dir = AppStart.NewFolder()
        Dim sub1 = Directory.CreateDirectory(Path.Combine(dir, "sub")).FullName
        ' A mix of .mid, .mp3, upper-case .MID in a sub-folder, .wma and .txt.
        Dim a = Midi(dir, "a.mid", 96), b = Path.Combine(dir, "b.mp3"), c = Midi(sub1, "c.MID", 96), w = Path.Combine(dir, "e.wma")
        For Each f In {b, w, Path.Combine(sub1, "d.txt")}
            File.WriteAllText(f, "x")
        Next
        Dim m = Tab(6)
        Gui.Answer(a)
        Gui.Do(Sub()
                   ' Auto-play is off so that selecting rows starts no playback, and folder search
                   ' is off for the drop.
                   m.ckbMidAuto.Checked = False
                   m.lstMid.Items.Clear()
                   Gui.DefaultForm(Of Mrp编辑助手.Setting)().ckbAddDirSearch.Checked = False
                   m.Mid添加.PerformClick()
                   m.lstMid.Items.AddRange({b, c})
                   ' The drop holds the .wma, the sub-folder and a .txt; the list ends as a, b, c,
                   ' w, so neither d.txt nor a second c is added.
                   Gui.Raise(m.lstMid, "OnDragDrop", DropArgs(DataFormats.FileDrop, New String() {w, sub1, Path.Combine(sub1, "d.txt")}))
               End Sub)
        Assert.Equal({a, b, c, w}, Gui.Run(Function() m.lstMid.Items.Cast(Of String).ToArray()))
        Gui.Do(Sub()
                   m.lstMid.SelectedIndex = 1
                   ' Removing row 1 leaves its path in txtMidLj.
                   m.Mid清除选中.PerformClick()
               End Sub)
        Assert.Equal(b, Txt(m.txtMidLj))
        Assert.Equal({a, c, w}, Gui.Run(Function() m.lstMid.Items.Cast(Of String).ToArray()))
        Gui.Do(Sub() m.Mid全选.PerformClick())
        ' After select-all, SelectedIndex is the last row, 2.
        Assert.Equal(2, Gui.Run(Function() m.lstMid.SelectedIndex))
        Gui.Do(Sub() m.Mid清空列表.PerformClick())
        Assert.Equal(0, Gui.Run(Function() m.lstMid.Items.Count))
        Assert.Empty(Gui.Errors)
    End Sub

    <Fact>
    Public Sub MidiPlaysWithProgressAutoNextAndStops()
        Dim dir = AppStart.NewFolder()
        Dim a = Midi(dir, "a.mid", 96), b = Midi(dir, "b.mid", 96)
        Dim m = Tab(6)
        Gui.Do(Sub()
                   m.ckbMidAuto.Checked = False
                   m.lstMid.Items.Clear()
                   m.txtMidLj.Text = ""
                   ' Play with an empty path and an empty list only warns.
                   m.btMidPaly.PerformClick()
               End Sub)
        Assert.Equal("您还未选择需要播放的文件或者播放的文件不存在", Gui.Said.Last())
        Gui.Do(Sub()
                   m.lstMid.Items.AddRange({a, b})
                   m.ckbMidAuto.Checked = True
                   m.lstMid.SelectedIndex = 0
               End Sub)
        ' The note lasts 96 ticks at 96 ticks a beat and 120 bpm, which is one beat of 500 ms.
        Assert.Equal("500", Txt(m.txtMidLength))
        Assert.True(Gui.Run(Function() m.TmrMid.Enabled))
        ' With auto on, the end of the first file moves the selection to row 1, and the timer is
        ' off once play ends.
        AppStart.WaitFor(Function() Gui.Run(Function() m.lstMid.SelectedIndex = 1 AndAlso Not m.TmrMid.Enabled))
        Assert.Equal({"100", "100", b}, Gui.Run(Function() {m.txtMidProgress.Text, CStr(m.progressMid.Value), m.txtMidLj.Text}))
        Gui.Do(Sub()
                   m.ckbMidAuto.Checked = False
                   m.btMidPaly.PerformClick()
               End Sub)
        ' A 32-character NUL buffer receives the MCI reply; the status query returns 0 while the
        ' "music" alias is open and non-zero after Stop.
        Dim pos As New String(ChrW(0), 32)
        Assert.Equal(0, Mrp编辑助手.mciSendStringA("status music position", pos, 32, 0))
        Gui.Do(Sub() m.btMidStop.PerformClick())
        Assert.NotEqual(0, Mrp编辑助手.mciSendStringA("status music position", pos, 32, 0))
        ' The timer is turned off so it does not fire after the test.
        Gui.Do(Sub() m.TmrMid.Enabled = False)
        Assert.Empty(Gui.Errors)
    End Sub

    ' ---------- Setting dialog ----------

    <Fact>
    Public Sub SettingChoosesTheHexEditorAndTheIniKeepsIt()
        Dim hex = Path.Combine(AppStart.NewFolder(), "hexed.exe")
        ' An empty file is enough, since the path only has to exist.
        File.WriteAllText(hex, "")
        ' The action opens the MRP group tab and presses the change button; the hex path is the
        ' answer for the file choice that follows.
        InSetting(Sub(s)
                      s.TabSetting.SelectedTab = s.GroupEdit_MRP
                      s.MRPbtChange.PerformClick()
                  End Sub, hex)
        Dim setting = Gui.DefaultForm(Of Mrp编辑助手.Setting)()
        Assert.Equal(hex, Txt(setting.txtMRPHex))
        ' Starting and closing Main writes the ini.
        Gui.Do(Sub() AppStart.StartMain().Close())
        Assert.Contains("txtMRPHex=" & hex, File.ReadAllLines(Path.Combine(AppStart.Home, "Mrper", "Mrper.ini")))
        ' After the box is cleared, the next start restores the path from the ini.
        Gui.Do(Sub() setting.txtMRPHex.Text = "")
        AppStart.StartMain()
        Assert.Equal(hex, Txt(setting.txtMRPHex))
    End Sub

    <Fact>
    Public Sub DesktopShortcutIsWrittenWithTargetStyleAndDescription()
        Dim desk = Path.Combine(AppStart.NewFolder(), "Desktop")
        ' XDG_DESKTOP_DIR redirects the desktop to a new folder, so the shortcut is written there.
        WithEnv("XDG_DESKTOP_DIR", desk, Sub() InSetting(Sub(s) s.btnDestop.PerformClick()))
        Assert.Equal("桌面快捷方式创建成功！", Gui.Said.Single())
        Dim b = File.ReadAllBytes(Path.Combine(desk, "Mrp编辑助手.lnk"))
        Assert.Equal({&H4C, 1}, {BitConverter.ToInt32(b, 0), BitConverter.ToInt32(b, 60)})
        ' The description length at offset 76 counts UTF-16 units, and the text starts at 78.
        Dim descLen = BitConverter.ToUInt16(b, 76)
        Assert.Equal("Mrp编辑助手，一站式Mrp编辑工具。。。", Text.Encoding.Unicode.GetString(b, 78, descLen * 2))
        ' The target follows the description, prefixed by its own 2-byte length in characters; the
        ' 21-character description puts it at 78 + 42 = 120.
        Dim targetAt = 78 + descLen * 2
        Assert.Equal(Application.ExecutablePath, Text.Encoding.Unicode.GetString(b, targetAt + 2, BitConverter.ToUInt16(b, targetAt) * 2))
    End Sub

    ''' <summary>The id of a child of this process that runs Mrper\FileLink.exe, or 0.</summary>
    Private Shared Function FileLinkChild() As Integer
        Dim me1 = CStr(Process.GetCurrentProcess().Id)
        ' Each process directory is scanned to find one whose parent is this process and whose
        ' command line names FileLink.exe.
        For Each d In Directory.GetDirectories("/proc")
            Try
                Dim stat = File.ReadAllText(d & "/stat")
                ' The command name in stat sits in parentheses and may contain spaces, so parsing
                ' starts two characters after the last ")"; field 1 from there is the parent id.
                If stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1) = me1 AndAlso File.ReadAllText(d & "/cmdline").Contains("Mrper\FileLink.exe") Then Return CInt(Path.GetFileName(d))
            Catch
            End Try
        Next
        Return 0
    End Function

    <Fact>
    Public Sub FileAssociationUnpacksFileLinkRunsItAndWaits()
        Dim exe = Path.Combine(AppStart.Home, "Mrper", "FileLink.exe")
        ' The file is deleted so the dialog has to unpack it again.
        File.Delete(exe)
        Try
            ' The click waits for FileLink, so it runs on a task while the test watches the child.
            Dim run = Threading.Tasks.Task.Run(Sub() InSetting(Sub(s) s.btnFileLink.PerformClick()))
            Dim child = 0
            AppStart.WaitFor(Function()
                                 child = FileLinkChild()
                                 Return child <> 0
                             End Function)
            ' FileLink starts and keeps its window open, and the dialog waits for it until it ends.
            Threading.Thread.Sleep(3000)
            ' Still unfinished after 3 s shows that the dialog waits; killing the child lets it
            ' finish.
            Assert.False(run.IsCompleted)
            Dim p = Process.GetProcessById(child)
            Assert.False(p.HasExited)
            p.Kill()
            run.Wait()
            ' The unpacked file is byte-equal to the FileLink assembly.
            Assert.Equal(File.ReadAllBytes(GetType(FileLink.FileLink).Assembly.Location), File.ReadAllBytes(exe))
            Assert.Empty(Gui.Said)
            ' An existing file is not overwritten; the click shows one message and leaves the
            ' content as it is.
            File.WriteAllText(exe, "not a program")
            InSetting(Sub(s) s.btnFileLink.PerformClick())
            Assert.Single(Gui.Said)
            Assert.Equal("not a program", File.ReadAllText(exe))
        Finally
            File.Delete(exe)
        End Try
    End Sub

    ' ---------- Rules the jobs rest on ----------

    <Fact>
    Public Sub ReplaceRulesEncodingsPairsAndMisses()
        Dim dir = AppStart.NewFolder()
        Dim src = Path.Combine(dir, "uni.dat")
        ' One leading byte puts the UTF-16 text "Hi!" at an odd offset.
        File.WriteAllBytes(src, {1}.Select(Function(x) CByte(x)).Concat(Text.Encoding.Unicode.GetBytes("Hi!")).ToArray())
        Dim m = Tab(5)
        Gui.Do(Sub()
                   ' Of the two dropped paths, only the existing file is taken into the path box.
                   Gui.Raise(m.txtFileLj, "OnDragDrop", DropArgs(DataFormats.FileDrop, New String() {Path.Combine(dir, "none"), src}))
                   m.btnWordOK.PerformClick()
               End Sub)
        Assert.Equal(src, Txt(m.txtFileLj))
        Assert.Equal("请输入原文件中文字添加进原文字列表！", Gui.Said.Last())
        Gui.Do(Sub()
                   Enter(m.txtWordSource, "Hi", "!")
                   m.btnWordOK.PerformClick()
               End Sub)
        Assert.Equal("请输入需要替换的文字添加进替换列表！", Gui.Said.Last())
        Gui.Do(Sub()
                   Enter(m.txtWordChange, "Yo")
                   ' Encoding entry 3 finds no match, so no output file is written.
                   m.cmbWordCode.SelectedIndex = 3
                   m.btnWordOK.PerformClick()
               End Sub)
        Assert.StartsWith("未找到匹配项", Gui.Said.Last())
        Assert.False(File.Exists(Path.Combine(dir, "MrpWord", "uni.dat")))
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub()
                   ' Entry 1 finds "Hi" and replaces it with "Yo"; "!" has no change partner, so
                   ' only pair 0 is reported.
                   m.cmbWordCode.SelectedIndex = 1
                   m.btnWordOK.PerformClick()
               End Sub)
        Assert.StartsWith("替换成功项：-0-" & vbNewLine, Gui.Said.Last())
        ' The six bytes from offset 1 read back as "Yo!".
        Assert.Equal("Yo!", Text.Encoding.Unicode.GetString(File.ReadAllBytes(Path.Combine(dir, "MrpWord", "uni.dat")), 1, 6))
    End Sub

    <Fact>
    Public Sub MwlOldLayoutAppendsAndOtherFilesAreIgnored()
        Dim dir = AppStart.NewFolder()
        Dim old = Path.Combine(dir, "old.mwl"), bad = Path.Combine(dir, "bad.mwl")
        File.WriteAllBytes(old, {77, 87, 1, 6, 1, 9, 0, 0, 1, 0, 2, 0, 111, 107, 2, 0, 1, 0, 122, 0, 0})
        ' The bad file's first byte differs from the 77 that starts the valid list files.
        File.WriteAllBytes(bad, {88, 87, 1, 6, 2, 0, 2, 0})
        Dim m = Tab(5)
        Gui.Answer(old, bad)
        Gui.Do(Sub()
                   ' Clearing is off, so the loaded list is appended after "first".
                   m.ckbWordClear.Checked = False
                   Enter(m.txtWordSource, "first")
                   m.btnWordAddList.PerformClick()
               End Sub)
        Threading.Thread.Sleep(200)
        Gui.Do(Sub()
                   ' Loading the bad file adds nothing and shows no message.
                   m.btnWordAddList.PerformClick()
                   m.ckbWordClear.Checked = True
               End Sub)
        Assert.Equal("first|ok", Col(m.LvWordSource, 1))
        Assert.Equal("0|1", Col(m.LvWordSource, 0))
        ' The change list gets "z" and an empty entry, with lengths 1 and 0.
        Assert.Equal("z|", Col(m.LvWordChange, 1))
        Assert.Equal("1|0", Col(m.LvWordChange, 2))
        Assert.Empty(Gui.Said)
    End Sub

    <Fact>
    Public Sub MidiWithoutLengthWarns()
        Dim dir = AppStart.NewFolder()
        Dim mp3 = Path.Combine(dir, "song.mp3")
        File.WriteAllText(mp3, "ID3")
        Dim m = Tab(6)
        Gui.Do(Sub()
                   m.ckbMidAuto.Checked = False
                   m.txtMidLj.Text = mp3
                   m.txtMidLength.Text = "1"
                   ' The mp3 reports no usable length, so the length box is reset to "0" and a
                   ' size warning is shown.
                   m.btMidPaly.PerformClick()
               End Sub)
        Assert.Equal("您播放的文件可能过大，请选择其他文件播放。", Gui.Said.Last())
        Assert.Equal("0", Txt(m.txtMidLength))
        Gui.Do(Sub()
                   ' The timer is stopped before Stop, so nothing fires after the test.
                   m.TmrMid.Enabled = False
                   m.btMidStop.PerformClick()
               End Sub)
    End Sub
End Class
