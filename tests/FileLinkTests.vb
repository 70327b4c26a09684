''' <summary>The FileLink program: its start and the file associations it writes.</summary>
Public Class FileLinkTests

    ''' <summary>
    ''' The form is created and shown on Gui's UI thread, and its controls are read back through
    ''' Gui.Run, because WinForms controls must be touched only from the thread that made them.
    ''' </summary>
    <Fact>
    Public Sub StartFillsTheEditorPathFromTheFolderAbove()
        Dim f = Gui.Run(Function()
                            Dim w As New FileLink.FileLink
                            w.Show()
                            Return w
                        End Function)
        ' The expected editor path is Mrp编辑助手.exe in the parent of the startup folder, joined with
        ' a backslash as the code builds it. For example, a startup folder of /x/bin/tests gives
        ' /x/bin\Mrp编辑助手.exe.
        Dim expected = New DirectoryInfo(Application.StartupPath).Parent.FullName & "\Mrp编辑助手.exe"
        Assert.Equal(expected, Gui.Run(Function() f.txtName.Text))
        Gui.Do(Sub() f.Close())
    End Sub

    ''' <summary>Runs FileLink's 设置关联 in a child process with its own registry store.</summary>
    Private Function RunChild(ByVal store As String, ByVal ParamArray args() As String) As String
        Dim runner = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FileLinkRun", "FileLinkRun.exe")
        ' Every argument, the runner's own path included, is wrapped in double quotes, so a path
        ' with spaces reaches mono as one argument.
        Dim psi As New ProcessStartInfo("mono", String.Join(" ", {runner}.Concat(args).Select(Function(a) """" & a & """")))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        ' MONO_REGISTRY_PATH points the child's registry at files under store. StoreValue can then
        ' read what was written, and each test gets its own fresh store.
        psi.EnvironmentVariables("MONO_REGISTRY_PATH") = store
        Using p = Process.Start(psi)
            ' Stderr is read asynchronously while stdout is read to its end, so neither pipe can
            ' fill up and stall the child. The error text is appended so the asserts also see it.
            Dim errors = p.StandardError.ReadToEndAsync()
            Dim output = p.StandardOutput.ReadToEnd() & errors.Result
            ' A child still running after 60 seconds fails the test instead of hanging it.
            Assert.True(p.WaitForExit(60000))
            Return output
        End Using
    End Function

    Private Function StoreValue(ByVal store As String, ByVal key As String) As String
        ' The key is lowercased to build the folder of its values.xml under ClassesRoot. A
        ' slash-separated key such as MrpFile/shell/open/command becomes nested folders.
        Dim doc = Xml.Linq.XDocument.Load(Path.Combine(store, "ClassesRoot", key.ToLowerInvariant(), "values.xml"))
        ' The value whose name attribute is empty is the key's default value. First throws if the
        ' key holds no such value.
        Return doc.Root.Elements("value").First(Function(v) CStr(v.Attribute("name")) = "").Value
    End Function

    <Fact>
    Public Sub SetsTheTickedTypesInTheRegistryAndEnds()
        Dim tmp = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fl" & Guid.NewGuid.ToString("N"))).FullName
        Dim editor = Path.Combine(tmp, "editor.exe")
        File.WriteAllText(editor, "")
        ' Only mrp and skp are ticked, so MrpFile and SkpFile entries are expected and .sky must
        ' stay absent.
        Dim output = RunChild(Path.Combine(tmp, "reg"), editor, "mrp", "skp")
        Assert.Contains("MessageBox: 设置文件 mrp skp 关联操作成功！", output)
        ' A missing "returned" shows the child process ended inside Gui.Do, before Main reached
        ' its last line.
        Assert.DoesNotContain("returned", output)
        Assert.Equal("MrpFile", StoreValue(Path.Combine(tmp, "reg"), ".mrp"))
        Assert.Equal("""" & editor & """ ""%1""", StoreValue(Path.Combine(tmp, "reg"), "MrpFile/shell/open/command"))
        Assert.EndsWith("LinkIco\FileSkp.ico""", StoreValue(Path.Combine(tmp, "reg"), "SkpFile/DefaultIcon"))
        Assert.False(Directory.Exists(Path.Combine(tmp, "reg", "ClassesRoot", ".sky")))
    End Sub

    <Fact>
    Public Sub MistakesShowTheirMessageAndWriteNothing()
        Dim tmp = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "fl" & Guid.NewGuid.ToString("N"))).FullName
        Dim editor = Path.Combine(tmp, "editor.exe")
        File.WriteAllText(editor, "")
        Dim output = RunChild(Path.Combine(tmp, "reg"), editor)
        Assert.Contains("MessageBox: 请至少选择一种格式关联！", output)
        ' With no type ticked, the refusal is shown and the click returns normally, so this run
        ' does print "returned".
        Assert.Contains("returned", output)
        output = RunChild(Path.Combine(tmp, "reg"), Path.Combine(tmp, "missing.exe"), "mrp")
        Assert.Contains("MessageBox: 你选择的文件" & Path.Combine(tmp, "missing.exe") & "不存在，请重新填写！", output)
        ' Neither refused run creates the .mrp key folder in the store.
        Assert.False(Directory.Exists(Path.Combine(tmp, "reg", "ClassesRoot", ".mrp")))
    End Sub
End Class
