Public Class Form2
    ''' <summary>
    ''' Form6 reads T3, T119a and T119b of this default instance and writes them back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using F6 As New Form6
            F6.ShowDialog()
        End Using
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Using F7 As New Form7
            F7.ShowDialog()
        End Using
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Form7 saves to q154 instead of q18 when LTit reads LoginSettings.
        Using F7 As New Form7
            F7.LTit.Text = "LoginSettings"
            F7.ShowDialog()
        End Using
    End Sub
End Class
