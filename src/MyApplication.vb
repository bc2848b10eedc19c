Namespace My
    Partial Friend Class MyApplication
        '起動時にfrmMainを表示する
        Protected Overrides Sub OnCreateMainForm()
            ' A form's type name here gives its default instance, created on first use.
            Me.MainForm = Global.ORCA_RyoyoKubun.frmMain
        End Sub
    End Class
End Namespace
