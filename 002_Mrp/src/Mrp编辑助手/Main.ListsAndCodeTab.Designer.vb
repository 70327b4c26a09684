Namespace Mrp编辑助手
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabMrp As System.Windows.Forms.TabPage
    Friend WithEvents TabSky As System.Windows.Forms.TabPage
    Friend WithEvents TabSkp As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabCode As System.Windows.Forms.TabPage
    Friend WithEvents LvMrp As System.Windows.Forms.ListView
    Friend WithEvents cHeadMrp1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LvSky As System.Windows.Forms.ListView
    Friend WithEvents cHeadSky1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadSky2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadSky3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadSky4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadSky5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadSky6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadSky7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblBigEnUni As System.Windows.Forms.Label
    Friend WithEvents LblUni As System.Windows.Forms.Label
    Friend WithEvents LblANSI As System.Windows.Forms.Label
    Friend WithEvents LblWb As System.Windows.Forms.Label
    Friend WithEvents btWb As System.Windows.Forms.Button
    Friend WithEvents txtUTF7 As System.Windows.Forms.TextBox
    Friend WithEvents txtUTF8 As System.Windows.Forms.TextBox
    Friend WithEvents txtBigEnUni As System.Windows.Forms.TextBox
    Friend WithEvents txtUni As System.Windows.Forms.TextBox
    Friend WithEvents txtAnsi As System.Windows.Forms.TextBox
    Friend WithEvents txtWb As System.Windows.Forms.TextBox
    Friend WithEvents LblUTF7 As System.Windows.Forms.Label
    Friend WithEvents LblUTF8 As System.Windows.Forms.Label
    Friend WithEvents BtUTF7 As System.Windows.Forms.Button
    Friend WithEvents btUTF8 As System.Windows.Forms.Button
    Friend WithEvents btBigEnUni As System.Windows.Forms.Button
    Friend WithEvents btUni As System.Windows.Forms.Button
    Friend WithEvents btAnsi As System.Windows.Forms.Button
    Friend WithEvents LvSkp As System.Windows.Forms.ListView
    Friend WithEvents cHeaderSkp1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeaderSkp2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeaderSkp3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadMrp9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeaderSkp4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeaderSkp5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeaderSkp6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsLblShow As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsTime As System.Windows.Forms.ToolStripStatusLabel
End Class
End Namespace
