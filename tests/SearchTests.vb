''' <summary>
''' Checks the month search and its sorting, Bunseki_Iryokubun's split of one patient's 31 daily
''' codes into classes, and the XML and ORCA API helpers against the local ORCA server set up by
''' Use_OrcaStandIn. Days builds the comma-joined day strings that the grid rows, the ADL answers
''' and Bunseki_Iryokubun's input are given as.
''' </summary>
Public Class SearchTests
    Inherits ProgramTest

    ''' <summary>
    ''' Runs come in threes of first day, last day and code; days no run covers stay Nothing and
    ''' join as empty fields, so the result has 31 fields. Days(1, 2, 3, 4, 4, 5) gives "3,3,,5"
    ''' followed by 27 empty fields.
    ''' </summary>
    Private Shared Function Days(ParamArray runs As Object()) As String
        Dim strDay(30) As String
        For i As Integer = 0 To runs.Length - 1 Step 3
            For intDay As Integer = runs(i) To runs(i + 1)
                strDay(intDay - 1) = runs(i + 2).ToString
            Next
        Next
        Return String.Join(",", strDay)
    End Function

    <Fact>
    Public Sub Search_GivesEachPatientOneRowPerClassWithItsDays()
        Use_OrcaStandIn()
        Using dialogs As New Dialogs("試用")
            Dim rows = Search(Start_Main(), New Date(2026, 11, 1))

            ' A patient whose code changes within the month gets one row per class, in the order
            ' the classes first appear (00005 has 25, then 3), and the fifth field counts that
            ' class's days.
            Assert.Equal({"00001|山田 太郎|ヤマダ タロウ|3|30|" & Days(1, 30, 3),
                          "00002|佐藤 一郎|サトウ イチロウ|3|10|" & Days(1, 10, 3),
                          "00002|佐藤 一郎|サトウ イチロウ|7|20|" & Days(11, 30, 7),
                          "00003|田中 次郎|タナカ ジロウ|12|16|" & Days(5, 20, 12),
                          "00004|青木 花子|アオキ ハナコ|7|30|" & Days(1, 30, 7),
                          "00005|渡辺 幸子|ワタナベ サチコ|25|15|" & Days(1, 15, 25),
                          "00005|渡辺 幸子|ワタナベ サチコ|3|15|" & Days(16, 30, 3)}, rows)
        End Using
    End Sub

    <Fact>
    Public Sub Search_NarrowsToTheWardAndGivesNothingForAnEmptyMonth()
        Use_OrcaStandIn()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()

            ' Substring(0, 5) keeps only each row's patient number; a month without data gives no
            ' rows.
            Assert.Equal({"00001", "00002", "00006"}, Search(frm, New Date(2026, 12, 1), "02-療養病棟A").Select(Function(r) r.Substring(0, 5)))
            Assert.Empty(Search(frm, New Date(2025, 1, 1)))
        End Using
    End Sub

    <Fact>
    Public Sub Sort_ReordersTheRowsByKanaAndByPatientNumber()
        Use_OrcaStandIn()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()
            Search(frm, New Date(2026, 11, 1))

            ' Checking a sort option reorders the rows already shown, without a new search.
            frm.optSort2.Checked = True
            Assert.Equal({"アオキ ハナコ", "サトウ イチロウ", "サトウ イチロウ", "タナカ ジロウ", "ヤマダ タロウ", "ワタナベ サチコ", "ワタナベ サチコ"},
                         frm.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value))
            frm.optSort1.Checked = True
            Assert.Equal({"00001", "00002", "00002", "00003", "00004", "00005", "00005"},
                         frm.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub Bunseki_Iryokubun_SplitsTheDaysIntoClasses()
        ' Empty days are skipped; a class that comes back keeps its slot.
        Assert.Equal(2, Bunseki_Iryokubun(Days(1, 2, 3, 4, 4, 5, 6, 6, 3)))
        ' The arrays are read from index 1: slot 1 is code 3 with 3 days (1, 2 and 6), slot 2 is
        ' code 5 with 1 day, and slot 3 stays 0.
        Assert.Equal({3, 5, 0}, intIryoKubun.Skip(1).Take(3))
        Assert.Equal({3, 1, 0}, intIryoKubunLT.Skip(1).Take(3))
        ' intIryoData(slot, day) holds the slot's code on its days and 0 on the others.
        Assert.Equal({3, 3, 0, 0, 0, 3}, Enumerable.Range(1, 6).Select(Function(d) intIryoData(1, d)))
        Assert.Equal(5, intIryoData(2, 4))

        ' Each call is one patient's month: nothing of the last call stays.
        Assert.Equal(1, Bunseki_Iryokubun(Days(10, 10, 5)))
        Assert.Equal({5, 0}, intIryoKubun.Skip(1).Take(2))
        Assert.Equal({1, 0}, intIryoKubunLT.Skip(1).Take(2))
        Assert.Equal(0, intIryoData(1, 1))
        Assert.Equal(0, intIryoData(2, 4))

        ' A zero day takes a class of its own, and the code before it is looked up again after it.
        Assert.Equal(3, Bunseki_Iryokubun(Days(1, 1, 3, 2, 2, 0, 3, 3, 3, 4, 4, 5)))
        Assert.Equal({3, 0, 5}, intIryoKubun.Skip(1).Take(3))
        ' Days 1 and 3 share slot 1, so it counts 2; the zero on day 2 takes slot 2 with 1 day.
        Assert.Equal({2, 1, 1}, intIryoKubunLT.Skip(1).Take(3))
        Assert.Equal(3, intIryoData(1, 3))

        ' An eleventh class, a non-numeric day or fewer than 31 days give 0.
        Assert.Equal(0, Bunseki_Iryokubun(String.Join(",", Enumerable.Range(1, 11)) & ",,,,,,,,,,,,,,,,,,,,"))
        Assert.Equal(0, Bunseki_Iryokubun(Days(1, 1, 3, 2, 2, "x")))
        Assert.Equal(0, Bunseki_Iryokubun("3,3,3"))
    End Sub

    <Fact>
    Public Sub Xml_ReadsTheWholeTagAndTheStandInsAnswers()
        Dim strXml As String = "<a><Api_Result_Message>x</Api_Result_Message><Api_Result type=""string"">00</Api_Result><Data>1</Data><Data>2</Data></a>"
        ' Only the whole tag name matches, so Api_Result_Message is passed over, and a tag with
        ' attributes is still read.
        Assert.Equal("00", Get_XML_Key_Value(strXml, "Api_Result"))
        Assert.Equal("2", Get_XML_Key_Value_StartAdd(strXml, "Data", strXml.IndexOf("<Data>2")))
        Assert.Equal("", Get_XML_Key_Value(strXml, "Patient_ID"))

        Use_OrcaStandIn()
        Get_Sys_ORCAAPI()
        ' A result starting with 00 means success and fills the daily class and ADL score strings;
        ' 00006 gets a result that does not.
        Assert.StartsWith("00", ORCA_API_Get_ADL_Select("localhost", "00002", "2026-11"))
        Assert.Equal(Days(1, 10, 3, 11, 30, 7), strPatient_Evaluation_Daily)
        Assert.Equal(Days(1, 10, 12, 11, 30, 16), strADL_Total_Score_Daily)
        Assert.Equal("1", strPatient_Evaluation_Difference)
        Assert.False(ORCA_API_Get_ADL_Select("localhost", "00006", "2026-11").StartsWith("00"))

        ' A cloud host whose certificate file is missing is logged.
        Dim strLog As String = Get_AppPath2() & "\" & Get_AppExeName2() & ".log"
        File.Delete(strLog)
        strP12FileName = Path.Combine(Path.GetTempPath(), "no_such_file.p12")
        ' A cloud host whose certificate file is missing returns an empty string and appends the
        ' error line to the log beside the program.
        Assert.Equal("", ORCA_API_Get_ADL_Select("weborca.cloud.orcamo.jp", "00002", "2026-11"))
        Assert.Contains("API送信エラー（ADL情報取得）:", File.ReadAllText(strLog))

        ' The placeholders in strNyuuin_Get_Base3 are filled with the day and the ward code; the
        ' patient arrays are read from index 1.
        ORCA_API_Get_Nyuin_Patient_Select3("localhost", strNyuuin_Get_Base3.Replace("GARROLIO_DATE", "2026-12-01").Replace("GARROLIO_BYOTO", "03"))
        Assert.Equal(2, intNyuin_PTCount)
        Assert.Equal({"00003", "田中 次郎", "タナカ ジロウ"}, {strNyuin_Ptnum(1), strNyuin_PtName(1), strNyuin_PtKana(1)})
        Assert.Equal(0, Set_NyuinData("ERROR1"))
    End Sub
End Class
