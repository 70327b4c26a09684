' Before the editor closes, asks whether to also close an open MRPBook window, closing it on Yes
' or cancelling the exit on No. Once the form has closed, an MCI command closes the midi device.
#Region "form1"
Namespace Mrp编辑助手
Partial Public Class Edit_Mrp
    Inherits System.Windows.Forms.Form

    '关闭窗体事件
    Private Sub Edit_Mrp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mciSendStringA("close midi", "", 0, 0)  ' 关闭midi
    End Sub
    Private Sub Edit_Mrp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Application.OpenForms("MRPBook") IsNot Nothing Then
            If MessageBox.Show("MRP电子书引导窗口 还未关闭，是否确定退出？退出则同时关闭电子书引导窗口", "退出提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                MBookOk = True
                MRPBook.Close()
                e.Cancel = False
            Else
                ' Cancelling keeps the editor open, so FormClosed does not run and midi stays
                ' open.
                e.Cancel = True
            End If
        End If
    End Sub
End Class
End Namespace

#End Region
