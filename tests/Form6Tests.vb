''' <summary>
''' Drives Form6 through its tabs as a user would: number settings saved to qnbase, generating and
''' shuffling a number list, removing duplicates, and importing from a text file, a picture folder
''' or an Excel workbook. Each test starts from Fresh's state, opens Form6 with OpenForm6, and
''' answers message boxes and file dialogs through Modal with Pick or Cancel. Results are checked in
''' the form's text boxes, in hao.txt and the picture lists under shuju, in qnbase through Setting,
''' and in Form2's T3, T119a and T119b, which Form6 reads and writes.
''' </summary>
Public Class Form6Tests
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>
    ''' Switches to the first tab, sets the upper bound HM2 and clicks Button3; the list returned
    ''' holds the message box texts, whose trailing number is the count of numbers written.
    ''' </summary>
    Private Function Generate(ByVal F6 As Form6, ByVal Max As Integer) As List(Of String)
        F6.TabControl1.SelectedIndex = 0
        F6.HM2.Value = Max
        Return Modal(AddressOf F6.Button3.PerformClick)
    End Function

    <Fact>
    Public Sub OpensOnForm2sModeWithItsList()
        ' Both lists are written before the first open, so each of Form2's modes has content for
        ' Form6 to show.
        File.WriteAllText(Shuju("hao.txt"), "x" & vbCrLf & "y")
        File.WriteAllText(Shuju("ImgStr.txt"), "a" & vbCrLf & "b")
        Dim F6 = OpenForm6()
        Assert.Equal("Notepad file import", F6.TabControl1.SelectedTab.Text)
        Assert.Equal("x" & vbCrLf & "y", F6.HM8.Text)
        F6.Close()
        ' Switching Form2 to picture mode makes the next Form6 open on the picture tab, with T3 as
        ' the folder and ImgStr.txt as the list.
        MainWindow.T119b.Checked = True
        MainWindow.T3.Text = "/shuju/tu/"
        F6 = OpenForm6()
        Assert.Equal("Picture folder import", F6.TabControl1.SelectedTab.Text)
        Assert.Equal("/shuju/tu/", F6.HM9.Text)
        Assert.Equal("a" & vbCrLf & "b", F6.HM10.Text)
        F6.Close()
    End Sub

    <Fact>
    Public Sub OpensWithTheDefaultsWhereSettingsAreUnset()
        ' An empty Q95 must still give the low bound of 1, and a Q41 of 1 leaves HM4 unchecked;
        ' the other settings are NULL from Fresh.
        Db("update qnbase set Q95='', Q41='1'")
        Dim F6 = OpenForm6()
        Assert.Equal({1D, 300D, 0D, 0D}, {F6.HM1.Value, F6.HM2.Value, F6.HM3.Value, F6.HM5.Value})
        Assert.False(F6.HM4.Checked)
        ' The defaults are written back while Form6_Load's own reader is still open.
        Assert.Equal("300", Setting("Q96"))
        F6.Close()
    End Sub

    <Fact>
    Public Sub EachNumberSettingIsSavedAtOnceAndComesBack()
        Dim F6 = OpenForm6()
        ' Each assignment fires its control's change handler, which writes its qnbase column at
        ' once; no save button is clicked before the settings are read.
        F6.HM1.Value = 5 : F6.HM2.Value = 50 : F6.HM3.Value = 3 : F6.HM5.Value = 7 : F6.HM4.Checked = True
        ' A checked HM4 is stored as 0 in Q41, and an unchecked one as 1, as the uncheck further
        ' down confirms.
        Assert.Equal({"5", "50", "3", "7", "0"}, {Setting("Q95"), Setting("Q96"), Setting("Q97"), Setting("Q99"), Setting("Q41")})
        F6.Close()
        ' Reopening shows the values are loaded from qnbase rather than kept in the closed form.
        F6 = OpenForm6()
        Assert.Equal({5D, 50D, 3D, 7D}, {F6.HM1.Value, F6.HM2.Value, F6.HM3.Value, F6.HM5.Value})
        Assert.True(F6.HM4.Checked)
        F6.HM4.Checked = False
        Assert.Equal("1", Setting("Q41"))
        F6.Close()
    End Sub

    <Fact>
    Public Sub GenerateWritesTheRangePaddedLeavingOutTheSkippedDigit()
        Dim F6 = OpenForm6()
        ' With HM3 at 3 each number is padded to three digits, so 14 becomes 014; nothing is
        ' skipped yet, so 1 to 20 gives 20 lines.
        F6.HM3.Value = 3
        Assert.Equal({"Congratulations, successful generation20"}, Generate(F6, 20))
        Assert.Contains("014", Lines(F6.HM6.Text))
        ' Checking HM4 skips numbers holding the digit in HM5: from 1 to 20 only 4 and 14 hold a
        ' 4, so 18 numbers remain, 018 among them.
        F6.HM5.Value = 4
        F6.HM4.Checked = True
        Assert.Equal({"Congratulations, successful generation18"}, Generate(F6, 20))
        Dim Got = Lines(F6.HM6.Text)
        Assert.Equal("001", Got(0))
        Assert.DoesNotContain("004", Got)
        Assert.DoesNotContain("014", Got)
        Assert.Contains("018", Got)
        ' The generated list is copied to the text list HM8 and saved to hao.txt as well.
        Assert.Equal(F6.HM6.Text, F6.HM8.Text)
        Assert.Equal(F6.HM6.Text, HaoTxt())
        ' A range with nothing in it, upside down or all skipped, gives an empty list.
        F6.HM1.Value = 4
        ' From 4 to 4 the one number holds the skipped digit, so the count is 0.
        Assert.Equal({"Congratulations, successful generation0"}, Generate(F6, 4))
        ' From 4 down to 2 nothing is generated, and HM6 is emptied rather than keeping the
        ' earlier 18 lines.
        Assert.Equal({"Congratulations, successful generation0"}, Generate(F6, 2))
        Assert.Equal("", F6.HM6.Text)
        ' The buttons are enabled again even when generation writes nothing.
        Assert.True(F6.Button1.Enabled)
        F6.Close()
    End Sub

    <Fact>
    Public Sub ShuffleKeepsTheGeneratedAndTheTextList()
        Dim F6 = OpenForm6()
        ' Thirty numbers make it very unlikely that a shuffle returns the same order, which
        ' AssertShuffled would reject.
        Generate(F6, 30)
        Dim Before = F6.HM6.Text
        ' Button4 shuffles the generated list in HM6 and saves the new order to hao.txt.
        F6.Button4.PerformClick()
        AssertShuffled(Before, F6.HM6.Text)
        Assert.Equal(F6.HM6.Text, HaoTxt())
        ' Button5 does the same for the text list HM8 on tab 1.
        F6.TabControl1.SelectedIndex = 1
        F6.HM8.Text = Before
        F6.Button5.PerformClick()
        AssertShuffled(Before, F6.HM8.Text)
        Assert.Equal(F6.HM8.Text, HaoTxt())
        F6.Close()
    End Sub

    <Fact>
    Public Sub DuplicateRemovalKeepsTheFirstOfEachLine()
        Dim F6 = OpenForm6()
        ' The second 3 is dropped and first appearances keep their order 3, 1, 2; nothing is
        ' sorted.
        F6.HM8.Text = "3" & vbCrLf & "1" & vbCrLf & "3" & vbCrLf & "2"
        F6.Button6.PerformClick()
        Assert.Equal("3" & vbCrLf & "1" & vbCrLf & "2", F6.HM8.Text)
        Assert.Equal(F6.HM8.Text, HaoTxt())
        F6.Close()
    End Sub

    <Fact>
    Public Sub TextImportReadsGB2312AndSavesUtf8WithoutBlankLines()
        Dim Txt = Path.Combine(TempFolder(), "names.txt")
        ' The file is in GB2312 with an empty middle line and a trailing line break; the import
        ' must decode it, drop both blanks and count 2 names.
        File.WriteAllText(Txt, "张三" & vbCrLf & vbCrLf & "李四" & vbCrLf, System.Text.Encoding.GetEncoding("GB2312"))
        Dim F6 = OpenForm6()
        Assert.Equal({"Congratulations, a total of successful import2"}, Modal(AddressOf F6.B2.PerformClick, Pick(Txt)))
        Assert.Equal("张三" & vbCrLf & "李四", F6.HM8.Text)
        ' HaoTxt reads hao.txt as UTF-8, so the import has to re-encode what it saves.
        Assert.Equal(F6.HM8.Text, HaoTxt())
        ' HM7 keeps pointing at shuju/hao.txt, the file the imported list is saved to.
        Assert.Equal("shuju/hao.txt", F6.HM7.Text)
        ' Cancelling the dialog later imports nothing.
        Assert.Empty(Modal(AddressOf F6.B2.PerformClick, AddressOf Cancel))
        ' An empty file still completes the import and reports 0 names.
        File.WriteAllText(Txt, "")
        Assert.Equal({"Congratulations, a total of successful import0"}, Modal(AddressOf F6.B2.PerformClick, Pick(Txt)))
        F6.Close()
    End Sub

    <Fact>
    Public Sub PictureImportMakesThumbnailsAndRefusesTheOutputFolder()
        Dim Folder = TempFolder()
        ' An 800x600 JPEG at the top and a 300x1000 PNG in a subfolder; the text file beside them
        ' is not a picture and must not be counted.
        Directory.CreateDirectory(Folder & "/sub")
        Using Big As New Bitmap(800, 600), Tall As New Bitmap(300, 1000)
            Big.Save(Folder & "/a.jpg", Imaging.ImageFormat.Jpeg)
            Tall.Save(Folder & "/sub/b.png", Imaging.ImageFormat.Png)
        End Using
        File.WriteAllText(Folder & "/notes.txt", "")
        Dim F6 = OpenForm6()
        F6.TabControl1.SelectedIndex = 3
        F6.FolderBrowserDialog1.SelectedPath = Folder
        Assert.Equal({"Congratulations, a total of successful import2pictures"}, Modal(AddressOf F6.B3.PerformClick, Pick()))
        Using A = Image.FromFile(Shuju("tu/a.jpg")), B = Image.FromFile(Shuju("tu/sub/b.png"))
            ' Thumbnails keep their aspect ratio with the longer side at 500: 800x600 scales by
            ' 500/800 to 500x375, and 300x1000 by 500/1000 to 150x500, with the subfolder kept
            ' under shuju/tu.
            Assert.Equal(New Size(500, 375), A.Size)
            Assert.Equal(New Size(150, 500), B.Size)
        End Using
        ' ImgStr.txt holds the names without extension, one per line, and ImgStrAll.txt the full
        ' paths rooted at /shuju/tu/, each line ending in a line break.
        Assert.Equal("a" & vbCrLf & "b" & vbCrLf, File.ReadAllText(Shuju("ImgStr.txt")))
        Assert.Equal("/shuju/tu/a.jpg" & vbCrLf & "/shuju/tu/sub/b.png" & vbCrLf, File.ReadAllText(Shuju("ImgStrAll.txt")))
        Assert.Equal("a" & vbCrLf & "b" & vbCrLf, F6.HM10.Text)
        Assert.Equal("/shuju/tu/", F6.HM9.Text)
        ' Choosing the output folder itself as the source is refused without any message box, and
        ' the earlier thumbnails stay in place.
        F6.FolderBrowserDialog1.SelectedPath = Shuju("tu")
        Assert.Empty(Modal(AddressOf F6.B3.PerformClick, Pick()))
        Assert.True(File.Exists(Shuju("tu/a.jpg")))
        F6.Close()
    End Sub

    <Fact>
    Public Sub YesHandsTheListOrTheFolderToForm2()
        Dim F6 = OpenForm6()
        F6.HM7.Text = "shuju/mine.txt"
        ' The blank line and the trailing line break must be gone from hao.txt after Button1.
        F6.HM8.Text = "a" & vbCrLf & vbCrLf & "b" & vbCrLf
        ' Button1 passes HM7 to Form2's T3 and saves HM8 to hao.txt.
        F6.Button1.PerformClick()
        Assert.Equal("shuju/mine.txt", MainWindow.T3.Text)
        Assert.Equal("a" & vbCrLf & "b", HaoTxt())
        F6 = OpenForm6()
        ' On the picture tab Button1 passes the folder in HM9 to T3 instead.
        F6.TabControl1.SelectedIndex = 3
        F6.HM9.Text = "/shuju/tu/"
        F6.Button1.PerformClick()
        Assert.Equal("/shuju/tu/", MainWindow.T3.Text)
    End Sub

    <Fact>
    Public Sub TabsSetForm2sMode()
        Dim F6 = OpenForm6()
        ' The picture tab checks T119b on Form2, and the Excel tab checks T119a, so list mode also
        ' covers the Excel list.
        F6.TabControl1.SelectedIndex = 3
        Assert.True(MainWindow.T119b.Checked)
        F6.TabControl1.SelectedIndex = 2
        Assert.True(MainWindow.T119a.Checked)
        F6.Close()
    End Sub

    <Fact>
    Public Sub ReadAnyTextFileReadsTheCharsetGiven()
        Dim Folder = TempFolder()
        File.WriteAllText(Folder & "/gb.txt", "张三", System.Text.Encoding.GetEncoding("GB2312"))
        File.WriteAllText(Folder & "/utf.txt", "李四", New System.Text.UTF8Encoding(False))
        ' ReadAnyTextFile works on a Form6 that is never shown; it decodes in the charset named
        ' and gives an empty string for a missing file instead of throwing.
        Dim F6 As New Form6
        Assert.Equal("张三", F6.ReadAnyTextFile(Folder & "/gb.txt", "GB2312"))
        Assert.Equal("李四", F6.ReadAnyTextFile(Folder & "/utf.txt", "utf-8"))
        Assert.Equal("", F6.ReadAnyTextFile(Folder & "/none.txt", "utf-8"))
    End Sub

    <Fact>
    Public Sub ExcelImportWritesFixedWidthColumns()
        Dim Names = Application.StartupPath & "/data/names.xls"
        Dim F6 = OpenForm6()
        F6.TabControl1.SelectedIndex = 2
        ' A sheet with no rows gives an empty list.
        Assert.Equal({"Congratulations, a total of successful import0"}, Modal(AddressOf F6.Button9.PerformClick, Pick(Application.StartupPath & "/data/headonly.xls")))
        Assert.True(F6.Button1.Enabled)
        ' names.xls yields four rows, the repeated 1 Li row among them, and the count matches.
        Assert.Equal({"Congratulations, a total of successful import4"}, Modal(AddressOf F6.Button9.PerformClick, Pick(Names)))
        ' The name column is padded to four characters, the width of Wang, and the columns are
        ' joined by two spaces; the header row is left out.
        Dim Rows = "1  Li  " & vbCrLf & "2  张三" & vbCrLf & "1  Li  " & vbCrLf & "3  Wang"
        Assert.Equal(Rows, F6.HM12.Text)
        Assert.Equal(Rows, F6.HM8.Text)
        Assert.Equal(Rows, HaoTxt())
        ' Unchecking HM13 keeps the header row No Name, and an HM14 of 1 joins the columns with
        ' one space.
        F6.HM13.Checked = False
        F6.HM14.Value = 1
        Modal(AddressOf F6.Button9.PerformClick, Pick(Names))
        Rows = "No Name" & vbCrLf & "1 Li  " & vbCrLf & "2 张三" & vbCrLf & "1 Li  " & vbCrLf & "3 Wang"
        Assert.Equal(Rows, F6.HM12.Text)
        ' Cancelling the dialog imports nothing.
        Assert.Empty(Modal(AddressOf F6.Button9.PerformClick, AddressOf Cancel))
        ' A workbook without Sheet1 gets Ban's message alone, the list stays as it was, and the
        ' buttons come back.
        F6.Button8.PerformClick()
        ' Rows takes the list as Button8 left it, so the checks below prove that a failed import
        ' changes neither HM12 nor hao.txt.
        Rows = HaoTxt()
        Dim Messages = Modal(AddressOf F6.Button9.PerformClick, Pick(Application.StartupPath & "/data/nosheet1.xls"))
        Assert.Contains("the spreadsheet name must be Sheet1", Assert.Single(Messages))
        Assert.Equal(Rows, F6.HM12.Text)
        Assert.Equal(Rows, HaoTxt())
        Assert.True(F6.Button1.Enabled)
        ' So does a file that no Excel version opens.
        Dim NoWorkbook = Path.Combine(TempFolder(), "list.xls")
        ' A plain text file named .xls opens as no workbook, and the first message must then be
        ' the hint about another program holding the file.
        File.WriteAllText(NoWorkbook, "1, Li")
        Messages = Modal(AddressOf F6.Button9.PerformClick, Pick(NoWorkbook))
        Assert.Contains("Please check if the spreadsheet has been opened by other programs", Messages(0))
        Assert.Equal(Rows, F6.HM12.Text)
        F6.Close()
    End Sub

    <Fact>
    Public Sub ExcelListDuplicateRemovalAndShuffle()
        Dim F6 = OpenForm6()
        F6.TabControl1.SelectedIndex = 2
        F6.HM12.Text = "3" & vbCrLf & "1" & vbCrLf & "3" & vbCrLf & "2"
        ' Button8 removes duplicates from the Excel list, keeping first appearances as Button6
        ' does for the text list.
        F6.Button8.PerformClick()
        Assert.Equal("3" & vbCrLf & "1" & vbCrLf & "2", F6.HM12.Text)
        Assert.Equal(F6.HM12.Text, HaoTxt())
        ' Thirty distinct lines make it all but sure that the shuffle changes their order.
        Dim Before = Join(Enumerable.Range(1, 30).Select(Function(N) CStr(N)).ToArray(), vbCrLf)
        F6.HM12.Text = Before
        F6.Button7.PerformClick()
        AssertShuffled(Before, F6.HM12.Text)
        ' Button7's shuffled result is copied to the text list HM8 and saved to hao.txt too.
        Assert.Equal(F6.HM12.Text, F6.HM8.Text)
        Assert.Equal(F6.HM12.Text, HaoTxt())
        F6.Close()
    End Sub
End Class
