Namespace Mrp编辑助手
''' <summary>
''' The SKY twin of MsgSkp and MsgMrp: edits the display name, author and intro of the selected SKY file.
''' </summary>
Public Class MsgSky

End Class
End Namespace
