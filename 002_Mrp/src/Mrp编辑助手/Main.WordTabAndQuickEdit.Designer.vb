Namespace Mrp编辑助手
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents LvWordChange As System.Windows.Forms.ListView
    Friend WithEvents cHeadWordCh1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadWordCh2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnWordDown As System.Windows.Forms.Button
    Friend WithEvents btnWordUp As System.Windows.Forms.Button
    Friend WithEvents btnWordClear As System.Windows.Forms.Button
    Friend WithEvents ckb匹配大小写 As System.Windows.Forms.CheckBox
    Friend WithEvents btnWordAddMrp As System.Windows.Forms.Button
    Friend WithEvents Mrp自定义名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky自定义名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp自定义名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWordSaveList As System.Windows.Forms.Button
    Friend WithEvents ckbWordClear As System.Windows.Forms.CheckBox
    Friend WithEvents btnWordAddList As System.Windows.Forms.Button
    Friend WithEvents cHeadMrp11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbWordCode As System.Windows.Forms.ComboBox
    Friend WithEvents btnWordTmpDel As System.Windows.Forms.Button
    Friend WithEvents cmbWordTmp As System.Windows.Forms.ComboBox
    Friend WithEvents LblWordCode As System.Windows.Forms.Label
    Friend WithEvents btnWordAddTmp As System.Windows.Forms.Button
    Friend WithEvents btnWordTmpClr As System.Windows.Forms.Button
    Friend WithEvents LvWordTmp As System.Windows.Forms.ListView
    Friend WithEvents cHeaderWordTmp1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ckbWordAddTmp As System.Windows.Forms.CheckBox
    Friend WithEvents cHeadWordCh3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cHeadWordRs3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Mrp一键快速编辑 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp一键显示名更改 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp显示名2文件名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp一键编号更改 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp输入编号 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Mrp一键列表可见切换 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky一键快速编辑 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky一键显示名更换 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky显示名2文件名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp主题图片制作 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp主题类PNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BmpTs3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ckbShowX As System.Windows.Forms.CheckBox
    Friend WithEvents ckbChangeS As System.Windows.Forms.CheckBox
    Friend WithEvents TmrClip As System.Windows.Forms.Timer
    Friend WithEvents ckbClip As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAllowDrop As System.Windows.Forms.CheckBox
    Friend WithEvents Mrp设置 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky设置 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp设置 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp设置 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BmpTtyy歌手 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp小屏 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp大屏 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bmp原图一致 As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
