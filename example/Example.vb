' Module1 in use as the program's forms use it.
' Arguments: connection string, APPID, SYSID, MODULEID, message key, date (yyyymmdd), time (hh:mm:ss).
Module Example
    Sub Main(ByVal args() As String)
        wipcon_site = args(0)
        ' LoadMessage must run before getMessage, check_date and check_time; the tests show that a
        ' key it did not load gives an empty string.
        LoadMessage(wipcon_site, args(1), args(2), args(3))
        Console.WriteLine("getMessage(" & args(4) & "): " & getMessage(args(4)))
        ' 0099 plus one gives 0100, because the result is padded to four digits.
        Console.WriteLine("IncSNO(0099): " & IncSNO("0099"))
        Console.WriteLine("GetSystemDate: " & GetSystemDate() & "  GetSystemTime: " & GetSystemTime())
        Console.WriteLine("cheng_date(20261216): " & cheng_date("20261216") & "  cheng_datetost: " & cheng_datetost("2026/12/16"))
        Console.WriteLine("get_filit(A,B,C; 1): " & get_filit("A,B,C", 1) & "  get_filitB(A-B-C; 2): " & get_filitB("A-B-C", 2))
        Console.WriteLine("check_date(" & args(5) & "): " & check_date(args(5)))
        Console.WriteLine("check_time(" & args(6) & "): " & check_time(args(6)))
        ' The grid gets its columns and a data row before Grid_init, which makes every column
        ' read-only and silver; get_Grid_index("QTY") then gives 1, the second column.
        Dim grid As New C1.Win.C1FlexGrid.C1FlexGrid With {.Dock = DockStyle.Fill}
        grid.Columns.Add("lot", "LOT")
        grid.Columns.Add("qty", "QTY")
        grid.Columns.Add("line", "LINE")
        grid.Rows.Add("L0001", 10, "A")
        Grid_init(grid)
        Console.WriteLine("get_Grid_index(QTY): " & get_Grid_index("QTY", grid))
        Dim form As New Form With {.Text = "MSCP2001 grid"}
        form.Controls.Add(grid)
        ' Application.Run blocks until the window is closed.
        Application.Run(form)
    End Sub
End Module
