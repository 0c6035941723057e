''' <summary>
''' The program's Access database: the file vaha.mdb in the working folder (tables in vaha.sql).
''' </summary>
Public Class database

    Public Const ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=vaha.mdb"

End Class
