' Stand-in for MiniHex.exe, the outside hex editor the program launches with a file path. This one
' only views: it shows the file's bytes as hex (offset, 16 bytes and their ASCII per line) in a
' read-only monospace text box until the window is closed. At most 1 MiB is shown.

Module MiniHexStandIn

    Private Const MaxShown As Integer = 1024 * 1024

    <System.STAThread()>
    Sub Main(ByVal args As String())
        Dim path As String = If(args.Length > 0, args(0), "")
        Dim text As String
        Try
            text = HexDump(path)
        Catch ex As System.Exception
            text = "Cannot open """ & path & """: " & ex.Message
        End Try
        System.Windows.Forms.Application.EnableVisualStyles()
        Dim box As New System.Windows.Forms.TextBox With {
            .Multiline = True, .ReadOnly = True, .WordWrap = False,
            .ScrollBars = System.Windows.Forms.ScrollBars.Both,
            .Dock = System.Windows.Forms.DockStyle.Fill,
            .Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 10),
            .Text = text}
        Dim form As New System.Windows.Forms.Form With {
            .Text = "MiniHex - " & path,
            .ClientSize = New System.Drawing.Size(720, 480)}
        form.Controls.Add(box)
        AddHandler form.Shown, Sub() box.Select(0, 0)
        System.Windows.Forms.Application.Run(form)
    End Sub

    Private Function HexDump(ByVal path As String) As String
        Dim data As Byte() = System.IO.File.ReadAllBytes(path)
        Dim n As Integer = System.Math.Min(data.Length, MaxShown)
        Dim sb As New System.Text.StringBuilder()
        For off As Integer = 0 To n - 1 Step 16
            sb.Append(off.ToString("X8")).Append("  ")
            Dim ascii As New System.Text.StringBuilder()
            For k As Integer = off To off + 15
                If k < n Then
                    sb.Append(data(k).ToString("X2")).Append(" "c)
                    ascii.Append(If(data(k) >= 32 AndAlso data(k) < 127, ChrW(data(k)), "."c))
                Else
                    sb.Append("   ")
                End If
                If k = off + 7 Then sb.Append(" "c)
            Next
            sb.Append(" "c).Append(ascii.ToString()).Append(vbCrLf)
        Next
        If data.Length > n Then sb.Append("... ").Append(data.Length - n).Append(" more bytes not shown").Append(vbCrLf)
        If data.Length = 0 Then sb.Append("(empty file)")
        Return sb.ToString()
    End Function

End Module
