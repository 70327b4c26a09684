' Stand-in for gzip.exe as the program calls it: gzip.exe -n -9 "<file>". Compresses <file> into
' <file>.gz (gzip format, no stored name), replacing an existing .gz, and deletes <file>. Other
' flags are ignored. Exit code 0 on success, 1 on error.

Module GzipStandIn

    Function Main(ByVal args As String()) As Integer
        Dim file As String = Nothing
        For Each a As String In args
            If a.StartsWith("-") AndAlso a.Length > 1 Then Continue For   ' -n, -9, ... ignored
            file = a
            Exit For
        Next
        If file Is Nothing Then
            System.Console.Error.WriteLine("gzip: no file given")
            Return 1
        End If
        ' Paths built Windows-style ("\") may name a file that exists only with "/".
        If Not System.IO.File.Exists(file) AndAlso System.IO.File.Exists(file.Replace("\"c, "/"c)) Then
            file = file.Replace("\"c, "/"c)
        End If
        Try
            Dim target As String = file & ".gz"
            Using input As System.IO.FileStream = System.IO.File.OpenRead(file),
                  output As System.IO.FileStream = System.IO.File.Create(target),
                  zip As New System.IO.Compression.GZipStream(output, System.IO.Compression.CompressionLevel.Optimal)
                input.CopyTo(zip)
            End Using
            System.IO.File.Delete(file)
            Return 0
        Catch ex As System.Exception
            System.Console.Error.WriteLine("gzip: " & file & ": " & ex.Message)
            Return 1
        End Try
    End Function

End Module
