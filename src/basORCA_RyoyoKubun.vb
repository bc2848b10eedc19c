''' <summary>
''' Holds shared state for classifying a month of daily class codes and the per-class point values
''' that go with them. Bunseki_Iryokubun turns one comma-separated month of 31 day codes into up to
''' ten distinct slots, each with a day count and a per-day grid, in the arrays below. Get_Sys loads
''' a printer name and thirty point values from an INI file named after the executable in its
''' folder, and Put_Sys writes the same keys back. Get_Sys must run before intRyoyoTensu is read, or
''' every entry is still 0.
''' </summary>
Module basORCA_RyoyoKubun
    ''' <summary>
    ''' Set from the PrinterName key by Get_Sys and written back by Put_Sys; it stays empty when the
    ''' key is missing.
    ''' </summary>
    Public strDefaultPrinterName As String = ""
    ''' <summary>
    ''' Distinct class codes in first-seen order; slots 1 to 10 are used and index 0 is never
    ''' written.
    ''' </summary>
    Public intIryoKubun(10) As Integer
    ''' <summary>
    ''' Number of days counted for each slot of intIryoKubun, using the same 1-based slot index.
    ''' </summary>
    Public intIryoKubunLT(10) As Integer
    Public intIryoKubunCount As Integer
    ''' <summary>
    ''' Indexed by slot (1 to 10) and day (1 to 31), holding the code for that day; days with an
    ''' empty field stay 0.
    ''' </summary>
    Public intIryoData(10, 31) As Integer
    ''' <summary>
    ''' Point values indexed 1 to 30, matching the keys Tensu01 to Tensu30; index 0 is not loaded.
    ''' </summary>
    Public intRyoyoTensu(30) As Integer
    Public intIryokubunGT(30) As Integer

    ''' <summary>
    ''' Splits a comma-separated list of 31 daily codes into distinct classes and returns how many
    ''' it found. Example: "3,3,5" followed by empty days gives slot 1 = 3 with 2 days and slot 2 =
    ''' 5 with 1 day, and returns 2. Returns 0 if there are fewer than 31 fields, a field is not
    ''' numeric, or more than 10 classes appear. Each call starts from cleared slots, counts and days, and entries
    ''' written before a failure stay in place until the next call.
    ''' </summary>
    Public Function Bunseki_Iryokubun(ByVal strWData As String) As Integer
        Dim intCount As Integer = 0
        Dim intSetFlag As Integer = 0
        ' Slot of the current code; it carries over to later days while their field text matches
        ' strOldNo.
        Dim intDNumber As Integer = 0
        Dim strOldNo As String = ""
        Dim intVA As Integer = 0
        Dim intVI2 As Integer = 0
        Dim strRegSu() As String

        Try
            strOldNo = ""

            ' Each call describes one patient's month, so the slots, counts and days start cleared.
            Array.Clear(intIryoKubun, 0, intIryoKubun.Length)
            Array.Clear(intIryoKubunLT, 0, intIryoKubunLT.Length)
            Array.Clear(intIryoData, 0, intIryoData.Length)
            strRegSu = strWData.Split(","c)
            For intVI As Integer = 0 To 30 Step 1
                ' An empty field skips the day without changing strOldNo, so "3,,3" puts both 3s
                ' in one slot without a second lookup.
                If strRegSu(intVI).Length > 0 Then
                    ' The match is on the raw text, so "3" then "03" triggers a new lookup, but
                    ' both parse to 3 and land in the same slot.
                    If strOldNo <> strRegSu(intVI) Then
                        ' The string is compared as a number, so a non-numeric field throws here.
                        ' Zero and negative codes are stored as 0 and clear strOldNo, so the next
                        ' positive code is looked up again.
                        If strRegSu(intVI) > 0 Then
                            ' A fractional field such as "2.5" passes the comparison above but
                            ' fails here, and the call returns 0.
                            intVA = Integer.Parse(strRegSu(intVI))
                            strOldNo = strRegSu(intVI)
                        Else
                            intVA = 0
                            strOldNo = ""
                        End If
                        ' A zero code is looked up like any other, so zero days get a slot of
                        ' their own when first seen.
                        intSetFlag = 0
                        ' Searches the slots filled so far. An unmatched code takes the next free
                        ' slot, and an eleventh distinct class raises an index error that the catch
                        ' turns into 0.
                        For intVI2 = 1 To intCount Step 1
                            If intVA = intIryoKubun(intVI2) Then
                                intDNumber = intVI2
                                intSetFlag = 1
                                Exit For
                            End If
                        Next
                        If intSetFlag = 0 Then
                            intCount += 1
                            intIryoKubun(intCount) = intVA
                            intDNumber = intCount
                        End If

                    End If
                    ' The day index is shifted by one, so field 0 becomes day 1 and field 30
                    ' becomes day 31.
                    intIryoData(intDNumber, intVI + 1) = intVA
                    ' Counts the day for its class; the counts start cleared at each call.
                    intIryoKubunLT(intDNumber) = intIryoKubunLT(intDNumber) + 1
                End If
            Next

        Catch ex As Exception
            ' Besides non-numeric or extra classes, a string with fewer than 31 fields ends here
            ' when indexing past the split array.
            intCount = 0
        End Try
        Return intCount
    End Function

    Public Function Get_Sys() As Integer
        Dim intRtn As Integer
        Dim strBuf As New System.Text.StringBuilder
        Dim strIniFileName As String
        Dim strAppPath As String

        ' The capacity is passed as the buffer size, so values longer than the buffer are cut
        ' short.
        strBuf.Capacity = 256

        strAppPath = Get_AppPath2()
        ' Adds the separator only when missing, so "C:\App" and "C:\App\" both give "C:\App\<exe
        ' name>.ini".
        If strAppPath.EndsWith("\") = False Then strAppPath = strAppPath & "\"
        strIniFileName = strAppPath & Get_AppExeName2() & ".ini"

        ' The empty default means a missing key leaves the printer name empty rather than keeping
        ' an earlier value.
        intRtn = GetPrivateProfileString("Option", "PrinterName", "", strBuf, strBuf.Capacity, strIniFileName)
        strDefaultPrinterName = strBuf.ToString

        ' The buffer is reused for every key; each call replaces its text, and the built-in
        ' default is used when a key is absent. A value that is not an integer makes Integer.Parse
        ' throw out of this function, since nothing here catches it.
        intRtn = GetPrivateProfileString("Option", "Tensu01", "1949", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(1) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu02", "1895", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(2) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu03", "1607", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(3) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu04", "1677", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(4) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu05", "1623", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(5) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu06", "1335", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(6) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu07", "1629", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(7) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu08", "1575", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(8) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu09", "1287", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(9) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu10", "1816", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(10) = Integer.Parse(strBuf.ToString)

        intRtn = GetPrivateProfileString("Option", "Tensu11", "1762", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(11) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu12", "1474", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(12) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu13", "1440", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(13) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu14", "1413", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(14) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu15", "1258", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(15) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu16", "1356", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(16) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu17", "1329", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(17) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu18", "1174", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(18) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu19", "1816", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(19) = Integer.Parse(strBuf.ToString)

        intRtn = GetPrivateProfileString("Option", "Tensu20", "1762", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(20) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu21", "1474", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(21) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu22", "1427", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(22) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu23", "1400", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(23) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu24", "1245", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(24) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu25", "968", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(25) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu26", "920", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(26) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu27", "816", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(27) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu28", "1816", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(28) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu29", "1762", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(29) = Integer.Parse(strBuf.ToString)
        intRtn = GetPrivateProfileString("Option", "Tensu30", "1474", strBuf, strBuf.Capacity, strIniFileName)
        intRyoyoTensu(30) = Integer.Parse(strBuf.ToString)

        ' Always returns 0; the API results in intRtn are not checked.
        Return 0
    End Function

    Public Function Put_Sys() As Integer
        Dim intRtn As Integer
        Dim strIniFileName As String
        Dim strAppPath As String
        Dim strKey As String = ""
        Dim intVI As Integer = 0

        strAppPath = Get_AppPath2()
        If strAppPath.EndsWith("\") = False Then strAppPath = strAppPath & "\"
        strIniFileName = strAppPath & Get_AppExeName2() & ".ini"

        ' Uses the same section and key names Get_Sys reads, so a save followed by a load gives
        ' back the same values.
        intRtn = WritePrivateProfileString("Option", "PrinterName", strDefaultPrinterName, strIniFileName)

        For intVI = 1 To 30 Step 1
            ' The two-digit format matches the keys Get_Sys reads; for example, 7 becomes
            ' "Tensu07" and 30 becomes "Tensu30".
            strKey = "Tensu" & intVI.ToString("00")
            intRtn = WritePrivateProfileString("Option", strKey, intRyoyoTensu(intVI).ToString, strIniFileName)
        Next

        ' Always returns 0; write results are not checked.
        Return 0
    End Function


End Module
