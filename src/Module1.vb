''' <summary>
''' Shared helpers for a Windows Forms app: global session fields, zero-padded date and time
''' strings, a four-digit sequence counter, message text loaded from SYS_MESSAGE into errorarry and
''' looked up by five-character code, date and time checks that show those messages, and C1FlexGrid
''' column helpers. LoadMessage has to fill errorarry before getMessage, check_date or check_time
''' run, because getMessage walks that array.
''' </summary>
Public Module Module1
    Public wipcon_site As String
    Public engcon_site As String
    Public report_path = "c:\REPORT\"
    Public errorarry() As String
    Public userid As String
    Public username As String
    Public limitButtons As String
    Public next_wpage As String
    Public view_doctype As String
    ''' <summary>
    ''' Builds a 24-hour "HH:MM:SS" string by padding each part below 10 with a leading zero, so
    ''' 9:05:07 becomes "09:05:07".
    ''' </summary>
    Public Function GetSystemTime()
        Dim sHour, SMINUTE, sSECOND
        sHour = Hour(Now)
        SMINUTE = Minute(Now)
        sSECOND = Second(Now)
        If sHour < 10 Then
            sHour = "0" & sHour
        End If
        If SMINUTE < 10 Then
            SMINUTE = "0" & SMINUTE
        End If
        If sSECOND < 10 Then
            sSECOND = "0" & sSECOND
        End If
        Return sHour & ":" & SMINUTE & ":" & sSECOND
    End Function
    ''' <summary>
    ''' Adds one to the numeric value and left-pads it to four digits, so "0009" gives "0010".
    ''' Reaching exactly 10000 wraps to "0001", not "0000".
    ''' </summary>
    Public Function IncSNO(ByVal STSNO) As String
        Dim NewSNO As Decimal
        Dim Str1
        NewSNO = CDec(STSNO) + 1
        Str1 = CStr(NewSNO)
        If NewSNO = 10000 Then
            Return "0001"
        Else
            If Len(Str1) = 1 Then
                Return "000" & Str1
            ElseIf Len(Str1) = 2 Then
                Return "00" & Str1
            ElseIf Len(Str1) = 3 Then
                Return "0" & Str1
            Else
                Return Str1
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns the date as yyyyMMdd with no separators; month 3 and day 5 become "03" and "05".
    ''' </summary>
    Public Function GetSystemDate()
        Dim sYear, sMONTH, sDAY
        sYear = Year(Now)
        sMONTH = Month(Now)
        sDAY = Day(Now)
        If sMONTH < 10 Then
            sMONTH = "0" & sMONTH
        End If
        If sDAY < 10 Then
            sDAY = "0" & sDAY
        End If
        Return sYear & sMONTH & sDAY
    End Function
    ''' <summary>
    ''' Each entry is "code,text". The five-character code is compared, and the text is taken from
    ''' position 7, after the comma. The loop does not stop early, so the last match wins. When
    ''' nothing matches, the result is "".
    ''' </summary>
    Public Function getMessage(ByVal st1 As String)
        Dim i As Integer
        Dim sreturn
        sreturn = ""
        For i = 0 To errorarry.Length - 1
            If st1 = Left(errorarry(i), 5) Then
                sreturn = Mid(errorarry(i), 7)
            End If
        Next
        Return sreturn
    End Function
    ''' <summary>
    ''' Replaces errorarry with the global messages plus the ones for this app, system and module.
    ''' MESSAGE_ID is compared as a string, so '00012' &lt; '10000' holds. Single quotes are doubled
    ''' before they are embedded.
    ''' </summary>
    Public Sub LoadMessage(ByVal slink As String, ByVal APPID As String, ByVal SYSID As String, ByVal MODULEID As String)
        Dim I As Integer
        Dim myTable As DataTable
        Dim db As eip.[Class].DB.oleDB = New eip.[Class].DB.oleDB(slink)
        Dim Sql As String

        Sql = "select * from SYS_MESSAGE where MESSAGE_ID < '10000' or (APPID = '" & Replace(APPID, "'", "''") & "' and SYSID = '" & Replace(SYSID, "'", "''") & "' and MODULEID = '" & Replace(MODULEID, "'", "''") & "')"
        myTable = db.eipDT(Sql, "SYS_MESSAGE")
        ' If no rows come back, this gives an empty array, and getMessage then returns "".
        ReDim errorarry(myTable.Rows.Count - 1)
        For I = 0 To myTable.Rows.Count - 1
            ' Column 0 is the code and column 4 is the text, in the form getMessage expects.
            errorarry(I) = myTable.Rows(I)(0) + "," + myTable.Rows(I)(4)
        Next
        myTable = Nothing
        db.eipCloseConnect()
    End Sub
    ''' <summary>
    ''' Returns field i1 of the comma-split string. An index past the last field throws.
    ''' </summary>
    Public Function get_filit(ByVal st1 As String, ByVal i1 As Integer) As String
        Dim getArray() As String
        getArray = Split(st1, ",")
        Return getArray(i1)
    End Function
    Public Function get_filitB(ByVal st1 As String, ByVal i1 As Integer) As String
        Dim getArray() As String
        getArray = Split(st1, "-")
        Return getArray(i1)
    End Function
    ''' <summary>
    ''' Converts "12345678" to "1234/56/78": the first four characters, then the first two of the
    ''' last four, then the last two.
    ''' </summary>
    Public Function cheng_date(ByVal st1 As String)
        Return Left(Trim(st1), 4) & "/" & Left(Right(Trim(st1), 4), 2) & "/" & Right(Trim(st1), 2)
    End Function
    ''' <summary>
    ''' Does the reverse: "1234/56/78" becomes "12345678", with the month taken from the last five
    ''' characters.
    ''' </summary>
    Public Function cheng_datetost(ByVal st1 As String)
        Return Left(Trim(st1), 4) & Left(Right(Trim(st1), 5), 2) & Right(Trim(st1), 2)
    End Function
    ''' <summary>
    ''' The length is checked before trimming. Anything that CDate cannot parse in slash form shows
    ''' message 00012 and returns False.
    ''' </summary>
    Public Function check_date(ByVal st1 As String) As Boolean
        Dim d As Date
        check_date = True
        If Len(st1) <> 8 Then
            MsgBox(getMessage("00012"))
            check_date = False
            Exit Function
        End If
        Try
            d = CDate(cheng_date(st1))
        Catch ex As Exception
            MsgBox(getMessage("00012"))
            check_date = False
        End Try
    End Function
    ''' <summary>
    ''' Only the length and the colons at the third and sixth positions are checked, so "99:99:99"
    ''' passes.
    ''' </summary>
    Public Function check_time(ByVal st1 As String) As Boolean
        check_time = True
        If Len(st1) <> 8 Then
            MsgBox(getMessage("00013"))
            check_time = False
            Exit Function
        End If
        If Left(Right(Trim(st1), 6), 1) <> ":" Then
            MsgBox(getMessage("00013"))
            check_time = False
            Exit Function
        End If
        If Left(Right(Trim(st1), 3), 1) <> ":" Then
            MsgBox(getMessage("00013"))
            check_time = False
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Matches st1 against the trimmed captions in row 0. When no caption matches, it returns 0,
    ''' the same as a match in the first column.
    ''' </summary>
    Public Function get_Grid_index(ByVal st1 As String, ByVal g1 As C1.Win.C1FlexGrid.C1FlexGrid) As Integer
        Dim I As Integer
        For I = 0 To g1.Cols.Count - 1
            If Trim(CStr(g1.GetData(0, I))) = st1 Then
                get_Grid_index = I
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Makes every column read-only with a silver background. The function never sets its result,
    ''' so it returns 0.
    ''' </summary>
    Public Function Grid_init(ByVal g1 As C1.Win.C1FlexGrid.C1FlexGrid) As Integer
        Dim I As Integer
        For I = 0 To g1.Cols.Count - 1
            g1.Cols(I).AllowEditing = False
            g1.Cols(I).StyleNew.BackColor = Color.Silver
        Next
    End Function
End Module
