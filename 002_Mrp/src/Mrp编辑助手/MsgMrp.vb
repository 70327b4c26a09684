' This form edits the header of the MRP file behind the row selected in Main.LvMrp. Loading (or
' the resume button) fills the text boxes from that row's subitems and Tag path, and OK writes the
' fields back at fixed byte offsets in the file, then copies them into the row. The ViewChange
' flag decides whether the visibility byte is rewritten. Every handler assumes a row is selected.
Namespace Mrp编辑助手
Public Class MsgMrp
    '是否改变可见
    Private ViewChange As Boolean = False
    ''' <summary>
    ''' Handling btResume.Click as well makes resume throw away edits by reloading from the list
    ''' row.
    ''' </summary>
    Private Sub MsgMrp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load, btResume.Click
        Me.Text = "MRP信息编辑_" & Main.LvMrp.SelectedItems(0).Text
        '是否改变可见
        ViewChange = False
        txtLj.Text = Main.LvMrp.SelectedItems(0).Tag
        txtNb.Text = Main.LvMrp.SelectedItems(0).SubItems(1).Text
        txtXs.Text = Main.LvMrp.SelectedItems(0).SubItems(2).Text
        txtBh.Text = Main.LvMrp.SelectedItems(0).SubItems(3).Text
        txtBb.Text = Main.LvMrp.SelectedItems(0).SubItems(4).Text
        txtZz.Text = Main.LvMrp.SelectedItems(0).SubItems(5).Text
        txtJs.Text = Main.LvMrp.SelectedItems(0).SubItems(8).Text
        ' "是" in column 9 means visible, so the not-visible checkbox is its inverse.
        If Main.LvMrp.SelectedItems(0).SubItems(9).Text = "是" Then
            ckbNotView.Checked = False
        Else
            ckbNotView.Checked = True
        End If
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Dim Bh As UInteger
        Dim Bb As UInteger
        ' Both numbers are parsed before the file is opened, so bad input leaves the file
        ' untouched.
        Try
            Bh = CUInt(txtBh.Text)
            Bb = CUInt(txtBb.Text)
        Catch ex As Exception
            MsgBox("编号或版本无效")
            Exit Sub
        End Try
        Using mrp文件 As System.IO.FileStream = System.IO.File.OpenWrite(Main.LvMrp.SelectedItems(0).Tag)
            Dim Tmp As Byte() 'buffer
            '修改内部名称
            mrp文件.Position = 16
            Tmp = System.Text.Encoding.Default.GetBytes(txtNb.Text)
            ' Padding or truncating to 11 bytes, plus the 0 written next, gives a 12-byte field at
            ' offsets 16–27. For example, "abc" becomes 3 bytes plus 8 zero bytes.
            ReDim Preserve Tmp(10)
            mrp文件.Write(Tmp, 0, 11)
            mrp文件.WriteByte(0)

            Main.LvMrp.SelectedItems(0).SubItems(1).Text = System.Text.Encoding.Default.GetChars(Tmp, 0, 11)

            '修改显示名称
            Tmp = System.Text.Encoding.Default.GetBytes(txtXs.Text)
            ' The display name follows at 28 as 23 bytes plus a terminator, ending at 51.
            ReDim Preserve Tmp(22)
            mrp文件.Write(Tmp, 0, 23)
            mrp文件.WriteByte(0)

            Main.LvMrp.SelectedItems(0).SubItems(2).Text = System.Text.Encoding.Default.GetChars(Tmp, 0, 23)

            '修改编号、版本...................................................
            mrp文件.Position = 68
            ' ID and version were converted before the file was opened.
            Tmp = BitConverter.GetBytes(Bh)
            mrp文件.Write(Tmp, 0, 4)
            Main.LvMrp.SelectedItems(0).SubItems(3).Text = txtBh.Text

            Tmp = BitConverter.GetBytes(Bb)
            mrp文件.Write(Tmp, 0, 4)
            Main.LvMrp.SelectedItems(0).SubItems(4).Text = txtBb.Text

            '是否改变可见
            If ViewChange Then
                mrp文件.Position = 76
                ' Column 10 is converted implicitly, so non-numeric text throws here. Byte 76
                ' keeps that value doubled, and its low bit marks visible (odd) or hidden (even).
                Dim TmpNumb As Integer = 2 * Main.LvMrp.SelectedItems(0).SubItems(10).Text
                If ckbNotView.Checked = True Then
                    mrp文件.WriteByte(TmpNumb) '不可见
                Else
                    mrp文件.WriteByte(TmpNumb + 1) '可见
                End If
            End If

            '修改作者、介绍.................................................
            mrp文件.Position = &H58
            Tmp = System.Text.Encoding.Default.GetBytes(txtZz.Text)
            ReDim Preserve Tmp(38)
            mrp文件.Write(Tmp, 0, 39)
            mrp文件.WriteByte(0)

            Main.LvMrp.SelectedItems(0).SubItems(5).Text = System.Text.Encoding.Default.GetChars(Tmp, 0, 39)

            Tmp = System.Text.Encoding.Default.GetBytes(txtJs.Text)
            ReDim Preserve Tmp(62)
            mrp文件.Write(Tmp, 0, 63)
            mrp文件.WriteByte(0)

            Main.LvMrp.SelectedItems(0).SubItems(8).Text = System.Text.Encoding.Default.GetChars(Tmp, 0, 63)

            '修改编号、版本...................................................
            Tmp = BitConverter.GetBytes(Bh)
            ' The reversed copy stores the opposite byte order of the one written at offset 68.
            Array.Reverse(Tmp)
            mrp文件.Write(Tmp, 0, 4)

            Tmp = BitConverter.GetBytes(Bb)
            Array.Reverse(Tmp)
            mrp文件.Write(Tmp, 0, 4)
        End Using
        ' The list's visibility column follows the checkbox even when ViewChange was false.
        If ckbNotView.Checked = False Then
            Main.LvMrp.SelectedItems(0).SubItems(9).Text = "是"
        Else
            Main.LvMrp.SelectedItems(0).SubItems(9).Text = "否"
        End If
        Me.Close()

    End Sub

    Private Sub ckbNotView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbNotView.CheckedChanged
        ViewChange = True
    End Sub
End Class
End Namespace
