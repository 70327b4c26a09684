''' <summary>
''' Starts Mrp编辑助手 in the test process as its own start does (the AboutMe splash, which shows
''' Main) and gives the tests its default form instances.
''' </summary>
Public Module AppStart
    ''' <summary>The folder the program keeps Mrper\ in: Application.StartupPath of this process.</summary>
    Public ReadOnly Property Home As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Shows the splash and waits until Main is visible; returns Main.</summary>
    Public Function StartMain() As Mrp编辑助手.Main
        Dim main = Gui.DefaultForm(Of Mrp编辑助手.Main)()
        If Gui.Run(Function() main.Visible) Then Return main
        Mrp编辑助手.Module1.beforeUse = False
        Dim about = Gui.DefaultForm(Of Mrp编辑助手.AboutMe)()
        Gui.Do(Sub() about.Show())
        WaitFor(Function() Gui.Run(Function() Gui.DefaultForm(Of Mrp编辑助手.Main)().Visible))
        Return Gui.DefaultForm(Of Mrp编辑助手.Main)()
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > until Then Throw New TimeoutException()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    <Runtime.InteropServices.DllImport("libc")>
    Private Function symlink(ByVal target As String, ByVal link As String) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libc")>
    Private Function unlink(ByVal link As String) As Integer
    End Function

    ''' <summary>Mono hands Image.Save's "folder\name" to libgdiplus unmapped: links each such name to folder/name.</summary>
    Public Sub LinkBackslashNames(ByVal ParamArray names() As String)
        For Each n In names : unlink(n) : symlink(n.Replace("\", "/"), n) : Next
    End Sub

    ''' <summary>A new empty folder under the temp folder.</summary>
    Public Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "mrpt" & Guid.NewGuid.ToString("N").Substring(0, 12))).FullName
    End Function
End Module
