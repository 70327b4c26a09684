' Resizes the images selected in the main form's list to JPEG files of a chosen width, height and
' quality, and writes them numbered into a chosen folder, optionally passing each file's bytes to
' the Edit_Skp window. W and H are set from their text boxes on load and on each edit, and DoJpg
' reads them along with the track bar's quality value. One click handler serves both output
' buttons: it calls DoJpg for each selected item, then branches on which button raised it.
Imports System.Drawing.Imaging

Namespace Mrp编辑助手
Public Class DoSkpJpg
    ''' <summary>
    ''' Last width and height that parsed as integers; the text-change handlers put these back when
    ''' input fails to parse.
    ''' </summary>
    Dim W, H As Integer
    Private Sub DoJpg(ByVal InFileName As String, ByVal OutFileName As String)
        Dim bi As Bitmap = CType(System.Drawing.Bitmap.FromFile(InFileName), Bitmap)
        ' The whole source is drawn into the full W×H rectangle, so it is stretched rather than
        ' cropped, e.g. 800×600 becomes 240×320 with a changed aspect ratio.
        Dim objCut As Rectangle = New Rectangle(0, 0, W, H)
        Dim outBmp As Bitmap = New Bitmap(W, H)
        Dim g As Graphics = Graphics.FromImage(outBmp)
        g.DrawImage(bi, objCut)
        g.Dispose()
        bi.Dispose()
        Dim myEncoderInfo() As System.Drawing.Imaging.ImageCodecInfo = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo = Nothing
        ' With no early exit, the last encoder whose MIME type is image/jpeg is kept; if none
        ' matches, Save receives Nothing as the codec.
        For j = 0 To myEncoderInfo.Length - 1
            If (myEncoderInfo(j).MimeType = "image/jpeg") Then
                myImageCodecInfo = myEncoderInfo(j)
            End If
        Next
        Dim myEncoder As System.Drawing.Imaging.Encoder = Encoder.Quality
        Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters = New EncoderParameters(1)
        ' Quality comes from the slider value, widened to Long for the encoder parameter.
        Dim myEncoderParameter1 As System.Drawing.Imaging.EncoderParameter = _
             New EncoderParameter(myEncoder, CType(TrackBar1.Value, Long))
        myEncoderParameters.Param(0) = myEncoderParameter1
        outBmp.Save(OutFileName, myImageCodecInfo, myEncoderParameters)
        outBmp.Dispose()
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub DoSkpJpg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        W = txtWidth.Text
        H = txtHeight.Text
        ' The to-Skp button is enabled only if a form named Edit_Skp is already open when this
        ' form loads.
        If Application.OpenForms("Edit_Skp") Is Nothing Then
            btToSkp.Enabled = False
        Else
            btToSkp.Enabled = True
        End If
    End Sub

    Private Sub btToFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btToSkp.Click, btToFolder.Click
        ' Both buttons share this handler, and the sender's Name decides whether results also go
        ' to Edit_Skp.
        Dim btname As Button = sender
        creatDir(txtLj.Text)
        Try
            For i As Integer = 0 To Main.LvBmp.SelectedItems.Count - 1
                ' A failure on one image is swallowed so the rest still run, and that image's
                ' number is simply absent from the output.
                Try
                    ' SubItems(4) is taken as the source path; outputs are named 1.jpg, 2.jpg… by
                    ' selection order, replacing files of the same name.
                    DoJpg(Main.LvBmp.SelectedItems(i).SubItems(4).Text, txtLj.Text + "\" + CStr(i + 1) + ".jpg")
                    If btname.Name = "btToSkp" Then
                        ' Reads back the file just saved, so Edit_Skp gets the encoded JPEG bytes.
                        Edit_Skp.AppJpg(IO.File.ReadAllBytes(txtLj.Text + "\" + CStr(i + 1) + ".jpg"))
                    End If
                Catch ex As Exception

                End Try
            Next
            If btname.Name = "btToSkp" Then
                If MessageBox.Show("已添加到Skp合成窗口，是否关闭处理窗口？", "完成提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Me.Close()
                End If
            Else
                If MessageBox.Show("已处理到对应文件夹，是否打开所在文件夹？", "完成提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Process.Start(txtLj.Text)
                End If
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChange.Click
        If FolderDlg.ShowDialog() = DialogResult.OK Then
            txtLj.Text = FolderDlg.SelectedPath
        End If
    End Sub

    Private Sub txtWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWidth.TextChanged
        Try
            W = txtWidth.Text
        Catch ex As Exception
            MessageBox.Show("请输入正确数字", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Restoring the old value raises TextChanged again, but it parses, so no loop.
            txtWidth.Text = W
        End Try
    End Sub

    Private Sub txtHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHeight.TextChanged
        Try
            H = txtHeight.Text
        Catch ex As Exception
            MessageBox.Show("请输入正确数字", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtHeight.Text = H
        End Try
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        LblQuality.Text = "图片质量：" & TrackBar1.Value
    End Sub
End Class
End Namespace
