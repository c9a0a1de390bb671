<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
''' <summary>
''' The assembly attribute above runs the test classes one after another, so tests that load
''' messages into the shared module never overlap.
''' </summary>
Public Class PlainTests
    <Fact>
    Public Sub IncSNO_pads_to_four_digits_and_wraps_to_one()
        Assert.Equal("0100", IncSNO("0099"))
        ' 9999 plus one would need five digits; the expected 0001 shows the counter wraps to one,
        ' not zero.
        Assert.Equal("0001", IncSNO("9999"))
    End Sub
    <Fact>
    Public Sub GetSystemDate_and_GetSystemTime_give_now()
        ' Reading Now before and after the calls lets the check pass when the clock ticks over a
        ' second between them.
        Dim before As Date = Now
        Dim d As String = GetSystemDate()
        Dim t As String = GetSystemTime()
        Dim after As Date = Now
        Assert.Contains(d, {before.ToString("yyyyMMdd"), after.ToString("yyyyMMdd")})
        Assert.Contains(t, {before.ToString("HH\:mm\:ss"), after.ToString("HH\:mm\:ss")})
    End Sub
    <Fact>
    Public Sub cheng_date_and_cheng_datetost_convert_both_ways()
        ' The padded input requires cheng_date to trim spaces before inserting the slashes.
        Assert.Equal("2026/12/16", cheng_date(" 20261216 "))
        Assert.Equal("20261216", cheng_datetost("2026/12/16"))
    End Sub
    <Fact>
    Public Sub get_filit_and_get_filitB_give_a_field()
        Assert.Equal("B", get_filit("A,B,C", 1))
        Assert.Equal("C", get_filitB("A-B-C", 2))
        ' Field 2 of a two-field list is past the end, so it must throw rather than give an empty
        ' string.
        Assert.Throws(Of IndexOutOfRangeException)(Function() get_filit("A,B", 2))
    End Sub
End Class
