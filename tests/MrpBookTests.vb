''' <summary>D-mrpbook: the MRP e-book guide window (MRPBook) opened from Edit_Mrp's 图书引导.</summary>
Public Class MrpBookTests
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
                   For Each it As ListViewItem In ed.LvMrp.Items
                       it.Selected = it.SubItems(1).Text = name
                   Next
                   ed.cmsMrp.Show(ed.LvMrp, New Point(5, 5))
                   ed.Mrp图书引导.PerformClick()
                   ed.cmsMrp.Close()
               End Sub)
    End Sub

    ''' <summary>Closes the guide without writing back, then Edit_Mrp.</summary>
    Private Shared Sub CloseAll()
        Gui.Answer(DialogResult.No)
        Gui.Do(Sub()
                   If Application.OpenForms("MRPBook") IsNot Nothing Then Book().Close()
                   Edit().Close()
               End Sub)
        Gui.Reset()
    End Sub

    Private Shared Function Pages() As String()
        Return Gui.Run(Function() Book().LvMBook.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text & "=" & r.SubItems(2).Text).ToArray())
    End Function

    ''' <summary>A reader (.mr) with APPID 77777 and a 32-byte title, as the caller scans it.</summary>
    Private Shared Function Reader(ByVal title As String) As Byte()
        Dim mr(127) As Byte
        Text.Encoding.ASCII.GetBytes("APPID").CopyTo(mr, 0) : mr(7) = 6 : Text.Encoding.ASCII.GetBytes("77777").CopyTo(mr, 11)
        Text.Encoding.ASCII.GetBytes("title").CopyTo(mr, 32) : Text.Encoding.ASCII.GetBytes(title.PadRight(32)).CopyTo(mr, 38)
        Text.Encoding.ASCII.GetBytes("title").CopyTo(mr, 72)
        Return mr
    End Function

    ''' <summary>A .mrp package (240-byte header, entry list, data records) with the entries stored as they are.</summary>
    Private Shared Function Package(ByVal ParamArray entries As Object()) As Byte()
        Dim head(239) As Byte
        Text.Encoding.ASCII.GetBytes("MRPGxxxx").CopyTo(head, 0) : BitConverter.GetBytes(240).CopyTo(head, 12)
        Text.Encoding.ASCII.GetBytes("Book.mrp").CopyTo(head, 16)
        Dim names = Enumerable.Range(0, entries.Length \ 2).Select(Function(i) CStr(entries(2 * i))).ToList()
        Dim datas = Enumerable.Range(0, entries.Length \ 2).Select(Function(i) CType(entries(2 * i + 1), Byte())).ToList()
        Dim listEnd = 240 + names.Sum(Function(n) n.Length + 17)
        Dim list As New List(Of Byte), rec As New List(Of Byte), pos = listEnd
        For i = 0 To names.Count - 1
            Dim nm = Text.Encoding.ASCII.GetBytes(names(i) & vbNullChar)
            list.AddRange(BitConverter.GetBytes(nm.Length)) : list.AddRange(nm)
            list.AddRange(BitConverter.GetBytes(pos + 8 + nm.Length)) : list.AddRange(BitConverter.GetBytes(datas(i).Length)) : list.AddRange(New Byte(3) {})
            rec.AddRange(BitConverter.GetBytes(nm.Length)) : rec.AddRange(nm) : rec.AddRange(BitConverter.GetBytes(datas(i).Length)) : rec.AddRange(datas(i))
            pos += 8 + nm.Length + datas(i).Length
        Next
        Return head.Concat(list).Concat(rec).ToArray()
    End Function

    ''' <summary>Adds the .mrp to Main's list (Open dialog) and opens it in Edit_Mrp with 解压打包.</summary>
    Private Shared Sub OpenMrp(ByVal file As String)
        Dim main = AppStart.StartMain()
        Gui.Answer(file)
        Gui.Do(Sub()
                   main.Mrp添加.PerformClick()
                   For Each it As ListViewItem In main.LvMrp.Items
                       it.Selected = CStr(it.Tag) = file
                   Next
                   main.Mrp解压打包.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub NewEBookGuideShowsPagesAppIdAndTitle()
        Dim main = AppStart.StartMain()
        Gui.Reset()
        Gui.Do(Sub() main.Mrp新建Mrp电子书.PerformClick())
        OpenGuide("MyEBook.con")
        Try
            Assert.True(Gui.Run(Function() Book().Visible AndAlso Edit().Mrp图书引导.Checked))
            Assert.Equal({"Page 1=This is page one." & vbCrLf & "Edit it in the MRP book window.", "Page 2=This is page two."}, Pages())
            Assert.Equal("10000", Gui.Run(Function() Book().tsTxtBh.Text))
            Assert.Equal("MyEBook", Gui.Run(Function() Book().txtTitle.Text))
            Assert.Equal("MyEBook.con", Gui.Run(Function() Book().Text))
        Finally
            CloseAll()
        End Try
    End Sub
End Class
