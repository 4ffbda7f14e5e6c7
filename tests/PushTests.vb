Public Class PushTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test writes into a fresh folder.
    ''' </summary>
    Private ReadOnly strOut As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    Private ReadOnly sjis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>
    ''' Reply wraps each event in {"data": …} under pusheventgetv2res.event_information, the shape
    ''' Set_PushData reads.
    ''' </summary>
    Private Shared Function Reply(ByVal ParamArray events() As String) As String
        Return "{""pusheventgetv2res"":{""Api_Result"":""000"",""event_information"":[" &
               String.Join(",", events.Select(Function(e) "{""data"":" & e & "}")) & "]}}"
    End Function

    Private Shared Function EventData(ByVal strEvent As String, ByVal strTime As String, ByVal strBody As String) As String
        Return "{""uuid"":""u1"",""id"":""7"",""event"":""" & strEvent & """,""user"":""事務"",""time"":""" & strTime & """,""body"":" & strBody & "}"
    End Function

    ''' <summary>
    ''' There is one case per event kind. intSlot picks which of launch slots 1 to 5 gets the
    ''' script, and for patient_account the two medical items are expected as two CSV lines, each
    ''' ending with that item's fields.
    ''' </summary>
    <Theory>
    <InlineData("patient_accept", 1, "{""Patient_Mode"":""add"",""Patient_ID"":""00012"",""Accept_Date"":""2026-12-16"",""Accept_Time"":""10:22:33"",""Accept_Id"":""3"",""Department_Code"":""01"",""Physician_Code"":""10001"",""Insurance_Combination_Number"":""0002""}",
        "Patient_Accept_00012_20261216_102233.csv", "u1,7,patient_accept,事務,add,00012,2026-12-16,10:22:33,3,01,10001,0002,2026-12-16T10:22:40+09:00")>
    <InlineData("patient_infomation", 2, "{""Patient_Mode"":""modify"",""Patient_ID"":""00012"",""Information_Date"":""2026-12-16"",""Information_Time"":""10:22:33""}",
        "Patient_Infomation_00012_20261216_102233.csv", "u1,7,patient_infomation,事務,modify,00012,2026-12-16,10:22:33,2026-12-16T10:22:40+09:00")>
    <InlineData("patient_account", 3, "{""Patient_Mode"":""add"",""Patient_ID"":""00012"",""Information_Date"":""2026-12-16"",""Information_Time"":""10:22:33"",""Perform_Date"":""2026-12-15"",""Medical_Information"":[{""Insurance_Combination_Number"":""0001"",""Department_Code"":""01"",""Physician_Code"":""10001"",""Invoice_Number"":""0000011""},{""Insurance_Combination_Number"":""0002"",""Department_Code"":""02"",""Physician_Code"":""10002"",""Invoice_Number"":""0000012""}]}",
        "Patient_Accountt_00012_20261216_102233.csv", "u1,7,patient_account,事務,add,00012,2026-12-16,10:22:33,2026-12-15,2026-12-16T10:22:40+09:00,0001,01,10001,0000011" & vbCrLf &
        "u1,7,patient_account,事務,add,00012,2026-12-16,10:22:33,2026-12-15,2026-12-16T10:22:40+09:00,0002,02,10002,0000012" & vbCrLf)>
    <InlineData("patient_hospital_stay", 4, "{""Request_Number"":""01"",""Patient_ID"":""00012"",""Admission_Date"":""2026-12-20"",""Discharge_Date"":""""}",
        "Patient_Hospital_Stay_00012_20261216_102240.csv", "u1,7,patient_hospital_stay,事務,01,00012,2026-12-20,,2026-12-16T10:22:40+09:00")>
    <InlineData("patient_memo", 5, "{""Patient_Mode"":""add"",""Patient_ID"":""00012"",""Accept_Date"":""2026-12-16"",""Accept_Time"":""10:22:33"",""Accept_Id"":""3"",""Department_Code"":""01"",""Physician_Code"":""10001"",""Insurance_Combination_Number"":""0002""}",
        "Patient_Memo_00012_20261216_102233.csv", "u1,7,patient_memo,事務,add,00012,2026-12-16,10:22:33,3,01,10001,0002,2026-12-16T10:22:40+09:00")>
    Public Sub EachEventKind_WritesItsCsvAndStartsItsProgram(ByVal strEvent As String, ByVal intSlot As Integer, ByVal strBody As String,
                                                            ByVal strName As String, ByVal strContent As String)
        Dim strMarker As String = strOut & "/started.txt"
        Dim strScript As String = strOut & "/launch.sh"
        ' The script only writes a marker file, which proves that the launcher started it. chmod
        ' is needed so a Unix-like shell can run it.
        IO.File.WriteAllText(strScript, "#!/bin/sh" & vbLf & "echo started > " & strMarker & vbLf)
        Process.Start("chmod", "+x " & strScript).WaitForExit()
        basORCA_PushAPI_Launchar.strOutForderName = strOut
        For i As Integer = 1 To 5
            ' Every other slot is left empty, so the marker can come only from the slot tied to
            ' this event kind.
            basORCA_PushAPI_Launchar.strLanchExeName(i) = If(i = intSlot, strScript, "")
        Next

        Assert.Equal(1, basORCAAPI.Set_PushData(Reply(EventData(strEvent, "2026-12-16T10:22:40+09:00", strBody))))
        basORCA_PushAPI_Launchar.Start_API_Launcher()

        ' The expected text is written with vbCrLf and turned into Environment.NewLine before the
        ' compare. The file is read as Shift_JIS.
        Assert.Equal(strContent.Replace(vbCrLf, Environment.NewLine), IO.File.ReadAllText(strOut & "/" & strName, sjis))
        Dim dteLimit As DateTime = DateTime.Now.AddSeconds(10)
        ' The program is started without waiting, so the test polls for up to 10 seconds.
        While Not IO.File.Exists(strMarker) AndAlso DateTime.Now < dteLimit
            Threading.Thread.Sleep(100)
        End While
        Assert.True(IO.File.Exists(strMarker))
    End Sub

    <Fact>
    Public Sub SetPushData_TakesTheNewestEventTimeAsLastGet()
        basORCA_PushAPI_Launchar.blnUpdate = False
        ' The newer event is listed first, so the test checks that the newest time is found by
        ' comparison and not by position.
        Assert.Equal(2, basORCAAPI.Set_PushData(Reply(EventData("patient_memo", "2026-12-16T11:05:09+09:00", "{}"),
                                                     EventData("patient_memo", "2026-12-16T10:00:00+09:00", "{}"))))
        Assert.True(basORCA_PushAPI_Launchar.blnUpdate)
        Assert.Equal(New DateTime(2026, 12, 16, 11, 5, 9), DateTime.Parse(basORCA_PushAPI_Launchar.strGetLastDate & " " & basORCA_PushAPI_Launchar.strGetLastTime))
        ' An empty event list returns 0.
        Assert.Equal(0, basORCAAPI.Set_PushData(Reply()))
    End Sub

    Private Shared Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim intPort As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Return intPort
    End Function

    Private Function StartServer(ByVal ParamArray times() As DateTime) As OrcaServer.OrcaServer
        Dim strEvents As String = strOut & "/events.json"
        IO.File.WriteAllText(strEvents, "[" & String.Join(",", times.Select(Function(t, i) EventData("patient_hospital_stay", t.ToString("yyyy-MM-ddTHH:mm:ss+09:00"),
                                                                 "{""Patient_ID"":""" & (i + 1).ToString("00000") & """}"))) & "]")
        Dim intPort As Integer = FreePort()
        Dim server As New OrcaServer.OrcaServer(intPort, "ormaster", "secret", strEvents)
        server.Start()
        basORCAAPI.strCloudUse = "0"
        basORCAAPI.strORCAHost = "127.0.0.1"
        basORCAAPI.strORCAPort = intPort.ToString()
        basORCAAPI.strORCAUser = "ormaster"
        basORCAAPI.strORCAPassword = "secret"
        ' The real request template resource is used, so the test also covers the placeholders
        ' that Check_PushData fills.
        basORCAAPI.strPushBase = Global.ORCA_PushAPI_Launcher.My.Resources.send_push_base
        basORCA_PushAPI_Launchar.strPushData2Log = "0"
        Return server
    End Function

    Private Shared Sub SetLastGet(ByVal dteLast As DateTime)
        basORCA_PushAPI_Launchar.strGetLastDate = dteLast.ToString("yyyy/MM/dd")
        basORCA_PushAPI_Launchar.strGetLastTime = dteLast.ToString("HH:mm:ss")
    End Sub

    <Fact>
    Public Sub CheckPushData_ReturnsOnlyTheEventsInsideTheWindow_AndAWrongPasswordGivesError()
        Dim dteNow As DateTime = DateTime.Now
        ' The events sit at -20, -5 and +10 minutes and the window runs from -10 minutes to now,
        ' so only the second event, with Patient_ID 00002, falls inside.
        Dim server As OrcaServer.OrcaServer = StartServer(dteNow.AddMinutes(-20), dteNow.AddMinutes(-5), dteNow.AddMinutes(10))
        Try
            SetLastGet(dteNow.AddMinutes(-10))
            Assert.Equal(0, basORCAAPI.Check_PushData())
            Assert.Equal(1, basORCAAPI.Set_PushData(basORCAAPI.strPushAPIResult))
            Assert.Equal("00002", basORCAAPI.strPushPatient_ID(1))

            basORCAAPI.strORCAPassword = "wrong"
            basORCA_PushAPI_Launchar.strPushData2Log = "1"
            basORCAAPI.Check_PushData()
            Assert.Contains("error", basORCAAPI.strPushAPIResult)
            Assert.Contains("401", basORCAAPI.strPushAPIResult)
            Dim strLog As String = SettingsTests.DayLogPath()
            ' With logging on, the last line of the day log should end with the title and the
            ' error text.
            Assert.EndsWith(",PushData受信," & basORCAAPI.strPushAPIResult, IO.File.ReadAllLines(strLog, sjis).Last())
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub StartJob_WithEvents_MovesLastGetTimeOnAndSavesIt()
        Dim dteEvent As DateTime = DateTime.Now.AddMinutes(-3)
        ' The ticks are cut to whole seconds so that the event time round-trips through the
        ' HH:mm:ss text and the CSV file name exactly.
        dteEvent = dteEvent.AddTicks(-(dteEvent.Ticks Mod TimeSpan.TicksPerSecond))
        Dim server As OrcaServer.OrcaServer = StartServer(dteEvent)
        Try
            SettingsTests.DeleteIni()
            basORCA_PushAPI_Launchar.strOutForderName = strOut
            SetLastGet(dteEvent.AddMinutes(-10))
            Assert.Equal(0, basORCA_PushAPI_Launchar.Start_Job())
            basORCA_PushAPI_Launchar.Get_Sys_Last_Update_Time()
            ' The saved last-get time, read back by Get_Sys_Last_Update_Time after starting with
            ' no INI, is expected one minute after the event.
            Assert.Equal(dteEvent.AddMinutes(1).ToString("HH:mm:ss"), basORCA_PushAPI_Launchar.strGetLastTime)
            Assert.True(IO.File.Exists(strOut & "/Patient_Hospital_Stay_00001_" & dteEvent.ToString("yyyyMMdd_HHmmss") & ".csv"))
        Finally
            server.Stop()
        End Try
    End Sub
End Class
