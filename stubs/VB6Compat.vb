' Stand-in for the ItemData helpers of Microsoft.VisualBasic.Compatibility.VB6 (SetItemData and
' GetItemData), which Mono does not ship. Each combo box (or list control) gets its own store of
' integers by item index; callers pass ToolStripComboBox.Control, so any object is accepted as key.

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module VB6ItemData

        Private ReadOnly Stores As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Object, System.Collections.Generic.Dictionary(Of Integer, Integer))

        ''' <summary>Remembers data for the item at index of the given combo box.</summary>
        Public Sub SetItemData(ByVal cb As Object, ByVal index As Integer, ByVal data As Integer)
            If cb Is Nothing Then Throw New System.ArgumentNullException("cb")
            Stores.GetOrCreateValue(cb)(index) = data
        End Sub

        ''' <summary>Data stored for the item at index; 0 when nothing was stored.</summary>
        Public Function GetItemData(ByVal cb As Object, ByVal index As Integer) As Integer
            If cb Is Nothing Then Throw New System.ArgumentNullException("cb")
            Dim store As System.Collections.Generic.Dictionary(Of Integer, Integer) = Nothing
            Dim data As Integer
            If Stores.TryGetValue(cb, store) AndAlso store.TryGetValue(index, data) Then Return data
            Return 0
        End Function

    End Module

End Namespace
