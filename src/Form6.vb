' Builds the list of draw numbers, or the picture index, that Form2 uses. It can work from four
' sources: a generated number range, a text file, an Excel sheet, or a folder of images. Each
' source fills a text box on its own tab. The shuffle, de-duplicate and import handlers all
' rewrite shuju/hao.txt under the startup folder and point HM7 at it, sharing the
' ChouJiangHaoMaArr field as their working array, while the image import writes thumbnails under
' shuju/tu plus two name lists. Range settings come from the qnbase row with Q0=1 on load and are
' written back on each change, and Button1 copies the chosen path into Form2.T3 before closing.
Imports System.IO
Imports ADODB
Imports System.Data.OleDb
Imports System
Imports System.Windows.Forms
Public Class Form6
    ''' <summary>
    ''' Working array shared by the shuffle, de-duplicate and import handlers; each resizes it to
    ''' the split line count and compacts the non-blank lines to the front.
    ''' </summary>
    Dim ChouJiangHaoMaArr() As Object '中奖号码
    Dim LianXi As String ' 联系方式
    ''' <summary>
    ''' Workbook path set by Button9 and read by Ban to build its connection string.
    ''' </summary>
    Dim AllUrl As String '全路径变量
    ''' <summary>
    ''' Longest side, in pixels, that GetMinPic allows a thumbnail to have.
    ''' </summary>
    Const Int_SmallSize = 500  '定义小图片的大小
    ''' <summary>
    ''' Last thumbnail made by ImgChuShiHua; disposed right after it is saved.
    ''' </summary>
    Dim MinPic As Image
    ''' <summary>
    ''' Opens on the tab that matches Form2's mode, fills it from disk, then loads the range
    ''' settings. Setting TabControl1.SelectedIndex raises SelectedIndexChanged, which sets Form2's
    ''' mode again to the same value, and setting HM1 to HM5 can raise their change handlers, which
    ''' write the value back to the same row.
    ''' </summary>
    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LianXi = "Tel: 86-13000000000(WeChat) Telephone: 86-0000-00000000  Website:www.prizetool.example  QQ:1000000000 Skype:support@prizetool.example"
        Panel1.Top = 140 : Panel1.Left = 30 : Panel1.Visible = False
        ' Form2.T119a picks the tab: checked opens tab 1 with the list file named by Form2.T3,
        ' unchecked opens tab 3 with the picture folder.
        If Form2.T119a.Checked = True Then
            TabControl1.SelectedIndex = 1
            HM7.Text = Form2.T3.Text
            Try
                ' HM7 holds a path relative to the startup folder here, such as "shuju/hao.txt"; a
                ' missing or unreadable file leaves HM8 as it was.
                Dim reader As TextReader = File.OpenText(Application.StartupPath & "/" & HM7.Text)
                HM8.Text = reader.ReadToEnd
                reader.Close()
                reader.Dispose()
            Catch ex As Exception

            End Try
        Else
            TabControl1.SelectedIndex = 3
            HM9.Text = Form2.T3.Text
            ' "/shuju/tu/" is the value ImgChuShiHua leaves in HM9 after building thumbnails, so
            ' only then is the saved name list shown.
            If HM9.Text = "/shuju/tu/" Then
                Try
                    Dim reader As TextReader = File.OpenText(Application.StartupPath & "/shuju/ImgStr.txt")
                    HM10.Text = reader.ReadToEnd
                    reader.Close()
                    reader.Dispose()
                Catch ex As Exception

                End Try
            End If


        End If
        Dim dbcnn As New OleDbConnection
        Dim dbcmd As OleDbCommand
        Dim dbreader As OleDbDataReader
        dbcnn.ConnectionString = DB_CnStr()
        dbcnn.Open()
        ' All settings live in the single qnbase row whose Q0 is 1; when no such row exists, the
        ' controls keep their designer values.
        dbcmd = New OleDbCommand("select * from qnbase where Q0=1", dbcnn)
        dbreader = dbcmd.ExecuteReader()
        If dbreader.Read Then
            ' Q41 equal to "0" means exclusion on; null or any other value leaves it off.
            ' HM4_CheckedChanged writes the same encoding.
            If IsDBNull(dbreader("Q41")) = True Then
                HM4.Checked = False
            ElseIf dbreader("Q41") = "0" Then
                HM4.Checked = True
            Else
                HM4.Checked = False
            End If

            ' Null or empty columns fall back to defaults: range start 1, range end 300, 0 padding
            ' digits, excluded digit 0.
            If IsDBNull(dbreader("Q95")) = True Then
                HM1.Value = 1
            ElseIf dbreader("Q95") = "" Then
                HM1.Value = 1
            Else
                HM1.Value = CInt(dbreader("Q95"))
            End If

            If IsDBNull(dbreader("Q96")) = True Then
                HM2.Value = 300
            ElseIf dbreader("Q96") = "" Then
                HM2.Value = 300
            Else
                HM2.Value = CInt(dbreader("Q96"))
            End If

            If IsDBNull(dbreader("Q97")) = True Then
                HM3.Value = 0
            ElseIf dbreader("Q97") = "" Then
                HM3.Value = 0
            Else
                HM3.Value = CInt(dbreader("Q97"))
            End If

            If IsDBNull(dbreader("Q99")) = True Then
                HM5.Value = 0
            ElseIf dbreader("Q99") = "" Then
                HM5.Value = 0
            Else
                HM5.Value = CInt(dbreader("Q99"))
            End If
        End If
        dbreader.Close() '关闭DR
        dbcnn.Close() '关闭Cn
        dbcnn = Nothing
    End Sub
    ''' <summary>
    ''' Generates every number from HM1 to HM2, left-padded with zeros to HM3 digits by Bu0, one per
    ''' line. When HM4 is checked, numbers whose decimal text contains the text of HM5 are skipped;
    ''' with 1 to 20 and HM5 = 4, both 4 and 14 go, leaving 18. ZaoCiND counts only the numbers
    ''' kept.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button1.Enabled = False : Button2.Enabled = False : Panel1.Visible = True : ProgressBar1.Value = 0 '禁止按钮
        Dim ii As Integer
        Dim Maxhao As String = ""
        Dim ZaoCiND As Integer = 0 '记录造成总数
        ' There is one step per number in the range, skipped ones included, so the bar ends full.
        ' A range with its lower bound above its upper one is empty.
        ProgressBar1.Maximum = Math.Max(0, Convert.ToInt32(HM2.Value) - Convert.ToInt32(HM1.Value) + 1)
        For ii = Convert.ToInt32(HM1.Value) To Convert.ToInt32(HM2.Value)
            If HM4.Checked = True Then
                ' The test is on digits as text, so HM5 = 1 drops 1, 10 to 19, 21 and so on, not
                ' multiples of 1 or anything numeric.
                If CStr(ii).Contains(CStr(HM5.Value)) Then
                    ' Jumps past the append straight to the progress step, so skipped numbers
                    ' still move the bar.
                    GoTo ZaoCi
                Else
                    Maxhao = Maxhao & Bu0(CStr(ii), Convert.ToInt32(HM3.Value)) & vbCrLf
                    ZaoCiND += 1
                End If
            Else
                Maxhao = Maxhao & Bu0(CStr(ii), Convert.ToInt32(HM3.Value)) & vbCrLf
                ZaoCiND += 1
            End If
