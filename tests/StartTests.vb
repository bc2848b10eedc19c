<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub Start_GoesThroughTheTrialAndLoadsTheWardsAndTheGrid()
        Use_OrcaStandIn()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()

            ' With a host set, only the licence dialog appears; pressing 試用 there sets
            ' intUserComplet to 0 and the title ends in 試用中.
            Assert.IsType(Of frmKariPass7)(dialogs.Shown.Single())
            Assert.Equal(0, intUserComplet)
            Assert.Equal("ORCA療養区分集計 - 試用中", frm.Text)
            Assert.NotNull(frm.Icon)
            Assert.Equal(Date.Today.ToString("yyyy/MM"), frm.txtSMonth.Text)
            Assert.Equal({"01-一般病棟", "02-療養病棟A", "03-療養病棟B"}, frm.cmbByoto.Items.Cast(Of String))
            ' Five patient columns, then one per day, 31 in all.
            Assert.Equal({"患者番号", "患者名", "フリガナ", "区分", "回数"}.Concat(Enumerable.Range(1, 31).Select(Function(d) d.ToString)),
                         frm.dgvData.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
            ' Disabled because no manual.pdf lies beside the program.
            Assert.False(frm.mnuHelpManual.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithAWrongPasswordLoadsNoWards()
        Use_OrcaStandIn("wrong")
        Using dialogs As New Dialogs("試用")
            ' With the password refused, the ward list stays empty.
            Assert.Empty(Start_Main().cmbByoto.Items)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithoutAHostOpensTheConnectionSettingsFirst()
        WritePrivateProfileString("Option", "API_HOST", "", IniFile)
        Using dialogs As New Dialogs("試用")
            Start_Main()

            ' An empty API_HOST brings the 初回起動 notice, then the connection settings, after the
            ' licence dialog.
            Assert.Equal(3, dialogs.Shown.Count)
            Assert.StartsWith("初回起動|", dialogs.Texts(1))
            Assert.IsType(Of frmOption_ORCA_API)(dialogs.Shown(2))
        End Using
    End Sub

    <Fact>
    Public Sub Manual_IsEnabledWhenManualPdfLiesBesideTheProgram()
        Dim strManual As String = Get_AppPath2() & "\manual.pdf"
        ' An empty file is enough to enable the menu.
        File.WriteAllText(strManual, "")
        Try
            Using dialogs As New Dialogs("試用")
                Assert.True(Start_Main().mnuHelpManual.Enabled)
            End Using
        Finally
            ' Deleted even on failure, so later tests start without a manual.
            File.Delete(strManual)
        End Try
    End Sub

    <Fact>
    Public Sub About_ShowsTheTitleAndVersion()
        Using dialogs As New Dialogs("試用")
            Start_Main().mnuHelpAbout.PerformClick()

            Assert.IsType(Of frmAbout2)(dialogs.Shown(1))
            Assert.Contains("|ORCA療養区分集計|バージョン 1.0.0.0|", dialogs.Texts(1))
        End Using
    End Sub

    <Fact>
    Public Sub Quit_ByTheButtonAndByTheMenuClosesTheMainWindow()
        Using dialogs As New Dialogs("試用")
            Dim frm = Start_Main()
            frm.cmdEnd.PerformClick()
            Assert.True(frm.IsDisposed)

            ' My.Forms gives a new frmMain once the last one is disposed, so the menu path is
            ' tested on a fresh window.
            frm = Start_Main()
            frm.mnuFileEnd.PerformClick()
            Assert.True(frm.IsDisposed)
        End Using
    End Sub
End Class
