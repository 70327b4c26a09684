Namespace Mrp_Editor.UI
Partial Class MDI_MrpEditor  ' NOTE TO PROGRAMMER: This is not your typical child window that gets opened from the Mrp_Editor MDI parent... This is an important one !  :-)
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        '
        'MDI_MrpEditor
        '
        Me.ClientSize = New System.Drawing.Size(300, 200)
        Me.Name = "MDI_MrpEditor"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
End Namespace
