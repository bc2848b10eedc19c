Public Class frmIchiranPrint
    Private Sub frmIchiranPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim intRtn As Integer = 0
        Dim strCellName(20) As String
        Dim strSaveExcelFileName As String = Get_AppPath2() & "\患者別療養区分リスト.xlsx"

        Me.Icon = frmMain.Icon

        ' Any failure while building or showing the report is shown, and leaves the viewer
        ' cleared and the form open with no document.
        Try
            ViewerControl1.Clear()
            ' Excelファイル作成と、Viewer表示
            intRtn = DGV2EXCEL_with_Title(CellReport1,
                                          objDataGridView, strSaveExcelFileName, "患者別療養区分リスト",
                                          3, 40, strExcelPrintData, intExcelPrintdataCount, "AF2", strCellName, 0, "患者別療養区分リスト")
            '表示
            ViewerControl1.Document = CellReport1.GetDocument("患者別療養区分リスト")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
