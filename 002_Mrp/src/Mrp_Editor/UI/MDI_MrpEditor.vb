Namespace Mrp_Editor.UI
Partial Public Class MDI_MrpEditor

#Region "Class Members"

#End Region

#Region "Class Constructors and Methods"

    ''' <summary>
    ''' Builds the designer controls first, then starts hidden until something shows it.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' If this is a "MidiChild", prevent from being visible at this error situation...
        Me.Visible = False

    End Sub

#End Region

End Class
End Namespace
