''' <summary>
''' Checks Form7's password change: two differing entries show a message and save nothing, while
''' matching ones go to Q18, or to Q154 when the title reads LoginSettings, and mima checks against
''' the password saved in Q18.
''' </summary>
Public Class Form7Tests
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>
    ''' Shows a Form7 with the given title, types both entries and clicks Button1, returning the
    ''' message box texts.
    ''' </summary>
    Private Function ChangePassword(ByVal Title As String, ByVal First As String, ByVal Again As String) As List(Of String)
        Dim F7 As New Form7
        F7.LTit.Text = Title
        F7.Show()
        F7.T18a.Text = First
        F7.T18b.Text = Again
        Return Modal(AddressOf F7.Button1.PerformClick)
    End Function

    <Fact>
    Public Sub DifferentEntriesSaveNothing()
        Assert.Equal({"Two times the new password is not consistent"}, ChangePassword("LTit", "abc", "abd"))
        Assert.Null(Setting("Q18"))
    End Sub

    <Fact>
    Public Sub YesSavesThePasswordOrTheLoginPassword()
        Assert.Equal({"Congratulations, modify the password successfully."}, ChangePassword("LTit", "abc", "abc"))
        Assert.Equal("abc", Setting("Q18"))
        Assert.Null(Setting("Q154"))
        ChangePassword("LoginSettings", "log1", "log1")
        Assert.Equal("log1", Setting("Q154"))
        Assert.Equal("abc", Setting("Q18"))
    End Sub

    <Fact>
    Public Sub MimaChecksTheSavedPassword()
        ChangePassword("LTit", "abc", "abc")
        ' mima gives 0 for the saved password and 1 for any other.
        Assert.Equal(0, CInt(New Form7().mima("abc")))
        Assert.Equal(1, CInt(New Form7().mima("abd")))
    End Sub
End Class
