''' <summary>What the tests share: the ORCA stand-in on this machine, the program's settings file beside it, and
''' frmMain started as the program starts it, through the trial dialog.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Shared ReadOnly IniFile As String = Get_AppPath2() & "\" & Get_AppExeName2() & ".ini"
    Private Shared mPort As Integer

    Protected Sub New()
        File.Delete(IniFile)
    End Sub

    ''' <summary>Starts the ORCA stand-in once and writes the program's connection settings for it.</summary>
    Protected Shared Sub Use_OrcaStandIn(Optional password As String = "ormaster")
        If mPort = 0 Then
            Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            probe.Start()
            mPort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
            probe.Stop()
            OrcaStandIn.OrcaStandIn.Start(mPort, "ormaster", "ormaster", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "orca_data.tsv"))
        End If
        strORCA_HOST = "localhost"
        strORCA_PORT = mPort.ToString
        strORCA_USER = "ormaster"
        strORCA_PASSWD = password
        Put_Sys_ORCAAPI()
    End Sub

    Protected Shared Function Start_Main() As frmMain
        Dim frm = Global.ORCA_RyoyoKubun.My.MyProject.Forms.frmMain
        frm.Show()
        Return frm
    End Function

    ''' <summary>Searches a month and ward with the 検索 button, and gives each row as
    ''' "number|name|kana|class|days|code of day 1,...,code of day 31".</summary>
    Protected Shared Function Search(frm As frmMain, month As Date, Optional ward As String = "") As List(Of String)
        frm.txtSMonth.Value = month
        frm.cmbByoto.Text = ward
        frm.cmdSearch.PerformClick()
        Return frm.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", Enumerable.Range(0, 5).Select(Function(c) r.Cells(c).Value)) &
            "|" & String.Join(",", Enumerable.Range(5, 31).Select(Function(c) r.Cells(c).Value))).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.ORCA_RyoyoKubun.My.MyProject.Forms.frmMain = Nothing
        File.Delete(IniFile)
    End Sub
End Class