ZaoCi:      If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
            ' Lets the form repaint so the bar moves during long ranges; Button1 and Button2 were
            ' disabled above so they can't be used meanwhile.
            Application.DoEvents()
        Next ii
        ' Drops the final line break; Math.Max keeps Left from getting a negative length when
        ' nothing was kept. HM8 receives the same text so the import tab shows the generated list
        ' too.
        HM6.Text = Microsoft.VisualBasic.Left(Maxhao, Math.Max(0, Len(Maxhao) - Len(vbCrLf))) : HM8.Text = HM6.Text
        ' Overwrites shuju/hao.txt as UTF-8; its relative path goes into HM7 and, on OK, into
        ' Form2.T3.
        Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
        writer.Write(HM6.Text) : writer.Close() : writer.Dispose()
        HM7.Text = "shuju/hao.txt"
        ' Button4, which shuffles HM6, is enabled once a list has been generated.
        Button4.Enabled = True : Panel1.Visible = False
        MsgBox("Congratulations, successful generation" & CStr(ZaoCiND) & "")
        Button1.Enabled = True : Button2.Enabled = True '开放按钮
    End Sub
    ''' <summary>
    ''' Left-pads B0val with zeros up to B0MinLength characters: ("7", 3) gives "007", while
    ''' ("1234", 3) is returned unchanged because it is already longer. Padding can't exceed the
    ''' length of the zero string.
    ''' </summary>
    Public Function Bu0(ByVal B0val As String, _
                ByVal B0MinLength As Integer) ' 用0补齐数字字符串位数
        Dim strreturn As String
        Dim _0String As String
        _0String = "00000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"
        If (B0MinLength - Len(B0val)) >= 0 Then
            strreturn = Mid(_0String, 1, (B0MinLength - Len(B0val))) + B0val
        Else
            strreturn = B0val
        End If
        Return strreturn
    End Function
    ''' <summary>
    ''' Reads a whole text file in the given charset through a late-bound ADODB.Stream, where Type 2
    ''' selects text mode. Any failure, such as a missing file or an unknown charset, yields an
    ''' empty string.
    ''' </summary>
    Public Function ReadAnyTextFile(ByVal sFile As String, _
                                    ByVal sCharset As String) As String
        Dim sRtn As String, oStream As Object
        sRtn = ""
        Try
            oStream = CreateObject("adodb.stream")
            With oStream
                .Charset = sCharset
                .Type = 2
                .Open()
                .LoadFromFile(sFile)
                sRtn = .ReadText
                .Close()
            End With
            oStream = Nothing
        Catch ex As Exception

        End Try
        Return sRtn
    End Function
    ''' <summary>
    ''' Lets the user pick a .txt list and shows it raw in HM8, then DaoRu re-reads it, drops blank
    ''' lines and writes it as UTF-8 to shuju/hao.txt. The source is decoded as GB2312 both times.
    ''' </summary>
    Private Sub B2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B2.Click '选择
        OpenFileDialog1.Filter = "TextDocument(*.txt)|*.txt" : If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim PAths As String = OpenFileDialog1.FileName
        If PAths <> "" Then
            HM7.Text = PAths : HM8.Text = My.Computer.FileSystem.ReadAllText(HM7.Text, System.Text.Encoding.GetEncoding("GB2312")) '导入TXT文本文档
            Button1.Enabled = False : Button2.Enabled = False : Panel1.Visible = True : ProgressBar1.Value = 0 '禁止按钮
            ' Panel1 is hidden again by DaoRu once it has written the file.
            DaoRu() : Button1.Enabled = True : Button2.Enabled = True '开放按钮
        End If
    End Sub
    ''' <summary>
    ''' Commits the choice and closes. In number mode, the list on the current tab is written to
    ''' hao.txt with blank lines removed and HM7's path goes to Form2.T3; in image mode T3 receives
    ''' the thumbnail folder from HM9. Errors in the number branch are swallowed and the form still
    ''' closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Form2.T119a.Checked = True Then
            Form2.T3.Text = HM7.Text '把目录写入主文本框
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ' Tab 0 is the generated list, 1 the text import, 2 the Excel import; any other
                ' index falls back to HM8.
                If TabControl1.SelectedIndex = 0 Then
                    ChouJiangHaoMaArrStr = HM6.Text
                ElseIf TabControl1.SelectedIndex = 1 Then
                    ChouJiangHaoMaArrStr = HM8.Text
                ElseIf TabControl1.SelectedIndex = 2 Then
                    ChouJiangHaoMaArrStr = HM12.Text
                Else
                    ChouJiangHaoMaArrStr = HM8.Text
                End If
                Dim ChouJiangHaoMaArr() As Object '原中奖号码区
                ' Local array that shadows the field of the same name; the field is not touched
                ' here.
                ChouJiangHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim ChouJiangHaoMaArr2() As Object
                ' Both names refer to the same array at first. Writes go to index a1, which never
                ' passes a0, so no unread entry is overwritten; each blank line shrinks the copy
                ' by one, so it ends with exactly the non-blank count. Lines "5","","7" end as
                ' "5","7".
                ChouJiangHaoMaArr2 = ChouJiangHaoMaArr
                ' a1 is the next write slot in the compacted copy.
                Dim a0, a1 As Integer '循环参数
                For a0 = 0 To UBound(ChouJiangHaoMaArr)
                    If Not Trim(ChouJiangHaoMaArr(a0)) = "" Then
                        ChouJiangHaoMaArr2(a1) = ChouJiangHaoMaArr(a0)
                        a1 += 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr2(UBound(ChouJiangHaoMaArr2) - 1)
                    End If
                Next
                Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
                ChouJiangHaoMaStr = ""
                Dim a00 As Integer : a00 = 0
                For a00 = 0 To UBound(ChouJiangHaoMaArr2)
                    ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr2(a00) & vbCrLf
                Next
                ' Removes the line break added after the last entry.
                ChouJiangHaoMaArrStr = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Len(ChouJiangHaoMaStr) - Len(vbCrLf))
                Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
                writer.Write(ChouJiangHaoMaArrStr) : writer.Close() : writer.Dispose()
            Catch ex As Exception

            End Try

        Else
            ' Image mode passes on only the folder; the name lists were already written by
            ' ImgChuShiHua.
            Form2.T3.Text = HM9.Text '把目录写入主文本框
        End If
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click '取消按钮
        Me.Close()
    End Sub
    ''' <summary>
    ''' Picks an image folder, stores it relative to the startup folder when it lies inside it,
    ''' removes the old thumbnail folder and rebuilds it with ImgChuShiHua.
    ''' </summary>
    Private Sub B3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B3.Click '目录按钮 
        Try

            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim CurPath As String = Application.StartupPath  '当前路径
            Dim ImgPath As String = FolderBrowserDialog1.SelectedPath

            ' With startup folder C:\App and selection C:\App\pics\a, the prefix "C:\App\" matches
            ' and ImgPath becomes "pics\a". Matching the separator too keeps C:\App2 from being
            ' treated as inside C:\App.
            If Microsoft.VisualBasic.Left(ImgPath, Len(CurPath) + 1) = CurPath & Path.DirectorySeparatorChar Then
                ImgPath = Microsoft.VisualBasic.Right(Replace(ImgPath, CurPath, ""), Len(Replace(ImgPath, CurPath, "")) - 1)
            End If
            ' The thumbnail folder itself is refused in its usual spellings, since the next step
            ' deletes that folder before the source is read.
            If Not (ImgPath = "") And Not (ImgPath = "/shuju/tu/") And Not (ImgPath = "shuju/tu/") And Not (ImgPath = "shuju/tu") And Not (ImgPath = "shuju\tu") Then

                HM9.Text = ImgPath

                Try
                    ' Old thumbnails go to the Recycle Bin; a missing folder or any failure is
                    ' ignored so the rebuild still runs.
                    My.Computer.FileSystem.DeleteDirectory(Application.StartupPath & "/shuju/tu", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)   '删除文件夹
                Catch ex As Exception

                End Try


                Panel1.Visible = True : ProgressBar1.Value = 0 : Label10.Visible = True : Button1.Enabled = False : Button2.Enabled = False : ProgressBar1.Visible = True
                ImgChuShiHua()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Scales an image so its longer side is Int_SmallSize, keeping the aspect ratio; images within
    ''' that size come back as the same object, not a copy. A 2000 by 1000 picture gives width 500
    ''' and height 1000 / (2000 / 500) = 250.
    ''' </summary>
    Private Function GetMinPic(MaxPic As Image) As Image '获取小尺寸图片
        '获得小图片的宽高
        If MaxPic.Height > (Int_SmallSize) Or MaxPic.Width > Int_SmallSize Then
            Dim MinHeight, MinWidth As Integer
            If MaxPic.Height > MaxPic.Width Then
                ' The division is done in Double, and the result is rounded to a whole pixel when
                ' stored in the Integer.
                MinWidth = MaxPic.Width / (MaxPic.Height / Int_SmallSize)
                MinHeight = Int_SmallSize
            Else
                MinWidth = Int_SmallSize
                MinHeight = MaxPic.Height / (MaxPic.Width / Int_SmallSize)
            End If
            Dim SmallImg As Bitmap
            SmallImg = New Bitmap(MaxPic, New Size(MinWidth, MinHeight))
            Return SmallImg
        Else
            Return MaxPic
        End If
    End Function
    ''' <summary>
    ''' Walks HM9's folder and all its subfolders, counts the images for the progress bar, then
    ''' writes a thumbnail of each under shuju/tu with the same subfolder layout. Thumbnail paths go
    ''' to ImgStrAll.txt and bare names to ImgStr.txt and HM10. Finally HM9 is set to "/shuju/tu/",
    ''' which Load and Button1 treat as the built state.
    ''' </summary>
    Public Sub ImgChuShiHua() '图片目录初始化
        HM10.Text = "" '清空TEXT
        Dim Imgstr As String '用于保存新生成目录的形成字符串
        Dim ImgstrMin As String '图片名称列表
        Dim imgname(), imgname0() As String
        Imgstr = ""
        ImgstrMin = ""
        ReDim imgname(0)
        Dim filecount As Integer = 0 '用于输出文件列表的计数器
        Dim directorycount As Integer = 1 '用于输出文件夹列表的计数器
        Dim dirfilecount As Integer = 0 '最新图片索引
        Dim zph As Integer = 0 '图片总张数
        imgname(0) = HM9.Text
        ' Breadth-first walk with imgname as a queue: filecount is the next folder to expand and
        ' directorycount the next free slot. The loop ends once every queued folder has been
        ' expanded, so imgname holds the root and every descendant.
        Do
            For Each strdir In Directory.GetDirectories(imgname(filecount))
                ReDim Preserve imgname(directorycount)
                imgname(directorycount) = strdir
                directorycount = directorycount + 1
            Next
            filecount = filecount + 1
        Loop While (imgname.GetUpperBound(0) >= filecount)
        '统计图片总张数
        For Each imgname1 In imgname
            For Each imgname2 As String In Directory.GetFiles(imgname1)
                Try
                    Dim img As New FileInfo(imgname2)
                    If img.Exists Then
                        ReDim Preserve imgname0(dirfilecount) '重新定义dirarray大小
                        ' An image is recognised by its last three or four characters in all lower
                        ' or all upper case; "a.Jpg" is not counted. Counting first gives
                        ' ProgressBar1 its exact maximum for the second pass.
                        If Microsoft.VisualBasic.Right(img.Name, 3) = "jpg" Or Microsoft.VisualBasic.Right(img.Name, 3) = "JPG" Or Microsoft.VisualBasic.Right(img.Name, 3) = "gif" Or Microsoft.VisualBasic.Right(img.Name, 3) = "GIF" Or Microsoft.VisualBasic.Right(img.Name, 3) = "bmp" Or Microsoft.VisualBasic.Right(img.Name, 3) = "BMP" Or Microsoft.VisualBasic.Right(img.Name, 3) = "png" Or Microsoft.VisualBasic.Right(img.Name, 3) = "PNG" Or Microsoft.VisualBasic.Right(img.Name, 4) = "jpeg" Or Microsoft.VisualBasic.Right(img.Name, 4) = "JPEG" Then
                            zph = zph + 1
                        End If
                    End If
                Catch ex As Exception

                End Try

            Next imgname2
        Next imgname1
        ' Set before the second pass so each saved picture advances the bar by one.
        ProgressBar1.Maximum = zph
        '把所用文件循环
        Dim imgnam, imgnam2 As String
        For Each imgnam In imgname
            For Each imgnam2 In Directory.GetFiles(imgnam)
                Try
                    Dim img As New FileInfo(imgnam2)
                    If img.Exists Then
                        ReDim Preserve imgname0(dirfilecount) '重新定义dirarray大小
                        If Microsoft.VisualBasic.Right(img.Name, 3) = "jpg" Or Microsoft.VisualBasic.Right(img.Name, 3) = "JPG" Or Microsoft.VisualBasic.Right(img.Name, 3) = "gif" Or Microsoft.VisualBasic.Right(img.Name, 3) = "GIF" Or Microsoft.VisualBasic.Right(img.Name, 3) = "bmp" Or Microsoft.VisualBasic.Right(img.Name, 3) = "BMP" Or Microsoft.VisualBasic.Right(img.Name, 3) = "png" Or Microsoft.VisualBasic.Right(img.Name, 3) = "PNG" Or Microsoft.VisualBasic.Right(img.Name, 4) = "jpeg" Or Microsoft.VisualBasic.Right(img.Name, 4) = "JPEG" Then
                            Try
                                ' The source image is disposed at End Using, so its file isn't
                                ' held open once its thumbnail is made.
                                Using Pic As Image = Image.FromFile(imgnam2)
                                    MinPic = GetMinPic(Pic)  'Drawing.Image
                                    ' The part after the root folder and its separator, minus the
                                    ' file name, is the subfolder: with root "pics" and file
                                    ' "pics\sub\a.jpg", Mid from position 6 gives "sub\a.jpg" and
                                    ' the target folder becomes shuju/tu/sub\.
                                    Dim imgFILENAME As String = Application.StartupPath & "/shuju/tu/" & Microsoft.VisualBasic.Left(Mid(imgnam2, Len(HM9.Text) + 2), Len(Mid(imgnam2, Len(HM9.Text) + 2)) - Len(img.Name))
                                    Directory.CreateDirectory(imgFILENAME)
                                    MinPic.Save(imgFILENAME & img.Name) '小图片保存为文件路径名称命名文件
                                    MinPic.Dispose() '释放资源
                                End Using
                                ' Forces a collection after each picture so bitmap memory is
                                ' returned before the next one is loaded.
                                GC.Collect() '垃圾收集
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            ' Appended after the Catch, so an image whose thumbnail failed to save
                            ' still gets its entry in both lists.
                            Imgstr = Imgstr & "/shuju/tu/" & Microsoft.VisualBasic.Left(Mid(imgnam2, Len(HM9.Text) + 2), Len(Mid(imgnam2, Len(HM9.Text) + 2)) - Len(img.Name)) & img.Name & vbCrLf
                            ' "jpeg" takes five characters with its dot, the others four: "a.jpeg"
                            ' and "a.png" both give "a".
                            If Microsoft.VisualBasic.Right(img.Name, 4) = "jpeg" Or Microsoft.VisualBasic.Right(img.Name, 4) = "JPEG" Then
                                ImgstrMin = ImgstrMin & Microsoft.VisualBasic.Left(img.Name, Len(img.Name) - 5) & vbCrLf
                            Else
                                ImgstrMin = ImgstrMin & Microsoft.VisualBasic.Left(img.Name, Len(img.Name) - 4) & vbCrLf
                            End If
                            ProgressBar1.Value = ProgressBar1.Value + 1
                            Application.DoEvents()
                        End If
                        ' dirfilecount counts every existing file, image or not, and only sizes
                        ' imgname0.
                        dirfilecount = dirfilecount + 1
                    End If

                Catch ex As Exception

                End Try
            Next imgnam2
        Next imgnam
        ' Marks the tab as holding built thumbnails; Load reads ImgStr.txt back only for this
        ' exact value.
        HM9.Text = "/shuju/tu/"

        Dim writer As New StreamWriter(Application.StartupPath & "/shuju/ImgStrAll.txt", False, System.Text.Encoding.UTF8)
        writer.Write(Imgstr)
        writer.Close()
        writer.Dispose()
        HM10.Text = ImgstrMin
        '重新写入图片保存文件
        Dim writer2 As New StreamWriter(Application.StartupPath & "/shuju/ImgStr.txt", False, System.Text.Encoding.UTF8)
        writer2.Write(ImgstrMin)
        writer2.Close()
        writer2.Dispose()
        ' zph is the count from the first pass, not the number of thumbnails actually saved.
        Panel1.Visible = False : MsgBox("Congratulations, a total of successful import" & CStr(zph) & "pictures") '弹出恭喜框
        Button1.Enabled = True : Button2.Enabled = True '开放按钮
    End Sub
    ''' <summary>
    ''' Shuffles the generated list in HM6 and writes it to HM6, HM8 and hao.txt. Blank lines are
    ''' dropped into ChouJiangHaoMaArr first; an empty HM6 shows the contact message instead.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click '乱序中奖号码
        If HM6.Text <> "" Then
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ChouJiangHaoMaArrStr = HM6.Text
                Dim YuanHaoMaArr() As Object '原中奖号码区
                YuanHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim a0, a1 As Integer '循环参数
                a0 = 0 : a1 = 0
                ' Sized to the full line count; each blank line below trims one slot from the end,
                ' so after the loop the array holds exactly the non-blank lines in order.
                ReDim Preserve ChouJiangHaoMaArr(UBound(YuanHaoMaArr))
                For a0 = 0 To UBound(YuanHaoMaArr)
                    If Not Trim(YuanHaoMaArr(a0)) = "" Then
                        ChouJiangHaoMaArr(a1) = YuanHaoMaArr(a0)
                        a1 = a1 + 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                Next
            Catch ex As Exception

            End Try
            Dim kp As Integer
            ' Fisher–Yates shuffle: kp runs from the last index down to 0, and each slot is
            ' swapped with a random index from 0 to kp. With three entries, index 2 swaps with one
            ' of 0 to 2, then index 1 with 0 or 1, and index 0 with itself.
            Randomize()
            kp = UBound(ChouJiangHaoMaArr)
            Do Until kp < 0
                Dim index As Integer = Int(Rnd() * (kp + 1))
                Dim Rtn As String = ChouJiangHaoMaArr(kp)
                ChouJiangHaoMaArr(kp) = ChouJiangHaoMaArr(index)
                ChouJiangHaoMaArr(index) = Rtn
                kp = kp - 1
            Loop
            Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
            ChouJiangHaoMaStr = ""
            Dim a00 As Integer : a00 = 0
            For a00 = 0 To UBound(ChouJiangHaoMaArr)
                ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr(a00) & vbCrLf
            Next
            ' Drops the trailing line break; HM8 gets the same text so both tabs agree.
            HM6.Text = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Len(ChouJiangHaoMaStr) - Len(vbCrLf))
            HM8.Text = HM6.Text
            Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
            writer.Write(HM6.Text) : writer.Close() : writer.Dispose()
            HM7.Text = "shuju/hao.txt"
        Else
            MsgBox("Please select the drawing number file" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    ''' <summary>
    ''' Same shuffle as Button4, applied to the imported list in HM8; HM6 is left alone.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click '乱序中奖号码
        If HM8.Text <> "" Then
            ' If anything in this Try fails, the shuffle below runs on whatever the shared array
            ' held from the last list operation.
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ChouJiangHaoMaArrStr = HM8.Text
                Dim YuanHaoMaArr() As Object '原中奖号码区
                YuanHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim a0, a1 As Integer '循环参数
                a0 = 0 : a1 = 0
                ReDim Preserve ChouJiangHaoMaArr(UBound(YuanHaoMaArr))
                For a0 = 0 To UBound(YuanHaoMaArr)
                    If Not Trim(YuanHaoMaArr(a0)) = "" Then
                        ChouJiangHaoMaArr(a1) = YuanHaoMaArr(a0)
                        a1 = a1 + 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                Next
            Catch ex As Exception

            End Try
            Dim kp As Integer
            Randomize()
            kp = UBound(ChouJiangHaoMaArr)
            Do Until kp < 0
                Dim index As Integer = Int(Rnd() * (kp + 1))
                Dim Rtn As String = ChouJiangHaoMaArr(kp)
                ChouJiangHaoMaArr(kp) = ChouJiangHaoMaArr(index)
                ChouJiangHaoMaArr(index) = Rtn
                kp = kp - 1
            Loop
            Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
            ChouJiangHaoMaStr = ""
            Dim a00 As Integer : a00 = 0
            For a00 = 0 To UBound(ChouJiangHaoMaArr)
                ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr(a00) & vbCrLf
            Next
            HM8.Text = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Len(ChouJiangHaoMaStr) - Len(vbCrLf))
            Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
            writer.Write(HM8.Text) : writer.Close() : writer.Dispose()
            HM7.Text = "shuju/hao.txt"
        Else
            MsgBox("Please select the drawing number file" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    ''' <summary>
    ''' Reads the file at HM7 as GB2312, drops blank lines, and writes the rest as UTF-8 to
    ''' shuju/hao.txt, showing it in HM8 and repointing HM7 at the copy.
    ''' </summary>
    Public Sub DaoRu() '导入中奖号码
        If HM7.Text <> "" Then
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ChouJiangHaoMaArrStr = My.Computer.FileSystem.ReadAllText(HM7.Text, System.Text.Encoding.GetEncoding("GB2312")) '导入TXT文本文档
                Dim YuanHaoMaArr() As Object '原中奖号码区
                YuanHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim a0, a1 As Integer '循环参数
                a0 = 0 : a1 = 0
                ReDim Preserve ChouJiangHaoMaArr(UBound(YuanHaoMaArr))
                For a0 = 0 To UBound(YuanHaoMaArr)
                    If Not Trim(YuanHaoMaArr(a0)) = "" Then
                        ChouJiangHaoMaArr(a1) = YuanHaoMaArr(a0)
                        a1 = a1 + 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                Next
            Catch ex As Exception

            End Try
            ' One step per kept line; ProgressBar1.Value was reset to 0 by the caller before this
            ' runs.
            ProgressBar1.Maximum = ChouJiangHaoMaArr.Length
            Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
            ChouJiangHaoMaStr = ""
            Dim a00 As Integer : a00 = 0
            For a00 = 0 To UBound(ChouJiangHaoMaArr)
                ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr(a00) & vbCrLf
                ProgressBar1.Value = ProgressBar1.Value + 1
                Application.DoEvents()
            Next
            ' Math.Max keeps Left from getting a negative length when there are no lines.
            HM8.Text = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Math.Max(0, Len(ChouJiangHaoMaStr) - Len(vbCrLf)))
            Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
            writer.Write(HM8.Text) : writer.Close() : writer.Dispose()
            ' The count shown is the number of non-blank lines written.
            HM7.Text = "shuju/hao.txt" : Panel1.Visible = False : MsgBox("Congratulations, a total of successful import" & CStr(UBound(ChouJiangHaoMaArr) + 1) & "") '重新导入数据
        Else
            MsgBox("Please select the drawing number file" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    ''' <summary>
    ''' Second stage of the Excel import: HM11 only gates entry, while the text actually read is the
    ''' file at HM7, which WriteTxt has just pointed at shuju/hao.txt. Blank lines are dropped, and
    ''' the result goes to HM8, HM12 and the file, with Sum as the count shown.
    ''' </summary>
    Public Sub DaoRuExcel() '导入数字
        If HM11.Text <> "" Then
            Dim Sum As Integer
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ChouJiangHaoMaArrStr = My.Computer.FileSystem.ReadAllText(HM7.Text, System.Text.Encoding.GetEncoding("GB2312")) '导入TXT文本文档
                Dim YuanHaoMaArr() As Object '原中奖号码区
                YuanHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim a0, a1 As Integer '循环参数
                a0 = 0 : a1 = 0
                ReDim Preserve ChouJiangHaoMaArr(UBound(YuanHaoMaArr))
                For a0 = 0 To UBound(YuanHaoMaArr)
                    If Not Trim(YuanHaoMaArr(a0)) = "" Then
                        ChouJiangHaoMaArr(a1) = YuanHaoMaArr(a0)
                        a1 = a1 + 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                    ' Steps here count every line, blank or not, against the maximum WriteTxt set.
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    Application.DoEvents()
                Next
            Catch ex As Exception

            End Try
            Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
            ChouJiangHaoMaStr = ""
            Dim a00 As Integer : a00 = 0 : Sum = 0
            For a00 = 0 To UBound(ChouJiangHaoMaArr)
                ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr(a00) & vbCrLf
                Sum = Sum + 1
            Next
            HM8.Text = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Math.Max(0, Len(ChouJiangHaoMaStr) - Len(vbCrLf)))
            HM12.Text = HM8.Text
            Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
            writer.Write(HM12.Text) : writer.Close() : writer.Dispose()
            HM7.Text = "shuju/hao.txt" : Panel1.Visible = False : MsgBox("Congratulations, a total of successful import" & CStr(Sum) & "") '重新导入数据
        Else
            MsgBox("Please select the drawing number file" & vbCrLf & vbCrLf & LianXi)
        End If
        ' Hides the progress panel on both branches.
        Panel1.Visible = False
    End Sub
    ''' <summary>
    ''' Removes duplicate lines from HM8, keeping the first of each, then drops blanks and writes
    ''' the result to HM8 and hao.txt. "3","5","3","7" becomes "3","5","7".
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click '去重复后文本框
        If HM8.Text <> "" Then
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ChouJiangHaoMaArrStr = HM8.Text
                Dim YuanHaoMaArr() As Object '原中奖号码区
                YuanHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim a0, a1, a3 As Integer '循环参数
                a0 = 0 : a1 = 0
                ReDim Preserve ChouJiangHaoMaArr(UBound(YuanHaoMaArr))
                For a0 = 0 To UBound(YuanHaoMaArr)
                    ' Each later copy equal to entry a0 is blanked; the comparison is on the whole
                    ' line, so " 3" and "3" both stay. Work grows with the square of the line
                    ' count.
                    For a1 = a0 + 1 To UBound(YuanHaoMaArr)
                        If YuanHaoMaArr(a0) = YuanHaoMaArr(a1) Then
                            YuanHaoMaArr(a1) = ""
                        End If
                    Next
                Next
                ' Resets the counters and reuses the blank-dropping pass, which now also removes
                ' the blanked duplicates.
                a0 = 0 : a1 = 0
                For a3 = 0 To UBound(YuanHaoMaArr)
                    If Not Trim(YuanHaoMaArr(a3)) = "" Then
                        ChouJiangHaoMaArr(a1) = YuanHaoMaArr(a3)
                        a1 = a1 + 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                Next
            Catch ex As Exception

            End Try
            Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
            ChouJiangHaoMaStr = ""
            Dim a00 As Integer : a00 = 0
            For a00 = 0 To UBound(ChouJiangHaoMaArr)
                ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr(a00) & vbCrLf
            Next
            HM8.Text = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Len(ChouJiangHaoMaStr) - Len(vbCrLf))
            Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
            writer.Write(HM8.Text) : writer.Close() : writer.Dispose()
            HM7.Text = "shuju/hao.txt"
        Else
            MsgBox("Please select the drawing number file" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    ''' <summary>
    ''' Excel import: picks a .xls file, then loads, formats and cleans it into the list on the
    ''' Excel tab.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click '选择
        Try
            OpenFileDialog1.Filter = "Microsoft Excel files(*.xls)|*.xls" : If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim PAths As String = OpenFileDialog1.FileName
            ' AllUrl is the path Ban opens; HM7 and HM11 get the same path below.
            AllUrl = OpenFileDialog1.FileName
            If PAths <> "" Then
                HM7.Text = PAths : HM11.Text = PAths
                ' Shows the progress panel; Ban hides it on failure and DaoRuExcel when it
                ' finishes.
                Panel1.Visible = True : ProgressBar1.Value = 0 '禁止按钮
                Button1.Enabled = False : Button2.Enabled = False
                ' Order matters here. Ban fills the hidden grid from AllUrl. WriteTxt turns the
                ' grid into padded text in shuju/hao.txt and points HM7 at that file. DaoRuExcel
                ' then re-reads HM7, drops blank lines and writes the list again. When Ban can't
                ' read the workbook, hao.txt stays as it was.
                If Ban() Then WriteTxt(DataGridView1.RowCount, DataGridView1.ColumnCount) : DaoRuExcel() Else HM7.Text = "shuju/hao.txt" '处理excel的代码


                Button1.Enabled = True : Button2.Enabled = True '开放按钮
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads Sheet1 of the workbook at AllUrl into the hidden grid, and tells whether it could.
    ''' </summary>
    Public Function Ban() As Boolean
        Dim ExcelCnn As ADODB.Connection = New ADODB.ConnectionClass()
        Dim Adapter As OleDbDataAdapter
        Dim Ds As DataSet
        Dim Myrs As ADODB.Recordset = New ADODB.RecordsetClass()
        Dim sql As String
        '连接Workbook的全路径
        Try
            ' Tries the same Jet provider with Excel format strings from newest to oldest until
            ' one opens. HDR=Yes takes the first row as column names and IMEX=1 reads mixed
            ' columns as text. If all fail, the message is shown and False returned.
            ExcelCnn.ConnectionString = " Provider = Microsoft.Jet.OLEDB.4.0 ; Data Source =" + AllUrl + ";Extended Properties='Excel 12.0; HDR=Yes; IMEX=1'"
            ExcelCnn.Open()
        Catch ex As Exception
            Try
                ExcelCnn.ConnectionString = " Provider = Microsoft.Jet.OLEDB.4.0 ; Data Source =" + AllUrl + ";Extended Properties='Excel 8.0;HDR=YES;IMEX=1'"
                ExcelCnn.Open()
            Catch ex0 As Exception
                Try
                    ExcelCnn.ConnectionString = " Provider = Microsoft.Jet.OLEDB.4.0 ; Data Source =" + AllUrl + ";Extended Properties='Excel 5.0;HDR=YES;IMEX=1'"
                    ExcelCnn.Open()
                Catch ex99 As Exception
                    Try
                        ExcelCnn.ConnectionString = " Provider = Microsoft.Jet.OLEDB.4.0 ; Data Source =" + AllUrl + ";Extended Properties='EXCEL 4.0;HDR=YES;IMEX=1'"
                        ExcelCnn.Open()
                    Catch ex98 As Exception
                        Try
                            ExcelCnn.ConnectionString = " Provider = Microsoft.Jet.OLEDB.4.0 ; Data Source =" + AllUrl + ";Extended Properties='Excel 3.0;HDR=YES;IMEX=1'"
                            ExcelCnn.Open()
                        Catch me09 As Exception
                            Try
                                ExcelCnn.ConnectionString = " Provider = Microsoft.Jet.OLEDB.4.0 ; Data Source =" + AllUrl + ";Extended Properties='Excel 2.1;HDR=YES;IMEX=1'"
                                ExcelCnn.Open()
                            Catch ex97 As Exception
                                Try
                                    ExcelCnn.ConnectionString = " Provider = Microsoft.Jet.OLEDB.4.0 ; Data Source =" + AllUrl + ";Extended Properties='Excel 1.0;HDR=YES;IMEX=1'"
                                    ExcelCnn.Open()
                                Catch ex96 As Exception
                                    Panel1.Visible = False : MsgBox(ex96.Message + vbCrLf + "Please check if the spreadsheet has been opened by other programs, if open, please close the" & vbCrLf & vbCrLf & LianXi)
                                    Return False
                                End Try
                            End Try
                        End Try
                    End Try
                End Try
            End Try
        End Try
        Try
            sql = "Select * from [Sheet1$]"
            ' Cursor type 3 and lock type 1 are ADO's static and read-only settings. The sheet
            ' must be named Sheet1.
            Myrs.Open(sql, ExcelCnn, 3, 1)
        Catch ex As Exception
            Panel1.Visible = False : MsgBox(ex.Message + vbCrLf + "1, please check the spreadsheet name must be Sheet1" + vbCrLf + "2, please check whether the spreadsheet has been opened by other programs, if open, please close" & vbCrLf & vbCrLf & LianXi)
            Return False
        End Try
        Adapter = New OleDbDataAdapter
        Ds = New DataSet
        ' Copies the ADO recordset into a new table of the DataSet, which becomes the grid's
        ' source; WriteTxt then reads cells and headers from that grid.
        Adapter.Fill(Ds, Myrs, 1) '从ADO到ADO.net 
        DataGridView1.DataSource = Ds.Tables(0) '呈现到网格中 
        ExcelCnn.Close() '最后一别忘了关掉啊 
        ExcelCnn = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Display width of a string: characters with a code above 256 count as two columns, others as
    ''' one, so "ab中" gives 4. WriteTxt pads columns by this width so mixed text lines up.
    ''' </summary>
    Private Function LenCLong(ByVal ps As String)
        Dim dd As Integer
        For i As Integer = 1 To Len(ps)
            If AscW(Mid(ps, i, 1)) > 256 Then
                dd += 2
            Else
                dd += 1
            End If
        Next
        Return dd
    End Function
    ''' <summary>
    ''' Turns the rn by cn grid into a fixed-width text table, with HM14 spaces between columns and
    ''' a header line of column names unless HM13 is checked. The text is written to shuju/hao.txt
    ''' and put in HM8 and HM12, and HM7 is set to that file's full path for DaoRuExcel to read.
    ''' </summary>
    Public Sub WriteTxt(ByVal rn As Integer, ByVal cn As Integer)
        Dim i, j As Integer
        Dim strPrefix, strVal0, tempVal, newVal As String
        Dim numArr()
        Dim tempStr As String = ""
        ' strPrefix is the gap placed between columns, HM14 spaces wide.
        strPrefix = Space(CInt(HM14.Value))
        If HM13.Checked = False Then
            For j = 0 To cn - 1
                If j = cn - 1 Then
                    tempStr = tempStr & DataGridView1.Columns(j).HeaderText & vbCrLf
                Else
                    tempStr = tempStr & DataGridView1.Columns(j).HeaderText & strPrefix
                End If
            Next
        End If
        ' numArr(j) keeps the widest cell text seen in column j; its slots start as Nothing, which
        ' CStr turns into "".
        ReDim numArr(cn)
        For i = 0 To rn - 1
            For j = 0 To cn - 1
                If IsDBNull(numArr(j)) Then
                    strVal0 = ""
                Else
                    strVal0 = CStr(numArr(j))
                End If
                If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Then
                    tempVal = ""
                Else
                    tempVal = CStr(DataGridView1.Rows(i).Cells(j).Value)
                End If
                ' Only widths matter here, so on a tie the earlier value stays. Column values "7"
                ' and "123" leave "123", width 3.
                If LenCLong(tempVal) > LenCLong(strVal0) Then numArr(j) = tempVal
            Next
        Next
        If HM13.Checked = False Then
            ' The extra step counts the header line; DaoRuExcel advances the bar against this
            ' maximum.
            ProgressBar1.Maximum = rn + 1
        Else
            ProgressBar1.Maximum = rn
        End If
        For i = 0 To rn - 1
            For j = 0 To cn - 1
                If IsDBNull(numArr(j)) Then
                    strVal0 = ""
                Else
                    strVal0 = CStr(numArr(j))
                End If
                If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Then
                    tempVal = ""
                Else
                    tempVal = CStr(DataGridView1.Rows(i).Cells(j).Value)
                End If
                ' Pads each cell to its column width: "7" in a width-3 column becomes "7" plus two
                ' spaces. Header names above are not padded.
                newVal = tempVal & Space(LenCLong(strVal0) - LenCLong(tempVal))
                If j = cn - 1 Then
                    tempStr = tempStr & newVal & vbCrLf
                Else
                    tempStr = tempStr & newVal & strPrefix
                End If
            Next
        Next
        Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
        writer.Write(tempStr) : writer.Close() : writer.Dispose()

        DataGridView1.Visible = True
        HM7.Text = Application.StartupPath & "/shuju/hao.txt" : HM12.Text = tempStr : HM8.Text = tempStr
    End Sub
    ''' <summary>
    ''' Removes duplicates from the Excel list in HM12 the same way Button6 does for HM8, then
    ''' copies the result to HM8 and hao.txt.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click '去重复后文本框
        If HM12.Text <> "" Then
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ChouJiangHaoMaArrStr = HM12.Text
                Dim YuanHaoMaArr() As Object '原中奖号码区
                YuanHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim a0, a1, a3 As Integer '循环参数
                a0 = 0 : a1 = 0
                ReDim Preserve ChouJiangHaoMaArr(UBound(YuanHaoMaArr))
                For a0 = 0 To UBound(YuanHaoMaArr)
                    For a1 = a0 + 1 To UBound(YuanHaoMaArr)
                        If YuanHaoMaArr(a0) = YuanHaoMaArr(a1) Then
                            YuanHaoMaArr(a1) = ""
                        End If
                    Next
                Next
                a0 = 0 : a1 = 0
                For a3 = 0 To UBound(YuanHaoMaArr)
                    If Not Trim(YuanHaoMaArr(a3)) = "" Then
                        ChouJiangHaoMaArr(a1) = YuanHaoMaArr(a3)
                        a1 = a1 + 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                Next
            Catch ex As Exception

            End Try
            Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
            ChouJiangHaoMaStr = ""
            Dim a00 As Integer : a00 = 0
            For a00 = 0 To UBound(ChouJiangHaoMaArr)
                ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr(a00) & vbCrLf
            Next
            HM8.Text = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Len(ChouJiangHaoMaStr) - Len(vbCrLf))
            HM12.Text = HM8.Text
            Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
            writer.Write(HM12.Text) : writer.Close() : writer.Dispose()
            HM7.Text = "shuju/hao.txt"
        Else
            MsgBox("Please select the drawing number file" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    ''' <summary>
    ''' Shuffles the Excel list in HM12 as Button4 does for HM6, keeping HM8 in step and rewriting
    ''' hao.txt.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click '乱序中奖号码
        If HM12.Text <> "" Then
            Try
                Dim ChouJiangHaoMaArrStr As String '导入的号码内容
                ChouJiangHaoMaArrStr = HM12.Text
                Dim YuanHaoMaArr() As Object '原中奖号码区
                YuanHaoMaArr = Split(ChouJiangHaoMaArrStr, vbCrLf)
                Dim a0, a1 As Integer '循环参数
                a0 = 0 : a1 = 0
                ReDim Preserve ChouJiangHaoMaArr(UBound(YuanHaoMaArr))
                For a0 = 0 To UBound(YuanHaoMaArr)
                    If Not Trim(YuanHaoMaArr(a0)) = "" Then
                        ChouJiangHaoMaArr(a1) = YuanHaoMaArr(a0)
                        a1 = a1 + 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                Next
            Catch ex As Exception

            End Try
            Dim kp As Integer
            Randomize()
            kp = UBound(ChouJiangHaoMaArr)
            Do Until kp < 0
                Dim index As Integer = Int(Rnd() * (kp + 1))
                Dim Rtn As String = ChouJiangHaoMaArr(kp)
                ChouJiangHaoMaArr(kp) = ChouJiangHaoMaArr(index)
                ChouJiangHaoMaArr(index) = Rtn
                kp = kp - 1
            Loop
            Dim ChouJiangHaoMaStr As String '最终中奖号码字符串
            ChouJiangHaoMaStr = ""
            Dim a00 As Integer : a00 = 0
            For a00 = 0 To UBound(ChouJiangHaoMaArr)
                ChouJiangHaoMaStr = ChouJiangHaoMaStr & ChouJiangHaoMaArr(a00) & vbCrLf
            Next
            HM8.Text = Microsoft.VisualBasic.Left(ChouJiangHaoMaStr, Len(ChouJiangHaoMaStr) - Len(vbCrLf))
            HM12.Text = HM8.Text
            Dim writer As New StreamWriter(Application.StartupPath & "/shuju/hao.txt", False, System.Text.Encoding.UTF8)
            writer.Write(HM12.Text) : writer.Close() : writer.Dispose()
            HM7.Text = "shuju/hao.txt"
        Else
            MsgBox("Please select the drawing number file" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    ''' <summary>
    ''' Jet connection string for db.mdb in the startup folder; every settings handler opens and
    ''' closes its own connection with it.
    ''' </summary>
    Public Function DB_CnStr() As String '数据库CONN字符串
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function
    ''' <summary>
    ''' Saves the range start to Q95 of the Q0=1 row as soon as it changes, so Load restores it next
    ''' time. OLE DB binds the ? placeholder by position; the parameter name is not used.
    ''' </summary>
    Private Sub HM1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HM1.ValueChanged '保存最大数
        Dim dbcnn As New OleDbConnection
        Dim dbcmd As OleDbCommand
        Dim sqll As String
        dbcnn.ConnectionString = DB_CnStr()
        dbcnn.Open()
        sqll = "update qnbase set [q95]=? where [q0]=1"
        dbcmd = New OleDbCommand(sqll, dbcnn)
        dbcmd.Parameters.AddWithValue("@q95", CStr(HM1.Value))
        dbcmd.ExecuteNonQuery()
        dbcnn.Close() '关闭Cn
        dbcnn = Nothing
    End Sub
    ''' <summary>
    ''' Same as HM1_ValueChanged for the range end, stored in Q96.
    ''' </summary>
    Private Sub HM2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HM2.ValueChanged '保存最最大数
        Dim dbcnn As New OleDbConnection
        Dim dbcmd As OleDbCommand
        Dim sqll As String
        dbcnn.ConnectionString = DB_CnStr()
        dbcnn.Open()

        sqll = "update qnbase set [q96]=? where [q0]=1"
        dbcmd = New OleDbCommand(sqll, dbcnn)
        dbcmd.Parameters.AddWithValue("@q96", CStr(HM2.Value))
        dbcmd.ExecuteNonQuery()
        dbcnn.Close() '关闭Cn
        dbcnn = Nothing
    End Sub
    ''' <summary>
    ''' Saves the padding width used by Bu0 in Q97.
    ''' </summary>
    Private Sub HM3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HM3.ValueChanged '保存位数
        Dim dbcnn As New OleDbConnection
        Dim dbcmd As OleDbCommand
        Dim sqll As String
        dbcnn.ConnectionString = DB_CnStr()
        dbcnn.Open()

        sqll = "update qnbase set [q97]=? where [q0]=1"
        dbcmd = New OleDbCommand(sqll, dbcnn)
        dbcmd.Parameters.AddWithValue("@q97", CStr(HM3.Value))
        dbcmd.ExecuteNonQuery()
        dbcnn.Close() '关闭Cn
        dbcnn = Nothing
    End Sub
    ''' <summary>
    ''' Saves the digit Button3 excludes when HM4 is checked, in Q99.
    ''' </summary>
    Private Sub HM5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HM5.ValueChanged '除去数
        Dim dbcnn As New OleDbConnection
        Dim dbcmd As OleDbCommand
        Dim sqll As String
        dbcnn.ConnectionString = DB_CnStr()
        dbcnn.Open()

        sqll = "update qnbase set [q99]=? where [q0]=1"
        dbcmd = New OleDbCommand(sqll, dbcnn)
        dbcmd.Parameters.AddWithValue("@q99", CStr(HM5.Value))
        dbcmd.ExecuteNonQuery()
        dbcnn.Close() '关闭Cn
        dbcnn = Nothing
    End Sub
    ''' <summary>
    ''' Stores "0" when exclusion is on and "1" when off in Q41, the encoding Load reads.
    ''' </summary>
    Private Sub HM4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HM4.CheckedChanged '去除开关
        Dim dbcnn As New OleDbConnection
        Dim dbcmd As OleDbCommand
        Dim sqll, vaa As String
        If HM4.Checked = True Then
            vaa = "0"
        Else
            vaa = "1"
        End If
        dbcnn.ConnectionString = DB_CnStr()
        dbcnn.Open()

        sqll = "update qnbase set [q41]=? where [q0]=1"
        dbcmd = New OleDbCommand(sqll, dbcnn)
        dbcmd.Parameters.AddWithValue("@q41", vaa)
        dbcmd.ExecuteNonQuery()
        dbcnn.Close() '关闭Cn
        dbcnn = Nothing
    End Sub
    ''' <summary>
    ''' Keeps Form2's mode in step with the tab: only the image tab (3) selects T119b, every other
    ''' tab selects T119a. Load and Button1 branch on T119a.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                Form2.T119a.Checked = True
            Case 1
                Form2.T119a.Checked = True
            Case 2
                Form2.T119a.Checked = True
            Case 3
                Form2.T119b.Checked = True
            Case Else
                Form2.T119a.Checked = True
        End Select
    End Sub
End Class
