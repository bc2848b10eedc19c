Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Module basORCA_API7_Get_Byoto
    ''' <summary>
    ''' Ward request template. GARROLIO_NUM and GARROLIO_DATE are replaced before sending, and the
    ''' ward and room numbers are sent empty.
    ''' </summary>
    Dim strAPI_Get_Byoto As String = "<data><private_objects type=""record""><Request_Number type=""string"">GARROLIO_NUM</Request_Number>" + _
        "<Base_Date type=""string"">GARROLIO_DATE</Base_Date>" + _
        "<Ward_Number type=""string""></Ward_Number><Room_Number type=""string""></Room_Number></private_objects></data>"

    ''' <summary>
    ''' Ward numbers and names in matching slots, filled from index 1 to intByoto_Count by
    ''' Set_ByotoData.
    ''' </summary>
    Public strByoto_Number(50) As String
    Public strByoto_Name(50) As String

    Public intByoto_Count As Integer = 0
    ''' <summary>
    ''' Same flow as the HTTP ADL request but for the hsconfwardv2 endpoint. It returns "ERROR1",
    ''' "NG ", "ERR", or the Api_Result value followed by the body.
    ''' </summary>
    Function ORCA_API_Get_Byoto(strWData As String) As String

        Dim strRet As String
        Dim strText As String = ""
        Dim strStatus As String = ""
        Dim intKey As Integer = 0
        Dim HttpWRes As HttpWebResponse = Nothing
        Dim strURL As String = ""
        Cursor.Current = Cursors.WaitCursor
        Try
            If intWebORCA = 0 Then
                strURL = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/hsconfwardv2"
            ElseIf intWebORCA = 1 Then
                strURL = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/hsconfwardv2"
            End If

            Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)
            'WebRequestオブジェクトの作成
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(strURL), HttpWebRequest)
            'POST
            req.Method = "POST"
            req.ContentType = strORCA_CONTENT_TYPE
            'POST送信するデータの長さを指定
            req.ContentLength = postData.Length
            'ユーザー名とパスワードをセット
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)

            'データをPOST送信するためのストリームを取得
            Dim reqStream As Stream = req.GetRequestStream()
            'データ1セット送信
            reqStream.Write(postData, 0, postData.Length)
            reqStream.Close()
            intKey = Write_LogData("API送信（病棟情報取得）:", strURL)
            ' Waits one second after the body is sent and before GetResponse is called. Any HTTP
            ' error status from GetResponse goes to the Catch and returns "ERROR1".
            System.Threading.Thread.Sleep(1000)

            HttpWRes = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            intKey = Write_LogData("エラー発生：API送信（病棟情報取得）:", ex.Message)
            Return "ERROR1"
        End Try

        Try
            If Not HttpWRes Is Nothing Then
                'ORCAからの応答を受信するためのStreamを取得
                Dim resStream As Stream = HttpWRes.GetResponseStream()

                'ORCAからの応答を読み取るためのStreamReaderを作成する
                Dim resStreamReader As StreamReader = New StreamReader(resStream)
                strRet = resStreamReader.ReadToEnd()
                intKey = Write_LogData("API送信結果（病棟情報取得）:", strRet)
                strStatus = Get_XML_Key_Value(strRet, "Api_Result")
                strText = strStatus + strRet

            Else
                strText = "NG "
            End If
        Catch ex As Exception
            strText = "ERR"
            intKey = Write_LogData("エラー発生：API送信（病棟情報取得）:", ex.Message)
        End Try

        Return (strText)

    End Function
    ''' <summary>
    ''' HTTPS ward request with a client certificate. Certificate or URL errors are thrown before
    ''' the Try and reach ORCA_API_Get_Byoto_Select. WebExceptions while sending make the result "NG
    ''' ".
    ''' </summary>
    Function ORCA_API_Get_Byoto_Cloud(strWData As String) As String

        Dim strRet As String = ""
        Dim strText As String = ""
        Dim strStatus As String = ""
        Dim intKey As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        ' Process-wide protocol setting, shared with every other request in the application.
        ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12)

        Dim strURL As String = ""
        If intWebORCA = 0 Then
            strURL = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/hsconfwardv2"
        ElseIf intWebORCA = 1 Then
            strURL = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/hsconfwardv2"
        End If

        Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)
        'WebRequestオブジェクトの作成
        Dim req As HttpWebRequest = DirectCast(WebRequest.Create(strURL), HttpWebRequest)

        req.Method = "POST"
        Dim originalKey As X509Certificate2 = New X509Certificate2(ReadFileAsBytes(strP12FileName), strP12Password, X509KeyStorageFlags.PersistKeySet Or X509KeyStorageFlags.MachineKeySet)
        req.ClientCertificates.Add(originalKey)

        req.ContentType = strORCA_CONTENT_TYPE
        req.ContentLength = postData.Length
        'ユーザー名とパスワードをセット
        req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)
        Dim HttpWRes As HttpWebResponse = Nothing
        Try
            Dim reqStream As Stream = req.GetRequestStream()
            'データ1セット送信
            reqStream.Write(postData, 0, postData.Length)
            reqStream.Close()
            ' Logs the XML body, not the URL as the HTTP variant does.
            intKey = Write_LogData("API送信（病棟情報取得）:", strWData)
            System.Threading.Thread.Sleep(100)
            'WebResponseの取得
            HttpWRes = DirectCast(req.GetResponse(), HttpWebResponse)
        Catch ex As WebException
            If ex.Status = WebExceptionStatus.ProtocolError Then
                Dim response As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                response.Close()
            Else
                Console.WriteLine(ex.Message)
            End If
            intKey = Write_LogData("API送信エラー（病棟情報取得）:", ex.Message)
        End Try

        Try
            Cursor.Current = Cursors.WaitCursor
            If Not HttpWRes Is Nothing Then
                'ORCAからの応答を受信するためのStreamを取得
                Dim resStream As Stream = HttpWRes.GetResponseStream()
                'ORCAからの応答を読み取るためのStreamReaderを作成する
                Dim resStreamReader As StreamReader = New StreamReader(resStream)
                strRet = resStreamReader.ReadToEnd()
                strStatus = Get_XML_Key_Value(strRet, "Api_Result")
                strText = strStatus + strRet
            Else
                strText = "NG "
            End If
        Catch ex As Exception
            strText = "ERR"
            intKey = Write_LogData("API送信エラー（病棟情報取得）:", ex.Message)
        End Try
        req = Nothing
        Return (strText)

    End Function

    ''' <summary>
    ''' Builds the ward request with Request_Number fixed at "1" and the base date from strWWDate.
    ''' It picks HTTPS when strWURL matches the listed hosts, then fills the ward arrays via
    ''' Set_ByotoData. The raw result string is returned whatever the parse gives.
    ''' </summary>
    Function ORCA_API_Get_Byoto_Select(strWURL As String, strWWDate As String) As String

        Dim strRet As String = ""
        Dim strWXML As String = ""
        Dim intKey As Integer = 0

        Try
            strWXML = strAPI_Get_Byoto
            strWXML = strWXML.Replace("GARROLIO_NUM", "1")
            strWXML = strWXML.Replace("GARROLIO_DATE", strWWDate)
            If strWURL = "ap-proxy.orca-ng.org" Or
                    strWURL = "weborca.cloud.orcamo.jp" Or
                    strWURL = "demo-weborca.cloud.orcamo.jp" Then
                strRet = ORCA_API_Get_Byoto_Cloud(strWXML)
            Else
                strRet = ORCA_API_Get_Byoto(strWXML)
            End If

            intKey = Set_ByotoData(strRet)
        Catch ex As Exception
            intKey = Write_LogData("API送信エラー（病棟情報取得）:", ex.Message)
        End Try

        Return strRet

    End Function

    ''' <summary>
    ''' Parses the wards from a result string that starts with the status. It returns the number of
    ''' wards stored, or 0 when the status is not "00" or when anything throws.
    ''' </summary>
    Function Set_ByotoData(strWData As String) As Integer
        Dim intRet As Integer = 0
        Dim intCount As Integer = 0
        Dim lngStrPtr As Integer = 0
        Dim lngEndPtr As Integer = 0
        Dim lngLen As Integer = 0
        Dim strData As String = ""
        Dim intPTR As Integer = 0

        Try
            For intCount = 1 To 50
                strByoto_Number(intCount) = ""
                strByoto_Name(intCount) = ""
            Next
            intByoto_Count = 0
            ' Only a "00" status prefix is parsed. "NG ", "ERR" and "ERROR1" do not match and
            ' leave zero wards. A string shorter than two characters throws, and the Catch turns
            ' that into 0.
            If strWData.Substring(0, 2) = "00" Then
                lngStrPtr = 1
                Do While (True)
                    ' Each pass finds the next ward element and slices it up to its closing tag.
                    ' The next search then starts at that closing tag, and the loop stops once
                    ' IndexOf returns -1.
                    lngStrPtr = strWData.IndexOf("<Ward_Configuration_child type=", lngStrPtr)
                    lngEndPtr = strWData.IndexOf("</Ward_Configuration_child", lngStrPtr + 1)
                    If lngStrPtr = -1 Then
                        Exit Do
                    End If
                    lngLen = lngEndPtr - lngStrPtr
                    strData = strWData.Substring(lngStrPtr, lngLen)
                    intByoto_Count = intByoto_Count + 1
                    ' Number and name are both read from a key named Data. Passing the position of
                    ' each tag as the start point separates them. For example, a Data value "01"
                    ' after Ward_Number and "East" after Ward_Name store "01" and "East".
                    intPTR = strData.IndexOf("<Ward_Number type=", 0)
                    strByoto_Number(intByoto_Count) = Get_XML_Key_Value_StartAdd(strData, "Data", intPTR)
                    ' The search for Ward_Name starts from the Ward_Number position, so the name's
                    ' Data value is the one after the number.
                    intPTR = strData.IndexOf("<Ward_Name type=", intPTR)
                    strByoto_Name(intByoto_Count) = Get_XML_Key_Value_StartAdd(strData, "Data", intPTR)
                    lngStrPtr = lngEndPtr
                    System.Windows.Forms.Application.DoEvents()
                Loop
            End If
            intRet = intByoto_Count
        Catch ex As Exception
            intRet = Write_LogData("分割時エラー（病棟情報取得）:", ex.Message)
            ' The value from Write_LogData is discarded, and the failure is reported as zero
            ' wards.
            intRet = 0
        End Try

        Return intRet
    End Function
End Module
