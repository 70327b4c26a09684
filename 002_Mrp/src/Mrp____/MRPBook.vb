Namespace Mrp编辑助手
''' <summary>
''' The MRP e-book guide: the pages of the book entry, its APPID and title, edited and written back into Edit_Mrp.
''' </summary>
Public Class MRPBook

End Class
End Namespace
