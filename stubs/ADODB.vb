' Stand-in for ADO (COM, Windows only): the ADODB members that Form6 calls. Connection and
' Recordset read an Excel workbook, as Jet's Excel driver does, through ExcelDataReader; Stream
' reads a text file in a charset, and CreateObject("adodb.stream") finds it by its ProgId.
Imports ExcelDataReader

Namespace Global.ADODB

    Public Class Connection
        Public Property ConnectionString As String
        Friend ReadOnly Sheets As New Dictionary(Of String, List(Of Object()))(StringComparer.OrdinalIgnoreCase)

        ' Reads every sheet of the workbook named by Data Source, and throws when it is none.
        Public Sub Open()
            Dim Builder As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Sheets.Clear()
            Using File = System.IO.File.OpenRead(CStr(Builder("Data Source"))), Reader = ExcelReaderFactory.CreateReader(File)
                Do
                    Dim Rows As New List(Of Object())
                    While Reader.Read()
                        Dim Row(Reader.FieldCount - 1) As Object
                        Reader.GetValues(Row)
                        Rows.Add(Row)
                    End While
                    Sheets(Reader.Name) = Rows
                Loop While Reader.NextResult()
            End Using
        End Sub

        Public Sub Close()
            Sheets.Clear()
        End Sub
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

    Public Class Recordset
        Friend Table As DataTable

        ' Takes the sheet of "Select * from [Name$]". As HDR=Yes asks, the first row names the
        ' columns; as IMEX=1 asks, values come as text and empty cells as DBNull.
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Connection, ByVal CursorType As Integer, ByVal LockType As Integer)
            Dim Sql As String = CStr(Source)
            Dim Name As String = Sql.Substring(Sql.IndexOf("[") + 1, Sql.IndexOf("$]") - Sql.IndexOf("[") - 1)
            If Not ActiveConnection.Sheets.ContainsKey(Name) Then Throw New ArgumentException("The workbook has no sheet named '" & Name & "'.")
            Dim Rows As List(Of Object()) = ActiveConnection.Sheets(Name)
            Table = New DataTable
            For i As Integer = 0 To If(Rows.Count = 0, -1, Rows(0).Length - 1)
                Table.Columns.Add(If(IsNothing(Rows(0)(i)), "F" & (i + 1), CStr(Rows(0)(i))))
            Next
            For r As Integer = 1 To Rows.Count - 1
                Table.Rows.Add(Rows(r).Select(Function(v) If(IsNothing(v) OrElse CStr(v) = "", CObj(DBNull.Value), CStr(v))).ToArray())
            Next
        End Sub
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

    <System.Runtime.InteropServices.ProgId("ADODB.Stream")>
    Public Class Stream
        Public Property Charset As String
        Public Property Type As Integer
        Private Text As String

        Public Sub Open()
        End Sub

        Public Sub LoadFromFile(ByVal FileName As String)
            Text = System.IO.File.ReadAllText(FileName, System.Text.Encoding.GetEncoding(Charset))
        End Sub

        Public Function ReadText() As String
            Return Text
        End Function

        Public Sub Close()
        End Sub
    End Class

End Namespace
