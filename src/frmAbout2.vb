Public Class frmAbout2
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    'プログラムのタイトル、バージョン、著作権を表示する
    Private Sub frmAbout2_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim objInfo As New ApplicationServices.AssemblyInfo(GetType(frmAbout2).Assembly)

        ' Reading frmMain here goes through its default instance, so that form is created if it is
        ' not already.
        Me.Icon = frmMain.Icon
        Me.Text = objInfo.Title & " のバージョン情報"
        Me.lblTitle.Text = objInfo.Title
        Me.lblVersion.Text = "バージョン " & objInfo.Version.ToString
        Me.lblCopyright.Text = objInfo.Copyright
    End Sub
End Class
