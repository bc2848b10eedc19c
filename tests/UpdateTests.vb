''' <summary>
''' Checks Auto_Update7 against three pages: a newer version gives 1, the same version gives 0 and a
''' missing page gives -1. Each check shows one バージョンアップ確認 box, which Dialogs answers with No or
''' いいえ.
''' </summary>
Public Class UpdateTests
    Inherits ProgramTest

    <Fact>
    Public Sub VersionCheck_ReportsANewerASameAndAnUnreadablePage()
        Dim strSame As String = Path.Combine(Path.GetTempPath(), "ryoyokubun_same.html")
        File.WriteAllText(strSame, "<p>最新バージョン：1.0.0.0</p>")
        Using dialogs As New Dialogs("No", "いいえ")
            strUpdateURL = New Uri(Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "update", "ORCA_RyoyoKubun.html"))).AbsoluteUri
            Assert.Equal(1, Auto_Update7(0))
            strUpdateURL = New Uri(strSame).AbsoluteUri
            Assert.Equal(0, Auto_Update7(0))
            strUpdateURL = New Uri(strSame & ".missing").AbsoluteUri
            Assert.Equal(-1, Auto_Update7(0))

            Assert.Equal(3, dialogs.Shown.Count)
            Assert.All(dialogs.Texts, Sub(t) Assert.StartsWith("バージョンアップ確認|", t))
        End Using
        File.Delete(strSame)
    End Sub
End Class
