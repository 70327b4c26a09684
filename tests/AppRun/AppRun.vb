''' <summary>
''' Child process for the start tests: starts Mrp编辑助手 with this process's command line (which the
''' program reads with Command()), then prints the selected tab and the rows of its lists.
''' </summary>
Module AppRun
    Sub Main()
        Dim m = AppStart.StartMain()
        Gui.Do(Sub()
                   Console.WriteLine("tab=" & m.Tab.SelectedIndex)
                   For Each lv In {m.LvMrp, m.LvSky, m.LvSkp}
                       For Each row As ListViewItem In lv.Items
                           Console.WriteLine(lv.Name & ":" & row.Text)
                       Next
                   Next
                   For Each row As ListViewItem In m.LvWordSource.Items
                       Console.WriteLine("LvWordSource:" & row.SubItems(1).Text)
                   Next
               End Sub)
        Environment.Exit(0)
    End Sub
End Module
