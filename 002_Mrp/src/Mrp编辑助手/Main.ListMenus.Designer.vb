Namespace Mrp编辑助手
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TmrTime As System.Windows.Forms.Timer
    Friend WithEvents cmsMrp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsSky As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsSkp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Mrp添加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp清空列表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MrpTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mrp文件命名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp文件操作 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MrpTs2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mrp编辑信息 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp解压打包 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MrpTs3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mrp打开文件目录 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MrpTs4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mrp关于 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky添加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky清空列表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky文件命名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky文件操作 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky编辑信息 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky导出制作 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky全本导出 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky全部导出 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky打开文件目录 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkyTs5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sky关于 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp显示名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp内部名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp移动文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp复制文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mrp删除文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky显示名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky编号名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky移动文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky复制文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sky删除文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp添加文件 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp清空列表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skp文件命名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp文件操作 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skp提取合成 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Skp全部释放图片 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Skp打开文件目录 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkpTs4 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
