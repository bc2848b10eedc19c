''' <summary>
''' Checks the points and printer that Get_Sys reads and frmOption saves, the ini reader and writer,
''' and the connection settings of frmOption_ORCA_API. ProgramTest deletes the settings file before
''' each test, so first reads give built-in defaults.
''' </summary>
Public Class SettingsTests
    Inherits ProgramTest

    <Fact>
    Public Sub Options_ShowTheDefaultsAndSaveChangedPointsAndPrinter()
        Get_Sys()
        Assert.Equal({1949, 1895, 1607, 1677}, intRyoyoTensu.Skip(1).Take(4))
        ' intRyoyoTensu is read from index 1 and ends at index 30; Skip(25) gives indices 25 to
        ' 30.
        Assert.Equal({968, 920, 816, 1816, 1762, 1474}, intRyoyoTensu.Skip(25))

        Using frm As New frmOption
            frm.Show()
            Assert.Equal("1949", frm.txtTen1.Text)
            ' Surrounding spaces are trimmed and an empty box is saved as 0, as the read below
            ' shows.
            frm.txtTen1.Text = " 2000 "
            frm.txtTen2.Text = ""
            frm.cmbPrinter.Text = "PDF"
            frm.cmdSave.PerformClick()
        End Using
        ' Clearing the globals first proves the next Get_Sys takes them from the file.
        intRyoyoTensu(1) = 0
        strDefaultPrinterName = ""

        Get_Sys()
        Assert.Equal({2000, 0, 1607}, intRyoyoTensu.Skip(1).Take(3))
        Assert.Equal("PDF", strDefaultPrinterName)
    End Sub

    <Fact>
    Public Sub Options_ANonNumberInTheDialogSavesNothingAndInTheFileThrows()
        Get_Sys()
        Using dialogs As New Dialogs(), frm As New frmOption
            frm.Show()
            frm.txtTen1.Text = "2000"
            frm.txtTen5.Text = "12.5"
            frm.cmdSave.PerformClick()
            ' 12.5 is refused with an エラー発生 box, the form stays open and nothing is saved, not
            ' even the valid 2000, so the file is never created.
            Assert.StartsWith("エラー発生|", dialogs.Texts.Single())
            Assert.True(frm.Visible)
        End Using
        Assert.Equal(1949, intRyoyoTensu(1))
        Assert.False(File.Exists(IniFile))

        WritePrivateProfileString("Option", "Tensu05", "abc", IniFile)
        ' A non-number read from the file comes out of Get_Sys as a FormatException.
        Assert.Throws(Of FormatException)(Sub() Get_Sys())
    End Sub

    <Fact>
    Public Sub IniFile_KeepsSectionsAndKeysAndCutsLongValues()
        Dim sbValue As New System.Text.StringBuilder(256)

        ' A missing key copies the default and returns its length.
        Assert.Equal(3, GetPrivateProfileString("Option", "API_PORT", "800", sbValue, 256, IniFile))
        Assert.Equal("800", sbValue.ToString)

        Assert.NotEqual(0, WritePrivateProfileString("Option", "A", "1", IniFile))
        WritePrivateProfileString("Trial", "A", "2", IniFile)
        WritePrivateProfileString("Option", "B", "3", IniFile)
        WritePrivateProfileString("option", "a", "4", IniFile)
        ' Sections and keys match ignoring case: writing option/a replaces A=1 in place with the
        ' new key spelling, and keys keep the order they were first written.
        Assert.Equal({"[Option]", "a=4", "B=3", "[Trial]", "A=2"}, File.ReadAllLines(IniFile))

        GetPrivateProfileString("Trial", "A", "", sbValue, 256, IniFile)
        Assert.Equal("2", sbValue.ToString)
        GetPrivateProfileString("Other", "A", "def", sbValue, 256, IniFile)
        Assert.Equal("def", sbValue.ToString)
        ' The size counts a terminator, so a size of 2 returns 1 character and a size of 4 cuts
        ' 12345 to 123.
        Assert.Equal(1, GetPrivateProfileString("Option", "B", "", sbValue, 2, IniFile))
        WritePrivateProfileString("Option", "B", "12345", IniFile)
        Assert.Equal(3, GetPrivateProfileString("Option", "B", "", sbValue, 4, IniFile))
        Assert.Equal("123", sbValue.ToString)
    End Sub

    <Fact>
    Public Sub OrcaSettings_SaveStoresEveryValueAndCancelWritesNothing()
        Get_Sys_ORCAAPI()
        Get_Sys_ORCAAPI_Cloud()
        Assert.Equal({"localhost", "8000", ""}, {strORCA_HOST, strORCA_PORT, strORCA_USER})

        Using frm As New frmOption_ORCA_API
            frm.Show()
            Assert.Equal("localhost", frm.txtHost.Text)
            frm.txtHost.Text = "weborca.cloud.orcamo.jp"
            frm.txtPort.Text = "443"
            frm.txtUser.Text = "ormaster"
            frm.txtPasswd.Text = "pass word"
            frm.chkWebORCA.Checked = True
            frm.txtP12FileName.Text = "/certs/client.p12"
            frm.txtP12Password.Text = "p12pass"
            frm.cmdSave.PerformClick()
        End Using
        Dim strSaved As String = File.ReadAllText(IniFile)

        Using frm As New frmOption_ORCA_API
            frm.Show()
            frm.txtHost.Text = "other"
            frm.cmdCancel.PerformClick()
        End Using
        ' Cancel leaves the file exactly as Save left it.
        Assert.Equal(strSaved, File.ReadAllText(IniFile))

        strORCA_HOST = ""
        intWebORCA = 0
        strP12FileName = ""
        Get_Sys_ORCAAPI()
        Get_Sys_ORCAAPI_Cloud()
        ' strORCAOut and intORCA_API_Interval come back as "0" and 10 though the form never set
        ' them; the space in the password survives.
        Assert.Equal({"weborca.cloud.orcamo.jp", "443", "ormaster", "pass word", "/certs/client.p12", "p12pass", "0"},
                     {strORCA_HOST, strORCA_PORT, strORCA_USER, strORCA_PASSWD, strP12FileName, strP12Password, strORCAOut})
        Assert.Equal(1, intWebORCA)
        Assert.Equal(10, intORCA_API_Interval)
    End Sub
End Class
