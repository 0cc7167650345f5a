Imports System.Data.OleDb
Imports System.Management
Public Class Form7

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Nothing is written unless both new-password boxes hold identical text; on a mismatch the
        ' form stays open.
        If T18a.Text <> T18b.Text Then
            MsgBox("Two times the new password is not consistent")
        Else
            Call EditMiMa()
        End If
    End Sub

    Sub EditMiMa()
        Dim SqlObj As OleDbCommand
        Dim Cnn As New OleDbConnection
        Dim SqlStr As String
        Cnn.ConnectionString = DB_CnStr()
        Cnn.Open()
        Try
            ' The LTit caption picks the column: "LoginSettings" updates q154, and any other
            ' caption updates q18. Both updates touch only the row whose q0 is 1.
            If LTit.Text = "LoginSettings" Then
                SqlStr = "update qnbase set [q154]=? where [q0]=1"
            Else
                SqlStr = "update qnbase set [q18]=? where [q0]=1"
            End If

            SqlObj = New OleDbCommand(SqlStr, Cnn)
            ' OleDb binds "?" placeholders by position, so the parameter name is ignored.
            SqlObj.Parameters.AddWithValue("?", T18a.Text)
            SqlObj.ExecuteNonQuery()
            MsgBox("Congratulations, modify the password successfully.")
        Finally
            Cnn.Close()
        End Try
        Cnn = Nothing
        Close()
    End Sub

    ''' <summary>
    ''' Returns 0 when some qnbase row has Q18 equal to mKey, otherwise 1. For example, passing the
    ''' stored value yields 0.
    ''' </summary>
    Public Function mima(ByVal mKey As String)
        Dim SqlObj As OleDbCommand
        Dim Cnn As New OleDbConnection
        Dim SDataReader As OleDbDataReader
        Cnn.ConnectionString = DB_CnStr()
        Cnn.Open()
        Try
            SqlObj = New OleDbCommand("select * from qnbase where Q18=?", Cnn)
            SqlObj.Parameters.AddWithValue("?", mKey)
            SDataReader = SqlObj.ExecuteReader()
            If SDataReader.Read() Then
                mKey = 0
            Else
                mKey = 1
            End If
            SDataReader.Close()
        Finally
            Cnn.Close()
        End Try
        Cnn = Nothing
        Return mKey
    End Function
    Public Function DB_CnStr() As String
        ' Expects db.mdb in the executable's folder.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function
End Class
