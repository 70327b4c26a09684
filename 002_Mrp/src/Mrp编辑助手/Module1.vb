' Shared routines for an editor of Mrp, Sky and Skp packages and of raw 16-bit images. Three
' parsers walk a package's bytes and add one row per entry or text block to the list views on
' Edit_Mrp, Edit_Sky and Edit_Skp, keeping each entry's extracted bytes in the row's Tag. The
' image routines turn a PictureBox's Tag bytes into a bitmap at a width the user picks, and
' remember that width for each byte length in Mrper\Mrper.rs. The rest plays music through MCI
' under one alias and copies display settings to every form.
Imports System.IO

Namespace Mrp编辑助手
Module Module1
    '15.3.28 基础模块，公用函数放这里
    Public MBookOk As Boolean = False
    Public BmpPt As String
    ''' <summary>
    ''' Holds 54 bytes, indices 0 to 53.
    ''' </summary>
    Public BmpHead(53) As Byte
    Private BmpHeadMtk() As Byte = New Byte(11) {&H0, &HF8, &H0, &H0, &HE0, &H7, &H0, &H0, &H1F, &H0, &H0, &H0}
    Private BmpHeadSpr() As Byte = New Byte(11) {&HF8, &H0, &H0, &H0, &H7, &HE0, &H0, &H0, &H0, &H1F, &H0, &H0}
    Public HopeSay As String
    Public beforeUse As Boolean
    Public APPIDPos As Long

    ''' <summary>
    ''' Module-wide counters: the For loops in Skp提取添加, AddSource, PlayLength and SearchTxt use
    ''' these instead of locals, so each of those routines overwrites whatever value the last one
    ''' left here.
    ''' </summary>
    Public i As Integer
    Public j As Integer
    Public k As Integer
    Public HexByte() As Byte
    Public NowByte As Byte

    ''' <summary>
    ''' Sends a text command to the Windows MCI; it returns 0 on success and writes any text reply
    ''' into lpstrReturnString, up to uReturnLength characters.
    ''' </summary>
    Public Declare Function mciSendStringA Lib "winmm.dll" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    '重命名文件
    Public Function ReNameFile(ByVal Paths As String)
        ' Adds "_N" before the extension until no file has that name, e.g. x.mrp, then x_N.mrp,
        ' then x_N_N.mrp; once the path passes 255 characters it stops and returns that path
        ' whether or not it exists.
        While File.Exists(Paths) AndAlso Paths.Length <= 255
            Paths = Path.GetDirectoryName(Paths) & "\" & Path.GetFileNameWithoutExtension(Paths) & "_N" & Path.GetExtension(Paths)
        End While
        Return Paths
    End Function

    '向绑定了mrp文件的ListView中添加项
    Public Sub Mrp解压添加(ByVal SKyBytes() As Byte)
        Dim MrpCur As Integer = 0
        ' Offset 12 holds, in the machine's byte order (little-endian on usual Windows hardware),
        ' where the entry list begins. Each entry is a 4-byte name length Count, then Count name
        ' bytes whose last byte is left out of the shown name, a 4-byte data offset, a 4-byte size
        ' and 4 more bytes, so one entry takes Count + 16 bytes.
        Dim Start As Long = BitConverter.ToUInt32(SKyBytes, 12)
        Dim Count As UInteger = BitConverter.ToUInt32(SKyBytes, Start)
        ' The list ends at the first entry's data offset less that entry's Count + 8; entries are
        ' read until Start reaches this point.
        Dim ListEnd As Long = BitConverter.ToUInt32(SKyBytes, Start + 4 + Count) - Count - 8
        Dim LvMrpItem As ListViewItem
        While Start < ListEnd
            MrpCur += 1
            LvMrpItem = Edit_Mrp.LvMrp.Items.Add(MrpCur)
            Count = BitConverter.ToUInt32(SKyBytes, Start)
            LvMrpItem.SubItems.Add(System.Text.Encoding.Default.GetString(SKyBytes, Start + 4, Count - 1))
            Dim FileStart As Long = BitConverter.ToUInt32(SKyBytes, Start + 4 + Count)
            LvMrpItem.SubItems.Add("0x" & FileStart.ToString("X8"))
            Dim FileSize As Long = BitConverter.ToUInt32(SKyBytes, Start + 8 + Count)
            ' The size is cut to what the buffer holds: data at 1000 in a 1200-byte buffer with a
            ' stated size of 500 keeps 200 bytes.
            If FileSize > (SKyBytes.Length - FileStart) Then
                FileSize = SKyBytes.Length - FileStart
            End If
            LvMrpItem.SubItems.Add(FileSize)
            LvMrpItem.SubItems.Add("")
            Using Package As New IO.MemoryStream()
                Package.Write(SKyBytes, FileStart, FileSize)
                ' The row's Tag keeps its own array of the entry's data, which later code can use
                ' without the source buffer.
                LvMrpItem.Tag = Package.ToArray
            End Using
            Start = Start + Count + 16
        End While
    End Sub

    '向绑定了Sky文件的ListView中添加项---√
    Public Sub Sky制作添加(ByVal SkyBytes() As Byte)
        Dim StartElement As Long = 0
        Dim DialogNum As Object = 0
        ' Scans byte by byte; DialogNum counts the blocks found so far and so fixes the counter
        ' that the next marker must carry.
        While StartElement <= UBound(SkyBytes) - 10
            ' The marker is read as Sky制作_Click writes it: bytes 03 00 01 00, then the n-th text
            ' block's (from 0) counter 3n+4 as two big-endian bytes, e.g. 00 04, then 00 07, and
            ' 01 00 for n = 84.
            Dim DialogBeginFlag As String = SkyBytes(StartElement) & SkyBytes(StartElement + 1) & SkyBytes(StartElement + 2) & SkyBytes(StartElement + 3)
            ' Four bytes shown as decimal strings can only join to "3010" if each is one digit, so
            ' this matches exactly 3,0,1,0; a marker with an unexpected counter is skipped like
            ' any other byte.
            If DialogBeginFlag = "3010" AndAlso SkyBytes(StartElement + 4) * 256 + SkyBytes(StartElement + 5) = 3 * DialogNum + 4 Then
                DialogNum += 1
                Dim DialogItem As ListViewItem = Edit_Sky.LvSky.Items.Add(DialogNum) '添加一个文本项
                With DialogItem
                    ' Bytes 8 to 11 after the marker are put into Temp in reverse, so the length
                    ' is read big-endian; it counts the bytes of UTF-16BE text that starts at +12.
                    ' E.g. 00 00 00 0A means 10 bytes, five characters.
                    Dim Temp(3) As Byte : Temp(0) = SkyBytes(StartElement + 11) : Temp(1) = SkyBytes(StartElement + 10) : Temp(2) = SkyBytes(StartElement + 9) : Temp(3) = SkyBytes(StartElement + 8)
                    .SubItems.Add(Replace(System.Text.Encoding.BigEndianUnicode.GetString(SkyBytes, StartElement + 12, BitConverter.ToUInt32(Temp, 0)), vbLf, vbCrLf))
                    StartElement += BitConverter.ToUInt32(Temp, 0) + 12
                    ' The second block has the same 12-byte header, measured from the end of the
                    ' first text, so each row holds two strings.
                    Temp(0) = SkyBytes(StartElement + 11) : Temp(1) = SkyBytes(StartElement + 10) : Temp(2) = SkyBytes(StartElement + 9) : Temp(3) = SkyBytes(StartElement + 8)
                    .SubItems.Add(Replace(System.Text.Encoding.BigEndianUnicode.GetString(SkyBytes, StartElement + 12, BitConverter.ToUInt32(Temp, 0)), vbLf, vbCrLf))
                    StartElement += BitConverter.ToUInt32(Temp, 0) + 12
                End With
            Else
                StartElement += 1
            End If
        End While

    End Sub

    Public Sub Skp提取添加(ByVal SkyBytes() As Byte)
        Dim StartPos As Long = 0 ' 当前取数的位置
        Dim FlagNow As String '当前文件的标记信息
        ' Reads four bytes as an 8-digit hex flag; only 00000011, 00000012 and 00000014 start an
        ' entry.
        While StartPos < SkyBytes.Length - 3
            FlagNow = SkyBytes(StartPos).ToString("X2") & SkyBytes(StartPos + 1).ToString("X2") & SkyBytes(StartPos + 2).ToString("X2") & SkyBytes(StartPos + 3).ToString("X2")
            '判断是否为APP等大文件数据的开始处
            If FlagNow = "00000011" OrElse FlagNow = "00000012" OrElse FlagNow = "00000014" Then
                '排除特殊套壳的情况
                If StartPos >= 84 + SkyBytes(83) + SkyBytes(84 + SkyBytes(83) + 7) Then
                    ' The check above ignores flags before 84 + byte 83 + the byte at 84 + byte 83
                    ' + 7; e.g. byte 83 = 10 and byte 101 = 20 put the limit at 114. The data
                    ' length is big-endian at +4..+7 and the data starts at +8.
                    Dim NextPT(3) As Byte : NextPT(0) = SkyBytes(StartPos + 7) : NextPT(1) = SkyBytes(StartPos + 6) : NextPT(2) = SkyBytes(StartPos + 5) : NextPT(3) = SkyBytes(StartPos + 4)
                    Dim NextFlag As Long = BitConverter.ToUInt32(NextPT, 0) '当前文件的数据长度
                    ' The label is the row count before the add, minus 2.
                    Dim skpItem As ListViewItem = Edit_Skp.LvSkp.Items.Add(Edit_Skp.LvSkp.Items.Count - 2)  'item序号
                    Using ApPMem As New IO.MemoryStream()
                        ApPMem.Write(SkyBytes, StartPos + 8, NextFlag)
                        skpItem.Tag = ApPMem.ToArray
                    End Using
                    ' Columns: blank, data offset, size, then blank, 0, blank, 0, filling the name
                    ' and text columns that chip rows use.
                    skpItem.SubItems.Add("")
                    skpItem.SubItems.Add("0x" & (StartPos + 8).ToString("X6"))
                    skpItem.SubItems.Add(NextFlag)
                    skpItem.SubItems.Add("")
                    skpItem.SubItems.Add(0)
                    skpItem.SubItems.Add("")
                    skpItem.SubItems.Add(0)
                    ' Scanning goes on after the data, so for 00000011 and 00000012 more entries
                    ' may follow.
                    StartPos = StartPos + NextFlag + 8
                    '附加芯片文件的获取
                    If FlagNow = "00000014" Then
                        ' After the data, the byte at StartPos+3 gives the chip count, and a table
                        ' of big-endian 4-byte offsets follows, the i-th one at StartPos + 4i.
                        For i = 1 To SkyBytes(StartPos + 3)
                            For j = 0 To 3
                                NextPT(j) = SkyBytes(StartPos + 4 * i + 3 - j)
                            Next
                            skpItem = Edit_Skp.LvSkp.Items.Add(i) 'item序号
                            Dim JARPOS As Long = BitConverter.ToUInt32(NextPT, 0) '当前文件的起始点偏移
                            skpItem.SubItems.Add("")
                            skpItem.SubItems.Add("")
                            skpItem.SubItems.Add("")
                            skpItem.SubItems.Add("")
                            ' A chip record holds a big-endian name length n at +4..+7 and the
                            ' name at +8, a second length m at +12+n..+15+n and its text at +16+n,
                            ' then four bytes that are not read, a big-endian data length, and the
                            ' data.
                            For j = 0 To 3
                                NextPT(j) = SkyBytes(JARPOS + 7 - j)
                            Next
                            NextFlag = BitConverter.ToUInt32(NextPT, 0) '当前文件的数据长度
                            skpItem.SubItems(4).Text = System.Text.Encoding.Default.GetString(SkyBytes, JARPOS + 8, NextFlag)  '文件名
                            skpItem.SubItems.Add(NextFlag)
                            For j = 0 To 3
                                NextPT(j) = SkyBytes(JARPOS + 15 + NextFlag - j)
                            Next
                            NextFlag = BitConverter.ToUInt32(NextPT, 0) '当前文件的数据长度
                            ' Column 5 holds n as text; VB converts it back to a number inside
                            ' these offsets.
                            skpItem.SubItems.Add(System.Text.Encoding.Default.GetString(SkyBytes, JARPOS + skpItem.SubItems(5).Text + 16, NextFlag))
                            skpItem.SubItems.Add(NextFlag)
                            ' With n = 5 and m = 3 this moves JARPOS 32 bytes on, to the data; the
                            ' 4 bytes just before that point are the data length.
                            JARPOS = JARPOS + NextFlag + skpItem.SubItems(5).Text + 16 + 8
                            For j = 0 To 3
                                NextPT(j) = SkyBytes(JARPOS - j - 1) '当前文件的数据长度
                            Next
                            NextFlag = BitConverter.ToUInt32(NextPT, 0)
                            Using ApPMem As New IO.MemoryStream()
                                ApPMem.Write(SkyBytes, JARPOS, NextFlag)
                                skpItem.Tag = ApPMem.ToArray
                            End Using
                            skpItem.SubItems(2).Text = "0x" & JARPOS.ToString("X6")
                            skpItem.SubItems(3).Text = NextFlag
                        Next
                        ' The routine ends after the chip list; bytes after it are not scanned.
                        Exit Sub
                    End If
                    '其他杂项内容跳过
                Else
                    StartPos += 1
                End If
            Else
                StartPos += 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' One logical column sits at a different index in each of Main's lists, shifted by the columns
    ''' before it: 4 in LvMrp, 2 in LvSky, 1 in LvSkp, 0 in LvBmp.
    ''' </summary>
    Public Sub ColumnsShow(ByVal AtPos As Integer, ByVal Num As Integer)
        Main.LvMrp.Columns(AtPos + 4).Width = Num
        Main.LvSky.Columns(AtPos + 2).Width = Num
        Main.LvSkp.Columns(AtPos + 1).Width = Num
        Main.LvBmp.Columns(AtPos).Width = Num
    End Sub

    ''' <summary>
    ''' Sets one always-on-top state for all eleven forms.
    ''' </summary>
    Public Sub TopSet(ByVal isTop As Boolean)
        Main.TopMost = isTop
        AboutMe.TopMost = isTop
        DoSkpJpg.TopMost = isTop
        Edit_Mrp.TopMost = isTop
        Edit_Sky.TopMost = isTop
        Edit_Skp.TopMost = isTop
        MRPBook.TopMost = isTop
        MsgMrp.TopMost = isTop
        MsgSky.TopMost = isTop
        MsgSkp.TopMost = isTop
        Setting.TopMost = isTop
    End Sub

    ''' <summary>
    ''' Applies to the four lists on Main and the three editor lists.
    ''' </summary>
    Public Sub GridLines(ByVal isGrid As Boolean)
        Main.LvMrp.GridLines = isGrid
        Main.LvSky.GridLines = isGrid
        Main.LvSkp.GridLines = isGrid
        Main.LvBmp.GridLines = isGrid
        Edit_Mrp.LvMrp.GridLines = isGrid
        Edit_Sky.LvSky.GridLines = isGrid
        Edit_Skp.LvSkp.GridLines = isGrid
    End Sub

    Public Sub SetType()
        ' An empty text restores the plain title and stops TmrTopText; otherwise the text is kept
        ' in HopeSay and shown in the title.
        If Setting.txtHope.TextLength = 0 Then
            Main.Text = "Mrp编辑助手"
            Main.TmrTopText.Enabled = False
        Else
            HopeSay = Setting.txtHope.Text
            Main.Text = "Mrp编辑助手（" & HopeSay & "）"
            Main.TmrTopText.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Errors such as a bad path or denied access are shown in a message box rather than thrown.
    ''' </summary>
    Public Sub creatDir(ByVal DirPt As String)
        Try
            If Not Directory.Exists(DirPt) Then Directory.CreateDirectory(DirPt)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub

    '图片处理
    Public Sub WidthMinus(ByVal pctMrp As PictureBox, ByVal txtWidth As TextBox, ByVal txtHeight As TextBox, ByVal IsSPR As Boolean, ByVal Num As Integer)
        ' Keeps the width at least 1; WidthChange divides by it. A width that is not a number is left as it is.
        If Not IsNumeric(txtWidth.Text) OrElse txtWidth.Text - Num < 1 Then Exit Sub
        txtWidth.Text -= Num
        WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, IsSPR, pctMrp)
    End Sub
    Public Sub WidthAdd(ByVal pctMrp As PictureBox, ByVal txtWidth As TextBox, ByVal txtHeight As TextBox, ByVal IsSPR As Boolean, ByVal Num As Integer)
        ' The width may grow only up to the pixel count (byte length \ 2), which keeps the height
        ' at least 1; a width that is not a number is left unchanged.
        If IsNumeric(txtWidth.Text) AndAlso Not txtWidth.Text + Num > pctMrp.Tag.length \ 2 Then
            txtWidth.Text += Num
            WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, IsSPR, pctMrp)
        End If
    End Sub
    Public Sub WidthFull(ByVal pctMrp As PictureBox, ByVal txtWidth As TextBox, ByVal txtHeight As TextBox, ByVal IsSPR As Boolean, ByVal Num As Integer)
        ' Sets the width outright; Num must be at least 1, because WidthChange divides by it, and
        ' no more than the pixel count.
        If Not Num > pctMrp.Tag.length \ 2 Then
            txtWidth.Text = Num
            WidthChange(pctMrp.Tag, txtWidth.Text, txtHeight, IsSPR, pctMrp)
        End If
    End Sub
    Public Sub WidthChange(ByVal Bytes() As Byte, ByVal txtWidth As Integer, ByVal txtHeight As TextBox, ByVal IsSPR As Boolean, ByVal pctMrp As PictureBox)
        Dim Width As Integer = txtWidth
        ' Two bytes per pixel, and leftover pixels are dropped: 2000 bytes at width 30 give 1000
        ' pixels, height 33, and the last 10 pixels are not drawn.
        Dim Height As Integer = Bytes.Length \ 2 \ txtWidth
        txtHeight.Text = Height
        Dim BmpTemp As New Bitmap(Width, Height)
        Dim Pos As Integer
        '判断图片类型
        Dim ColorNum As Integer = 1
        ' Each pixel is RGB565. ColorNum sets the byte order: 1 takes the high byte second
        ' (little-endian), while 0, for SPR, takes it first.
        If IsSPR Then ColorNum = 0
        For y As Integer = 0 To BmpTemp.Height - 1
            For x As Integer = 0 To BmpTemp.Width - 1
                Pos = (y * BmpTemp.Width + x) * 2
                '进行十六进制操作，更改像素点颜色
                Dim b1 As Byte = Bytes(Pos + ColorNum) '大小端模式转化
                Dim b2 As Byte = Bytes(Pos + 1 - ColorNum)
                ' Red is the top 5 bits of b1, green the low 3 bits of b1 plus the top 3 bits of
                ' b2, and blue the low 5 bits of b2, each scaled to 8 bits. E.g. b1 = F8 and b2 =
                ' 1F give red 248, green 0, blue 248.
                Dim tt1 As Byte = CByte(b1 - ((b1) Mod 8))
                Dim tt2 As Byte = CByte(((b1) Mod 8) * 32 + ((b2) \ 32) * 4)
                Dim tt3 As Byte = CByte(((b2) Mod 32) * 8)
                BmpTemp.SetPixel(x, y, Color.FromArgb(tt1, tt2, tt3))
            Next
        Next
        '画图到画板
        pctMrp.Image = BmpTemp
    End Sub
    '记录新的宽度	
    Public Sub AddSource(ByVal SourceBytes() As Byte, ByVal NumWidth As Integer)
        Try
            ' OpenOrCreate needs the Mrper folder to exist; if it does not, the exception goes to
            ' the outer Catch and nothing is written.
            Dim MyFileStream As New System.IO.FileStream(Application.StartupPath & "\Mrper\Mrper.rs", IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
            ' ReadText(0) is never filled; lines are stored from index 1, which is where the write
            ' loop below starts.
            Dim ReadText(0) As String
            Dim MyReader As New IO.StreamReader(MyFileStream)
            Dim Num As Integer = 1
            Dim Reserve As Boolean = False
            Try
                While MyReader.Peek > 0
                    ReDim Preserve ReadText(Num)
                    ReadText(Num) = MyReader.ReadLine
                    Dim FlagTemp() As String = Split(ReadText(Num), "=")
                    ' A line whose key is not a number throws: Finally closes the file, and the
                    ' Catch below shows the error without rewriting it.
                    If CInt(FlagTemp(LBound(FlagTemp))) = SourceBytes.Length Then
                        Reserve = True
                        ' If the user answers No, the old line stays, and because Reserve is set
                        ' no new line is added either.
                        If MessageBox.Show("已经存在相应记录，是否覆盖？", "宽度库提示", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                            ReadText(Num) = SourceBytes.Length & "=" & NumWidth
                        End If
                    End If
                    Num += 1
                End While
            Finally
                MyReader.Close()
                MyFileStream.Close()
            End Try
            ' The file is rewritten in full: every old line in order, then the new record only
            ' when no line had the same length.
            Dim MyWriter As New IO.StreamWriter(Application.StartupPath & "\Mrper\Mrper.rs")
            If UBound(ReadText) > 0 Then
                For i = 1 To ReadText.Length - 1
                    MyWriter.WriteLine(ReadText(i))
                Next
            End If
            If Not Reserve Then MyWriter.WriteLine(SourceBytes.Length & "=" & NumWidth)
            MyWriter.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "出错说明")
        End Try
    End Sub
    '读取已经存在的宽度
    Public Function ReadResource(ByVal NewSky() As Byte, ByRef txtWidth As TextBox) As Boolean
        Dim Path As String = Application.StartupPath & "\Mrper\Mrper.rs"
        If IO.File.Exists(Path) Then
            Try
                ' The first line whose key equals the byte length wins. An unreadable line throws
                ' and is caught silently, so the function returns False without checking later
                ' lines.
                Dim allLines() As String = IO.File.ReadAllLines(Path)
                If allLines.Length > 0 Then
                    For LineNum As Integer = 0 To allLines.Length - 1
                        Dim FlagTemp() As String = Split(allLines(LineNum), "=")
                        If NewSky.Length = CInt(FlagTemp(LBound(FlagTemp))) Then
                            txtWidth.Text = CInt(FlagTemp(UBound(FlagTemp)))
                            Return True
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
        End If
        Return False
    End Function
    Public Function getWidth(ByVal maxLen As Integer) As Short
        ' Starts from the square root rounded to the nearest integer and steps up to the first
        ' width that divides maxLen exactly. E.g. 10: 3 (3×3=9), 4 (4×2=8), 5 (5×2=10), so it
        ' returns 5; a prime p returns p, and 0 returns 0.
        Dim width As Integer = Math.Sqrt(maxLen)
        Dim height As Integer = If(width = 0, 0, maxLen \ width)
        While width * height <> maxLen AndAlso width < maxLen
            width += 1
            height = maxLen \ width
        End While
        Return width
    End Function

    Public Sub PictureChange(ByVal PicBox As PictureBox, ByVal BigSmall As String, ByVal SourcePic As Bitmap)
        ' Halving needs an even width and height; doubling is refused if either would go past
        ' 4096.
        If BigSmall = "Small" AndAlso (PicBox.Image.Width Mod 2 <> 0 OrElse PicBox.Image.Height Mod 2 <> 0) Then Exit Sub
        If BigSmall = "Big" AndAlso (PicBox.Image.Width * 2 > 4096 OrElse PicBox.Image.Height * 2 > 4096) Then Exit Sub
        Dim g As Graphics = PicBox.CreateGraphics
        Dim Width, Height As Integer
        If BigSmall = "Small" Then
            Width = PicBox.Image.Width \ 2
            Height = PicBox.Image.Height \ 2
        Else
            Width = PicBox.Image.Width * 2
            Height = PicBox.Image.Height * 2
        End If
        Dim sizea As New Rectangle(0, 0, Width, Height)
        Dim objbitmap As New Bitmap(Width, Height)
        Dim object1 As Graphics = Graphics.FromImage(objbitmap)
        ' The new size comes from the box's current image, but the pixels come from SourcePic
        ' stretched to that size.
        object1.DrawImage(SourcePic, sizea)
        ' This also paints straight onto the control before its Image is replaced.
        g.DrawImage(objbitmap, sizea)
        object1.Dispose()
        g.Dispose()
        PicBox.Image = objbitmap
    End Sub

    Public Function PlayMidiFile(ByVal MusicFile As String) As Boolean
        If IO.File.Exists(MusicFile) Then
            Try
                Dim m1, m2 As String
                ' Closing the alias first lets a new file open under the same name "music"; the
                ' results of stop and close are ignored. The quotes around the path keep any
                ' spaces in it intact.
                m1 = "stop music" : m2 = ""
                mciSendStringA(m1, m2, 0, 0)
                m2 = "close music" : m1 = ""
                mciSendStringA(m2, m1, 0, 0)
                m2 = "open """ & MusicFile & """ alias music" : m1 = ""
                mciSendStringA(m2, m1, 0, 0)
                m2 = "play music" : m1 = ""
                PlayMidiFile = (mciSendStringA(m2, m1, 0, 0) = 0)
            Catch ex As Exception
                PlayMidiFile = False
            End Try
        Else
            PlayMidiFile = False
        End If
    End Function
    '获取音乐的长度
    Public Function PlayLength(ByVal PorLength As Boolean)
        ' MCI writes its reply into this buffer of 256 NUL characters; the text before the first
        ' NUL is the answer, which Val turns into a number in the alias's current time format.
        Dim MusicCurPos As String = ""
        For i = 0 To 255
            MusicCurPos = MusicCurPos & Chr(0)
        Next
        ' True asks for the playing position, False for the total length.
        If PorLength Then
            mciSendStringA("Status music position", MusicCurPos, 255, 0)
        Else
            mciSendStringA("Status music length", MusicCurPos, 255, 0)
        End If
        Dim MusicP As Short = InStr(MusicCurPos, Chr(0))
        PlayLength = Val(Left(MusicCurPos, MusicP - 1))
    End Function

    Public Sub SearchTxt(ByVal senderLv As ListView, ByVal senderTxt As String)
        '文本框里的值即是要筛选的值
        Dim row As Integer = senderLv.SelectedItems.Count
        If row <> 0 Then
            senderLv.SelectedItems.Clear()
        End If
        row = 0
        Dim ltxt As String
        '将ListView里的项都遍历
        For i = 0 To senderLv.Items.Count - 1
            With senderLv.Items(i)
                '获取ListView中每一列的值
                For j = 0 To senderLv.Columns.Count - 1
                    '转换成小写比较
                    ltxt = LCase(.SubItems.Item(j).Text)
                    '仅当值的长度大于等于筛选条件值的时候
                    If ltxt.Length >= senderTxt.Length Then
                        ' Tests every start position; near the end Mid returns a shorter string,
                        ' which cannot match. An empty search text matches every non-empty cell.
                        For k = 1 To ltxt.Length
                            '比较子串
                            If Mid(ltxt, k, senderTxt.Length) = senderTxt Then
                                '符合条件的选中
                                .Selected = True
                                row = i + 1
                                ' The jump ends the search in this column only; later columns are
                                ' still checked even though the item is already selected.
                                GoTo theEnd
                            End If
                        Next
                    End If
theEnd:
                Next
            End With
        Next
        ' row is one past the index of the last matching item, so the list scrolls to the last
        ' match.
        If row <> 0 Then
            senderLv.TopItem = senderLv.Items(row - 1)
        End If
        senderLv.Focus()
    End Sub

    Public Sub ListItem上移(ByVal LvName As ListView)
        If LvName.SelectedItems.Count = 0 Then Exit Sub
        ' Works top-down so each selected item moves up one row; an item already at row 0 stays
        ' where it is.
        For i = 0 To LvName.SelectedItems.Count - 1
            Dim SelItem As ListViewItem = LvName.SelectedItems.Item(i)
            Dim x As Integer = SelItem.Index
            If x <> 0 Then
                SelItem.Remove()
                LvName.Items.Insert(x - 1, SelItem)
            End If
        Next
    End Sub
    Public Sub ListItem下移(ByVal LvName As ListView)
        If LvName.SelectedItems.Count = 0 Then Exit Sub
        ' Works bottom-up, the mirror of ListItem上移; an item on the last row stays where it is.
        For i = LvName.SelectedItems.Count - 1 To 0 Step -1
            Dim SelItem As ListViewItem = LvName.SelectedItems.Item(i)
            Dim x As Integer = SelItem.Index
            If x <> LvName.Items.Count - 1 Then
                SelItem.Remove()
                LvName.Items.Insert(x + 1, SelItem)
            End If
        Next
    End Sub

End Module


End Namespace
