Namespace Mrp_Editor.UI
Partial Class MDI_MrpEditor  ' NOTE TO PROGRAMMER: This is not your typical child window that gets opened from the Mrp_Editor MDI parent... This is an important one !  :-)
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
End Namespace
