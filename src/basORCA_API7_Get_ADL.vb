Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Module basORCA_API7_Get_ADL
    ''' <summary>
    ''' Request body template. ORCA_API_Get_ADL_Select replaces GARROLIO_PTNUM with the patient ID
    ''' and GARROLIO_DATE with the month before posting it.
    ''' </summary>
    Dim strAPI_Get_ADL As String = "<data><private_objects typ=""record""><Patient_ID type=""string"">GARROLIO_PTNUM</Patient_ID><Perform_Month type=""string"">GARROLIO_DATE</Perform_Month></private_objects></data>"

    ''' <summary>
    ''' Parallel arrays, filled from index 1 up to intADL_Count by Set_ADLData. Index 0 is never
    ''' written.
    ''' </summary>
    Public strADL_Level(50) As String
    Public strADL_ID(50) As String
    Public strADL_ID_Name(50) As String
    Public strADL_ID_Month(50) As String
    Public strADL_ID_Daily(50) As String
    Public intADL_Count As Integer = 0

    ''' <summary>
    ''' Score entries use indexes 1 to 4. The count is kept in a local of Set_ADLData, not in a
    ''' module field.
    ''' </summary>
    Public strADL_Score_ID(4) As String
    Public strADL_Score_ID_Name(4) As String
    Public strADL_Score_Daily(4) As String

    ''' <summary>
    ''' Values taken once from the whole response. Set_ADLData clears them first, so an empty value
    ''' means not found in the latest response.
    ''' </summary>
    Public strMedical_Condition_Level_Daily As String = ""
    Public strADL_Total_Score_Daily As String = ""
    Public strPatient_Evaluation_Daily As String = ""
    Public strPatient_Evaluation_Difference As String = ""
    Public strPatient_Designr_Total_Score_Daily As String = ""
    ''' <summary>
    ''' Posts strWData over plain HTTP with basic credentials. It returns "ERROR1" if sending or
    ''' getting the response throws. With a response, it returns the Api_Result value followed by
    ''' the raw body, so a status "00" gives "00&lt;data&gt;...". It returns "NG " when there is no
    ''' response and "ERR" when reading fails.
    ''' </summary>
    Function ORCA_API_Get_ADL(strWData As String) As String

        Dim strRet As String
        Dim strText As String = ""
        Dim strStatus As String = ""
        Dim intKey As Integer = 0
        Dim HttpWRes As HttpWebResponse = Nothing
        Dim strURL As String = ""
        Cursor.Current = Cursors.WaitCursor
        Try
            If intWebORCA = 0 Then
                strURL = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/hsptevalv2"
            ElseIf intWebORCA = 1 Then
                strURL = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/hsptevalv2"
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
            ' The log records the URL here. The HTTPS variant logs the request body instead.
            intKey = Write_LogData("API送信（ADL情報取得）:", strURL)
            System.Threading.Thread.Sleep(1000)

            ' GetResponse throws on HTTP error statuses, so those land in the Catch above and
            ' return "ERROR1".
            HttpWRes = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            intKey = Write_LogData("エラー発生：API送信（ADL情報取得）:", ex.Message)
            Return "ERROR1"
        End Try

        Try
            If Not HttpWRes Is Nothing Then
                'ORCAからの応答を受信するためのStreamを取得
                Dim resStream As Stream = HttpWRes.GetResponseStream()

                'ORCAからの応答を読み取るためのStreamReaderを作成する
                Dim resStreamReader As StreamReader = New StreamReader(resStream)
                strRet = resStreamReader.ReadToEnd()
                intKey = Write_LogData("API送信結果（ADL情報取得）:", strRet)
                ' The status is put in front of the body so that callers can test its first
                ' characters without parsing the XML again.
                strStatus = Get_XML_Key_Value(strRet, "Api_Result")
                strText = strStatus + strRet

            Else
                strText = "NG "
            End If
        Catch ex As Exception
            strText = "ERR"
            intKey = Write_LogData("API送信エラー（ADL情報取得）:", ex.Message)
        End Try

        Return (strText)

    End Function
    ''' <summary>
    ''' HTTPS variant. It adds a client certificate from strP12FileName and the user credentials.
    ''' Building the request and loading the certificate are outside any Try, so those failures
    ''' reach the caller, and ORCA_API_Get_ADL_Select catches them.
    ''' </summary>
    Function ORCA_API_Get_ADL_Cloud(strWData As String) As String

        Dim strRet As String = ""
        Dim strText As String = ""
        Dim strStatus As String = ""
        Dim intKey As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        ' This setting is process-wide on ServicePointManager, so it also applies to every later
        ' request in the application.
        ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12)

        Dim strURL As String = ""
        If intWebORCA = 0 Then
            strURL = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/hsptevalv2"
        ElseIf intWebORCA = 1 Then
            strURL = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/hsptevalv2"
        End If

        Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)
        'WebRequestオブジェクトの作成
        Dim req As HttpWebRequest = DirectCast(WebRequest.Create(strURL), HttpWebRequest)

        req.Method = "POST"
        ' The key-storage flags place the private key in the machine key store and keep it after
        ' the certificate object is released.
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
            intKey = Write_LogData("API送信（ADL情報取得）:", strWData)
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
            intKey = Write_LogData("API送信エラー（ADL情報取得）:", ex.Message)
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
            intKey = Write_LogData("API送信エラー（ADL情報取得）:", ex.Message)
        End Try
        req = Nothing
        Return (strText)

    End Function

    ''' <summary>
    ''' Fills the template, sends it over HTTPS or HTTP and parses the reply into the module arrays.
    ''' It returns the raw result string. If anything throws, it returns the last value of strRet,
    ''' which is "" if no request returned.
    ''' </summary>
    Function ORCA_API_Get_ADL_Select(strWURL As String, strWWData As String, strWWDate As String) As String

        Dim strRet As String = ""
        Dim strWXML As String = ""
        Dim intKey As Integer = 0

        Try
            strWXML = strAPI_Get_ADL
            strWXML = strWXML.Replace("GARROLIO_PTNUM", strWWData)
            strWXML = strWXML.Replace("GARROLIO_DATE", strWWDate)
            ' The choice is made on the strWURL argument, but both request functions still build
            ' the URL from strORCA_HOST. This list is shorter than the one in Check_Cloud.
            If strWURL = "ap-proxy.orca-ng.org" Or
                    strWURL = "weborca.cloud.orcamo.jp" Or
                    strWURL = "demo-weborca.cloud.orcamo.jp" Then
                strRet = ORCA_API_Get_ADL_Cloud(strWXML)
            Else
                strRet = ORCA_API_Get_ADL(strWXML)
            End If

            ' Parsing runs even for "ERROR1", "NG " or "ERR". Those contain no child tags, so the
            ' module fields end up cleared and intADL_Count is 0.
            intKey = Set_ADLData(strRet)
        Catch ex As Exception
            intKey = Write_LogData("API送信エラー（ADL情報取得）:", ex.Message)
        End Try

        Return strRet

    End Function
    ''' <summary>
    ''' Clears every ADL field first so that values from an earlier patient never remain. It then
    ''' reads each Medical_Condition_child element in order, then each ADL_Score_child element, then
    ''' the top-level values. Returns 0 on success, or -1 after logging any exception.
    ''' </summary>
    Function Set_ADLData(strWData As String) As Integer
        Dim intRet As Integer = 0
        Dim intCount As Integer = 0
        Dim lngStrPtr As Integer = 0
        Dim lngNextPtr As Integer = 0
        Dim lngEndPtr As Integer = 0
        Dim strData As String = ""
        Dim intWKCtr As Integer = 0

        Try
            For intCount = 1 To 50
                strADL_Level(intCount) = ""
                strADL_ID(intCount) = ""
                strADL_ID_Name(intCount) = ""
                strADL_ID_Month(intCount) = ""
                strADL_ID_Daily(intCount) = ""
            Next
            intADL_Count = 0
            For intCount = 1 To 4
                strADL_Score_ID(intCount) = ""
                strADL_Score_ID_Name(intCount) = ""
                strADL_Score_Daily(intCount) = ""
            Next
            strMedical_Condition_Level_Daily = ""
            strADL_Total_Score_Daily = ""
            strPatient_Evaluation_Daily = ""
            strPatient_Evaluation_Difference = ""
            strPatient_Designr_Total_Score_Daily = ""

            lngNextPtr = 1
            Do While (True)
                ' The slice runs from the opening tag up to the start of its closing tag. It holds
                ' that element's children, and the key lookups search only inside this one entry.
                lngStrPtr = strWData.IndexOf("<Medical_Condition_child type=", lngNextPtr)
                lngEndPtr = strWData.IndexOf("</Medical_Condition_child", lngStrPtr + 1)
                If lngStrPtr = -1 Then
                    Exit Do
                End If
                strData = strWData.Substring(lngStrPtr, lngEndPtr - lngStrPtr)
                intADL_Count = intADL_Count + 1

                strADL_Level(intADL_Count) = Get_XML_Key_Value(strData, "Level")
                strADL_ID(intADL_Count) = Get_XML_Key_Value(strData, "ID")
                strADL_ID_Name(intADL_Count) = Get_XML_Key_Value(strData, "Name")
                strADL_ID_Month(intADL_Count) = Get_XML_Key_Value(strData, "Evaluation_Month")
                strADL_ID_Daily(intADL_Count) = Get_XML_Key_Value(strData, "Evaluation_Daily")
                ' The next search starts at this closing tag, so each element is read once and the
                ' loop ends when IndexOf returns -1.
                lngNextPtr = lngEndPtr
                ' DoEvents lets the form repaint between entries while this runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' Same scan for the score elements, using a separate counter for the four-entry score
            ' arrays.
            lngNextPtr = 1
            intWKCtr = 0
            Do While (True)
                lngStrPtr = strWData.IndexOf("<ADL_Score_child type=", lngNextPtr)
                lngEndPtr = strWData.IndexOf("</ADL_Score_child", lngStrPtr + 1)
                If lngStrPtr = -1 Then
                    Exit Do
                End If
                strData = strWData.Substring(lngStrPtr, lngEndPtr - lngStrPtr)
                intWKCtr = intWKCtr + 1
                strADL_Score_ID(intWKCtr) = Get_XML_Key_Value(strData, "ID")
                strADL_Score_ID_Name(intWKCtr) = Get_XML_Key_Value(strData, "Name")
                strADL_Score_Daily(intWKCtr) = Get_XML_Key_Value(strData, "Evaluation_Daily")
                lngNextPtr = lngEndPtr
                System.Windows.Forms.Application.DoEvents()
            Loop
            strMedical_Condition_Level_Daily = Get_XML_Key_Value(strWData, "Medical_Condition_Level_Daily")
            strADL_Total_Score_Daily = Get_XML_Key_Value(strWData, "ADL_Total_Score_Daily")
            ' Evaluation_Daily and Evaluation_Class also appear inside the child elements, so
            ' lngNextPtr is passed as the start position. After the score loop it holds the index
            ' of the last ADL_Score_child closing tag, or 1 when there were none.
            strPatient_Evaluation_Daily = Get_XML_Key_Value_StartAdd(strWData, "Evaluation_Daily", lngNextPtr)
            strPatient_Evaluation_Difference = Get_XML_Key_Value_StartAdd(strWData, "Evaluation_Class", lngNextPtr)
            strPatient_Designr_Total_Score_Daily = Get_XML_Key_Value(strWData, "Designr_Total_Score_Daily")
            intRet = 0
        Catch ex As Exception
            intRet = Write_LogData("分割時エラー（ADL情報取得）:", ex.Message)
            intRet = -1
        End Try

        Return intRet
    End Function
End Module
