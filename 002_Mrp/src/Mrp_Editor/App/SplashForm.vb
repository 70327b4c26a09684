' A form that disposes itself from its own FormClosed handler, releasing its resources as soon as
' it has closed.
Namespace Mrp_Editor.App
Public Class SplashForm

    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


    End Sub
End Class
End Namespace
