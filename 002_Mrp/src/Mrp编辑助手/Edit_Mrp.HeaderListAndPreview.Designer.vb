Namespace Mrp编辑助手
Partial Class Edit_Mrp
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblNb As System.Windows.Forms.Label
    Friend WithEvents LblXs As System.Windows.Forms.Label
    Friend WithEvents LblJs As System.Windows.Forms.Label
    Friend WithEvents txtNb As System.Windows.Forms.TextBox
    Friend WithEvents txtXs As System.Windows.Forms.TextBox
    Friend WithEvents txtJs As System.Windows.Forms.TextBox
    Friend WithEvents SplitMrp As System.Windows.Forms.SplitContainer
    Friend WithEvents LvMrp As System.Windows.Forms.ListView
    Friend WithEvents LblLj As System.Windows.Forms.Label
    Friend WithEvents txtLj As System.Windows.Forms.TextBox
    Friend WithEvents btGg As System.Windows.Forms.Button
    Friend WithEvents E_MrpHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents E_MrpHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents E_MrpHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents E_MrpHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmsMrp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Mrp解压选中文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp解压全部文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MrpTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mrp导入文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MrpTs2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MrpTs4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mrp打包 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents E_MrpHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Mrp读取文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ansi编码 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UTF8编码 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BigEnUni编码 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDlg As System.Windows.Forms.SaveFileDialog
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MrpTs3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pctMrp As System.Windows.Forms.PictureBox
    Friend WithEvents btAdd16 As System.Windows.Forms.Button
    Friend WithEvents btMinus16 As System.Windows.Forms.Button
    Friend WithEvents btAdd4 As System.Windows.Forms.Button
    Friend WithEvents btMinus4 As System.Windows.Forms.Button
    Friend WithEvents btMinus1 As System.Windows.Forms.Button
    Friend WithEvents btAdd1 As System.Windows.Forms.Button
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents LblHeight As System.Windows.Forms.Label
    Friend WithEvents LblWidth As System.Windows.Forms.Label
    Friend WithEvents PanelMrp As System.Windows.Forms.Panel
    Friend WithEvents txtMrp As System.Windows.Forms.TextBox
    Friend WithEvents ck自动换行 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ts保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts另存为 As System.Windows.Forms.ToolStripButton
End Class
End Namespace
