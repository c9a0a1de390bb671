''' <summary>
''' Runs message tests against a PostgreSQL database: Put deletes and re-inserts a SYS_MESSAGE row
''' under fixed APP and SYS ids, so reruns keep one row per key, and LoadMessage must expose the
''' empty-module key 09001 and the MOD key 20001 but give an empty string for the OTHER key 20002.
''' Check counts message boxes by starting a Windows Forms timer that closes every open form each
''' 300 ms; its Tick runs only while the thread pumps messages, as a modal box does. The date and
''' time test expects no box for two valid values and exactly one for each of four bad ones.
''' </summary>
Public Class MessageTests
    Const Link As String = "Host=localhost;Username=mscp;Password=mscp;Database=mscp"
    Private boxes As Integer

    Private Shared Sub Put(ByVal id As String, ByVal moduleid As String, ByVal text As String)
        Using conn As New Npgsql.NpgsqlConnection(Link)
            conn.Open()
            Dim cmd As New Npgsql.NpgsqlCommand("DELETE FROM SYS_MESSAGE WHERE MESSAGE_ID = @id; INSERT INTO SYS_MESSAGE VALUES (@id, @app, @sys, @mod, @text)", conn)
            cmd.Parameters.AddWithValue("id", id)
            cmd.Parameters.AddWithValue("app", "APP")
            cmd.Parameters.AddWithValue("sys", "SYS")
            cmd.Parameters.AddWithValue("mod", moduleid)
            cmd.Parameters.AddWithValue("text", text)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Runs a check with a timer that closes and counts any message box it shows.
    Private Function Check(ByVal checker As Func(Of String, Boolean), ByVal value As String) As Boolean
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   f.Close()
                                   boxes += 1
                               Next
                           End Sub
        t.Start()
        Check = checker(value)
        t.Dispose()
    End Function

    <Fact>
    Public Sub LoadMessage_reads_system_and_own_module_keys()
        Put("09001", "", "system text")
        Put("20001", "MOD", "own text")
        Put("20002", "OTHER", "other text")
        LoadMessage(Link, "APP", "SYS", "MOD")
        Assert.Equal("system text", getMessage("09001"))
        Assert.Equal("own text", getMessage("20001"))
        Assert.Equal("", getMessage("20002"))
    End Sub

    <Fact>
    Public Sub check_date_and_check_time_show_a_message_on_a_bad_value()
        LoadMessage(Link, "APP", "SYS", "MOD")
        Assert.NotEqual("", getMessage("00012"))
        Assert.NotEqual("", getMessage("00013"))
        Assert.True(Check(AddressOf check_date, "20261216"))
        Assert.True(Check(AddressOf check_time, "12:30:45"))
        Assert.Equal(0, boxes)
        Assert.False(Check(AddressOf check_date, "2026121"))
        Assert.False(Check(AddressOf check_date, "20261332"))
        Assert.False(Check(AddressOf check_time, "12-30-45"))
        Assert.False(Check(AddressOf check_time, "12:30-45"))
        Assert.Equal(4, boxes)
    End Sub
End Class
