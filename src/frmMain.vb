Imports System.IO

Public Class frmMain
    '療養区分一覧表作成
    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the grid to CSV. It runs only when the grid has rows and intUserComplet is not 0. It
    ''' then asks for a path and confirms before overwriting. DGV2CSV writes the file, and a return
    ''' of 0 is reported as success while any other value is reported as failure.
    ''' </summary>
    Private Sub cmdOut_Click(sender As Object, e As EventArgs) Handles cmdOut.Click
        Dim strFileName As String
        Dim intRtn As Integer

        Try
            ' An empty grid means no search has been run yet, so the user is told to search first.
            If dgvData.Rows.Count = 0 Then
                MessageBox.Show("検索を実行後に行って下さい。", "データなし", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' Here, an intUserComplet of 0 is the trial mode set up in frmMain_Load, and CSV
            ' export is blocked in that mode.
            If intUserComplet = 0 Then
                'CSV出力しない
                MessageBox.Show("試用中は、CSV出力の機能は、利用できません。", "試用版制限", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            '保存ファイル設定
            strFileName = Save_FileName("患者別療養区分一覧-" & Date.Now.ToString("yyyyMMdd-HHmmss") & ".csv", Get_AppPath2(), "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*", "保存するファイル名の指定")
            ' The save dialog offers a default name stamped with the current date and time, in the
            ' application folder. An empty result is treated as a cancelled choice.
            If strFileName.Length = 0 Then
                MessageBox.Show("保存するファイル名を指定して下さい。", "保存ファイル指定なし", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The overwrite question is asked here because the file is written later by DGV2CSV
            ' without any further check.
            If File.Exists(strFileName) = True Then
                If MessageBox.Show("同じ名前のファイルが存在します。上書きしますか？", "上書き確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' The wait cursor covers the export and is reset before the result message is shown.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '項目印字
            intRtn = DGV2CSV(dgvData, strFileName)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' Only a return of exactly 0 is treated as success.
            If intRtn = 0 Then

                MessageBox.Show(strFileName & "で出力しました。", "CSVファイル出力", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("CSVファイルに失敗しました。", "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the patient list through frmIchiranPrint. The grid and the cell/value pairs are
    ''' handed over through shared variables, which must be set before the dialog opens. Any
    ''' exception is swallowed without a message.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            If dgvData.Rows.Count = 0 Then
                Exit Sub
            End If

            ' The shared objDataGridView is pointed at this grid so the print dialog can read its
            ' rows.
            objDataGridView = dgvData

            '印刷情報入力

            strExcelPrintData(1) = "AF1," & Date.Today.ToString("yyyy/MM/dd")
            ' Each entry has the form "cell address,value". Slot 1 holds today's date, slot 2 the
            ' chosen month and slot 3 a blank for B1.
            strExcelPrintData(2) = "B2," & txtSMonth.Text
            strExcelPrintData(3) = "B1, "
            ' This count must match the number of slots filled above. Slot 0 is left unused.
            intExcelPrintdataCount = 3

            ' The dialog is shown modally and disposed as soon as it closes.
            Dim frm1 As New frmIchiranPrint

            frm1.ShowDialog(Me)
            frm1.ShowInTaskbar = False
            frm1.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Totals the visit counts (column 4) for each care category (column 3) into the shared
    ''' intIryokubunGT array, then opens frmPrintData. In trial mode, only rows whose kana name
    ''' falls in the ア–ノ range are counted.
    ''' </summary>
    Private Sub cmdPrint2_Click(sender As Object, e As EventArgs) Handles cmdPrint2.Click
        Dim intPtNum As Integer
        Dim intPtIryokubun As Integer

        Try
            If dgvData.Rows.Count = 0 Then
                Exit Sub
            End If

            ' This is only a notice: the trial restriction itself is applied inside the loop
            ' below.
            If intUserComplet = 0 Then
                'アカサタノまで印刷する
                MessageBox.Show("試用中は、氏名の先頭がア～ノのみ対象となります。", "試用版制限", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '療養区分集計する
            For intPtNum = 1 To 30
                ' Slots 1 to 30 are cleared so totals from an earlier run do not carry over. Slot
                ' 0 is never reset here.
                intIryokubunGT(intPtNum) = 0
            Next

            ' Row 0 is the first grid row, unlike the 1-based arrays elsewhere.
            For intPtNum = 0 To dgvData.Rows.Count - 1
                ' Set_Data stores the category as text, so this relies on implicit conversion to
                ' Integer. A category outside the array bounds throws, and the Catch shows the
                ' message.
                intPtIryokubun = dgvData.Rows(intPtNum).Cells(3).Value


                ' Trial filter: the Like pattern [ア-ノ]* matches names whose first character falls
                ' between ア and ノ in the comparison order.
                If intUserComplet = 0 Then
                    'アカサタノまで印刷する
                    If dgvData.Rows(intPtNum).Cells(2).Value.ToString Like "[ア-ノ]*" = True Then
                        ' Example: a row with category 2 and count 5 adds 5 to intIryokubunGT(2).
                        intIryokubunGT(intPtIryokubun) += dgvData.Rows(intPtNum).Cells(4).Value
                    Else
                        'アカサタノ以外は、印刷させない
                    End If
                Else
                    '全件印刷する
                    intIryokubunGT(intPtIryokubun) += dgvData.Rows(intPtNum).Cells(4).Value
                End If

            Next

            ' intIryokubunGT must be fully totalled before this dialog opens.
            Dim frm1 As New frmPrintData

            frm1.ShowDialog(Me)
            frm1.ShowInTaskbar = False
            frm1.Dispose()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the inpatient list for the chosen month and optional ward. It fills the placeholders
    ''' in the strNyuuin_Get_Base3 template, sends it to ORCA, and then lets Set_Data add the grid
    ''' rows.
    ''' </summary>
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Dim intRtn As Integer = 0
        Dim strReturnJsonSTR As String = ""
        Dim strSTBuff As String = ""
        Dim strSTDayBuff As String = ""
        Dim strByoto As String = ""

        Try
            ' The grid is cleared first because Set_Data numbers new rows from index 0.
            dgvData.Rows.Clear()

            '一覧取得文字列を設定する
            strSTBuff = strNyuuin_Get_Base3

            ' The month picker text YYYY/MM becomes YYYY-MM-01, the first day of that month, for
            ' the GARROLIO_DATE placeholder.
            strSTDayBuff = txtSMonth.Text.Replace("/", "-") & "-01"
            strSTBuff = strSTBuff.Replace("GARROLIO_DATE", strSTDayBuff)
            ' The department placeholder is always blanked, so no department filter is sent.
            strSTBuff = strSTBuff.Replace("GARROLIO_KACODE", "")

            ' Combo entries are built in frmMain_Load as number-name. The ward code is taken as
            ' the first two characters of that text.
            If cmbByoto.Text.Length > 0 Then
                '病棟指定あり
                strByoto = cmbByoto.Text.Substring(0, 2)
                ' With no ward selected, the placeholder is replaced with an empty string instead
                ' of a code.
                strSTBuff = strSTBuff.Replace("GARROLIO_BYOTO", strByoto)
            Else
                '病棟指定なし
                strSTBuff = strSTBuff.Replace("GARROLIO_BYOTO", "")
            End If

            'ORCAへ接続する
            strReturnJsonSTR = ORCA_API_Get_Nyuin_Patient_Select3(strORCA_HOST, strSTBuff)

            ' The returned JSON string is not read here. Rows are added only when the shared
            ' intNyuin_PTCount is above zero after the call.
            If intNyuin_PTCount > 0 Then
                '入院患者指定
                intRtn = Set_Data()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Start-up. It sets the product values and decides the licence state, through the command line
    ''' or the frmKariPass7 dialog. It then loads settings, builds the grid and fills the ward list
    ''' from ORCA. An intUserComplet of -1 ends the program at once.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim intRtn As Integer = 0

        Dim strBuff As String = ""

        Try

            '開始情報記載
            intFreeDay = 21
            ' These shared product values are set before any licence dialog opens, so they are in
            ' place when it runs.
            strProductID1 = "Z"
            strProductID2 = "P"
            intPassHoushiki = 1

            strMemberHP = "http://www.software.example/pass/2017/member_orca_ryoyokubun.htm"

            ' If the command line contains Debug55, intUserComplet is set to 1 and that token is
            ' removed. Otherwise frmKariPass7 is shown in both branches below.
            strStartUpCommand = Get_CommandLine()

            If strStartUpCommand.Length > 0 Then

                If strStartUpCommand.IndexOf("Debug55") >= 0 Then

                    intUserComplet = 1
                    strStartUpCommand = strStartUpCommand.Replace("Debug55", "")
                Else
                    Dim frm2 As New frmKariPass7


                    frm2.ShowInTaskbar = False
                    frm2.ShowDialog(Me)
                    frm2.Dispose()
                End If
            Else
                Dim frm2 As New frmKariPass7


                frm2.ShowInTaskbar = False
                frm2.ShowDialog(Me)
                frm2.Dispose()
            End If

            ' End stops the whole application immediately, without closing the form normally.
            If intUserComplet = -1 Then
                End
            End If

            'システム情報読込
            intRtn = Get_Sys()

            'ORCA接続設定を読込
            intRtn = Get_Sys_ORCAAPI()

            'ORCAのクラウドの場合の変数を設定する
            intRtn = Get_Sys_ORCAAPI_Cloud()


            '検索、保存処理の画面調整
            If intUserComplet = 0 Then
                ' Trial mode is shown in the window title.
                Me.Text = Me.Text & " - 試用中"
            End If


            '初期値
            mnuHelpManual.Enabled = File.Exists(Get_AppPath2() & "\manual.pdf")

            'ここから処理
            txtSMonth.Value = Date.Today

            ' Set_Grid adds columns every time it is called, so it must run only once per form.
            intRtn = Set_Grid()

            ' With no host configured, the default instance of frmOption_ORCA_API is shown so the
            ' setting can be entered before the ward list is requested.
            If strORCA_HOST.Length = 0 Then
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)

                frmOption_ORCA_API.ShowDialog(Me)
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '病棟一覧を取得する
            strBuff = ORCA_API_Get_Byoto_Select(strORCA_HOST, Date.Today)

            ' The combo is cleared and refilled from the shared 1-based ward arrays. Its text
            ' format is what cmdSearch_Click depends on.
            cmbByoto.Items.Clear()

            If intByoto_Count > 0 Then

                For i As Integer = 1 To intByoto_Count
                    cmbByoto.Items.Add(strByoto_Number(i) & "-" & strByoto_Name(i))

                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub mnuFileEnd_Click(sender As Object, e As EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
        Dim frm1 As New frmAbout2
        frm1.ShowDialog(Me)
        frm1.ShowInTaskbar = False
        frm1.Dispose()
    End Sub

    Private Sub mnuHelpManual_Click(sender As Object, e As EventArgs) Handles mnuHelpManual.Click
        ' Opens manual.pdf with the program associated with PDF files. This menu item is enabled
        ' only if the file existed at start-up.
        System.Diagnostics.Process.Start(Get_AppPath2() & "\manual.pdf")
    End Sub

    Private Sub mnuHelpVerup_Click(sender As Object, e As EventArgs) Handles mnuHelpVerup.Click
        Dim intRtn As Integer = 0
        ' The shared update address must be set before Auto_Update7 reads it.
        strUpdateURL = "http://www.software.example/update/2017/ORCA_RyoyoKubun.html"
        intRtn = Auto_Update7(0)
    End Sub

    Private Sub mnuToolOption_Click(sender As Object, e As EventArgs) Handles mnuToolOption.Click
        Dim frm1 As New frmOption

        frm1.ShowDialog(Me)
        frm1.ShowInTaskbar = False
        frm1.Dispose()
    End Sub

    Private Sub mnuToolORCA_Click(sender As Object, e As EventArgs) Handles mnuToolORCA.Click
        Dim frm1 As New frmOption_ORCA_API

        frm1.ShowDialog(Me)
        frm1.ShowInTaskbar = False
        frm1.Dispose()
    End Sub

    ''' <summary>
    ''' Sorts by patient number. The handler does not check Checked, so it runs both when this
    ''' option is selected and when it is cleared.
    ''' </summary>
    Private Sub optSort1_CheckedChanged(sender As Object, e As EventArgs) Handles optSort1.CheckedChanged
        Try
            If dgvData.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Cell values are strings, so this is a text sort. Programmatic sorting works even
            ' though Set_Grid marks the columns NotSortable.
            dgvData.Sort(dgvData.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub optSort2_CheckedChanged(sender As Object, e As EventArgs) Handles optSort2.CheckedChanged
        Try
            If dgvData.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Sorts by the kana reading in column 2, also as text.
            dgvData.Sort(dgvData.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds one grid row for each care category of each inpatient, for example two rows for a
    ''' patient with two categories. Any exception silently stops the remaining patients, and the
    ''' function always returns 0.
    ''' </summary>
    Private Function Set_Data() As Integer
        Dim intRow As Integer
        Dim intD As Integer
        Dim intCol As Integer
        Dim intRtn As Integer = 0
        Dim strReturnJsonSTR As String
        Dim strStDate As String

        Dim intLT0 As Integer
        Dim intKarteCnt As Integer

        Try

            'ADL情報送信パラメータを初期化する
            strStDate = txtSMonth.Text.Replace("/", "-")

            'ADL情報を取得する
            intLT0 = -1
            ' Patients are read from the shared 1-based arrays that cmdSearch_Click's ORCA call
            ' fills.
            For intRow = 1 To intNyuin_PTCount


                'ADL情報取得
                strReturnJsonSTR = ORCA_API_Get_ADL_Select(strORCA_HOST, strNyuin_Ptnum(intRow), strStDate)

                ' A response beginning with "00" is treated as a successful connection. Any other
                ' prefix skips that patient. A response shorter than two characters throws and
                ' ends the whole loop.
                If strReturnJsonSTR.Substring(0, 2) = "00" Then

                    'ORCAへの接続が正常の場合に、Jsonをパースする
                    intKarteCnt = Bunseki_Iryokubun(strPatient_Evaluation_Daily)
                    '療養区分数がカルテの日数
                    With dgvData


                        For intD = 1 To intKarteCnt


                            ' intLT0 starts at -1 and is raised before each Rows.Add, so it always
                            ' equals the index of the new row. This holds only while the grid
                            ' started empty.
                            intLT0 += 1


                            ' Columns 0–2 repeat the patient's number, name and kana on every row
                            ' for that patient.
                            .Rows.Add()
                            .Rows(intLT0).Cells(0).Value = strNyuin_Ptnum(intRow)
                            .Rows(intLT0).Cells(1).Value = strNyuin_PtName(intRow)
                            .Rows(intLT0).Cells(2).Value = strNyuin_PtKana(intRow)


                            ' The category and its count come from arrays filled by
                            ' Bunseki_Iryokubun, indexed by intD from 1 to intKarteCnt.
                            .Rows(intLT0).Cells(3).Value = intIryoKubun(intD).ToString
                            .Rows(intLT0).Cells(4).Value = intIryoKubunLT(intD).ToString
                            For intCol = 1 To 31
                                ' Day n goes into column 4+n, so day 1 lands in column 5 and day
                                ' 31 in column 35. The "##" format shows a zero as an empty cell.
                                .Rows(intLT0).Cells(4 + intCol).Value = intIryoData(intD, intCol).ToString("##")
                            Next
                        Next
                    End With
                End If
            Next

        Catch ex As Exception

        End Try

        ' intRtn is never changed, so callers always receive 0.
        Return intRtn
    End Function

    ''' <summary>
    ''' Builds the grid's 36 columns: patient number, name, kana, category and count (indexes 0–4),
    ''' followed by days 1–31 (indexes 5–35). It returns 0 on success and -1 if an exception is
    ''' shown.
    ''' </summary>
    Private Function Set_Grid() As Integer
        Dim intRtn As Integer = 0
        Dim intN As Integer
        Dim strColName As String = ""

        Dim column As DataGridViewColumn
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            ' The grid is hidden while its columns are added and shown again at the end.
            With dgvData

                '一旦グリッドの表示を解除
                .Visible = False

                '行ヘッダー：中央寄せ
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                ''列ヘッダー
                'カラム(列)を追加していく
                'Add(カラム名(任意)、表示名)と記載
                .Columns.Add("column1", "患者番号")
                'ヘッダー項目を中央寄せとする
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(0).HeaderText = "患者番号"
                '列幅
                .Columns(0).Width = 90
                '列項目を左寄せとする
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


                .Columns.Add("column2", "患者名")
                .Columns(1).HeaderText = "患者名"
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).Width = 140
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column3", "フリガナ")
                .Columns(2).HeaderText = "フリガナ"
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(2).Width = 140
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column4", "区分")
                .Columns(3).HeaderText = "区分"
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(3).Width = 50
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns.Add("column5", "回数")
                .Columns(4).HeaderText = "回数"
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(4).Width = 50
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                'カラム(列)を追加していく
                For intN = 1 To 31
                    ' The internal names continue as column6 to column36, while the header text is
                    ' just the day number.
                    strColName = "column" & (intN + 5)
                    .Columns.Add(strColName, intN.ToString)
                    .Columns(intN + 4).HeaderText = intN.ToString("#0")
                    .Columns(intN + 4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(intN + 4).Width = 50
                    .Columns(intN + 4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next

            End With

            'ソートをできないようにする 20160107 追加 Start -------------------------------
            For Each column In dgvData.Columns
                ' NotSortable stops header clicks from sorting. The sort option buttons still sort
                ' in code.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next column

            '範囲選択の設定　行選択にする
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            'グリッドを表示する
            dgvData.Visible = True

            intRtn = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' -1 signals failure. frmMain_Load stores this value but does not test it.
            intRtn = -1
        End Try

        Return intRtn
    End Function

End Class
