' Manages the main form's song list, image list and new-file actions. Songs are added from
' dialogs, folders or drag-and-drop, filtered to .mid, .mp3 and .wma, and played through
' PlayMidiFile. TmrMid and txtMidProgress then track progress and, in auto mode, move on to the
' next entry. Image items keep their full path in SubItems(4), which the delete, format-conversion
' and SKBM .ico writers all read. The title-bar timer scrolls HopeSay text across the caption.
Imports Gif.Components
Imports System.Drawing.Imaging
Imports System.IO
Imports System.ComponentModel

Namespace Mrp编辑助手
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "歌曲列表"
    '拖入文件
    Private Sub lstMid_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstMid.DragDrop
        '拖入文件
        For Each file As String In e.Data.GetData(DataFormats.FileDrop)
            ' LCase makes the extension test case-insensitive, so "SONG.MP3" is accepted like
            ' "song.mp3".
            Dim tmp As String = LCase(IO.Path.GetExtension(file)) '获取扩展名
            ' The Exists check also drops dropped folders, because a directory path is not a file.
            Dim IsAllowed As Boolean = IO.File.Exists(file) _
                                   AndAlso (tmp = ".mid" OrElse tmp = ".mp3" OrElse tmp = ".wma") '判断是否添加
            If IsAllowed Then lstMid.Items.Add(file) '添加文件
        Next
    End Sub
    '歌曲列表改变索引时
    Private Sub lstMid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMid.SelectedIndexChanged
        If lstMid.SelectedItem IsNot Nothing Then
            ' Copying the path into txtMidLj makes the selected entry the one the play button
            ' uses.
            txtMidLj.Text = lstMid.SelectedItem
        End If
        ' In auto mode, selecting an entry plays it at once, including selections made by the
        ' auto-advance in txtMidProgress_TextChanged.
        If ckbMidAuto.Checked Then btMidPaly_Click(Nothing, Nothing)
    End Sub
    '播放音乐
    Private Sub btMidPaly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMidPaly.Click
        If txtMidLj.Text <> "" AndAlso _
            IO.File.Exists(txtMidLj.Text) Then
            ' PlayMidiFile must run first so that PlayLength(False) can report the total length of
            ' the file just opened.
            PlayMidiFile(txtMidLj.Text)
            txtMidLength.Text = PlayLength(False)
            ' The timer then polls playback position through TmrMid_Tick.
            TmrMid.Enabled = True
        Else
            MessageBox.Show("您还未选择需要播放的文件或者播放的文件不存在", "提示")
        End If
    End Sub
    '通过计时器获取进度
    Private Sub TmrMid_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrMid.Tick
        Try
            ' Integer division turns position into a whole percent, for example 30000 of 120000
            ' gives 25. If the division throws, the text keeps its previous value.
            txtMidProgress.Text = PlayLength(True) * 100 \ txtMidLength.Text
        Catch ex As Exception
        End Try
        ' Polling stops once the percentage reaches 100.
        If CDbl(txtMidProgress.Text) >= 100 Then TmrMid.Enabled = False
    End Sub
    Private Sub txtMidProgress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMidProgress.TextChanged
        ' The progress bar mirrors whatever percent text the timer writes.
        progressMid.Value = txtMidProgress.Text
        ' Auto-advance needs a finished track, auto mode on and a later entry in the list, so the
        ' last entry does not wrap around.
        If CDbl(txtMidProgress.Text) >= 100 AndAlso ckbMidAuto.Checked _
            AndAlso lstMid.SelectedIndex < lstMid.Items.Count - 1 Then
            ' Selecting the next entry fires lstMid_SelectedIndexChanged, which starts playing it
            ' because auto mode is on.
            lstMid.SetSelected(lstMid.SelectedIndex + 1, True)
            TmrMid.Enabled = True
            ' Resetting to 0 re-enters this handler with 0, which leaves the bar at zero and does
            ' not advance again.
            txtMidProgress.Text = 0
        End If
    End Sub
    Private Sub Mid清空列表_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mid清空列表.Click
        lstMid.Items.Clear()
    End Sub
    Private Sub Mid添加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mid添加.Click
        OpenFileDlg.FileName = ""
        OpenFileDlg.Filter = "支持的音频格式(*.mid;*.mp3;*.wma)|*.mid;*.mp3;*.wma|MIDI音乐(*.mid)|*.mid|MP3音乐(*.mp3)|*.mp3|WMA音乐(*.wma)|*.wma"
        If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Every file the dialog returns is added as is; the filter has already limited the
            ' choice to the supported audio types.
            For Each MidFileName As String In OpenFileDlg.FileNames
                lstMid.Items.Add(MidFileName)
            Next
        End If
    End Sub
    Private Sub Mid添加文件夹_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mid添加文件夹.Click
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Search As IO.SearchOption
            ' The settings form's checkbox decides whether subfolders are searched too.
            If Setting.ckbAddDirSearch.Checked Then
                Search = IO.SearchOption.AllDirectories
            Else
                Search = IO.SearchOption.TopDirectoryOnly
            End If
            ' Directory.GetFiles returns only existing files, so no Exists check is needed; the
            ' extension filter below does the selecting.
            For Each MidFileName As String In IO.Directory.GetFiles(FolderDlg.SelectedPath, "*", Search) '获取文件夹下的所有文件
                Dim tmp As String = LCase(IO.Path.GetExtension(MidFileName)) '获取扩展名
                Dim IsAllowed As Boolean = tmp = ".mid" OrElse tmp = ".mp3" OrElse tmp = ".wma" '判断是否添加
                If IsAllowed Then lstMid.Items.Add(MidFileName) '添加文件
            Next
        End If
    End Sub
    Private Sub txtMidLength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMidLength.TextChanged
        ' The string is compared with 0 through VB's implicit conversion. A reported length of 0
        ' means nothing usable was opened, so polling is stopped.
        If txtMidLength.Text = 0 Then
            MessageBox.Show("您播放的文件可能过大，请选择其他文件播放。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TmrMid.Enabled = False
        End If
    End Sub
    Private Sub btMidStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMidStop.Click
        ' Sends the MCI command string that closes the device opened under the alias "music".
        mciSendStringA("close music", "", 0, 0) '关闭音乐
    End Sub
#End Region


    '******************************************************************************************************
    '删除文件
    Private Sub Bmp删除文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmp删除文件.Click
        ' Each pass deletes and removes SelectedItems(0). Removing an item shrinks the selection,
        ' so the next selected item moves to index 0; the loop runs once per item selected at the
        ' start.
        For i = 0 To LvBmp.SelectedItems.Count - 1
            ' SubItems(4) holds the image's full path on disk.
            IO.File.Delete(LvBmp.SelectedItems(0).SubItems(4).Text) '删除文件
            LvBmp.SelectedItems(0).Remove()
        Next
        tsLblShow.Text = "已删除选中！"
    End Sub
    '图片的缩放

    Private Sub txtWidth_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtWidth.MouseWheel
        If GroupWidth.Visible AndAlso IsNumeric(txtWidth.Text) Then '首先分辨当前处理矢量
            ' Width can only grow while twice the width stays below the length of the data held in
            ' pctMrp.Tag. For example, with 100 entries it stops rising at 49. It cannot drop
            ' below 1.
            If e.Delta > 0 AndAlso CDbl(txtWidth.Text) * 2 < pctMrp.Tag.length Then
                txtWidth.Text += 1
                ' WidthChange redraws pctMrp from the Tag data at the new width and also updates
                ' txtHeight.
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                ' The redrawn image becomes the new base for the Up/Down and wheel zoom handlers,
                ' which scale from MySourcePic.
                MySourcePic = pctMrp.Image
            ElseIf e.Delta < 0 AndAlso CDbl(txtWidth.Text) > 1 Then
                txtWidth.Text -= 1
                WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, ckbSPR.Checked, pctMrp)
                MySourcePic = pctMrp.Image
            End If
            Exit Sub
        End If
    End Sub
    Private Sub txtHeight_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtHeight.KeyDown
        If pctMrp.Image Is Nothing Then Exit Sub
        If e.KeyCode = Keys.Up Then
            ' Zooming always starts from MySourcePic rather than the currently shown image.
            PictureChange(pctMrp, "Big", MySourcePic) '放大
        ElseIf e.KeyCode = Keys.Down Then
            PictureChange(pctMrp, "Small", MySourcePic) '缩小
        End If
    End Sub

    Private Sub txtHeight_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtHeight.MouseWheel
        If pctMrp.Image Is Nothing Then Exit Sub
        If e.Delta > 0 Then
            PictureChange(pctMrp, "Big", MySourcePic) '放大
        ElseIf e.Delta < 0 Then
            PictureChange(pctMrp, "Small", MySourcePic) '缩小
        End If
    End Sub
    '打开文件夹
    Private Sub btOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.Click
        ' The folder is created first so that Explorer does not open a missing path.
        creatDir(txtBmpLj.Text)
        ' The path is wrapped in quotes so folders with spaces open correctly.
        Shell("explorer.exe """ & txtBmpLj.Text & """", AppWinStyle.NormalFocus)
    End Sub
    '新建
    Private Sub Mrp新建_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp新建.Click
        ' Reading the header defaults first fills txtXs, which the window title then uses.
        Edit_Mrp.btHeadRead_Click(Nothing, Nothing)
        Edit_Mrp.Text = "MRP解压/打包_" & Edit_Mrp.txtXs.Text & ".mrp"
        ' A new package starts in the program's own folder with an empty file list.
        Edit_Mrp.txtLj.Text = Application.StartupPath
        Edit_Mrp.LvMrp.Items.Clear()
        Edit_Mrp.Show()
    End Sub
    Private Sub Sky新建_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sky新建.Click
        ' Same reset as the Mrp version: header defaults, startup folder, empty list, then a title
        ' built from txtXs.
        Edit_Sky.btHeadRead_Click(Nothing, Nothing)
        Edit_Sky.txtLj.Text = Application.StartupPath
        Edit_Sky.LvSky.Items.Clear()
        Edit_Sky.Text = "SKY导出/制作_" & Edit_Sky.txtXs.Text & ".sky"
        Edit_Sky.Show()
    End Sub
    Private Sub Skp新建_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skp新建.Click
        ' Same reset sequence for the Skp editor.
        Edit_Skp.btHeadRead_Click(Nothing, Nothing)
        Edit_Skp.txtLj.Text = Application.StartupPath
        Edit_Skp.Text = "Skp提取/合成_" & Edit_Skp.txtXs.Text & ".skp"
        Edit_Skp.LvSkp.Items.Clear()
        Edit_Skp.Show()
    End Sub
    Private Sub Mid清除选中_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mid清除选中.Click
        ' Only the first selected entry (SelectedItem) is removed.
        lstMid.Items.Remove(lstMid.SelectedItem)
    End Sub

    Private Sub cmsMid_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmsMid.Opening
        ' The remove-selected menu item is enabled only when something is selected.
        If lstMid.SelectedItems.Count = 0 Then
            Mid清除选中.Enabled = False
        Else
            Mid清除选中.Enabled = True
        End If
    End Sub
    '全选
    Private Sub Mrp全选_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp全选.Click, Sky全选.Click, Skp全选.Click, Bmp全选.Click
        ' The first three characters of the clicked menu item's name pick the list, for example
        ' "Sky全选" gives "Sky" and selects everything in LvSky.
        Dim tmp As String = Strings.Left(DirectCast(sender, System.Windows.Forms.ToolStripItem).Name, 3) '获取控件的名称
        Dim Lv As ListView
        If tmp = "Mrp" Then
            Lv = LvMrp
        ElseIf tmp = "Sky" Then
            Lv = LvSky
        ElseIf tmp = "Skp" Then
            Lv = LvSkp
        ElseIf tmp = "Bmp" Then
            Lv = LvBmp
        Else
            Exit Sub
        End If
        For i = 0 To Lv.Items.Count - 1
            Lv.Items(i).Selected = True
        Next
    End Sub

    Private Sub Mid全选_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mid全选.Click
        For i = 0 To lstMid.Items.Count - 1
            ' Selecting each index in turn selects every song in the list box.
            lstMid.SetSelected(i, True) '选中
        Next
    End Sub

    Private Sub Mrp新建Mrp电子书_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mrp新建Mrp电子书.Click
        ' Opens a fresh Mrp editor, then fills it with the three embedded e-book files.
        Mrp新建_Click(Nothing, Nothing)
        '添加文件
        Dim fileName() As String = {"start.mr", "menu_MyEBook.txt", "MyEBook.con"} '文件名
        Dim myAsmb As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly() '获取执行程序集
        For i = 1 To 3
            ' The item text is the running number 1 to 3, and fileName(i - 1) supplies the
            ' matching name.
            Dim MrpItem As ListViewItem = Edit_Mrp.LvMrp.Items.Add(i) '添加文件
            Dim stream As Byte() '获取资源文件
            If i = 1 Then
                stream = My.Resources.start
            ElseIf i = 2 Then
                stream = My.Resources.menu_MyEBook
            Else
                stream = My.Resources.MyEBook
            End If
            ' Tag carries the raw resource bytes, and the fourth column shows their length; the
            ' third and fifth columns are left blank.
            MrpItem.Tag = stream
            MrpItem.SubItems.Add(fileName(i - 1))
            MrpItem.SubItems.Add("")
            MrpItem.SubItems.Add(stream.Length)
            MrpItem.SubItems.Add("")
        Next
    End Sub

    Private Sub btCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCal.Click
        System.Diagnostics.Process.Start("calc.exe")
    End Sub

    Private Sub Bmp转换格式_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bmp转换格式.SelectedIndexChanged
        ' The placeholder text means no format has been chosen, so nothing is converted.
        If Bmp转换格式.Text = "请选择图片格式" Then
            Exit Sub
        End If
        '转换图片
        Dim ImgFt As ImageFormat = ImageFormat.Gif '格式
        Dim failCont As Integer = 0 '出错率统计
        Dim newName As String '新的格式
        Select Case Bmp转换格式.Text
            Case "gif"
                newName = "gif"
            Case "gif(Web)"
                newName = "gif(Web)"
            Case "jpg"
                ImgFt = ImageFormat.Jpeg
                newName = "jpg"
            Case "bmp"
                ImgFt = ImageFormat.Bmp
                newName = "bmp"
            Case "png"
                ImgFt = ImageFormat.Png
                newName = "png"
            Case Else
                Exit Sub
        End Select
        Dim FileMb As String = txtBmpLj.Text '目标文件夹
        creatDir(FileMb)
        ' "gif(Web)" merges all selected images into one animated GIF. Every other choice writes
        ' one file per image.
        If newName = "gif(Web)" Then '处理为Gif
            '直接将ListView中的所有至合成为Gif
            Dim GifEnc As AnimatedGifEncoder
            Try
                GifEnc = New AnimatedGifEncoder() '实例化Gif编码类
                ' The animation is named after the first selected image, so at least one image
                ' must be selected.
                GifEnc.Start(FileMb & "\" & IO.Path.GetFileNameWithoutExtension(LvBmp.SelectedItems(0).SubItems(4).Text) & ".gif") '开始
                GifEnc.SetDelay(500) '设定间隔为0.5秒
                GifEnc.SetRepeat(0) '无限循环的Gif动画
                For i = 0 To LvBmp.SelectedItems.Count - 1
                    Dim SourceLj As String = LvBmp.SelectedItems(i).SubItems(4).Text '原始路径
                    Dim img As Bitmap = New Bitmap(Image.FromFile(SourceLj)) '获取源图
                    ' Frames are added in selection order. Any failure aborts the whole animation
                    ' and counts as a single failure.
                    GifEnc.AddFrame(Image.FromFile(SourceLj))
                Next
                GifEnc.Finish() '结束
            Catch ex As Exception
                failCont += 1
            End Try
        Else '处理为单个图片
            For i = 0 To LvBmp.SelectedItems.Count - 1
                Try
                    Dim SourceLj As String = LvBmp.SelectedItems(i).SubItems(4).Text '原始路径
                    Dim img As Bitmap = New Bitmap(Image.FromFile(SourceLj)) '获取源图
                    ' Each image is saved under its original base name with the chosen extension
                    ' in the target folder. A failure counts only against that file.
                    img.Save(FileMb & "\" & IO.Path.GetFileNameWithoutExtension(SourceLj) & "." & newName, ImgFt)
                Catch ex As Exception '捕获出错的文件
                    failCont += 1
                End Try
            Next
        End If
        ' The total shown is the number of selected images, even for the single combined GIF.
        tsLblShow.Text = "共转换 " & LvBmp.SelectedItems.Count & " 张图片，装换失败 " & failCont & " 张。"
        If MessageBox.Show("转换完成，是否浏览所在目录？", "转换完成提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            Shell("explorer.exe """ & FileMb & """", AppWinStyle.NormalFocus)
        End If
    End Sub
    Private Sub Bmp转换图片格式_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Bmp转换图片格式.MouseHover
        ' Hovering over the menu resets the combo to the placeholder that the conversion handler
        ' ignores.
        Bmp转换格式.Text = "请选择图片格式"
    End Sub
#Region "转ICO"
    Private Sub Bmp输入编号_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Bmp输入V5编号.GotFocus
        '得到焦点时
        Try
            ' On focus, the box is cleared if its text is not a valid UInt32.
            Dim Num As UInt32 = CType(Bmp输入V5编号.Text, UInt32)
        Catch ex As Exception
            Bmp输入V5编号.Text = "" '使其为空
        End Try
    End Sub
    Private Sub Bmp输入编号_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Bmp输入V5编号.KeyDown
        If e.KeyCode = 13 Then '按下Enter时
            Try
                Dim Num As UInt32 = CType(Bmp输入V5编号.Text, UInt32)
                ' For an unsigned value this test only rejects 0.
                If Num <= 0 Then Exit Sub
                Dim img As Bitmap = New Bitmap(Image.FromFile(LvBmp.SelectedItems(0).SubItems(4).Text)) '获取源图
                creatDir(txtBmpLj.Text)
                Dim i As UInt32
                Dim FileName As String = ""
                Do
                    ' The number is written in base 32, with digits 10 and above as letters from
                    ' Chr(55 + digit), so 10 gives "A". For example, 100 gives digit 4, leaves 3,
                    ' the loop ends and the name is "34".
                    i = Num Mod 32
                    If i > 9 Then
                        FileName = Chr(i + 55) & FileName
                    Else
                        FileName = i & FileName
                    End If
                    Num = (Num - i) / 32
                Loop While Num \ 32 <> 0
                ' The loop leaves the leading digit in Num, and it is prepended here. A leading 0
                ' is dropped, for example 5 gives "5" rather than "05".
                If Num > 9 Then
                    FileName = Chr(Num + 55) & FileName
                Else
                    If Num > 0 Then
                        FileName = CStr(Num) & FileName
                    End If
                End If
                Dim Mrp转icoW As Integer
                Dim Mrp转icoH As Integer
                ' With the auto setting on, the image is redrawn scaled into 40×40 before writing.
                If Setting.ckbICOAuto.Checked Then
                    Dim tmp As New Rectangle(0, 0, 40, 40) '定义40*40的图
                    Dim Bmpf As New Bitmap(40, 40) '实例化图片
                    Dim gf As Graphics '实例化点阵图
                    gf = Graphics.FromImage(Bmpf) '从图象创建Graphics
                    gf.DrawImage(img, tmp) '把图片画在画布上
                    gf.Dispose() '释放画布
                    Img = Bmpf
                    Mrp转icoW = 40
                    Mrp转icoH = 40
                Else
                    Mrp转icoW = Img.Width
                    Mrp转icoH = Img.Height
                End If
                Using FsIco As New FileStream(txtBmpLj.Text & "\" & FileName & ".ico", FileMode.Create)
                    ' The header is the four ASCII bytes SKBM followed by width and height.
                    Dim WriteStr As Byte() = New Byte() {AscW("S"), AscW("K"), AscW("B"), AscW("M")} '标志
                    FsIco.Write(WriteStr, 0, 4) '写入标志
                    ' Only the first two bytes of each Integer are written, which are the low 16
                    ' bits on a little-endian machine.
                    FsIco.Write(BitConverter.GetBytes(Mrp转icoW), 0, 2) '写入宽度
                    FsIco.Write(BitConverter.GetBytes(Mrp转icoH), 0, 2) '写入高度
                    ' Each pixel becomes 16-bit 5-6-5 colour. With SPR checked the red/high byte
                    ' comes first; otherwise the byte order is swapped. For example, R=200, G=100,
                    ' B=50 gives the bytes 203 and 38.
                    If ckbSPR.Checked Then '制作SPR
                        For j = 0 To Img.Height - 1
                            For k = 0 To Img.Width - 1
                                Dim MrpPixeColor As Color = Img.GetPixel(k, j)
                                ' High byte: the top 5 bits of red, then the top 3 bits of green.
                                FsIco.WriteByte(8 * (MrpPixeColor.R \ 8) + (MrpPixeColor.G \ 32))
                                ' Low byte: the lower 3 of green's 6 kept bits, then the top 5
                                ' bits of blue.
                                FsIco.WriteByte(32 * ((MrpPixeColor.G Mod 32) \ 4) + (MrpPixeColor.B \ 8))
                            Next
                        Next
                    Else
                        For j = 0 To Img.Height - 1
                            For k = 0 To Img.Width - 1
                                Dim MrpPixeColor As Color = Img.GetPixel(k, j)
                                FsIco.WriteByte((32 * ((MrpPixeColor.G Mod 32) \ 4) + (MrpPixeColor.B \ 8)))
                                FsIco.WriteByte(8 * (MrpPixeColor.R \ 8) + (MrpPixeColor.G \ 32))
                            Next
                        Next
                    End If
                End Using
                Img = Nothing '操作完成后释放图片
            Catch ex As Exception
            End Try
            ' The prompt appears even when an exception ended the conversion early.
            If MessageBox.Show("转换完成，是否浏览所在目录？", "转换完成提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Shell("explorer.exe """ & txtBmpLj.Text & """", AppWinStyle.NormalFocus)
            End If
        End If
    End Sub
#End Region

    '定时器显示标题栏文字
    Private Sub TmrTopText_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrTopText.Tick
        ' "Mrp编辑助手（" plus "）" is 9 characters, so a length under 10 means the scrolling text is
        ' used up and HopeSay is restored.
        If Me.Text.Length < 10 Then
            Me.Text = "Mrp编辑助手（" & HopeSay & "）"
        Else
            ' Mid starts at the 10th character and takes Length-10 of them. That drops the first
            ' inner character and the closing bracket, which is then re-added, so the text scrolls
            ' one character per tick.
            Me.Text = "Mrp编辑助手（" & Mid(Me.Text, 10, Me.Text.Length - 10) & "）"
        End If
    End Sub
    '点击标题改变 是否开始计时器
    Private Sub tsLblLj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLblLj.Click
        ' Clicking the label toggles the title scrolling on or off.
        TmrTopText.Enabled = Not (TmrTopText.Enabled)
    End Sub

End Class
End Namespace
