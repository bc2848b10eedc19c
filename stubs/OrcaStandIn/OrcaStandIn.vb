' Stand-in for an ORCA receipt server, which cannot be had here: a small HTTP server on localhost that answers the
' three XML API calls the program makes (hsconfwardv2, hsptinfv2, hsptevalv2, under /api01rv2/ and /api/api01rv2/)
' from the request and the data file orca_data.tsv, and answers 401 to a request without its user and password.
' Start: OrcaStandIn.exe <port> <user> <password> [data file]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Public Module OrcaStandIn
    Private ReadOnly mWards As New List(Of String())
    Private ReadOnly mPatients As New List(Of String())
    Private ReadOnly mEvals As New List(Of String())
    Private mAuthorization As String

    Sub Main(args As String())
        Start(Integer.Parse(args(0)), args(1), args(2),
              If(args.Length > 3, args(3), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "orca_data.tsv")))
        Console.WriteLine("ORCA stand-in listening on http://localhost:" & args(0) & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Loads the data file and serves requests on a background thread until the listener is stopped.</summary>
    Public Function Start(port As Integer, user As String, password As String, dataFile As String) As HttpListener
        mWards.Clear()
        mPatients.Clear()
        mEvals.Clear()
        For Each line In File.ReadAllLines(dataFile, Encoding.UTF8)
            Dim fields = line.Split(ControlChars.Tab)
            Select Case fields(0)
                Case "WARD" : mWards.Add(fields)
                Case "PATIENT" : mPatients.Add(fields)
                Case "EVAL" : mEvals.Add(fields)
            End Select
        Next
        mAuthorization = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(user & ":" & password))

        Dim listener As New HttpListener
        ' Listens only on plain HTTP at localhost. The program sends HTTPS with a client
        ' certificate to its three cloud hosts, so this stub can serve only the plain HTTP path.
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Dim worker As New Thread(Sub() Serve(listener)) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(listener As HttpListener)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If context.Request.Headers("Authorization") <> mAuthorization Then
                    context.Response.StatusCode = 401
                    context.Response.AddHeader("WWW-Authenticate", "Basic realm=""ORCA""")
                Else
                    Dim body = New StreamReader(context.Request.InputStream, Encoding.UTF8).ReadToEnd()
                    Dim reply = Encoding.UTF8.GetBytes(Answer(context.Request.Url.AbsolutePath, body))
                    context.Response.ContentType = "application/xml; charset=UTF-8"
                    context.Response.OutputStream.Write(reply, 0, reply.Length)
                End If
                context.Response.Close()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    ''' <summary>The XML answer to a request on an API path.</summary>
    Public Function Answer(apiPath As String, body As String) As String
        Select Case Regex.Replace(apiPath, "^(/api)?/api01rv2/", "")
            Case "hsconfwardv2"
                Return Result("00", Item("Ward_Configuration", String.Concat(mWards.Select(Function(w) Item("Ward_Configuration_child",
                    Item("Ward_Number", Value("Data", w(1)), "record") & Item("Ward_Name", Value("Data", w(2)), "record"), "record"))), "array"))
            Case "hsptinfv2"
                Dim month = Left(RequestValue(body, "Base_Date"), 7)
                Dim ward = RequestValue(body, "Ward_Number")
                Dim found = mPatients.Where(Function(p) (ward = "" OrElse p(2) = ward) AndAlso
                                                mEvals.Exists(Function(ev) ev(1) = p(1) AndAlso ev(2) = month))
                Return Result("00", Item("Patient_Information", String.Concat(found.Select(Function(p) Item("Patient_Information_child",
                    Value("Patient_ID", p(1)) & Value("WholeName", p(3)) & Value("WholeName_inKana", p(4)) & Value("Ward_Number", p(2)),
                    "record"))), "array"))
            Case "hsptevalv2"
                Dim patientId = RequestValue(body, "Patient_ID")
                Dim month = RequestValue(body, "Perform_Month")
                Dim ev = mEvals.Find(Function(e) e(1) = patientId AndAlso e(2) = month)
                If ev Is Nothing Then
                    Return Result("10", Value("Api_Result_Message", "該当する評価がありません"))
                End If
                Dim codes = ev(3).Split(","c).Where(Function(c) c <> "").Distinct()
                Dim level = ev(4).Split(","c).Where(Function(c) c <> "").DefaultIfEmpty("").Max()
                Return Result("00", Value("Patient_ID", patientId) & Value("Perform_Month", month) &
                    Item("Medical_Condition", Item("Medical_Condition_child", Value("Level", level) & Value("ID", "01") &
                        Value("Name", "医療区分") & Value("Evaluation_Month", month) & Value("Evaluation_Daily", ev(4)), "record"), "array") &
                    Value("Medical_Condition_Level_Daily", ev(4)) &
                    Item("ADL_Score", Item("ADL_Score_child", Value("ID", "01") & Value("Name", "ADL区分") &
                        Value("Evaluation_Daily", ev(5)), "record"), "array") &
                    Value("ADL_Total_Score_Daily", ev(5)) &
                    Item("Patient_Evaluation", Value("Evaluation_Daily", ev(3)) &
                        Value("Evaluation_Class", If(codes.Count() > 1, "1", "0")) & Value("Designr_Total_Score_Daily", ev(5)), "record"))
        End Select
        Return Result("91", Value("Api_Result_Message", "未対応のAPIです"))
    End Function

    Private Function RequestValue(body As String, tag As String) As String
        Return Regex.Match(body, "<" & tag & "(?: [^>]*)?>([^<]*)</" & tag & ">").Groups(1).Value
    End Function

    Private Function Result(code As String, content As String) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<xmlio2><private_objects type=""record"">" &
            Value("Information_Date", Date.Today.ToString("yyyy-MM-dd")) & Value("Api_Result", code) & content &
            "</private_objects></xmlio2>"
    End Function

    Private Function Item(tag As String, content As String, type As String) As String
        Return "<" & tag & " type=""" & type & """>" & content & "</" & tag & ">"
    End Function

    Private Function Value(tag As String, text As String) As String
        Return Item(tag, System.Security.SecurityElement.Escape(text), "string")
    End Function
End Module
