' Stand-in for the ORCA server's push-event API, which can't be had here. It listens on 127.0.0.1,
' checks HTTP Basic authentication (401 otherwise) and answers POST /api01rv2/pusheventgetv2 with
' the events of a JSON file (an array of event "data" objects, re-read at every request) whose
' time lies between the request's start_time and end_time.
' Usage: OrcaServer.exe <port> <user> <password> <events.json>
Public Class OrcaServer
    Private ReadOnly listener As New System.Net.HttpListener
    Private ReadOnly strAuth As String
    Private ReadOnly strEventsFile As String

    Public Sub New(ByVal intPort As Integer, ByVal strUser As String, ByVal strPassword As String, ByVal strEventsFile As String)
        listener.Prefixes.Add("http://127.0.0.1:" & intPort & "/")
        strAuth = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(strUser & ":" & strPassword))
        Me.strEventsFile = strEventsFile
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Dim server As New OrcaServer(Integer.Parse(args(0)), args(1), args(2), args(3))
        server.Start()
        Console.WriteLine("ORCA stand-in on http://127.0.0.1:" & args(0) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub Start()
        listener.Start()
        Dim worker As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim ctx As System.Net.HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Try
                Answer(ctx)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        End While
    End Sub

    Private Sub Answer(ByVal ctx As System.Net.HttpListenerContext)
        If ctx.Request.HttpMethod <> "POST" OrElse ctx.Request.Url.AbsolutePath <> "/api01rv2/pusheventgetv2" Then
            ctx.Response.StatusCode = 404
            Return
        End If
        If ctx.Request.Headers("Authorization") <> strAuth Then
            ctx.Response.StatusCode = 401
            ctx.Response.AddHeader("WWW-Authenticate", "Basic realm=""ORCA""")
            Return
        End If
        Dim strBody As String
        Using reader As New IO.StreamReader(ctx.Request.InputStream, Text.Encoding.UTF8)
            strBody = reader.ReadToEnd()
        End Using
        Dim req As Newtonsoft.Json.Linq.JToken = Parse(strBody)("pusheventgetv2req")
        Dim dteStart As DateTime = DateTime.Parse(req("start_time").ToString())
        Dim dteEnd As DateTime = DateTime.Parse(req("end_time").ToString())
        Dim found As New Newtonsoft.Json.Linq.JArray
        For Each ev As Newtonsoft.Json.Linq.JToken In Parse(IO.File.ReadAllText(strEventsFile, Text.Encoding.UTF8))
            Dim dteTime As DateTime = DateTime.Parse(ev("time").ToString().Substring(0, 19).Replace("T", " "))
            If dteTime >= dteStart AndAlso dteTime <= dteEnd Then
                found.Add(New Newtonsoft.Json.Linq.JObject(New Newtonsoft.Json.Linq.JProperty("data", ev)))
            End If
        Next
        Dim res As New Newtonsoft.Json.Linq.JObject(New Newtonsoft.Json.Linq.JProperty("pusheventgetv2res",
            New Newtonsoft.Json.Linq.JObject(New Newtonsoft.Json.Linq.JProperty("Api_Result", "000"),
                                             New Newtonsoft.Json.Linq.JProperty("Api_Result_Message", "処理終了"),
                                             New Newtonsoft.Json.Linq.JProperty("event_information", found))))
        Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(res.ToString(Newtonsoft.Json.Formatting.None))
        ctx.Response.ContentType = "application/json; charset=utf-8"
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Shared Function Parse(ByVal strJson As String) As Newtonsoft.Json.Linq.JToken
        Return Newtonsoft.Json.Linq.JToken.ReadFrom(New Newtonsoft.Json.JsonTextReader(New IO.StringReader(strJson)) With {.DateParseHandling = Newtonsoft.Json.DateParseHandling.None})
    End Function
End Class
