Namespace Mrp_Editor.App
''' <summary>
''' Holds one shared SpVoice for the whole program; as a module field with no initializer it is
''' Nothing until assigned.
''' </summary>
Module _VB_Project_Utilities

#Region "Class Members"

    'SAPI prerequisite #1 of 3 (a class found in the VB Speech and Voice 5.4 Library which ships with NON-SPEECH ENABLED versions of Windows, therefore installed automatically if the necessary Windows version 95 OSR2 (May 1996) or greater)...
    '= a way to determine what speech engines are present on this machine...
    Public oVoice As SpeechLib.SpVoice  'good thing - not so good IntelliSense... (so it may be meisleading...)

#End Region '"Class Members"

#Region " ~ Module Methods ~ "

#End Region

End Module
End Namespace
