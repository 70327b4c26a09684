' Declares the fields of a Windows Forms window whose code is split over partial class parts: menu
' items, a toolbar with a path combo box and a search box, tab pages, and a bitmap panel with a
' list view, width and height text boxes, a row of buttons and a picture box. Besides the
' controls, it keeps a cached bitmap and title, a text encoding and a list view reference as state
' shared by the class's methods. It also declares user32 functions for reading and extending the
' window's system menu, which take the form's window handle.
Imports clss = Mrp编辑助手.Correcting
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.UnmanagedType


Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class bind to these controls, and assigning
    ''' a new instance to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Skp关于 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp显示名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp移动文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp复制文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp删除文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp编辑信息 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp清除选中 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky清除选中 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp清除选中 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsLblLj As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtLj As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsOpenFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolSearch As System.Windows.Forms.ToolStrip
    Friend WithEvents txtSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TabWord As System.Windows.Forms.TabPage
    Friend WithEvents SaveFileDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents TabBmp As System.Windows.Forms.TabPage
    Friend WithEvents PanelBmp As System.Windows.Forms.Panel
    Friend WithEvents LvBmp As System.Windows.Forms.ListView
    Friend WithEvents GroupWidth As System.Windows.Forms.GroupBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents LblHeight As System.Windows.Forms.Label
    Friend WithEvents LblWidth As System.Windows.Forms.Label
    Friend WithEvents pctMrp As System.Windows.Forms.PictureBox
    Friend WithEvents btAdd16 As System.Windows.Forms.Button
    Friend WithEvents btMinus16 As System.Windows.Forms.Button
    Friend WithEvents btAdd4 As System.Windows.Forms.Button
    Friend WithEvents btMinus4 As System.Windows.Forms.Button
    Friend WithEvents btAdd1 As System.Windows.Forms.Button
    Friend WithEvents btMinus1 As System.Windows.Forms.Button
    Friend WithEvents bt176 As System.Windows.Forms.Button
    Friend WithEvents bt240 As System.Windows.Forms.Button
    Friend WithEvents cHeadBmp1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadBmp2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadBmp3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadBmp4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblBmpLj As System.Windows.Forms.Label
    Friend WithEvents cHeadBmp5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btBmpChangeDir As System.Windows.Forms.Button
    Friend WithEvents txtBmpLj As System.Windows.Forms.TextBox
    Friend WithEvents cmsBmp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Bmp处理选中 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp处理全部 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BmpTs2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bmp关于 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BmpTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 去掉后缀ToolStripMenuItem As ToolStripMenuItem

    Dim MySourcePic As Bitmap '原始图片缓存
    Dim MyTitle As String '原始题目缓存
    ''' <summary>
    ''' Starts as Nothing until assigned, so code reading it must set it before use.
    ''' </summary>
    Dim WordCodeType As Encoding
    ''' <summary>
    ''' A plain ListView reference rather than a designer control: it is not WithEvents, so Handles
    ''' clauses cannot bind to it, and it starts as Nothing.
    ''' </summary>
    Dim WordLv As ListView

#Region "API 设置系统菜单"

    ''' <summary>
    ''' A nonzero bRevert makes Windows reset the system menu to its default instead of returning a
    ''' handle for editing. The window and menu handles are declared as 32-bit Integer.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    ''' <summary>
    ''' The A alias selects the ANSI entry point, and Declare without a Unicode modifier marshals
    ''' lpNewItem as ANSI to match it.
    ''' </summary>
    Private Declare Function AppendMenu Lib "user32" Alias "AppendMenuA" (ByVal hMenu As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As String) As Integer
    ''' <summary>
    ''' wCheck combines a checked or unchecked flag with a by-command or by-position flag, which
    ''' decides whether wIDCheckItem is read as a command ID or a zero-based position. The return is
    ''' the item's previous check state, or -1 if the item does not exist.
    ''' </summary>
    Declare Function CheckMenuItem Lib "user32.dll " (ByVal hMenu As Integer, ByVal wIDCheckItem As Integer, ByVal wCheck As Integer) As Integer
    ''' <summary>
    ''' Works like AppendMenu but places the new item before nPosition, which is read as an ID or a
    ''' position according to the flags in wFlags.
    ''' </summary>
    Declare Function InsertMenu Lib "user32" Alias "InsertMenuA" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As String) As Integer

#End Region

End Class
End Namespace
