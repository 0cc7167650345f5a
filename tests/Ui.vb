Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: Form2's default instance, the files beside the program, db.mdb, and the
' modal windows (message boxes and dialogs) that they answer as a user does.
Module Ui
    ReadOnly Property MainWindow As Form2
        Get
            Return Global.LuckyDraw.My.MyProject.Forms.Form2
        End Get
    End Property

    Function Shuju(ByVal Name As String) As String
        Return Application.StartupPath & "/shuju/" & Name
    End Function

    Function HaoTxt() As String
        Return File.ReadAllText(Shuju("hao.txt"), System.Text.Encoding.UTF8)
    End Function

    Function Lines(ByVal Text As String) As String()
        Return Split(Text, vbCrLf)
    End Function

    Function TempFolder() As String
        Dim Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Function Db(ByVal Sql As String) As Object
        Using Connection As New SqliteConnection("Data Source=" & Application.StartupPath & "/db.mdb")
            Connection.Open()
            Using Command As New SqliteCommand(Sql, Connection)
                Return Command.ExecuteScalar()
            End Using
        End Using
    End Function

    Function Setting(ByVal Name As String) As String
        Dim Value = Db("select " & Name & " from qnbase where Q0=1")
        Return If(IsDBNull(Value), Nothing, CStr(Value))
    End Function

    ' Every test starts on the shipped state: settings unset, an empty list, Form2 in list mode.
    Sub Fresh()
        Db("update qnbase set Q18=NULL, Q41=NULL, Q95=NULL, Q96=NULL, Q97=NULL, Q99=NULL, Q154=NULL")
        File.WriteAllText(Shuju("hao.txt"), "")
        MainWindow.T3.Text = "shuju/hao.txt"
        MainWindow.T119a.Checked = True
    End Sub

    Function OpenForm6() As Form6
        Dim F6 As New Form6
        F6.Show()
        Return F6
    End Function

    ' Runs Act. Each modal window that opens meanwhile is handed to OnOpen, a message box only
    ' has its text kept, and then it is closed. Returns the texts of the message boxes.
    Function Modal(ByVal Act As Action, Optional ByVal OnOpen As Action(Of Form) = Nothing) As List(Of String)
        Dim Seen As New List(Of Form), Messages As New List(Of String)
        Dim Ticker As New Timer With {.Interval = 50}
        AddHandler Ticker.Tick, Sub()
                                    For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Not F.Modal OrElse Seen.Contains(F) Then Continue For
                                        Seen.Add(F)
                                        Dim Text = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        If Text IsNot Nothing Then
                                            Messages.Add(CStr(Text.GetValue(F)))
                                        ElseIf OnOpen IsNot Nothing Then
                                            OnOpen(F)
                                        End If
                                        If F.DialogResult = DialogResult.None Then F.Close()
                                    Next
                                End Sub
        Ticker.Start()
        Try
            Act()
        Finally
            Ticker.Dispose()
        End Try
        Return Messages
    End Function

    ' Answers a file or folder dialog: types the file name, when one is given, and confirms.
    Function Pick(Optional ByVal FileName As String = Nothing) As Action(Of Form)
        Return Sub(F)
                   If FileName IsNot Nothing Then F.Controls.OfType(Of ComboBox).First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   F.Controls.OfType(Of Button).First(Function(B) B.Text = "Open" OrElse B.Text = "OK").PerformClick()
               End Sub
    End Function

    ' Answers a file dialog with Cancel.
    Sub Cancel(ByVal F As Form)
        F.Controls.OfType(Of Button).First(Function(B) B.Text = "Cancel").PerformClick()
    End Sub

    Sub AssertShuffled(ByVal Before As String, ByVal After As String)
        Assert.NotEqual(Before, After)
        Assert.Equal(Lines(Before).OrderBy(Function(L) L), Lines(After).OrderBy(Function(L) L))
    End Sub
End Module
