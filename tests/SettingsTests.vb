<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests share module-level settings fields, one ini file and one log file, so they must not
''' run in parallel; the assembly attribute above switches parallel test execution off.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Removing the ini named after the executable puts each test back in the "no settings yet"
    ''' state; File.Delete does not throw when the file is already gone.
    ''' </summary>
    Friend Shared Sub DeleteIni()
        IO.File.Delete(basNetKyoutuu.Get_AppPath2() & "/" & basNetKyoutuu.Get_AppExeName2() & ".ini")
    End Sub

    ''' <summary>
    ''' Builds the current day's log path under log/, with a year-month folder and a day-named csv
    ''' file, such as log/202611/30.csv.
    ''' </summary>
    Friend Shared Function DayLogPath() As String
        Return basNetKyoutuu.Get_AppPath2() & "/log/" & DateTime.Now.ToString("yyyyMM/dd") & ".csv"
    End Function

    <Fact>
    Public Sub MissingIni_GivesDefaults()
        DeleteIni()
        ' With no ini present, these three readers must fall back to their defaults, which the
        ' asserts below pin down.
        basORCA_PushAPI_Launchar.Get_Sys()
        basORCA_PushAPI_Launchar.Get_Sys_Last_Update_Date()
        basORCA_PushAPI_Launchar.Get_Sys_Last_Update_Time()
        Assert.Equal("60", basORCA_PushAPI_Launchar.strInterval)
        Assert.Equal("", basORCA_PushAPI_Launchar.strOutForderName)
        Assert.Equal("0", basORCA_PushAPI_Launchar.strPushData2Log)
        Assert.Equal("2000/01/01", basORCA_PushAPI_Launchar.strGetLastDate)
        Assert.Equal("06:00", basORCA_PushAPI_Launchar.strGetLastTime)
    End Sub

    <Fact>
    Public Sub OptionDialog_SaveWritesIniThatGetSysReadsBack()
        DeleteIni()
        basORCA_PushAPI_Launchar.Get_Sys()
        Using frm As New frmOption
            frm.Show()
            frm.txtOutForderName.Text = "/tmp/出力"
            frm.txtExeName3.Text = "/usr/local/bin/launch3"
            frm.chkLog.Checked = True
            frm.cmdSave.PerformClick()
        End Using
        ' Blanking the fields before reading again proves the asserted values came from the saved
        ' ini and were not left over in memory.
        basORCA_PushAPI_Launchar.strOutForderName = ""
        basORCA_PushAPI_Launchar.strLanchExeName(3) = ""
        basORCA_PushAPI_Launchar.strPushData2Log = "0"
        basORCA_PushAPI_Launchar.Get_Sys()
        Assert.Equal("/tmp/出力", basORCA_PushAPI_Launchar.strOutForderName)
        Assert.Equal("/usr/local/bin/launch3", basORCA_PushAPI_Launchar.strLanchExeName(3))
        ' Launcher slots that were never filled in must read back empty, and the interval keeps
        ' its default of 60.
        Assert.Equal("", basORCA_PushAPI_Launchar.strLanchExeName(1))
        Assert.Equal("60", basORCA_PushAPI_Launchar.strInterval)
        Assert.Equal("1", basORCA_PushAPI_Launchar.strPushData2Log)
    End Sub

    <Fact>
    Public Sub UptimeDialog_SaveWritesDateAndTime_KeepingOtherSections()
        DeleteIni()
        ' Writing an ORCA API section first lets the test check that saving the date and time does
        ' not wipe unrelated sections.
        basORCAAPI.strORCAHost = "orca-host"
        basORCAAPI.Put_Sys_ORCAAPI()
        basORCA_PushAPI_Launchar.strGetLastDate = "2026/12/01"
        basORCA_PushAPI_Launchar.strGetLastTime = "06:00:00"
        Using frm As New frmOptionUptime
            frm.Show()
            ' The dialog must load its date picker from strGetLastDate when it opens.
            Assert.Equal(New Date(2026, 12, 1), frm.txtDay.Value.Date)
            frm.txtDay.Value = New Date(2026, 11, 30)
            frm.txtUpTime.Text = "08:15:00"
            frm.cmdSave.PerformClick()
        End Using
        basORCA_PushAPI_Launchar.Get_Sys_Last_Update_Date()
        basORCA_PushAPI_Launchar.Get_Sys_Last_Update_Time()
        basORCAAPI.Get_Sys_ORCAAPI()
        ' The date is compared after parsing, so the exact text format stored in the ini does not
        ' matter.
        Assert.Equal(New Date(2026, 11, 30), Date.Parse(basORCA_PushAPI_Launchar.strGetLastDate))
        Assert.Equal("08:15:00", basORCA_PushAPI_Launchar.strGetLastTime)
        Assert.Equal("orca-host", basORCAAPI.strORCAHost)
    End Sub

    <Fact>
    Public Sub OrcaApiDialog_SaveComesBackThroughGetSys()
        DeleteIni()
        basORCAAPI.Get_Sys_ORCAAPI()
        Using frm As New frmOptionORCA_API
            frm.Show()
            Assert.Equal("localhost", frm.txtHost.Text)
            frm.txtHost.Text = "orca.example"
            frm.txtPort.Text = "8001"
            frm.txtUser.Text = "user1"
            frm.txtPassword.Text = "pass1"
            frm.cmdSave.PerformClick()
        End Using
        ' Clearing some fields before reloading shows that Get_Sys_ORCAAPI fills them from the
        ' file.
        basORCAAPI.strORCAHost = ""
        basORCAAPI.strORCAPassword = ""
        basORCAAPI.Get_Sys_ORCAAPI()
        Assert.Equal({"orca.example", "8001", "user1", "pass1"},
                     {basORCAAPI.strORCAHost, basORCAAPI.strORCAPort, basORCAAPI.strORCAUser, basORCAAPI.strORCAPassword})
    End Sub

    <Fact>
    Public Sub OrcaCloudDialog_SaveComesBackThroughGetSys()
        DeleteIni()
        basORCAAPI.Get_Sys_ORCAAPI_Cloud()
        Using frm As New frmOptionORCA_API_Cloud
            frm.Show()
            frm.chkUseCloud.Checked = True
            frm.txtBaseURL.Text = "https://cloud.example/"
            frm.txtUser.Text = "cloud1"
            frm.txtAPIKey.Text = "key1"
            frm.cmdSave.PerformClick()
        End Using
        ' Resetting the flag to "0" means the "1" asserted below can only come from the checkbox
        ' being saved.
        basORCAAPI.strCloudUse = "0"
        basORCAAPI.Get_Sys_ORCAAPI_Cloud()
        Assert.Equal({"1", "https://cloud.example/", "cloud1", "key1"},
                     {basORCAAPI.strCloudUse, basORCAAPI.strCloudURL, basORCAAPI.strCloudUser, basORCAAPI.strCloudAPIKey})
    End Sub

    <Fact>
    Public Sub LogWrite_AppendsDatedLineToTheDayFile()
        Dim strFile As String = DayLogPath()
        basNetKyoutuu.Log_Write("テスト", "ログ本文")
        ' The log is read as Shift_JIS, and its last line should be the entry just appended.
        Dim strLast As String = IO.File.ReadAllLines(strFile, Text.Encoding.GetEncoding("shift_jis")).Last()
        Assert.StartsWith(DateTime.Now.ToString("yyyy/MM/dd"), strLast)
        Assert.EndsWith(",テスト,ログ本文", strLast)
    End Sub

    <Fact>
    Public Sub FileMove_ReplacesAnExistingFile()
        ' A fresh, randomly named temp folder keeps this test's files apart from other runs.
        Dim strDir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        IO.File.WriteAllText(strDir & "/a.csv", "new")
        IO.File.WriteAllText(strDir & "/b.csv", "old")
        ' The destination already exists, so File_Move has to replace it rather than fail.
        basNetKyoutuu.File_Move(strDir & "/a.csv", strDir & "/b.csv")
        Assert.False(IO.File.Exists(strDir & "/a.csv"))
        Assert.Equal("new", IO.File.ReadAllText(strDir & "/b.csv"))
    End Sub

    <Theory>
    <InlineData("Ver-9.9.9.9", True)>
    <InlineData("", False)>
    Public Sub CheckUpdate_ComparesThePageVersionWithTheRunningOne(ByVal strPageVersion As String, ByVal blnExpected As Boolean)
        If strPageVersion = "" Then strPageVersion = "Ver-" & GetType(frmMain).Assembly.GetName().Version.ToString()
        Dim strPage As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".html")
        IO.File.WriteAllText(strPage, "<p>最新版 " & strPageVersion & " は公開中です</p>", Text.Encoding.GetEncoding(932))
        basAutoUpdate.strUpdate_Version = ""
        ' A file URI lets Check_Update read the local page without any network access.
        basAutoUpdate.strUpdateURL = New Uri(strPage).AbsoluteUri
        Assert.Equal(blnExpected, basAutoUpdate.Check_Update())
        ' When an update is found, the version text taken from the page is kept in
        ' strUpdate_Version.
        If blnExpected Then Assert.Equal(strPageVersion, basAutoUpdate.strUpdate_Version)
    End Sub

    <Fact>
    Public Sub StartAndInterrupt_RunTheTimerAndLockTheMenus()
        ' OnClick is invoked through reflection because PerformClick does nothing on a button that
        ' cannot be selected, and this form is never shown.
        Dim onClick As Reflection.MethodInfo = GetType(Windows.Forms.Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using frm As New frmMain
            onClick.Invoke(frm.cmdStart, {EventArgs.Empty})
            Assert.True(frm.Timer1.Enabled)
            ' Or-ing the three flags asserts that every one of them is disabled while the timer
            ' runs.
            Assert.False(frm.mnuTool.Enabled Or frm.mnuHelp.Enabled Or frm.cmdStart.Enabled)
            onClick.Invoke(frm.cmdInterrupt, {EventArgs.Empty})
            Assert.False(frm.Timer1.Enabled)
            ' Interrupting must stop the timer and turn all three controls back on.
            Assert.True(frm.mnuTool.Enabled And frm.mnuHelp.Enabled And frm.cmdStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AboutDialog_ShowsTheRunningVersion()
        Using frm As New frmAbout2
            frm.Show()
            ' The version label only has to contain the assembly version, so any surrounding text
            ' is allowed.
            Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString(), frm.lblVersion.Text)
            frm.Close()
        End Using
    End Sub
End Class
