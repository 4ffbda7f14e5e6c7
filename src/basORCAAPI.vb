''' <summary>
''' ORCA API（PUSH通知 pusheventgetv2）
''' </summary>
Module basORCAAPI
    ''' <summary>
    ''' These are filled from the INI by Get_Sys_ORCAAPI and Get_Sys_ORCAAPI_Cloud, edited by the
    ''' option forms and written back by the Put_Sys_ methods. strCloudUse "1" makes Check_PushData
    ''' use the cloud values, and any other value makes it use the server values.
    ''' </summary>
    Public strORCAHost As String = ""
    Public strORCAPort As String = ""
    Public strORCAUser As String = ""
    Public strORCAPassword As String = ""
    Public strCloudUse As String = "0"
    Public strCloudURL As String = ""
    Public strCloudUser As String = ""
    Public strCloudAPIKey As String = ""

    ''' <summary>
    ''' This is a JSON request template that must hold an object "pusheventgetv2req". Check_PushData
    ''' parses it again on each call and fills in start_time and end_time, so the text itself never
    ''' changes.
    ''' </summary>
    Public strPushBase As String = ""
    ''' <summary>
    ''' This holds the raw response text, or "error:" followed by the exception message.
    ''' </summary>
    Public strPushAPIResult As String = ""
    Public intPushDataCount As Integer = 0

    ''' <summary>
    ''' All of these are 1-based: Set_PushData sizes them to count + 1 and leaves index 0 unused.
    ''' The two-dimensional ones are indexed (event, medical item), and
    ''' intPushMedical_Information(i) tells how many items event i filled. They stay Nothing until
    ''' the first Set_PushData.
    ''' </summary>
    Public strPushUUID() As String
    Public strPushID() As String
    Public strPushEvent() As String
    Public strPushUser() As String
    Public strPushtime() As String
    Public strPushPatient_Mode() As String
    Public strPushPatient_ID() As String
    Public strPushAccept_Date() As String
    Public strPushAccept_Time() As String
    Public strPushAccept_Id() As String
    Public strPushDepartment_Code() As String
    Public strPushPhysician_Code() As String
    Public strPushInsurance_Combination_Number() As String
    Public strPushInformation_Date() As String
    Public strPushInformation_Time() As String
    Public strPushPerform_Date() As String
    Public strPushRequest_Number() As String
    Public strPushAdmission_Date() As String
    Public strPushDischarge_Date() As String
    Public intPushMedical_Information() As Integer
    Public strPushMedical_Information_Insurance_Combination_Number(,) As String
    Public strPushMedical_Information_Department_Code(,) As String
    Public strPushMedical_Physician_Code(,) As String
    Public strPushMedical_Invoice_Number(,) As String

    ''' <summary>
    ''' The INI file sits beside the executable and carries its name, for example the folder path,
    ''' "\", the exe name and ".ini".
    ''' </summary>
    Private Function Get_IniFileName() As String
        Return Get_AppPath2() & "\" & Get_AppExeName2() & ".ini"
    End Function

    Private Function Get_Ini(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        ' The capacity of 256 is passed as the size, so values longer than 255 characters come
        ' back cut short.
        Dim strValue As New System.Text.StringBuilder(256)
        GetPrivateProfileString(strSection, strKey, strDefault, strValue, strValue.Capacity, Get_IniFileName())
        Return strValue.ToString
    End Function

    ''' <summary>
    ''' ORCAサーバー設定　読込
    ''' </summary>
    Public Function Get_Sys_ORCAAPI() As Integer
        ' These defaults apply when the file or the key is missing.
        strORCAHost = Get_Ini("ORCAAPI", "Host", "localhost")
        strORCAPort = Get_Ini("ORCAAPI", "Port", "8000")
        strORCAUser = Get_Ini("ORCAAPI", "User", "ormaster")
        strORCAPassword = Get_Ini("ORCAAPI", "Password", "")
        Return 0
    End Function

    ''' <summary>
    ''' ORCAクラウド設定　読込
    ''' </summary>
    Public Function Get_Sys_ORCAAPI_Cloud() As Integer
        strCloudUse = Get_Ini("ORCACloud", "UseCloud", "0")
        strCloudURL = Get_Ini("ORCACloud", "BaseURL", "")
        strCloudUser = Get_Ini("ORCACloud", "User", "")
        strCloudAPIKey = Get_Ini("ORCACloud", "APIKey", "")
        Return 0
    End Function

    ''' <summary>
    ''' ORCAサーバー設定　書込
    ''' </summary>
    Public Function Put_Sys_ORCAAPI() As Integer
        ' Each call reads and rewrites the whole INI, so saving four keys rewrites the file four
        ' times.
        WritePrivateProfileString("ORCAAPI", "Host", strORCAHost, Get_IniFileName())
        WritePrivateProfileString("ORCAAPI", "Port", strORCAPort, Get_IniFileName())
        WritePrivateProfileString("ORCAAPI", "User", strORCAUser, Get_IniFileName())
        WritePrivateProfileString("ORCAAPI", "Password", strORCAPassword, Get_IniFileName())
        Return 0
    End Function

    ''' <summary>
    ''' ORCAクラウド設定　書込
    ''' </summary>
    Public Function Put_Sys_ORCAAPI_Cloud() As Integer
        WritePrivateProfileString("ORCACloud", "UseCloud", strCloudUse, Get_IniFileName())
        WritePrivateProfileString("ORCACloud", "BaseURL", strCloudURL, Get_IniFileName())
        WritePrivateProfileString("ORCACloud", "User", strCloudUser, Get_IniFileName())
        WritePrivateProfileString("ORCACloud", "APIKey", strCloudAPIKey, Get_IniFileName())
        Return 0
    End Function

    ''' <summary>
    ''' PUSH通知の取得（前回取得日時から現在まで）。結果は strPushAPIResult、失敗は "error" を含む文字列
    ''' </summary>
    Public Function Check_PushData() As Integer
        Dim strURL As String
        Dim strUser As String
        Dim strPass As String
        ' Trailing slashes are trimmed so that appending "/api01rv2/pusheventgetv2" leaves exactly
        ' one slash between the base URL and the path.
        If strCloudUse = "1" Then
            strURL = strCloudURL.TrimEnd("/"c)
            strUser = strCloudUser
            strPass = strCloudAPIKey
        Else
            strURL = "http://" & strORCAHost & ":" & strORCAPort
            strUser = strORCAUser
            strPass = strORCAPassword
        End If
        Try
            ' Any failure here, whether in the template, in parsing the last-get date and time or
            ' in the HTTP call, ends in the Catch, so errors show only through strPushAPIResult.
            Dim req As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(strPushBase)
            ' The window runs from the stored last-get date and time up to now, both sent as
            ' "yyyy-MM-dd HH:mm:ss".
            req("pusheventgetv2req")("start_time") = DateTime.Parse(strGetLastDate & " " & strGetLastTime).ToString("yyyy-MM-dd HH:mm:ss")
            req("pusheventgetv2req")("end_time") = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            Using wc As New System.Net.WebClient
                wc.Encoding = System.Text.Encoding.UTF8
                wc.Headers(System.Net.HttpRequestHeader.ContentType) = "application/json"
                ' Basic authentication is the Base64 of the UTF-8 text "user:password".
                wc.Headers(System.Net.HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(strUser & ":" & strPass))
                ' WebClient throws a WebException on an error status such as 401, which turns into
                ' the "error:" text below.
                strPushAPIResult = wc.UploadString(strURL & "/api01rv2/pusheventgetv2", "POST", req.ToString(Newtonsoft.Json.Formatting.None))
            End Using
        Catch ex As Exception
            strPushAPIResult = "error:" & ex.Message
        End Try
        ' When strPushData2Log is "1", every response or error text is logged, not just successes.
        If strPushData2Log = "1" Then
            Log_Write("PushData受信", strPushAPIResult)
        End If
        ' The result is always 0, so callers must look in strPushAPIResult for "error" before
        ' passing it to Set_PushData.
        Return 0
    End Function

    ''' <summary>
    ''' 取得したJSONデータを配列（1から）に設定し、件数を返す
    ''' </summary>
    Public Function Set_PushData(ByVal strJson As String) As Integer
        ' strJson must be JSON with an object at its root, or Load throws. DateParseHandling.None
        ' keeps each "time" as its original text, which the ordinal compare and the Substring
        ' calls below rely on. A missing or non-array event_information counts as 0 events.
        Dim events As Newtonsoft.Json.Linq.JArray = TryCast(Newtonsoft.Json.Linq.JObject.Load(New Newtonsoft.Json.JsonTextReader(New IO.StringReader(strJson)) With {.DateParseHandling = Newtonsoft.Json.DateParseHandling.None}).SelectToken("pusheventgetv2res.event_information"), Newtonsoft.Json.Linq.JArray)
        Dim intCount As Integer = If(events Is Nothing, 0, events.Count)
        Dim intMedMax As Integer = 0
        Dim strNewest As String = ""

        ' This first pass finds the largest Medical_Information count to size the second
        ' dimension. Events with 2 items and with none give intMedMax 2 and arrays of size (count
        ' + 1, 3).
        For Each ev As Newtonsoft.Json.Linq.JToken In If(events, New Newtonsoft.Json.Linq.JArray)
            Dim med As Newtonsoft.Json.Linq.JArray = TryCast(ev.SelectToken("data.body.Medical_Information"), Newtonsoft.Json.Linq.JArray)
            If med IsNot Nothing Then intMedMax = Math.Max(intMedMax, med.Count)
        Next
        ' ReDim without Preserve discards the previous results. With no events, every array has
        ' length 1 and only the unused index 0.
        ReDim strPushUUID(intCount), strPushID(intCount), strPushEvent(intCount), strPushUser(intCount), strPushtime(intCount),
              strPushPatient_Mode(intCount), strPushPatient_ID(intCount), strPushAccept_Date(intCount), strPushAccept_Time(intCount),
              strPushAccept_Id(intCount), strPushDepartment_Code(intCount), strPushPhysician_Code(intCount),
              strPushInsurance_Combination_Number(intCount), strPushInformation_Date(intCount), strPushInformation_Time(intCount),
              strPushPerform_Date(intCount), strPushRequest_Number(intCount), strPushAdmission_Date(intCount),
              strPushDischarge_Date(intCount), intPushMedical_Information(intCount)
        ReDim strPushMedical_Information_Insurance_Combination_Number(intCount, intMedMax), strPushMedical_Information_Department_Code(intCount, intMedMax),
              strPushMedical_Physician_Code(intCount, intMedMax), strPushMedical_Invoice_Number(intCount, intMedMax)

        For i As Integer = 1 To intCount
            ' events is 0-based while the arrays start at 1, hence i - 1.
            Dim data As Newtonsoft.Json.Linq.JToken = events(i - 1)("data")
            Dim body As Newtonsoft.Json.Linq.JToken = data("body")
            strPushUUID(i) = Json_Text(data, "uuid")
            strPushID(i) = Json_Text(data, "id")
            strPushEvent(i) = Json_Text(data, "event")
            strPushUser(i) = Json_Text(data, "user")
            strPushtime(i) = Json_Text(data, "time")
            strPushPatient_Mode(i) = Json_Text(body, "Patient_Mode")
            strPushPatient_ID(i) = Json_Text(body, "Patient_ID")
            strPushAccept_Date(i) = Json_Text(body, "Accept_Date")
            strPushAccept_Time(i) = Json_Text(body, "Accept_Time")
            strPushAccept_Id(i) = Json_Text(body, "Accept_Id")
            strPushDepartment_Code(i) = Json_Text(body, "Department_Code")
            strPushPhysician_Code(i) = Json_Text(body, "Physician_Code")
            strPushInsurance_Combination_Number(i) = Json_Text(body, "Insurance_Combination_Number")
            strPushInformation_Date(i) = Json_Text(body, "Information_Date")
            strPushInformation_Time(i) = Json_Text(body, "Information_Time")
            strPushPerform_Date(i) = Json_Text(body, "Perform_Date")
            strPushRequest_Number(i) = Json_Text(body, "Request_Number")
            strPushAdmission_Date(i) = Json_Text(body, "Admission_Date")
            strPushDischarge_Date(i) = Json_Text(body, "Discharge_Date")
            Dim med As Newtonsoft.Json.Linq.JArray = TryCast(data.SelectToken("body.Medical_Information"), Newtonsoft.Json.Linq.JArray)
            intPushMedical_Information(i) = If(med Is Nothing, 0, med.Count)
            For j As Integer = 1 To intPushMedical_Information(i)
                strPushMedical_Information_Insurance_Combination_Number(i, j) = Json_Text(med(j - 1), "Insurance_Combination_Number")
                strPushMedical_Information_Department_Code(i, j) = Json_Text(med(j - 1), "Department_Code")
                strPushMedical_Physician_Code(i, j) = Json_Text(med(j - 1), "Physician_Code")
                strPushMedical_Invoice_Number(i, j) = Json_Text(med(j - 1), "Invoice_Number")
            Next
            ' The newest time is found by ordinal text comparison, which works because every time
            ' has the same layout. For example, "…T11:05:09…" beats "…T10:00:00…".
            If String.CompareOrdinal(strPushtime(i), strNewest) > 0 Then strNewest = strPushtime(i)
        Next

        intPushDataCount = intCount
        If intCount > 0 Then
            '最新の通知日時を前回取得日時にする
            strGetLastDate = strNewest.Substring(0, 10).Replace("-", "/")
            strGetLastTime = strNewest.Substring(11, 8)
            ' The last-get values and the flag change only when events arrived; with none, they
            ' keep their earlier values.
            blnUpdate = True
        End If
        Return intCount
    End Function

    Private Function Json_Text(ByVal token As Newtonsoft.Json.Linq.JToken, ByVal strName As String) As String
        ' A missing property, or a Nothing token, yields "" rather than an exception.
        If token Is Nothing OrElse token(strName) Is Nothing Then Return ""
        Return token(strName).ToString()
    End Function
End Module
