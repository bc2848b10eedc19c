''' <summary>
''' Checks what frmMain's list print, totals print and CSV buttons produce after a month search, and
''' also calls DGV2EXCEL_with_Title and DGV2CSV directly. Start_Main passes through the licence
''' dialog, which Dialogs answers with 試用, so Shown(0) is that dialog and what a button opens
''' follows from index 1. A printed page is a map from cell address to text, so an absent key means
''' the cell was never written.
''' </summary>
Public Class PrintTests
    Inherits ProgramTest

    <Fact>
    Public Sub ListPrint_ShowsTheGridsPagesWithTheDateAndMonth()
        Use_OrcaStandIn()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()
            Search(frm, New Date(2026, 11, 1))
            frm.cmdPrint.PerformClick()

            ' Single fails unless all seven grid rows fit on one page; they fill rows 4 to 10,
            ' which is why A11 must be absent.
            Dim page = CType(dialogs.Shown(1), frmIchiranPrint).ViewerControl1.Document.Single()
            Assert.Equal(Date.Today.ToString("yyyy/MM/dd"), page("AF1"))
            Assert.Equal({"2026/11", "1", "患者番号", "31"}, {page("B2"), page("AF2"), page("A3"), page("AJ3")})
            ' Columns F to AJ are days 1 to 31; AJ4 stays blank because the data codes only days 1
            ' to 30.
            Assert.Equal({"00001", "3", "30", "3", ""}, {page("A4"), page("D4"), page("E4"), page("F4"), page("AJ4")})
            Assert.Equal("00005", page("A10"))
            Assert.False(page.ContainsKey("A11"))
        End Using
    End Sub

    <Fact>
    Public Sub DGV2EXCEL_with_Title_PutsTheGivenRowsOnEachPage()
        ' Entry 0 is skipped, and each later entry is split at its first comma only, so "B2,a,b"
        ' puts "a,b" in B2.
        Dim strPrintData() As String = {Nothing, "AF1,2026/12/15", "B2,a,b"}
        Using grid As New DataGridView, report As New AdvanceSoftware.VBReport8.CellReport(New ComponentModel.Container)
            grid.AllowUserToAddRows = False
            grid.Columns.Add("c1", "番号")
            grid.Columns.Add("c2", "名前")
            For i As Integer = 1 To 85
                grid.Rows.Add(i.ToString, "N" & i)
            Next

            ' With 40 rows a page from row 4, 85 rows make 3 pages: 1–40, 41–80 and 81–85, each
            ' numbered in AF2 and repeating the fixed cells and the header row.
            Assert.Equal(0, DGV2EXCEL_with_Title(report, grid, "list.xlsx", "list", 3, 40, strPrintData, 2, "AF2", New String(20) {}, 0, "sheet"))
            Dim pages = report.GetDocument("list")
            Assert.Equal(3, pages.Count)
            Assert.All(pages, Sub(p) Assert.Equal({"2026/12/15", "a,b", "番号", "名前"}, {p("AF1"), p("B2"), p("A3"), p("B3")}))
            Assert.Equal({"1", "N1", "40", "1"}, {pages(0)("A4"), pages(0)("B4"), pages(0)("A43"), pages(0)("AF2")})
            Assert.Equal({"41", "80", "2"}, {pages(1)("A4"), pages(1)("A43"), pages(1)("AF2")})
            Assert.Equal({"81", "85", "3"}, {pages(2)("A4"), pages(2)("A8"), pages(2)("AF2")})
            Assert.False(pages(2).ContainsKey("A9"))

            Assert.Equal(-1, DGV2EXCEL_with_Title(report, grid, "list.xlsx", "list", 3, 40, {Nothing, "no comma"}, 1, "AF2", Nothing, 0, "sheet"))
        End Using
    End Sub

    <Fact>
    Public Sub TotalsPrint_InTrialCountsOnlyKanaAToNoAndTotalsThePoints()
        Use_OrcaStandIn()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()
            Search(frm, New Date(2026, 11, 1))
            frm.cmdPrint2.PerformClick()

            ' In trial the totals button first shows the 試用版制限 notice, so the totals form is
            ' Shown(2).
            Assert.StartsWith("試用版制限|", dialogs.Texts(1))
            Dim page = CType(dialogs.Shown(2), frmPrintData).ViewerControl1.Document.Single()
            ' Classes 3, 7 and 12 are rows 9, 13 and 18; ヤマダ and ワタナベ are left out in trial.
            Assert.Equal({"", "10", "50", "16"}, {page("E7"), page("E9"), page("E13"), page("E18")})
            ' Each class sits on row class + 6, and G is days times points: class 3 has 10 days at
            ' 1,607 = 16,070, and class 12 has 23,584 / 16 days = 1,474.
            Assert.Equal({"1,949", "1,607", "16,070", "81,450", "23,584"}, {page("F7"), page("F9"), page("G9"), page("G13"), page("G18")})
            ' Row 37 sums the counted rows: 10 + 50 + 16 = 76 days and 121,104 points; F38 is
            ' 121,104 / 76 = 1,593.474.
            Assert.Equal({"76", "121,104", "1,593.474"}, {page("E37"), page("G37"), page("F38")})
            Assert.Equal({".00%", "13.16%", "65.79%"}, {page("H7"), page("H9"), page("H13")})
            Assert.Equal({"76", "76", "100.00%", "100.00%"}, {page("J4"), page("I7"), page("J5"), page("J7")})
            Assert.Equal("2026/11", page("A3"))

            ' Points whose total passes the Integer range show the error.
            intRyoyoTensu(3) = Integer.MaxValue
            Using frmPrint As New frmPrintData
                frmPrint.Show()
            End Using
            ' 10 days times Integer.MaxValue overflows, and the form answers with an エラー発生 box.
            Assert.StartsWith("エラー発生|", dialogs.Texts.Last())
        End Using
    End Sub

    <Fact>
    Public Sub Csv_IsRefusedInTrialAndWritesTheGrid()
        Dim strCsv As String = Path.Combine(Path.GetTempPath(), "ryoyokubun_test.csv")
        Use_OrcaStandIn()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()
            Search(frm, New Date(2026, 11, 1))
            frm.cmdOut.PerformClick()
            ' In trial the CSV button shows only the 試用版制限 notice.
            Assert.Equal(2, dialogs.Shown.Count)
            Assert.StartsWith("試用版制限|", dialogs.Texts(1))

            Assert.Equal(0, DGV2CSV(frm.dgvData, strCsv))
            Dim lines = File.ReadAllLines(strCsv)
            Assert.Equal(8, lines.Length)
            Assert.StartsWith("""患者番号"",""患者名"",""フリガナ"",""区分"",""回数"",""1"",""2"",", lines(0))
            ' lines(3) is the class-7 row of 00002: every field is quoted, days 1 to 10 are empty
            ' pairs of quotes, and days 29 and 30 carry 7.
            Assert.StartsWith("""00002"",""佐藤 一郎"",""サトウ イチロウ"",""7"",""20"","""",", lines(3))
            Assert.EndsWith(",""7"",""7"",""""", lines(3))
            Assert.Equal(-1, DGV2CSV(frm.dgvData, Path.Combine(Path.GetTempPath(), "no_such_folder", "a.csv")))
        End Using
        File.Delete(strCsv)
    End Sub

    <Fact>
    Public Sub EmptyGrid_OpensNoPrintAndAsksForASearchBeforeCsv()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()
            frm.cmdPrint.PerformClick()
            frm.cmdPrint2.PerformClick()
            frm.cmdOut.PerformClick()

            ' With no search the grid is empty: both prints open nothing and the CSV button shows
            ' one データなし box.
            Assert.Equal(2, dialogs.Shown.Count)
            Assert.StartsWith("データなし|", dialogs.Texts(1))
        End Using
    End Sub
End Class
