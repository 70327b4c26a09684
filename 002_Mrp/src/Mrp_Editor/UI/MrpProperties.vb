Imports System.IO

Namespace Mrp_Editor.UI
''' <summary>
''' Keeps the editor's remembered state: last opened file and content, last changed topic, and the
''' speech settings.
''' </summary>
Public Class MrpProperties

#Region " ~ Class Members ~ "

    ' NOTE: This class can be used to abstrac access to the public record type members of the GPapp class (as it had originally served our LayerPack Utility, or other utility programs).
    '   This class is designed to be modularly used as need be, by wrapping this the Memblers of this class, in its related Properties...
    '   In this way, the Properties stay in step with the original code in GPapp.

    ' ~ Page 1 ~

    ' LAST FILE LOADED...
    Private mLastOpenedMrpFile As UInt16 = 0    ' moPageNumber.Value of the LastOpenedMrpFile...
    Private mLastOpenedMrpFileName As String = ""
    ''' <summary>
    ''' No initializer, so this starts as Nothing, unlike the file name field above.
    ''' </summary>
    Private mLastOpenedContent As String        'maybe should only save this for, the last opened file only ???

    ' LAST TOPIC CHANGED...
    Private mLastChangedTopic As String

    ' ~ Page 2 ~
    Private mTtsEngine As Int16
    Private mVoiceIndex As Int16
    ''' <summary>
    ''' A Byte holds only 0 to 255.
    ''' </summary>
    Private mPlaybackPosition As Byte

    ' ~ Page 3 ~

#End Region

#Region " ~ Class Constructors and Methods ~ "

    Public Sub New()

    End Sub

#End Region

End Class
End Namespace
