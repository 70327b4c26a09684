' Declares the fields and lifetime code for a Windows Forms window whose controls include buttons,
' check boxes, panels, toolbar buttons, menu items, a status strip, a search text box and a timer.
' The constructor calls InitializeComponent, which builds the controls and fills the components
' container. The Dispose override releases that container and then the base form. Two private
' fields, one holding a text Encoding and one holding a Bitmap, carry state shared across the
' class.
Imports System.Drawing.Imaging
Imports System.Text
Imports System.ComponentModel
Namespace Mrp编辑助手
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Edit_Mrp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' control field is Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose runs even if disposing the container throws, so
        ' the form's own handle and resources are still released.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), not
            ' during finalization, and the check skips it while it is still Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets methods attach to their events with Handles clauses, and
    ''' assigning a new object to the field moves those handlers to it. Friend makes the fields
    ''' reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts剪切 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts复制 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts粘贴 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts撤销 As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btResume As System.Windows.Forms.Button
    Friend WithEvents ckbLockWidth As System.Windows.Forms.CheckBox
    Friend WithEvents bt176 As System.Windows.Forms.Button
    Friend WithEvents bt240 As System.Windows.Forms.Button
    Friend WithEvents ckbSPR As System.Windows.Forms.CheckBox
    Friend WithEvents PanelBmp As System.Windows.Forms.Panel
    Friend WithEvents PanelWidth As System.Windows.Forms.Panel
    Friend WithEvents PanelMid As System.Windows.Forms.Panel
    Friend WithEvents btPlay As System.Windows.Forms.Button
    Friend WithEvents btStop As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btAddSource As System.Windows.Forms.Button
    Friend WithEvents btSmall As System.Windows.Forms.Button
    Friend WithEvents btBig As System.Windows.Forms.Button
    Friend WithEvents Mrp图书引导 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Unicode编码 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp解压到文件夹 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp解压并MiniHex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btOpen As System.Windows.Forms.Button
    Friend WithEvents UTF7编码 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UTF32编码 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btHead As System.Windows.Forms.Button
    Friend WithEvents MrpTs5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mrp移动选中 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp选中上移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp选中下移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp清除文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp清除选中文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp清空文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp文件更名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btHeadRead As System.Windows.Forms.Button
    Friend WithEvents Mrp超级查找替换 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlHead As System.Windows.Forms.Panel
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents tsLblShow As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents Mrp提取选中文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp提取到文件夹 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp提取并MiniHex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp进制编辑 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrLookFile As System.Windows.Forms.Timer
    Friend WithEvents Mrp各文件分别打包 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Declared with Dim at class level, so it is private to this class and is Nothing until some
    ''' code assigns an Encoding.
    ''' </summary>
    Dim EncodingType As Encoding
    ''' <summary>
    ''' Private and Nothing until a Bitmap is assigned, so code that reads it must handle the unset
    ''' case.
    ''' </summary>
    Dim MySourcePic As Bitmap

End Class
End Namespace
