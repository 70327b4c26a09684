''' <summary>
''' Child process for the FileLink tests: FileLink ends its process with End after a success, so the
''' test runs it here. Arguments: the editor path, then the types to tick (mrp sky skp mwl). Prints
''' each message box it answers.
''' </summary>
Module FileLinkRun
    Sub Main(ByVal args() As String)
        Gui.Do(Sub()
                   Dim f As New FileLink.FileLink
                   f.Show()
                   f.txtName.Text = args(0)
                   For Each box In {f.ckbMrp, f.ckbSky, f.ckbSkp, f.ckbMwl}
                       box.Checked = args.Skip(1).Contains(box.Text)
                   Next
                   f.btnFileLink.PerformClick()
               End Sub)
        Console.WriteLine("returned")
    End Sub
End Module
