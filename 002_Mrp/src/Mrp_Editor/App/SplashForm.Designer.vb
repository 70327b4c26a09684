Namespace Mrp_Editor.App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SplashForm
        '
        Me.ClientSize = New System.Drawing.Size(300, 200)
        Me.Name = "SplashForm"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
