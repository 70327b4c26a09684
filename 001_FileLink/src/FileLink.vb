''' <summary>
''' Registers file associations for the .mrp, .sky, .skp and .mwl extensions by writing
''' HKEY_CLASSES_ROOT keys through the late-bound WScript.Shell COM object. On load, the form
''' pre-fills the target program path. Clicking the button checks that this program exists. Then,
''' for each ticked checkbox, it maps the extension to a type name, sets that type's open command,
''' and extracts a gzip-compressed icon resource via GZipDe into a LinkIco folder as the default
''' icon. After a successful run the application ends.
''' </summary>
Public Class FileLink

    ''' <summary>
    ''' Decompresses a gzip byte array by pumping the GZipStream through a small buffer into a
    ''' MemoryStream until Read returns 0. If decompression throws, for example on input that is not
    ''' gzip, the catch writes the input bytes to the result instead.
    ''' </summary>
    Public Function GZipDe(ByVal MemoryBytes As Byte()) '解压
        Dim ms As IO.MemoryStream = New IO.MemoryStream
        Try
            Dim FileBytes As Byte() = Nothing
            Dim ns As IO.MemoryStream = New IO.MemoryStream(MemoryBytes)
            Dim gs As IO.Compression.GZipStream = New IO.Compression.GZipStream(ns, IO.Compression.CompressionMode.Decompress)
            ' VB array bounds are inclusive, so this allocates 1025 bytes, while each Read asks
            ' for at most 1024.
            FileBytes = New Byte(1024) {}
            Dim filecount As Integer = gs.Read(FileBytes, 0, 1024)
            While filecount > 0
                ms.Write(FileBytes, 0, filecount)
                filecount = gs.Read(FileBytes, 0, 1024)
            End While
            ns.Close()
            gs.Close()
        Catch ex As Exception
            ms.Write(MemoryBytes, 0, MemoryBytes.Length)
        End Try
        Dim bb As Byte() = ms.ToArray
        ms.Close()
        Return bb
    End Function

    Private Sub btnFileLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileLink.Click
        Try
            ' Records whether any checkbox was processed; it is tested only after all four blocks
            ' have run.
            Dim FileExit As Boolean = False
            Dim filename As String = txtName.Text
            If Not System.IO.File.Exists(filename) Then
                MessageBox.Show(("你选择的文件" + filename + "不存在，请重新填写！"), "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The icon files are written into LinkIco, so the folder must exist before any block
            ' runs.
            If Not System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\LinkIco") Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\LinkIco")
            ' Both parts are quoted so paths with spaces survive, giving for example "C:\A
            ' B\app.exe" "%1". Explorer replaces %1 with the file being opened.
            Dim CommondText As String = """" & filename & """" & " " & """" & "%1" & """"
            Dim DefalutIco As String '设置的默认ico存放地址
            Dim MsgTips As String = " " '添加结束后的提示

            ' With RegWrite, a key path ending in a backslash sets that key's default value. A
            ' registry failure raises into the outer Catch.
            Dim wsh As Object = CreateObject("wscript.shell")

            ' The four blocks differ only in extension, type name and icon resource. The
            ' extension's default value names the type, and the command and icon are stored under
            ' that type.
            If ckbMrp.Checked Then
                'HKEY_CLASSES_ROOT\.mrp\
                wsh.regwrite("HKEY_CLASSES_ROOT\.mrp\", "MrpFile", "REG_SZ")
                With wsh
                    'HKEY_CLASSES_ROOT\MrpFile\shell\open\command\
                    .regwrite("HKEY_CLASSES_ROOT\MrpFile\shell\open\command\", CommondText, "REG_SZ")
                    'HKEY_CLASSES_ROOT\MrpFile\DefaultIcon\
                    DefalutIco = System.Windows.Forms.Application.StartupPath & "\LinkIco\FileMrp.ico"
                    ' The icon is extracted only when the file is missing, so an icon already on
                    ' disk is reused as is.
                    If Not System.IO.File.Exists(DefalutIco) Then '判断ico文件不存在就生成ico文件
                        Dim MyBytes As Byte() = GZipDe(My.Resources.FileMrp_ico)
                        System.IO.File.WriteAllBytes(DefalutIco, MyBytes)
                    End If
                    ' Quoting happens after the existence check, because File.Exists needs the
                    ' unquoted path.
                    DefalutIco = """" & DefalutIco & """"
                    .regwrite("HKEY_CLASSES_ROOT\MrpFile\DefaultIcon\", DefalutIco, "REG_SZ")
                End With
                ' MsgTips starts with a space and each name adds a trailing space, so ticking mrp
                ' and sky gives " mrp sky ".
                MsgTips = MsgTips & "mrp "
                FileExit = True
            End If

            If ckbSky.Checked Then
                'HKEY_CLASSES_ROOT\.sky\
                wsh.regwrite("HKEY_CLASSES_ROOT\.sky\", "SkyFile", "REG_SZ")
                With wsh
                    'HKEY_CLASSES_ROOT\SkyFile\shell\open\command\
                    .regwrite("HKEY_CLASSES_ROOT\SkyFile\shell\open\command\", CommondText, "REG_SZ")
                    'HKEY_CLASSES_ROOT\SkyFile\DefaultIcon\
                    DefalutIco = System.Windows.Forms.Application.StartupPath & "\LinkIco\FileSky.ico"
                    If Not System.IO.File.Exists(DefalutIco) Then '判断ico文件不存在就生成ico文件
                        Dim MyBytes As Byte() = GZipDe(My.Resources.FileSky_ico)
                        System.IO.File.WriteAllBytes(DefalutIco, MyBytes)
                    End If
                    DefalutIco = """" & DefalutIco & """"
                    .regwrite("HKEY_CLASSES_ROOT\SkyFile\DefaultIcon\", DefalutIco, "REG_SZ")
                End With
                MsgTips = MsgTips & "sky "
                FileExit = True
            End If

            If ckbSkp.Checked Then
                'HKEY_CLASSES_ROOT\.skp\
                wsh.regwrite("HKEY_CLASSES_ROOT\.skp\", "SkpFile", "REG_SZ")
                With wsh
                    'HKEY_CLASSES_ROOT\SkpFile\shell\open\command\
                    .regwrite("HKEY_CLASSES_ROOT\SkpFile\shell\open\command\", CommondText, "REG_SZ")
                    'HKEY_CLASSES_ROOT\SkpFile\DefaultIcon\
                    DefalutIco = System.Windows.Forms.Application.StartupPath & "\LinkIco\FileSkp.ico"
                    If Not System.IO.File.Exists(DefalutIco) Then '判断ico文件不存在就生成ico文件
                        Dim MyBytes As Byte() = GZipDe(My.Resources.FileSkp_ico)
                        System.IO.File.WriteAllBytes(DefalutIco, MyBytes)
                    End If
                    DefalutIco = """" & DefalutIco & """"
                    .regwrite("HKEY_CLASSES_ROOT\SkpFile\DefaultIcon\", DefalutIco, "REG_SZ")
                End With
                MsgTips = MsgTips & "skp "
                FileExit = True
            End If

            If ckbMwl.Checked Then
                'HKEY_CLASSES_ROOT\.mwl\
                wsh.regwrite("HKEY_CLASSES_ROOT\.mwl\", "MwlFile", "REG_SZ")
                With wsh
                    'HKEY_CLASSES_ROOT\MwlFile\shell\open\command\
                    .regwrite("HKEY_CLASSES_ROOT\MwlFile\shell\open\command\", CommondText, "REG_SZ")
                    'HKEY_CLASSES_ROOT\MwlFile\DefaultIcon\
                    DefalutIco = System.Windows.Forms.Application.StartupPath & "\LinkIco\FileMwl.ico"
                    If Not System.IO.File.Exists(DefalutIco) Then '判断ico文件不存在就生成ico文件
                        Dim MyBytes As Byte() = GZipDe(My.Resources.FileMwl_ico)
                        System.IO.File.WriteAllBytes(DefalutIco, MyBytes)
                    End If
                    DefalutIco = """" & DefalutIco & """"
                    .regwrite("HKEY_CLASSES_ROOT\MwlFile\DefaultIcon\", DefalutIco, "REG_SZ")
                End With
                MsgTips = MsgTips & "mwl "
                FileExit = True
            End If
            wsh = Nothing
            ' Reached with nothing written only when no box was ticked.
            If Not FileExit Then
                MessageBox.Show(("请至少选择一种格式关联！"), "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            MessageBox.Show(("设置文件" + MsgTips + "关联操作成功！"), "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End '退出
        Catch ex As Exception
            ' Shows errors from the registry writes, the icon extraction or the file writes.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FileLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myDir As New IO.DirectoryInfo(System.Windows.Forms.Application.StartupPath)
        ' The default target is the named executable in the parent of the folder this program
        ' starts from.
        Me.txtName.Text = myDir.Parent.FullName & "\Mrp编辑助手.exe"
        ' Puts the caret at the end so the file name at the tail of a long path stays visible.
        txtName.Select(txtName.TextLength, 0)
    End Sub

End Class
