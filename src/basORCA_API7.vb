Imports System.Text
Module basORCA_API7

    ''' <summary>
    ''' Connection settings shared by the API modules. Get_Sys_ORCAAPI fills them from the Option
    ''' section of the ini file, and Put_Sys_ORCAAPI writes them back there. The request functions
    ''' read them each time they build a URL and credentials.
    ''' </summary>
    Public strORCA_HOST As String
    Public strORCA_PORT As String
    Public strORCA_USER As String
    Public strORCA_PASSWD As String

    Public strORCA_CONTENT_TYPE As String = "application/xml"
    Public intORCA_Send_Complete As Integer = 0

    ''' <summary>
    ''' Holds the Interval key. When the key is missing the default "10" is used. A non-numeric
    ''' value makes Integer.Parse throw inside Get_Sys_ORCAAPI.
    ''' </summary>
    Public intORCA_API_Interval As Integer = 1

    ''' <summary>
    ''' Path and password of a PKCS#12 file. The HTTPS request functions load a client certificate
    ''' from this file on every call.
    ''' </summary>
    Public strP12FileName As String

    Public strP12Password As String

    ''' <summary>
    ''' Picks the endpoint path. 0 gives paths starting with /api01rv2, 1 puts /api in front of
    ''' that, and any other value leaves the URL empty.
    ''' </summary>
    Public intWebORCA As Integer = 0
    Public strORCAOut As String = "0"
    Public WithEvents sslCreator As SslStreamCreator7 = New SslStreamCreator7()

    ''' <summary>
    ''' Returns 1 only when strORCA_HOST exactly equals one of the listed host names, else 0. The
    ''' match is exact and case-sensitive, so a trailing space or slash gives 0.
    ''' </summary>
    Function Check_Cloud() As Integer
        Dim wCloud As Integer = 0
        Try
            If strORCA_HOST = "ap-proxy.orca-ng.org" Or
                strORCA_HOST = "sms.orca-ng.org" Or
                strORCA_HOST = "sms.orca.orcamo.jp/rpc/" Or
                strORCA_HOST = "ap-proxy.glorca.orcamo.jp" Or
                strORCA_HOST = "weborca.cloud.orcamo.jp" Or strORCA_HOST = "demo-weborca.cloud.orcamo.jp" Then
                wCloud = 1
            Else
                wCloud = 0
            End If
        Catch ex As Exception
            wCloud = 0
        End Try
        Return wCloud

    End Function

    ''' <summary>
    ''' Reads the connection settings from "&lt;exe name&gt;.ini" in the application folder. There
    ''' is no Try, so a parse failure propagates to the caller. Otherwise it returns 0.
    ''' </summary>
    Function Get_Sys_ORCAAPI() As Integer
        Dim intRtn As Integer
        Dim strIniFile As String
        Dim strPath As String
        Dim sData2 As New System.Text.StringBuilder()

        ' This capacity is also the buffer size passed to GetPrivateProfileString, so a stored
        ' value longer than the buffer comes back truncated.
        sData2.Capacity = 256
        strPath = Get_AppPath2()
        ' Adds a missing trailing backslash, so "C:\App" plus "Prog.ini" becomes "C:\App\Prog.ini"
        ' rather than "C:\AppProg.ini".
        If strPath.EndsWith("\") = False Then
            strPath = strPath + "\"
        End If

        strIniFile = strPath & Get_AppExeName2() & ".ini"

        ' A missing key falls back to these defaults: localhost, port 8000, an empty user and an
        ' empty password.
        intRtn = GetPrivateProfileString("Option", "API_HOST", "localhost", sData2, sData2.Capacity, strIniFile)
        strORCA_HOST = sData2.ToString

        intRtn = GetPrivateProfileString("Option", "API_PORT", "8000", sData2, sData2.Capacity, strIniFile)
        strORCA_PORT = sData2.ToString

        intRtn = GetPrivateProfileString("Option", "API_USER", "", sData2, sData2.Capacity, strIniFile)
        strORCA_USER = sData2.ToString


        intRtn = GetPrivateProfileString("Option", "API_PASSWD", "", sData2, sData2.Capacity, strIniFile)
        strORCA_PASSWD = sData2.ToString

        intRtn = GetPrivateProfileString("Option", "Interval", "10", sData2, sData2.Capacity, strIniFile)
        intORCA_API_Interval = Integer.Parse(sData2.ToString)

        Get_Sys_ORCAAPI = 0

    End Function
    ''' <summary>
    ''' Reads the certificate settings and the two numeric flags from the same ini file. Non-numeric
    ''' WebORCA or ORCA_Out values throw.
    ''' </summary>
    Function Get_Sys_ORCAAPI_Cloud() As Integer
        Dim intRtn As Integer
        Dim strIniFile As String
        Dim strPath As String
        Dim sData2 As New System.Text.StringBuilder()

        sData2.Capacity = 256
        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath + "\"
        End If

        strIniFile = strPath & Get_AppExeName2() & ".ini"

        intRtn = GetPrivateProfileString("Option", "API_Cloud_P12FileName", "", sData2, sData2.Capacity, strIniFile)
        strP12FileName = sData2.ToString

        intRtn = GetPrivateProfileString("Option", "API_Cloud_P12Password", "", sData2, sData2.Capacity, strIniFile)
        strP12Password = sData2.ToString

        intRtn = GetPrivateProfileString("Option", "WebORCA", "0", sData2, sData2.Capacity, strIniFile)
        intWebORCA = Integer.Parse(sData2.ToString)

        intRtn = GetPrivateProfileString("Option", "ORCA_Out", "0", sData2, sData2.Capacity, strIniFile)
        ' The parsed integer is converted back to a string, so a stored "007" is held as "7".
        strORCAOut = Integer.Parse(sData2.ToString)

        Get_Sys_ORCAAPI_Cloud = 0

    End Function

    ''' <summary>
    ''' Writes the current connection settings back to the ini file. The results of
    ''' WritePrivateProfileString are not checked, and the function returns 0.
    ''' </summary>
    Function Put_Sys_ORCAAPI() As Integer

        Dim intRtn As Integer
        Dim strIniFile As String
        Dim strPath As String

        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath + "\"
        End If

        strIniFile = strPath & Get_AppExeName2() & ".ini"

        intRtn = WritePrivateProfileString("Option", "API_HOST", strORCA_HOST, strIniFile)
        intRtn = WritePrivateProfileString("Option", "API_PORT", strORCA_PORT, strIniFile)
        intRtn = WritePrivateProfileString("Option", "API_USER", strORCA_USER, strIniFile)
        intRtn = WritePrivateProfileString("Option", "API_PASSWD", strORCA_PASSWD, strIniFile)

        intRtn = WritePrivateProfileString("Option", "Interval", intORCA_API_Interval.ToString.Trim, strIniFile)
        Put_Sys_ORCAAPI = 0

    End Function

    ''' <summary>
    ''' Stores the certificate path, its password and the two flags. It must run after the fields
    ''' are set, because it writes whatever they hold.
    ''' </summary>
    Function Put_Sys_ORCAAPI_Cloud() As Integer

        Dim intRtn As Integer
        Dim strIniFile As String
        Dim strPath As String

        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath + "\"
        End If

        strIniFile = strPath & Get_AppExeName2() & ".ini"

        intRtn = WritePrivateProfileString("Option", "API_Cloud_P12FileName", strP12FileName, strIniFile)
        intRtn = WritePrivateProfileString("Option", "API_Cloud_P12Password", strP12Password, strIniFile)
        intRtn = WritePrivateProfileString("Option", "WebORCA", intWebORCA.ToString, strIniFile)

        intRtn = WritePrivateProfileString("Option", "ORCA_Out", strORCAOut, strIniFile)
        Put_Sys_ORCAAPI_Cloud = 0

    End Function

End Module
