''' <summary>
''' Fills a report from the Excel template in the application folder when the form loads, then shows
''' it in the viewer. Thirty entries each of intIryokubunGT and intRyoyoTensu go into rows 7 to 36
''' as counts, points and their products. Totals, an average, per-row shares and a subtotal of the
''' first 25 counts follow. Any exception appears in a warning box.
''' </summary>
Public Class frmPrintData

    Private Sub frmPrintData_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim j As Integer
        Dim lngTotalTensu As Integer

        Dim strExcelFile As String = basNetKyoutu7.Get_AppPath2 & "\療養区分別件数.xlsx"

        Dim pCell1 As String
        Dim pCell2 As String
        Dim pCell3 As String

        Dim intKensu As Integer
        Dim intTensu As Integer
        Dim lngRet As Integer

        'フォームにアイコンを設定
        Me.Icon = frmMain.Icon

        Try

            'フォーム内のコントロールをクリア
            Me.ViewerControl1.Clear()

            Dim orcl As AdvanceSoftware.VBReport8.CellReport
            orcl = Me.CellReport1

            orcl.FileName = strExcelFile

            orcl.Report.Start("療養区分別件数")
            orcl.Report.File()
            orcl.Page.Start("療養区分別件数", "1")

            orcl.Cell("I2").Str = Date.Today
            orcl.Cell("A3").Str = frmMain.txtSMonth.Text

            intKensu = 0
            intTensu = 0

            ' Each index j fills row j+6, so j=1 lands in row 7 and j=30 in row 36, which leaves
            ' row 37 for the totals.
            For j = 1 To 30
                '入院外・入院区分の値をセット
                pCell1 = "E" & CStr(j + 6)
                ' The "#,###" pattern prints nothing for a zero count, while the other columns use
                ' "#,##0" and print 0.
                orcl.Cell(pCell1).Str = intIryokubunGT(j).ToString("#,###")
                intKensu += intIryokubunGT(j)

                pCell2 = "F" & CStr(j + 6)
                orcl.Cell(pCell2).Str = intRyoyoTensu(j).ToString("#,##0")

                pCell3 = "G" & CStr(j + 6)
                ' An Integer product beyond its range throws, which ends the load before the
                ' viewer gets a document and shows the error.
                lngTotalTensu = intIryokubunGT(j) * intRyoyoTensu(j)
                orcl.Cell(pCell3).Str = lngTotalTensu.ToString("#,##0")
                intTensu += lngTotalTensu
            Next j

            orcl.Cell("E37").Str = intKensu.ToString("#,##0")
            orcl.Cell("G37").Str = intTensu.ToString("#,##0")
            ' Dividing with / gives a Double, so 1,000 points over 3 cases shows 333.333; a zero
            ' case count gives NaN or infinity rather than an exception.
            orcl.Cell("F38").Str = (intTensu / intKensu).ToString("#,##0.000")

            For j = 1 To 30
                pCell1 = "H" & CStr(j + 6)
                ' The percent format multiplies by 100, so a share of 0.25 shows 25.00%.
                orcl.Cell(pCell1).Str = (intIryokubunGT(j) / intKensu).ToString("#,###.00%")
            Next j

            'J4セルにセットする
            lngRet = 0
            ' Only entries 1 through 25 are summed, and J4 and I7 both show this subtotal.
            For j = 1 To 25
                lngRet = lngRet + intIryokubunGT(j)
            Next j
            orcl.Cell("J4").Str = lngRet.ToString("#,##0")

            'I7セルにセットする
            orcl.Cell("I7").Str = lngRet.ToString("#,##0")

            orcl.Cell("J5").Str = (lngRet / intKensu).ToString("#,##0.00%")
            orcl.Cell("J7").Str = (lngRet / intKensu).ToString("#,##0.00%")

            orcl.Page.End()

            orcl.Report.End()


            '解放
            orcl = Nothing

            '表示
            ViewerControl1.Document = CellReport1.GetDocument("療養区分別件数")

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
