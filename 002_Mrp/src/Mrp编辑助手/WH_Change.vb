' Lets the user resize the image selected in the main list, apply one optional pixel effect, and
' save it in a chosen format to a chosen folder. Load copies the source file into MyWHPic and
' fills in the width and height boxes. Edits to those boxes update W and H and set the IsChange
' flag. The effect routine always rebuilds the preview from MyWHPic at the current W×H, so effects
' never stack. OK re-runs that routine when IsChange is set, then saves whatever pctWH is showing.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Namespace Mrp编辑助手
Public Class WH_Change

    ''' <summary>
    ''' Full-size copy of the source image; every preview is recomputed from it and it is never
    ''' modified.
    ''' </summary>
    Dim MyWHPic As Bitmap
    ''' <summary>
    ''' Target size for the output, taken from the text boxes; it starts as the source size.
    ''' </summary>
    Dim W, H As Integer
    ''' <summary>
    ''' Set when width or height was edited after the last preview, so OK knows the shown image is
    ''' out of date.
    ''' </summary>
    Dim IsChange As Boolean

    Private Sub btChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChange.Click
        If FolderDlg.ShowDialog() = DialogResult.OK Then
            Me.txtLj.Text = FolderDlg.SelectedPath
        End If
    End Sub

    Private Sub btOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.Click
        ' The folder is passed to creatDir before the shell opens it with its associated program.
        creatDir(Me.txtLj.Text)
        System.Diagnostics.Process.Start(Me.txtLj.Text)
    End Sub

    Private Sub WH_Change_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The image is copied into a new Bitmap and the original is disposed at End Using, so the
        ' file on disk is not held open while the form is up.
        Using srcPic As Image = Image.FromFile(Main.LvBmp.SelectedItems(0).SubItems(4).Text)  '获取PIC
            MyWHPic = New Bitmap(srcPic)
        End Using
        W = MyWHPic.Width
        H = MyWHPic.Height
        ' Setting these boxes fires their TextChanged handlers, which set IsChange; that is why
        ' the flag is cleared again at the end of Load.
        Me.txtWidth.Text = W
        Me.txtHeight.Text = H
        pctWH.Image = MyWHPic
        cmbExt.SelectedIndex = 0
        IsChange = False
    End Sub

    Private Sub txtWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWidth.TextChanged
        Try
            ' CInt throws on empty or non-numeric text, so clearing the box shows the message and
            ' puts back the previous width.
            W = CInt(txtWidth.Text)
            IsChange = True
        Catch ex As Exception
            MessageBox.Show("请输入正确数字", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ' Writing the old value back fires TextChanged again, this time with valid text, which
            ' leaves IsChange set.
            txtWidth.Text = W
        End Try
    End Sub

    Private Sub txtHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHeight.TextChanged
        Try
            H = CInt(txtHeight.Text)
            IsChange = True
        Catch ex As Exception
            MessageBox.Show("请输入正确数字", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            txtHeight.Text = H
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim myformat As ImageFormat
            Dim extname As String
            Select Case cmbExt.Text
                Case "bmp"
                    myformat = ImageFormat.Bmp
                    extname = ".bmp"
                Case "jpg"
                    myformat = ImageFormat.Jpeg
                    extname = ".jpg"
                Case "png"
                    myformat = ImageFormat.Png
                    extname = ".png"
                Case "gif"
                    myformat = ImageFormat.Gif
                    extname = ".gif"
                Case Else
                    MsgBox("请选择正确格式")
                    Exit Sub
            End Select
            ' Rebuilds the preview so the saved image matches the current size and effect, not an
            ' older preview.
            If IsChange = True Then
                cmbSpecial_SelectedIndexChanged(Nothing, Nothing)
            End If
            creatDir(Me.txtLj.Text)
            ' The file name comes from the form caption with its extension swapped, for example
            ' folder D:\out, caption a.bmp and png give D:\out\a.png.
            Dim bmpPath As String = System.IO.Path.ChangeExtension(Me.txtLj.Text + "\" + Me.Text, extname)
            pctWH.Image.Save(bmpPath, myformat)
            If MessageBox.Show("转换完成，是否浏览转换后文件？", "完成提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' /select opens Explorer on the folder with the new file highlighted.
                Shell("explorer /select,""" & bmpPath & """", AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the preview button and the effect list. It works on a resized copy of MyWHPic,
    ''' draws it straight onto the picture box, and then stores it as the box image so it survives
    ''' repaints.
    ''' </summary>
    Private Sub cmbSpecial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click, cmbSpecial.SelectedIndexChanged
        If pctWH.Image Is Nothing Then
            Exit Sub
        End If
        Try
            Dim myI As Int32 = cmbSpecial.SelectedIndex
            ' Any size of zero or less makes this throw, and the Catch below reports it.
            Dim resizedPic As Bitmap = MyWHPic.GetThumbnailImage(W, H, Nothing, IntPtr.Zero)
            Dim resizedCopy As Bitmap = _
            resizedPic.Clone(New RectangleF(0, 0, W, H), Imaging.PixelFormat.DontCare)
            Select Case myI
                Case 0 '无   
                    ' With no effect, the plain resized image is used and the clone is dropped.
                    resizedCopy = resizedPic
                Case 1 '马赛克   
                    Dim pixel(9) As Color
                    Dim A, B, R As Int16
                    ' Steps across 3×3 blocks centred on (i, j). For W = 10, i takes 1, 4 and 7,
                    ' covering columns 0–8, so column 9 keeps its resized colour. Bottom rows left
                    ' over in the same way also stay as they are.
                    For i = 1 To W - 2 Step 3
                        For j = 1 To H - 2 Step 3
                            pixel(0) = resizedCopy.GetPixel(i - 1, j - 1)
                            pixel(1) = resizedCopy.GetPixel(i - 1, j)
                            pixel(2) = resizedCopy.GetPixel(i - 1, j + 1)
                            pixel(3) = resizedCopy.GetPixel(i, j - 1)
                            pixel(4) = resizedCopy.GetPixel(i, j)
                            pixel(5) = resizedCopy.GetPixel(i, j + 1)
                            pixel(6) = resizedCopy.GetPixel(i + 1, j - 1)
                            pixel(7) = resizedCopy.GetPixel(i + 1, j)
                            pixel(8) = resizedCopy.GetPixel(i + 1, j + 1)
                            A = 0
                            B = 0
                            R = 0
                            Dim z As Int16 = 0
                            ' Sums fit Int16 because nine channels reach at most 9 × 255 = 2295.
                            Do While z < 9
                                A = A + pixel(z).R
                                B = B + pixel(z).G
                                R = R + pixel(z).B
                                z = z + 1
                            Loop
                            ' Each block is filled with its average colour; alpha is forced to
                            ' opaque.
                            Dim pixelcolor As Color = Color.FromArgb(255, A / 9, B / 9, R / 9)
                            resizedCopy.SetPixel(i - 1, j - 1, pixelcolor)
                            resizedCopy.SetPixel(i - 1, j, pixelcolor)
                            resizedCopy.SetPixel(i - 1, j + 1, pixelcolor)
                            resizedCopy.SetPixel(i, j - 1, pixelcolor)
                            resizedCopy.SetPixel(i, j, pixelcolor)
                            resizedCopy.SetPixel(i, j + 1, pixelcolor)
                            resizedCopy.SetPixel(i + 1, j - 1, pixelcolor)
                            resizedCopy.SetPixel(i + 1, j, pixelcolor)
                            resizedCopy.SetPixel(i + 1, j + 1, pixelcolor)
                        Next
                    Next

                Case 2 '浮雕   
                    Dim tempColor1, tempColor2 As Color
                    Dim R, G, B As Int16
                    ' Each pixel is compared with its lower-right neighbour, which is read before
                    ' this loop reaches it, so only original values are used. The last row and
                    ' column are left unchanged.
                    For i = 0 To W - 2
                        For j = 0 To H - 2
                            tempColor1 = resizedCopy.GetPixel(i, j)
                            tempColor2 = resizedCopy.GetPixel(i + 1, j + 1)
                            ' Difference shifted by 128 is made absolute and kept within 29–255.
                            ' For example, 200 against 100 gives 228, and 50 against 200 gives
                            ' −22, which becomes 22 and then 29.
                            R = Math.Max(29, Math.Min(255, Math.Abs(128 + tempColor1.R - tempColor2.R)))
                            G = Math.Max(29, Math.Min(255, Math.Abs(128 + tempColor1.G - tempColor2.G)))
                            B = Math.Max(29, Math.Min(255, Math.Abs(128 + tempColor1.B - tempColor2.B)))
                            Dim pixelColor As Color = Color.FromArgb(255, R, G, B)
                            resizedCopy.SetPixel(i, j, pixelColor)
                        Next
                    Next

                Case 3 '锐化   
                    Dim r1 As Decimal = 0.649999976158142D
                    Dim tempColor1, tempColor2 As Color
                    Dim R, G, B As Decimal
                    For i = 1 To W - 2
                        For j = 1 To H - 2
                            tempColor1 = resizedCopy.GetPixel(i, j)
                            tempColor2 = resizedCopy.GetPixel(i - 1, j - 1)
                            ' Adds the pixel minus 0.65 of its upper-left neighbour. For example,
                            ' 100 with neighbour 100 gives 100 + 35 = 135; 200 with neighbour 50
                            ' gives 367.5, which is clamped to 255.
                            R = tempColor1.R + (tempColor1.R - tempColor2.R * r1)
                            R = Math.Min(255, Math.Max(0, Convert.ToInt32(R)))
                            G = tempColor1.G + (tempColor1.G - tempColor2.G * r1)
                            G = Math.Min(255, Math.Max(0, Convert.ToInt32(G)))
                            B = tempColor1.B + (tempColor1.B - tempColor2.B * r1)
                            B = Math.Min(255, Math.Max(0, Convert.ToInt32(B)))
                            Dim pixelcolor As Color = Color.FromArgb(255, Convert.ToInt32(R), Convert.ToInt32(G), Convert.ToInt32(B))
                            resizedCopy.SetPixel(i, j, pixelcolor)
                        Next
                    Next

                Case 4 '柔化   
                    Dim pixel(9) As Color
                    Dim A, B, R As Int16
                    ' Unlike the mosaic, this moves one pixel at a time and writes only the centre
                    ' pixel. Neighbours above and to the left have already been replaced when they
                    ' are read.
                    For i = 1 To W - 2
                        For j = 1 To H - 2
                            pixel(0) = resizedCopy.GetPixel(i - 1, j - 1)
                            pixel(1) = resizedCopy.GetPixel(i - 1, j)
                            pixel(2) = resizedCopy.GetPixel(i - 1, j + 1)
                            pixel(3) = resizedCopy.GetPixel(i, j - 1)
                            pixel(4) = resizedCopy.GetPixel(i, j)
                            pixel(5) = resizedCopy.GetPixel(i, j + 1)
                            pixel(6) = resizedCopy.GetPixel(i + 1, j - 1)
                            pixel(7) = resizedCopy.GetPixel(i + 1, j)
                            pixel(8) = resizedCopy.GetPixel(i + 1, j + 1)
                            A = 0
                            B = 0
                            R = 0
                            Dim z As Int16 = 0
                            Do While z < 9
                                A = A + pixel(z).R
                                B = B + pixel(z).G
                                R = R + pixel(z).B
                                z = z + 1
                            Loop
                            Dim pixelcolor As Color = Color.FromArgb(255, A / 9, B / 9, R / 9)
                            resizedCopy.SetPixel(i, j, pixelcolor)
                        Next
                    Next
                Case Else
                    ' When nothing is selected (index −1), nothing is drawn and the picture box
                    ' keeps its current image.
                    Exit Sub
            End Select
            Using myG As Graphics = pctWH.CreateGraphics
                myG.DrawImage(resizedCopy, New Rectangle(0, 0, W, H))
            End Using
            pctWH.Image = resizedCopy
            ' The preview now matches W and H, so OK can skip the rebuild.
            IsChange = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
End Namespace
