' Stand-in for the Jet 4.0 OLE DB provider, which can't be had here: the System.Data.OleDb
' members that the forms call, doing the work on SQLite through Mono.Data.Sqlite. Compiled into
' the program, where it wins over Mono's own System.Data.OleDb, which is not implemented.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Connection As SqliteConnection

        ' Only Data Source is used: db.mdb is an SQLite file, and Jet's password is ignored.
        Public Sub Open()
            Dim Builder As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Connection = New SqliteConnection("Data Source=" & CStr(Builder("Data Source")))
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ' OLE DB binds parameters by position, whatever their name.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public ReadOnly Parameters As New OleDbParameterCollection
        Private ReadOnly CommandText As String
        Private ReadOnly Connection As OleDbConnection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Private Function SqliteCommand() As SqliteCommand
            Dim Command As New SqliteCommand(CommandText, Connection.Connection)
            For Each Value In Parameters.Values
                Command.Parameters.Add(New SqliteParameter With {.Value = Value})
            Next
            Return Command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return SqliteCommand().ExecuteNonQuery()
        End Function

        ' The rows are read at once and SQLite's reader is closed, so that, as with Jet, other
        ' connections can write while this reader is still open.
        Public Function ExecuteReader() As OleDbDataReader
            Dim Table As New DataTable
            Using Reader = SqliteCommand().ExecuteReader()
                Table.Load(Reader)
            End Using
            Return New OleDbDataReader(Table)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Table As DataTable
        Private Index As Integer = -1

        Friend Sub New(ByVal table As DataTable)
            Me.Table = table
        End Sub

        Public Function Read() As Boolean
            Index += 1
            Return Index < Table.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Table.Rows(Index)(name)
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        ' Fills the named table with the rows of an ADODB.Recordset.
        Public Function Fill(ByVal dataSet As DataSet, ByVal ADODBRecordSet As Object, ByVal srcTable As String) As Integer
            Dim Table As DataTable = DirectCast(ADODBRecordSet, ADODB.Recordset).Table.Copy()
            Table.TableName = srcTable
            dataSet.Tables.Add(Table)
            Return Table.Rows.Count
        End Function
    End Class

End Namespace
