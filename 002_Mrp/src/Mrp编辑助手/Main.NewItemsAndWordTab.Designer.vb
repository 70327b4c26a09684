Namespace Mrp编辑助手
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents btOpen As System.Windows.Forms.Button
    Friend WithEvents Mrp新建 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MrpTs5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky新建 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skp新建 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mid清除选中 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mid全选 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp新建Mrp电子书 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp添加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp处理成Skp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btCal As System.Windows.Forms.Button

    Friend WithEvents cHeaderSkp7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeaderSkp8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Bmp转换图片格式 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BmpTs5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bmp转换格式 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Bmp冒泡v5图标 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp输入V5编号 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSaveV5 As System.Windows.Forms.Button
    Friend WithEvents TmrTopText As System.Windows.Forms.Timer
    Friend WithEvents Bmp处理Bin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cHeadMrp10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Bmp灰度处理Bin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp8位Bin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp高宽调整 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFileChange As System.Windows.Forms.Button
    Friend WithEvents txtFileLj As System.Windows.Forms.TextBox
    Friend WithEvents LblFileLj As System.Windows.Forms.Label
    Friend WithEvents btnWordOpen As System.Windows.Forms.Button
    Friend WithEvents btnWordGg As System.Windows.Forms.Button
    Friend WithEvents txtWordLj As System.Windows.Forms.TextBox
    Friend WithEvents LblWordLj As System.Windows.Forms.Label
    Friend WithEvents txtWordChange As System.Windows.Forms.TextBox
    Friend WithEvents txtWordSource As System.Windows.Forms.TextBox
    Friend WithEvents LblWordChange As System.Windows.Forms.Label
    Friend WithEvents LblWordSource As System.Windows.Forms.Label
    Friend WithEvents btnWordOK As System.Windows.Forms.Button
    Friend WithEvents LvWordSource As System.Windows.Forms.ListView
    Friend WithEvents cHeadWordRs1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadWordRs2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDelWord As System.Windows.Forms.Button
End Class
End Namespace
