' Stand-in for the Access database engine (Jet OLE DB provider), which this machine lacks: the OleDb
' classes with the members that the program calls, handing on to SQLite (Mono.Data.Sqlite) on the file
' that the connection string's Data Source names. The Access SQL of the program becomes SQLite's.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Sqlite = New SqliteConnection("Data Source=" & CStr(builder("Data Source")))
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose()
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Sqlite As SqliteCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            ' TOP n becomes LIMIT n at the end.
            Dim top As Match = Regex.Match(sql, "\bTOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If top.Success Then sql = sql.Remove(top.Index, top.Length) & " LIMIT " & top.Groups(1).Value
            ' A #year-month-day h:m:s# date becomes text that the reader's GetDateTime reads.
            sql = Regex.Replace(sql, "#([^#]+)#", Function(m) "'" & Date.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss") & "'")
            Sqlite = New SqliteCommand(sql, connection.Sqlite)
        End Sub

        ' The ? placeholders stay; SQLite binds them by position.
        Public ReadOnly Property Parameters() As SqliteParameterCollection
            Get
                Return Sqlite.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Sqlite.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Sqlite As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Sqlite = reader
        End Sub

        Public Function Read() As Boolean
            Return Sqlite.Read()
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            Return Sqlite.GetInt32(i)
        End Function

        Public Function GetDateTime(ByVal i As Integer) As Date
            Return Sqlite.GetDateTime(i)
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return Sqlite.GetString(i)
        End Function

        Public Function GetDouble(ByVal i As Integer) As Double
            Return Sqlite.GetDouble(i)
        End Function

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

End Namespace
