' Stand-in for the company's own database class eip.[Class].DB.oleDB: it hands the work to PostgreSQL through Npgsql.
Namespace eip.[Class].DB
    Public Class oleDB
        Private conn As Npgsql.NpgsqlConnection
        Public Sub New(ByVal slink As String)
            conn = New Npgsql.NpgsqlConnection(slink)
            conn.Open()
        End Sub
        Public Function eipDT(ByVal Sql As String, ByVal TableName As String) As DataTable
            Dim dt As New DataTable(TableName)
            Dim da As New Npgsql.NpgsqlDataAdapter(Sql, conn)
            da.Fill(dt)
            Return dt
        End Function
        Public Sub eipCloseConnect()
            conn.Close()
        End Sub
    End Class
End Namespace
