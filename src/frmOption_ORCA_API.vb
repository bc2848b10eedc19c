''' <summary>
''' Edits the ORCA connection settings held in shared variables. On load, the boxes are filled from
''' host, port, user, password, the WebORCA flag (checked when 1) and the certificate file and
''' password. Save trims all but the two passwords, stores them back, calls Put_Sys_ORCAAPI and
''' Put_Sys_ORCAAPI_Cloud without checking their results, and closes. Cancel closes and leaves the
''' variables unchanged.
''' </summary>
Public Class frmOption_ORCA_API
    'キャンセル：何も保存せずに閉じる
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    '保存：ORCA接続設定とクラウド接続設定を保存して閉じる
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim lngRes As Integer = 0

        strORCA_HOST = Me.txtHost.Text.Trim
        strORCA_PORT = Me.txtPort.Text.Trim
        strORCA_USER = Me.txtUser.Text.Trim
        strORCA_PASSWD = Me.txtPasswd.Text
        intWebORCA = If(Me.chkWebORCA.Checked, 1, 0)
        strP12FileName = Me.txtP12FileName.Text.Trim
        strP12Password = Me.txtP12Password.Text

        lngRes = Put_Sys_ORCAAPI()
        lngRes = Put_Sys_ORCAAPI_Cloud()

        Me.Close()
    End Sub

    Private Sub frmOption_ORCA_API_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = frmMain.Icon

        Me.txtHost.Text = strORCA_HOST
        Me.txtPort.Text = strORCA_PORT
        Me.txtUser.Text = strORCA_USER
        Me.txtPasswd.Text = strORCA_PASSWD
        Me.chkWebORCA.Checked = (intWebORCA = 1)
        Me.txtP12FileName.Text = strP12FileName
        Me.txtP12Password.Text = strP12Password
    End Sub
End Class
