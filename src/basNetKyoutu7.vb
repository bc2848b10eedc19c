Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Module basNetKyoutu7
    '利用者の状態（1:登録済み、0:試用中、-1:終了）
    Public intUserComplet As Integer = -1
    Public intFreeDay As Integer = 0
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer = 0
    Public strMemberHP As String = ""
    Public strStartUpCommand As String = ""
    ''' <summary>
    ''' Auto_Update7 downloads this page to look for version numbers and, when a newer one is found,
    ''' opens the same address for the user.
    ''' </summary>
    Public strUpdateURL As String = ""

    '印刷するグリッドと、印刷情報（"セル,値"、1から）
    Public objDataGridView As DataGridView
    ''' <summary>
    ''' Indexes run from 0 to 20, and DGV2EXCEL_with_Title reads entries 1 through the count, so at
    ''' most 20 entries fit. Each entry is split at its first comma, so "C3,Ward A" puts "Ward A"
    ''' into cell C3, and the value part may itself contain commas.
    ''' </summary>
    Public strExcelPrintData(20) As String
    ''' <summary>
    ''' Number of entries filled in strExcelPrintData, counted from index 1.
    ''' </summary>
    Public intExcelPrintdataCount As Integer = 0

    Function Get_AppPath2() As String
        ' This is the folder of the executing assembly's file, not the current directory, so the
        ' log lands beside the program wherever it was started from.
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    Function Get_AppExeName2() As String
        ' File name without its extension, which Write_LogData uses as the log file's base name.
        Return Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    Function Get_CommandLine() As String
        Dim strArgs() As String = Environment.GetCommandLineArgs()
        ' Element 0 is the program path, so only the real arguments are joined; with none, the
        ' count is 0 and the result is "".
        Return String.Join(" ", strArgs, 1, strArgs.Length - 1)
    End Function

    'INIファイルの読込（キーがない場合は既定値、最大nSize-1文字）
    Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                     ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        ' Starting from the default means that a missing file, section or key, or a read error,
        ' yields lpDefault.
        Dim strValue As String = lpDefault
        Dim strSection As String = ""
        Dim intPtr As Integer = 0

        Try
            If File.Exists(lpFileName) = True Then
                For Each strLine As String In File.ReadAllLines(lpFileName, Encoding.UTF8)
                    ' Lines are trimmed first, so indentation and spaces around brackets, keys and
                    ' values are ignored.
                    strLine = strLine.Trim()
                    ' Only a "=" after at least one character marks a key line; lines without one,
                    ' or starting with one, are skipped.
                    intPtr = strLine.IndexOf("=")
                    If strLine.StartsWith("[") And strLine.EndsWith("]") Then
                        strSection = strLine.Substring(1, strLine.Length - 2).Trim()
                    ElseIf String.Compare(strSection, lpAppName, True) = 0 And intPtr > 0 Then
                        ' Section and key names compare case-insensitively, and the first match
                        ' ends the scan. For example, " port = 8000 " under [ORCA], read with
                        ' section "orca" and key "PORT", gives "8000".
                        If String.Compare(strLine.Substring(0, intPtr).Trim(), lpKeyName, True) = 0 Then
                            strValue = strLine.Substring(intPtr + 1).Trim()
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            strValue = lpDefault
        End Try

        ' At most nSize - 1 characters are kept: nSize 5 and value "abcdefg" give "abcd" and a
        ' return of 4. nSize must be at least 1, since a smaller value gives Substring a negative
        ' length.
        If strValue.Length > nSize - 1 Then
            strValue = strValue.Substring(0, nSize - 1)
        End If
        ' The builder is emptied first so that no earlier content stays ahead of the value.
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return strValue.Length
    End Function

    'INIファイルの書込（ファイル、セクション、キーがなければ作成する）
    Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lstLines As New List(Of String)
        Dim strSection As String = ""
        Dim strLine As String = ""
        ' This is the index where a new key is inserted. It starts just after the section header
        ' and moves past each later non-blank line of the section, so the key lands at the end of
        ' its section, ahead of any blank lines before the next header.
        Dim intInsert As Integer = -1
        ' Line of the matching key; the scan does not stop at it, so with duplicate keys the last
        ' one is replaced.
        Dim intKey As Integer = -1
        Dim intPtr As Integer = 0

        Try
            If File.Exists(lpFileName) = True Then
                lstLines.AddRange(File.ReadAllLines(lpFileName, Encoding.UTF8))
            End If
            For i As Integer = 0 To lstLines.Count - 1
                strLine = lstLines(i).Trim()
                intPtr = strLine.IndexOf("=")
                If strLine.StartsWith("[") And strLine.EndsWith("]") Then
                    strSection = strLine.Substring(1, strLine.Length - 2).Trim()
                    If String.Compare(strSection, lpAppName, True) = 0 Then intInsert = i + 1
                ElseIf String.Compare(strSection, lpAppName, True) = 0 And strLine.Length > 0 Then
                    ' Blank lines are passed over, so they do not move the insertion point.
                    intInsert = i + 1
                    If intPtr > 0 AndAlso String.Compare(strLine.Substring(0, intPtr).Trim(), lpKeyName, True) = 0 Then intKey = i
                End If
            Next

            ' The value is written as given, untrimmed and unquoted.
            strLine = lpKeyName & "=" & lpString
            If intKey >= 0 Then
                lstLines(intKey) = strLine
            ElseIf intInsert >= 0 Then
                lstLines.Insert(intInsert, strLine)
            Else
                lstLines.Add("[" & lpAppName & "]")
                lstLines.Add(strLine)
            End If
            ' The whole file is rewritten in UTF-8 from the edited line list; the result is 1 on
            ' success and 0 on any error.
            File.WriteAllLines(lpFileName, lstLines, Encoding.UTF8)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    'ログファイル（プログラムと同じフォルダ）に追記する
    Function Write_LogData(strTitle As String, strData As String) As Integer
        Try
            ' The path is "<program folder>\<exe name>.log". Title and data are joined with no
            ' separator, so a title needs its own trailing separator, as the ones in this code
            ' have.
            File.AppendAllText(Get_AppPath2() & "\" & Get_AppExeName2() & ".log",
                               Date.Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & strTitle & strData & vbCrLf, Encoding.UTF8)
            ' Returns 0 on success and -1 on failure; any error is swallowed, so logging never
            ' stops the caller.
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    'XMLから最初の<タグ ...>値</タグ>の値を返す（なければ""）
    Function Get_XML_Key_Value(strWData As String, strKey As String) As String
        Return Get_XML_Key_Value_StartAdd(strWData, strKey, 0)
    End Function

    Function Get_XML_Key_Value_StartAdd(strWData As String, strKey As String, intStart As Integer) As String
        ' The search begins at intStart, letting a caller continue past an earlier match.
        Dim lngStrPtr As Integer = intStart
        Dim lngEndPtr As Integer = 0

        Try
            'タグ名が完全に一致するものを探す
            Do
                ' A hit on "<" plus the key is accepted only if the next character is ">" or a
                ' space, so key "WholeName" skips "<WholeName_inKana ...>" and keeps searching. A
                ' hit at the very end of the text throws, which gives "".
                lngStrPtr = strWData.IndexOf("<" & strKey, lngStrPtr)
                If lngStrPtr = -1 Then
                    Return ""
                End If
                lngStrPtr = lngStrPtr + strKey.Length + 1
            Loop Until strWData.Chars(lngStrPtr) = ">" Or strWData.Chars(lngStrPtr) = " "

            ' Skips any attributes up to the end of the opening tag; for example, "<Api_Result
            ' type="string">00</Api_Result>" yields "00".
            lngStrPtr = strWData.IndexOf(">", lngStrPtr) + 1
            ' The first closing tag after the opening one ends the value, and entities such as
            ' "&amp;" are returned unconverted.
            lngEndPtr = strWData.IndexOf("</" & strKey & ">", lngStrPtr)
            If lngEndPtr = -1 Then
                Return ""
            End If
            Return strWData.Substring(lngStrPtr, lngEndPtr - lngStrPtr)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Function ReadFileAsBytes(strFileName As String) As Byte()
        ' There is no error handling here: a missing or unreadable file raises to the caller.
        Return File.ReadAllBytes(strFileName)
    End Function

    '保存ファイル名の指定（キャンセル時は""）
    Function Save_FileName(strDefaultName As String, strFolder As String, strFilter As String, strTitle As String) As String
        Using dlgSave As New SaveFileDialog
            dlgSave.FileName = strDefaultName
            dlgSave.InitialDirectory = strFolder
            dlgSave.Filter = strFilter
            dlgSave.Title = strTitle
            ' Picking an existing file brings no overwrite question, so callers deal with existing
            ' files themselves.
            dlgSave.OverwritePrompt = False
            If dlgSave.ShowDialog() = DialogResult.OK Then
                Return dlgSave.FileName
            End If
        End Using
        ' Reached on cancel or any result other than OK, after the dialog has been disposed.
        Return ""
    End Function

    'グリッドの見出しと全行をCSVファイルに出力する（0:正常）
    Function DGV2CSV(objDGV As DataGridView, strFileName As String) As Integer
        ' One slot per column, reused for the header and for every row.
        Dim strItem(objDGV.Columns.Count - 1) As String

        Try
            ' Overwrites any existing file and writes UTF-8 with a byte order mark.
            Using swFile As New StreamWriter(strFileName, False, New UTF8Encoding(True))
                For intCol As Integer = 0 To objDGV.Columns.Count - 1
                    ' Every field is quoted and inner quotes are doubled, so He said "hi" becomes
                    ' "He said ""hi""".
                    strItem(intCol) = """" & objDGV.Columns(intCol).HeaderText.Replace("""", """""") & """"
                Next
                swFile.WriteLine(String.Join(",", strItem))
                For Each objRow As DataGridViewRow In objDGV.Rows
                    For intCol As Integer = 0 To objDGV.Columns.Count - 1
                        ' Concatenating with "" turns a Nothing cell into an empty field and other
                        ' values into their string form.
                        strItem(intCol) = """" & (objRow.Cells(intCol).Value & "").Replace("""", """""") & """"
                    Next
                    swFile.WriteLine(String.Join(",", strItem))
                Next
            End Using
            Return 0
        Catch ex As Exception
            Write_LogData("エラー発生：CSV出力:", ex.Message)
            Return -1
        End Try
    End Function

    'プリンタ一覧をコンボボックスに設定する
    Function Add_PrinterName2WAKOComb(objCombo As ComboBox) As Integer
        objCombo.Items.Clear()
        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            objCombo.Items.Add(strPrinter)
        Next
        ' Returns the number of printers added, which is 0 when none is installed.
        Return objCombo.Items.Count
    End Function

    'グリッドを帳票に出力する（1ページintPageRows行、見出しはintStartRow行目、0:正常 -1:エラー）
    Function DGV2EXCEL_with_Title(objReport As AdvanceSoftware.VBReport8.CellReport, objDGV As DataGridView, strFileName As String,
                                  strReportName As String, intStartRow As Integer, intPageRows As Integer,
                                  strPrintData() As String, intPrintDataCount As Integer, strPageCell As String,
                                  strCellName() As String, intMode As Integer, strSheetName As String) As Integer
        Dim intPage As Integer = 0
        ' Index of the next grid row to print; it carries over from page to page.
        Dim intRow As Integer = 0
        Dim intPtr As Integer = 0
        Dim strColName(objDGV.Columns.Count - 1) As String

        Try
            '列名（A、B、…、Z、AA、…）
            For intCol As Integer = 0 To objDGV.Columns.Count - 1
                ' Maps a zero-based column to letters: 0 gives A, 25 gives Z, 26 gives "A"&"A" =
                ' AA, and 52 gives BA. The scheme holds up to index 701 (ZZ).
                strColName(intCol) = If(intCol < 26, "", Chr(64 + intCol \ 26)) & Chr(65 + intCol Mod 26)
            Next

            objReport.FileName = strFileName
            objReport.Report.Start(strReportName)
            objReport.Report.File()
            ' The body runs at least once, so an empty grid still gives one page with its headers,
            ' print data and page number.
            Do
                intPage += 1
                objReport.Page.Start(strSheetName, intPage.ToString)
                ' The print data and page number are written again on every page.
                For i As Integer = 1 To intPrintDataCount
                    ' An entry with no comma makes IndexOf return -1; Substring then throws, and
                    ' the function logs and returns -1.
                    intPtr = strPrintData(i).IndexOf(",")
                    objReport.Cell(strPrintData(i).Substring(0, intPtr)).Str = strPrintData(i).Substring(intPtr + 1)
                Next
                objReport.Cell(strPageCell).Str = intPage.ToString
                For intCol As Integer = 0 To objDGV.Columns.Count - 1
                    ' Headers go on intStartRow and data starts on the next row. With intStartRow
                    ' 5 and intPageRows 30, page 1 fills rows 6 to 35 with grid rows 0 to 29, and
                    ' page 2 starts with grid row 30.
                    objReport.Cell(strColName(intCol) & intStartRow).Str = objDGV.Columns(intCol).HeaderText
                Next
                For intLine As Integer = 1 To intPageRows
                    If intRow >= objDGV.Rows.Count Then
                        Exit For
                    End If
                    For intCol As Integer = 0 To objDGV.Columns.Count - 1
                        objReport.Cell(strColName(intCol) & (intStartRow + intLine)).Str = objDGV.Rows(intRow).Cells(intCol).Value & ""
                    Next
                    intRow += 1
                Next
                objReport.Page.End()
            Loop While intRow < objDGV.Rows.Count
            objReport.Report.End()
            Return 0
        Catch ex As Exception
            Write_LogData("エラー発生：帳票作成:", ex.Message)
            Return -1
        End Try
    End Function

    'バージョンアップ確認（1:新しい版あり、0:最新、-1:確認できない）
    Function Auto_Update7(intMode As Integer) As Integer
        Dim strPage As String = ""
        Dim objNewest As Version = Nothing
        ' The current version comes from the running assembly's version.
        Dim objNow As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version

        Try
            Using wcPage As New System.Net.WebClient
                wcPage.Encoding = Encoding.UTF8
                strPage = wcPage.DownloadString(strUpdateURL)
            End Using
            ' Every dotted number of three or four parts on the page counts, and the highest wins,
            ' compared numerically: "1.10.0" beats "1.9.9".
            For Each mtVersion As Match In Regex.Matches(strPage, "\d+\.\d+\.\d+(\.\d+)?")
                If objNewest Is Nothing OrElse New Version(mtVersion.Value) > objNewest Then
                    objNewest = New Version(mtVersion.Value)
                End If
            Next
            ' A page without any version number goes to the same handler as a download failure,
            ' which logs, warns and returns -1.
            If objNewest Is Nothing Then
                Throw New Exception("バージョン番号がありません。")
            End If
        Catch ex As Exception
            Write_LogData("エラー発生：バージョンアップ確認:", ex.Message)
            MessageBox.Show("バージョン情報を取得できませんでした。" & vbCrLf & ex.Message, "バージョンアップ確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End Try

        If objNewest > objNow Then
            If MessageBox.Show("新しいバージョン " & objNewest.ToString & " があります。（現在 " & objNow.ToString & "）" & vbCrLf & "ダウンロードページを開きますか？",
                               "バージョンアップ確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Opens the same update address with the system's default handler.
                Process.Start(strUpdateURL)
            End If
            ' The result is 1 whether or not the user chose to open the page.
            Return 1
        End If
        MessageBox.Show("最新のバージョン（" & objNow.ToString & "）です。", "バージョンアップ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return 0
    End Function
End Module
