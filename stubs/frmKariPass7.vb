' Stand-in for the maker's licence dialog frmKariPass7 and its password check, which cannot be had here; the
' program compiles this file in. It shows the product, the trial length with the days left and the member page.
' 試用 lets the program run as a trial (intUserComplet = 0) while the trial lasts, counted from the first start
' that the program's .ini keeps, and is refused once intFreeDay days have passed. A password is always refused:
' this stand-in registers no one. 終了, or closing the dialog any other way, leaves intUserComplet = -1.
Public Class frmKariPass7
    Inherits Form

    Private ReadOnly lblInfo As New Label With {.Location = New Point(16, 16), .Size = New Size(460, 100)}
    Private ReadOnly txtPass As New TextBox With {.Location = New Point(16, 124), .Size = New Size(220, 22), .PasswordChar = "*"c}
    Private WithEvents cmdPass As New Button With {.Text = "登録", .Location = New Point(250, 120), .Size = New Size(100, 30)}
    Private WithEvents cmdTrial As New Button With {.Text = "試用", .Location = New Point(16, 166), .Size = New Size(100, 36)}
    Private WithEvents cmdEnd As New Button With {.Text = "終了", .Location = New Point(376, 166), .Size = New Size(100, 36)}
    Private intPassedDays As Integer

    Public Sub New()
        Me.Text = "ライセンスの確認"
        Me.ClientSize = New Size(492, 216)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange({lblInfo, txtPass, cmdPass, cmdTrial, cmdEnd})
    End Sub

    Private Sub frmKariPass7_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim strIniFile As String = Get_AppPath2() & "\" & Get_AppExeName2() & ".ini"
        Dim sbDate As New System.Text.StringBuilder(256)
        Dim dtFirst As Date

        intUserComplet = -1
        '試用開始日（初回起動日）
        GetPrivateProfileString("Trial", "FirstDay", "", sbDate, 256, strIniFile)
        If Date.TryParseExact(sbDate.ToString, "yyyy-MM-dd", Nothing, Globalization.DateTimeStyles.None, dtFirst) = False Then
            dtFirst = Date.Today
            WritePrivateProfileString("Trial", "FirstDay", dtFirst.ToString("yyyy-MM-dd"), strIniFile)
        End If
        intPassedDays = (Date.Today - dtFirst).Days

        Me.lblInfo.Text = "製品：" & strProductID1 & strProductID2 & vbCrLf &
            "試用期間：" & intFreeDay & "日（残り" & Math.Max(0, Math.Min(intFreeDay, intFreeDay - intPassedDays)) & "日）" & vbCrLf &
            "ご登録は会員ページから：" & strMemberHP & vbCrLf & "パスワードをお持ちの方は入力して「登録」を押して下さい。"
    End Sub

    Private Sub cmdTrial_Click(sender As Object, e As EventArgs) Handles cmdTrial.Click
        If intPassedDays < 0 Or intPassedDays >= intFreeDay Then
            MessageBox.Show("試用期間が終了しました。", "試用期間終了", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        intUserComplet = 0
        Me.Close()
    End Sub

    Private Sub cmdPass_Click(sender As Object, e As EventArgs) Handles cmdPass.Click
        MessageBox.Show("パスワードが正しくありません。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        intUserComplet = -1
        Me.Close()
    End Sub
End Class
