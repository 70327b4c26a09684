' Stand-in for the Gif.Components.AnimatedGifEncoder class (an animated GIF writer library).
' Each frame is saved as a one-frame GIF by System.Drawing (which does the palette and LZW); its
' image block is then copied into the animated file with the frame's color table made local, a
' graphic control extension carrying the delay, and a NETSCAPE2.0 loop extension.

Namespace Gif.Components

    Public Class AnimatedGifEncoder

        Private output As System.IO.Stream
        Private delay As Integer          ' in 1/100 s
        Private repeat As Integer = -1    ' -1: no loop extension; 0: loop forever
        Private width, height As Integer
        Private firstFrame As Boolean = True

        ''' <summary>Delay between frames in milliseconds.</summary>
        Public Sub SetDelay(ByVal ms As Integer)
            delay = CInt(System.Math.Round(ms / 10.0))
        End Sub

        ''' <summary>Loop count: 0 loops forever, -1 (default) writes no loop extension.</summary>
        Public Sub SetRepeat(ByVal n As Integer)
            repeat = If(n >= 0, n, -1)
        End Sub

        ''' <summary>Creates the output file; False when it cannot be created.</summary>
        Public Function Start(ByVal path As String) As Boolean
            Try
                output = New System.IO.FileStream(path, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                firstFrame = True
                Return True
            Catch ex As System.Exception
                output = Nothing
                Return False
            End Try
        End Function

        ''' <summary>Appends one frame; later frames are scaled to the first frame's size.</summary>
        Public Function AddFrame(ByVal img As System.Drawing.Image) As Boolean
            If img Is Nothing OrElse output Is Nothing Then Return False
            Try
                If firstFrame Then
                    width = img.Width : height = img.Height
                End If
                Dim gif As Byte() = EncodeSingle(img)
                If firstFrame Then WriteHeader()
                CopyFrame(gif)
                firstFrame = False
                Return True
            Catch ex As System.Exception
                Return False
            End Try
        End Function

        ''' <summary>Writes the trailer and closes the file.</summary>
        Public Function Finish() As Boolean
            If output Is Nothing Then Return False
            Try
                output.WriteByte(&H3B)
                output.Flush()
                output.Close()
                Return True
            Catch ex As System.Exception
                Return False
            Finally
                output = Nothing
            End Try
        End Function

        Private Function EncodeSingle(ByVal img As System.Drawing.Image) As Byte()
            Using ms As New System.IO.MemoryStream()
                If img.Width = width AndAlso img.Height = height Then
                    img.Save(ms, System.Drawing.Imaging.ImageFormat.Gif)
                Else
                    Using bmp As New System.Drawing.Bitmap(width, height)
                        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
                            g.DrawImage(img, 0, 0, width, height)
                        End Using
                        bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Gif)
                    End Using
                End If
                Return ms.ToArray()
            End Using
        End Function

        Private Sub WriteHeader()
            WriteBytes(System.Text.Encoding.ASCII.GetBytes("GIF89a"))
            WriteShort(width) : WriteShort(height)
            WriteBytes(New Byte() {0, 0, 0})      ' no global color table, background 0, aspect 0
            If repeat >= 0 Then
                WriteBytes(New Byte() {&H21, &HFF, 11})
                WriteBytes(System.Text.Encoding.ASCII.GetBytes("NETSCAPE2.0"))
                WriteBytes(New Byte() {3, 1})
                WriteShort(repeat)
                output.WriteByte(0)
            End If
        End Sub

        ' Copies the image of a one-frame GIF, preceded by a graphic control extension.
        Private Sub CopyFrame(ByVal g As Byte())
            If g.Length < 13 OrElse g(0) <> &H47 OrElse g(1) <> &H49 OrElse g(2) <> &H46 Then Throw New System.IO.InvalidDataException("not a GIF")
            Dim gctFlags As Integer = g(10)
            Dim pos As Integer = 13
            Dim gct As Byte() = New Byte() {}
            If (gctFlags And &H80) <> 0 Then
                Dim n As Integer = 3 * (2 << (gctFlags And 7))
                gct = New Byte(n - 1) {}
                System.Array.Copy(g, pos, gct, 0, n)
                pos += n
            End If
            Dim transFlag As Integer = 0, transIndex As Integer = 0
            Do
                Dim b As Byte = g(pos)
                If b = &H21 Then                  ' extension: keep only transparency from a GCE
                    If g(pos + 1) = &HF9 AndAlso g(pos + 2) >= 4 Then
                        transFlag = g(pos + 3) And 1
                        transIndex = g(pos + 6)
                    End If
                    pos = SkipSubBlocks(g, pos + 2)
                ElseIf b = &H2C Then
                    Exit Do
                Else
                    Throw New System.IO.InvalidDataException("no image in encoded frame")
                End If
            Loop
            ' Graphic control extension: disposal 2 when transparent, else 0; the delay.
            Dim packed As Integer = If(transFlag <> 0, (2 << 2) Or 1, 0)
            WriteBytes(New Byte() {&H21, &HF9, 4, CByte(packed)})
            WriteShort(delay)
            WriteBytes(New Byte() {CByte(transIndex), 0})
            ' Image descriptor, with the global table turned into a local one.
            Dim desc As Byte() = New Byte(9) {}
            System.Array.Copy(g, pos, desc, 0, 10)
            pos += 10
            Dim imgFlags As Integer = desc(9)
            If (imgFlags And &H80) = 0 AndAlso gct.Length > 0 Then
                desc(9) = CByte((imgFlags And &H40) Or &H80 Or (gctFlags And 7))
                WriteBytes(desc)
                WriteBytes(gct)
            Else
                WriteBytes(desc)
                If (imgFlags And &H80) <> 0 Then
                    Dim n As Integer = 3 * (2 << (imgFlags And 7))
                    output.Write(g, pos, n)
                    pos += n
                End If
            End If
            ' LZW minimum code size and the data sub-blocks up to and including the terminator.
            Dim dataEnd As Integer = SkipSubBlocks(g, pos + 1)
            output.Write(g, pos, dataEnd - pos)
        End Sub

        ' Position after the sub-block chain that starts at pos (after its 0 terminator).
        Private Shared Function SkipSubBlocks(ByVal g As Byte(), ByVal pos As Integer) As Integer
            Do
                Dim size As Integer = g(pos)
                pos += 1 + size
                If size = 0 Then Return pos
            Loop
        End Function

        Private Sub WriteShort(ByVal v As Integer)
            output.WriteByte(CByte(v And &HFF))
            output.WriteByte(CByte((v >> 8) And &HFF))
        End Sub

        Private Sub WriteBytes(ByVal b As Byte())
            output.Write(b, 0, b.Length)
        End Sub

    End Class

End Namespace
