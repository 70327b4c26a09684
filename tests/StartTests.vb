''' <summary>B-start: the program starts to its main window.</summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsMainAndCreatesMrperFolder()
        Dim main = AppStart.StartMain()
        Assert.True(Directory.Exists(Path.Combine(AppStart.Home, "Mrper")))
        Assert.True(Gui.Run(Function() main.Visible))
    End Sub
End Class
