Imports System.Data.OleDb

''' <summary>
''' Settings kept in the table konfigurace (name, value) of the program's database.
''' </summary>
Public Class Konfigurace

    ' Gives "" when the setting has no row.
    Public Shared Function getKonf(ByVal name As String) As String
        ' Starts as "" so that a failed query also gives "", after the message box, and NovaVaha
        ' then turns that through Val into port 0.
        getKonf = ""
        Dim conn As New OleDbConnection(database.ConnStr)
        Dim comm As New OleDbCommand("SELECT [value] FROM konfigurace WHERE [name] = ?", conn)
        ' OleDb binds the single ? by position, so the parameter name is never matched against the
        ' SQL.
        comm.Parameters.AddWithValue("@name", name)
        Try
            conn.Open()
            Dim myResultSet As OleDbDataReader = comm.ExecuteReader
            If myResultSet.Read Then getKonf = myResultSet.GetString(0)
            myResultSet.Close()
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Function

    ' Gives True when the value was written.
    Public Shared Function setKonf(ByVal name As String, ByVal value As String) As Boolean
        ' False covers both a name with no row and a failure shown in the message box.
        setKonf = False
        Dim conn As New OleDbConnection(database.ConnStr)
        Dim comm As New OleDbCommand("UPDATE konfigurace SET [value] = ? WHERE [name] = ?", conn)
        ' Parameters are added in the order of the ? marks, value first and name second, because
        ' binding is by position.
        comm.Parameters.AddWithValue("@value", value)
        comm.Parameters.AddWithValue("@name", name)
        Try
            conn.Open()
            ' UPDATE only changes rows that already exist, so a name with no row gives 0 affected
            ' rows and False, and no row is ever added.
            setKonf = comm.ExecuteNonQuery > 0
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Function

End Class
