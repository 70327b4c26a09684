Namespace Mrp编辑助手
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ckbLockWidth As System.Windows.Forms.CheckBox
    Friend WithEvents btResume As System.Windows.Forms.Button
    Friend WithEvents Bmp移除选中项 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp清空列表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BmpTs4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cHeadBmp6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadBmp7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckbSPR As System.Windows.Forms.CheckBox
    Friend WithEvents ckb路径锁定 As System.Windows.Forms.CheckBox
    Friend WithEvents Bmp处理至文件夹 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp处理至Mrp窗口 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolImage As System.Windows.Forms.ToolStrip
    Friend WithEvents PicBtMRP As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicBtSKY As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSysShow As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicBtSKP As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTitleShow As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicBtBMP As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolExit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicBtEncode As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicBtWord As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolHomePage As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSet As System.Windows.Forms.ToolStripButton
    Friend WithEvents btResource As System.Windows.Forms.Button
    Friend WithEvents btSmall As System.Windows.Forms.Button
    Friend WithEvents btBig As System.Windows.Forms.Button
    Friend WithEvents Mrp删除生成的文件夹 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabMidi As System.Windows.Forms.TabPage
    Friend WithEvents txtMidLj As System.Windows.Forms.TextBox
    Friend WithEvents LblPalyNow As System.Windows.Forms.Label
    Friend WithEvents progressMid As System.Windows.Forms.ProgressBar
    Friend WithEvents txtMidLength As System.Windows.Forms.TextBox
    Friend WithEvents LblMidLength As System.Windows.Forms.Label
    Friend WithEvents txtMidProgress As System.Windows.Forms.TextBox
    Friend WithEvents LblMidProgress As System.Windows.Forms.Label
    Friend WithEvents btMidStop As System.Windows.Forms.Button
    Friend WithEvents btMidPause As System.Windows.Forms.Button
    Friend WithEvents btMidPaly As System.Windows.Forms.Button
    Friend WithEvents lstMid As System.Windows.Forms.ListBox
    Friend WithEvents cmsMid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Mid添加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MidTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mid添加文件夹 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PicBtMid As System.Windows.Forms.ToolStripButton
    Friend WithEvents TmrMid As System.Windows.Forms.Timer
    Friend WithEvents ckbMidAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Mid清空列表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblPlayList As System.Windows.Forms.Label
    Friend WithEvents Bmp文件操作 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp删除文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BmpTs6 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
