Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Module basORCA_API7_Get_Nyuin
    ''' <summary>
    ''' Request body template. The GARROLIO_ markers are plain text replaced with String.Replace, as
    ''' Select3 does for GARROLIO_NUM; Patient_ID is sent empty.
    ''' </summary>
    Public strNyuuin_Get_Base3 As String = "<data><private_objects type=""record""><Request_Number type=""string"">GARROLIO_NUM</Request_Number>" + _
        "<Patient_ID type=""string""></Patient_ID><Base_Date type=""string"">GARROLIO_DATE</Base_Date>" + _
        "<Ward_Number type=""string"">GARROLIO_BYOTO</Ward_Number><Department_Code type=""string"">GARROLIO_KACODE</Department_Code></private_objects></data>"

    ''' <summary>
    ''' These arrays are filled from index 1 by Set_NyuinData, so 500 patients fit; a 501st raises
    ''' an index error there, and the count is reset to 0.
    ''' </summary>
    Public strNyuin_Ptnum(500) As String
    Public strNyuin_PtName(500) As String
    Public strNyuin_PtKana(500) As String

    ''' <summary>
    ''' Number of filled entries in the three arrays; it is reset to 0 at each parse and on any
    ''' error.
    ''' </summary>
    Public intNyuin_PTCount As Integer = 0
    Function ORCA_API_Get_Nyuin_Patient(strWData As String) As String

        Dim strRet As String
        Dim strText As String = ""
        Dim strStatus As String = ""
        Dim intKey As Integer = 0
        Dim HttpWRes As HttpWebResponse = Nothing
        Dim strURL As String = ""
        Cursor.Current = Cursors.WaitCursor
        Try
            ' intWebORCA 0 uses the /api01rv2/ path, and 1 adds the /api prefix. Any other value
            ' leaves the URL empty, so WebRequest.Create throws and "ERROR1" is returned.
            If intWebORCA = 0 Then
                strURL = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/hsptinfv2"
            ElseIf intWebORCA = 1 Then
                strURL = "http://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/hsptinfv2"
            End If

            Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)
            'WebRequestオブジェクトの作成
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(strURL), HttpWebRequest)
            req.Method = "POST"
            req.ContentType = strORCA_CONTENT_TYPE
            ' The length is the UTF-8 byte count, not the character count; the two differ for
            ' Japanese text.
            req.ContentLength = postData.Length
            'ユーザー名とパスワードをセット
            req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)

            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(postData, 0, postData.Length)
            reqStream.Close()
            ' Only the URL is logged, not the request body.
            intKey = Write_LogData("API送信（入院患者取得）:", strURL)

            ' GetResponse throws on an error status such as 401, so that case also ends in
            ' "ERROR1".
            HttpWRes = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            intKey = Write_LogData("エラー発生：API送信（入院患者取得）:", ex.Message)
            Return "ERROR1"
        End Try

        Try
            'ORCAからの応答を読み取る
            Dim resStreamReader As StreamReader = New StreamReader(HttpWRes.GetResponseStream())
            strRet = resStreamReader.ReadToEnd()
            intKey = Write_LogData("API送信結果（入院患者取得）:", strRet)
            strStatus = Get_XML_Key_Value(strRet, "Api_Result")
            ' The Api_Result status is put in front of the whole reply, e.g. "00<?xml ...", so
            ' callers read the first two characters as the result code. A reply without Api_Result
            ' gets no prefix.
            strText = strStatus + strRet
        Catch ex As Exception
            ' "ERR" marks a failure while reading the response, as opposed to "ERROR1" for
            ' sending.
            strText = "ERR"
            intKey = Write_LogData("エラー発生：API送信（入院患者取得）:", ex.Message)
        End Try

        Return (strText)

    End Function
    Function ORCA_API_Get_Nyuin_Patient_Cloud(strWData As String) As String

        Dim strRet As String = ""
        Dim strText As String = ""
        Dim strStatus As String = ""
        Dim intKey As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        ' This sets the protocols for every later connection in the process, not just for this
        ' request.
        ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12)

        Dim strURL As String = ""
        If intWebORCA = 0 Then
            strURL = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api01rv2/hsptinfv2"
        ElseIf intWebORCA = 1 Then
            strURL = "https://" + strORCA_HOST + ":" + strORCA_PORT + "/api/api01rv2/hsptinfv2"
        End If

        Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(strWData)
        ' The URL, certificate and request setup here lie outside any Try. An empty URL from an
        ' unknown intWebORCA, a missing P12 file or a wrong password raises to the caller; Select3
        ' catches it and returns "" with a count of 0.
        Dim req As HttpWebRequest = DirectCast(WebRequest.Create(strURL), HttpWebRequest)

        req.Method = "POST"
        'クライアント証明書（P12ファイル）をセット
        Dim originalKey As X509Certificate2 = New X509Certificate2(ReadFileAsBytes(strP12FileName), strP12Password, X509KeyStorageFlags.PersistKeySet Or X509KeyStorageFlags.MachineKeySet)
        ' The key goes into the machine key store and is kept there after the certificate object
        ' is released (PersistKeySet).
        req.ClientCertificates.Add(originalKey)

        req.ContentType = strORCA_CONTENT_TYPE
        req.ContentLength = postData.Length
        req.Credentials = New NetworkCredential(strORCA_USER, strORCA_PASSWD)
        Dim HttpWRes As HttpWebResponse = Nothing
        Try
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(postData, 0, postData.Length)
            reqStream.Close()
            ' Unlike the plain HTTP version, this logs the request body instead of the URL.
            intKey = Write_LogData("API送信（入院患者取得）:", strWData)
            HttpWRes = DirectCast(req.GetResponse(), HttpWebResponse)
        Catch ex As WebException
            intKey = Write_LogData("API送信エラー（入院患者取得）:", ex.Message)
        End Try

        Try
            ' Only WebException is caught above, which leaves the response Nothing. That case
            ' gives "NG " with a trailing space, so Set_NyuinData finds no "00" and sets the count
            ' to 0.
            If Not HttpWRes Is Nothing Then
                Dim resStreamReader As StreamReader = New StreamReader(HttpWRes.GetResponseStream())
                strRet = resStreamReader.ReadToEnd()
                strStatus = Get_XML_Key_Value(strRet, "Api_Result")
                strText = strStatus + strRet
            Else
                strText = "NG "
            End If
        Catch ex As Exception
            strText = "ERR"
            intKey = Write_LogData("API送信エラー（入院患者取得）:", ex.Message)
        End Try
        req = Nothing
        Return (strText)

    End Function

    ''' <summary>
    ''' Picks the transport by host name, sends the request, parses the reply into the Nyuin arrays
    ''' and returns the raw reply string.
    ''' </summary>
    Function ORCA_API_Get_Nyuin_Patient_Select3(strWURL As String, strWXML As String) As String

        Dim strRet As String = ""
        Dim intKey As Integer = 0

        Try
            ' Request_Number "01" is filled in before sending.
            strWXML = strWXML.Replace("GARROLIO_NUM", "01")
            ' Only these three host names, compared exactly and case-sensitively, take the HTTPS
            ' path with a client certificate; every other host uses plain HTTP.
            If strWURL = "ap-proxy.orca-ng.org" Or
                    strWURL = "weborca.cloud.orcamo.jp" Or
                    strWURL = "demo-weborca.cloud.orcamo.jp" Then
                strRet = ORCA_API_Get_Nyuin_Patient_Cloud(strWXML)
            Else
                strRet = ORCA_API_Get_Nyuin_Patient(strWXML)
            End If

            intKey = Set_NyuinData(strRet)
        Catch ex As Exception
            ' strRet keeps its initial "" here, so the caller gets an empty string.
            intNyuin_PTCount = 0
            intKey = Write_LogData("API送信エラー（入院患者取得）:", ex.Message)
        End Try

        Return strRet

    End Function

    Function Set_NyuinData(strWData As String) As Integer
        Dim lngStrPtr As Integer = 0
        Dim lngEndPtr As Integer = 0
        Dim strData As String = ""

        Try
            intNyuin_PTCount = 0
            ' Any reply not starting with "00", including "ERR", "ERROR1" and "NG ", leaves the
            ' count at 0. A reply shorter than two characters throws and ends the same way.
            If strWData.Substring(0, 2) = "00" Then
                lngStrPtr = 1
                Do While (True)
                    ' Each Patient_Information_child element is one patient; it is cut out between
                    ' its start and end tags before the fields are read.
                    lngStrPtr = strWData.IndexOf("<Patient_Information_child type=", lngStrPtr)
                    If lngStrPtr = -1 Then
                        Exit Do
                    End If
                    ' A missing end tag gives -1; Substring then throws, and the count is reset to
                    ' 0, discarding every patient found so far.
                    lngEndPtr = strWData.IndexOf("</Patient_Information_child", lngStrPtr + 1)
                    strData = strWData.Substring(lngStrPtr, lngEndPtr - lngStrPtr)
                    intNyuin_PTCount = intNyuin_PTCount + 1
                    strNyuin_Ptnum(intNyuin_PTCount) = Get_XML_Key_Value(strData, "Patient_ID")
                    strNyuin_PtName(intNyuin_PTCount) = Get_XML_Key_Value(strData, "WholeName")
                    ' Get_XML_Key_Value checks the character after the tag name, so "WholeName"
                    ' above does not pick up WholeName_inKana.
                    strNyuin_PtKana(intNyuin_PTCount) = Get_XML_Key_Value(strData, "WholeName_inKana")
                    ' The next search starts at this end tag, so each child is read once.
                    lngStrPtr = lngEndPtr
                Loop
            End If
        Catch ex As Exception
            intNyuin_PTCount = 0
            Write_LogData("分割時エラー（入院患者取得）:", ex.Message)
        End Try

        Return intNyuin_PTCount
    End Function
End Module
