Imports System.Data.OleDb

''' <summary>
''' Window listing every row of vazeni in ListView1, newest first, filled once in Load.
''' </summary>
Public Class prehled

    Private Sub prehled_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim conn As New OleDbConnection(database.ConnStr)
        ' All weighings, newest first.
        Dim comm As New OleDbCommand("SELECT * FROM vazeni ORDER BY id DESC", conn)
        Dim myResultSet As OleDbDataReader
        Try
            conn.Open()
            myResultSet = comm.ExecuteReader
            ListView1.BeginUpdate()
            While myResultSet.Read
                ' The getters fix the types of the first five columns as integer, date, integer,
                ' text and double; a column of another type throws, and the Catch shows the
                ' message.
                ListView1.Items.Add(New ListViewItem(New String() {myResultSet.GetInt32(0).ToString, myResultSet.GetDateTime(1).ToString, _
                    myResultSet.GetInt32(2).ToString, myResultSet.GetString(3), myResultSet.GetDouble(4).ToString}))
            End While
            ListView1.EndUpdate()
            myResultSet.Close()
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Sub

End Class
