''' <summary>
''' Main window of a launcher that, once a startup password dialog closes, loads its settings into
''' shared module fields and then runs a job again and again on a timer. Start and Interrupt switch
''' the timer on and off, and Set_Start locks or unlocks the buttons and menus to match. A command
''' line beginning with START starts the timer at once and moves the window to the tray. Setting
''' strStartMode to "1" tells SizeChanged to keep the minimized window out of the taskbar. Each
''' settings or help menu item opens a modal dialog and disposes it when it closes.
''' </summary>
Public Class frmMain
    Private blnLoaded As Boolean

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again whenever the window handle is re-created (ShowInTaskbar does that); run once, as on Windows.
        If blnLoaded Then Return
        ' This is set before any other work, so a Load raised again returns at once and no step
        ' below runs twice.
        blnLoaded = True
        Dim intRtn As Integer = 0
        Dim intWait As Integer = 0
        '各種設定値の初期値を設定

        '体験版期間を設定
        basKaniPass.intFreeDay = 21

        '製品ID1に適当な文字列を設定
        basKaniPass.strProductID1 = "Q"
        '製品ID2に適当な文字列を設定
        basKaniPass.strProductID2 = "M"

        '起動パスワードの方式[1:ID+パスワード/0:パスワードのみ]を選ぶ
        basKaniPass.intPassHoushiki = 1

        'あなたのソフトを購入した人への案内ページのURLを記入
        basKaniPass.strMemberHP = "http://www.vendor.example/pass/member_orca_pushapi_launcher.htm"

        '起動パスワードダイヤルを表示
        Dim objfrmKaniPass As New frmKaniPass
        objfrmKaniPass.ShowInTaskbar = False
        ' Load waits here until the dialog closes, and the dialog sets intUserComplet, which the
        ' code below reads.
        objfrmKaniPass.ShowDialog(Me)
        'フォームの後始末
        objfrmKaniPass.Dispose()

        '自動開始が指定されていたとき
        Dim strCmd As String = basNetKyoutuu.Get_CommandLine()

        '初回起動時はカニ君パスワードを抜けた段階で終了
        If basKaniPass.intUserComplet = -1 Then

            'アプリケーション終了
            End
        End If

        ' These calls fill shared fields such as strGetLastDate, strGetLastTime and strInterval,
        ' which the code below reads.
        intRtn = basORCA_PushAPI_Launchar.Get_Sys()
        intRtn = basORCAAPI.Get_Sys_ORCAAPI()
        intRtn = basORCAAPI.Get_Sys_ORCAAPI_Cloud()
        intRtn = basORCA_PushAPI_Launchar.Get_Sys_Last_Update_Date()
        intRtn = basORCA_PushAPI_Launchar.Get_Sys_Last_Update_Time()

        ' If the stored date is earlier than today, both values are reset to today at 06:00:00 and
        ' saved. A date of today or later is left as it is. DateTime.Parse throws if the stored
        ' text is not a date.
        If DateTime.Parse(basORCA_PushAPI_Launchar.strGetLastDate) < DateTime.Today Then
            '日付を更新
            basORCA_PushAPI_Launchar.strGetLastDate = DateTime.Today.ToString("yyyy/MM/dd")
            basORCA_PushAPI_Launchar.strGetLastTime = "06:00:00"

            intRtn = basORCA_PushAPI_Launchar.Put_Sys_Last_Update_Date()
            intRtn = basORCA_PushAPI_Launchar.Put_Sys_Last_Update_Time()
        Else
            '日付は更新不要
        End If

        ' The push template is read from the resources into a shared field that basORCAAPI uses.
        basORCAAPI.strPushBase = My.Resources.send_push_base

        cmdTest.Visible = True
        cmdTest2.Visible = True
        cmdTest3.Visible = True
        cmdTest4.Visible = True

        cmdTest.Visible = False
        cmdTest2.Visible = False
        cmdTest3.Visible = False
        cmdTest4.Visible = False


        ' A value of 0 adds a trial suffix to the window title.
        If basKaniPass.intUserComplet = 0 Then
            Me.Text += " - 試用中"
        End If

        '起動マニュアル
        mnuHelpManual.Enabled = System.IO.File.Exists(basNetKyoutuu.Get_AppPath() & "\manual.pdf")

        '間隔タイマーの設定
        intWait = Integer.Parse(basORCA_PushAPI_Launchar.strInterval)
        ' Only 1 to 60 seconds is accepted. For example, "5" gives 5000 ms, while "0" or "90"
        ' gives 60000 ms. Integer.Parse above throws on text that is not a number.
        If intWait >= 1 AndAlso intWait <= 60 Then
            '処理なし
        Else
            intWait = 60
        End If
        Timer1.Interval = intWait * 1000
        ' "0" is manual mode. Only the auto-start branch below changes it to "1".
        basORCA_PushAPI_Launchar.strStartMode = "0"

        'スタート指定のあるとき、自動開始する
        If (strCmd.Length >= 5) AndAlso (strCmd.Substring(0, 5) = "START") Then
            ' cmdStart_Click enables the timer and locks the menus; it is called directly, since the
            ' form is not yet visible during Load and PerformClick would do nothing. The first job
            ' runs only after one full interval, not at once.
            cmdStart_Click(cmdStart, EventArgs.Empty)

            ' Changing ShowInTaskbar re-creates the handle, which is why Load starts with its
            ' guard.
            Me.ShowInTaskbar = False
            Me.WindowState = FormWindowState.Minimized

            ' The tray icon is the way back to the window, through its menu.
            NotifyIcon1.Visible = True
            ' SizeChanged reads this value and keeps the window out of the taskbar while it is
            ' minimized.
            basORCA_PushAPI_Launchar.strStartMode = "1"
        End If


    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        ' Closing raises FormClosed, which disposes the tray icon.
        Me.Close()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        'ヘルプのバージョンにオブジェクトを渡してダイアログを表示
        Dim objfrmAbout2 As New frmAbout2
        objfrmAbout2.ShowInTaskbar = False
        objfrmAbout2.ShowDialog(Me)
        objfrmAbout2.Dispose()

    End Sub

    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        ' The manual opens in whatever application the shell links to PDF files.
        System.Diagnostics.Process.Start(basNetKyoutuu.Get_AppPath2() & "\manual.pdf")
    End Sub

    Private Sub mnuHelpVerUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVerUp.Click
        Dim intRtn As Integer = 0

        ' Auto_Update reads this shared field, so it must be set first.
        basAutoUpdate.strUpdateURL = "http://www.vendor.example/update/ORCA_PushAPI_Launcher.html"

        intRtn = basAutoUpdate.Auto_Update()

    End Sub

    Private Sub mnuToolORCA_API_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA_API.Click
        'オプションフォームにオブジェクトを渡してダイアログを表示
        Dim objfrmOptionORCA_API As New frmOptionORCA_API
        objfrmOptionORCA_API.ShowInTaskbar = False
        ' Set_Start turns the Tool menu off while the timer runs, so the settings dialogs open
        ' only when jobs are stopped.
        objfrmOptionORCA_API.ShowDialog(Me)
        objfrmOptionORCA_API.Dispose()

    End Sub

    Private Sub mnuToolORCA_Cloud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA_Cloud.Click
        '設定フォームにオブジェクトを渡してダイアログを表示
        Dim objfrmOptionORCA_API_Cloud As New frmOptionORCA_API_Cloud
        objfrmOptionORCA_API_Cloud.ShowInTaskbar = False
        objfrmOptionORCA_API_Cloud.ShowDialog(Me)
        objfrmOptionORCA_API_Cloud.Dispose()

    End Sub
    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
        'オプションフォームにオブジェクトを渡してダイアログを表示
        Dim objfrmOption As New frmOption
        objfrmOption.ShowInTaskbar = False
        objfrmOption.ShowDialog(Me)
        objfrmOption.Dispose()

    End Sub
    Private Sub mnuToolUpTimeInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolUpTimeInfo.Click
        '取得及び更新情報の設定
        Dim objfrmOptionUptime As New frmOptionUptime
        objfrmOptionUptime.ShowInTaskbar = False
        objfrmOptionUptime.ShowDialog(Me)
        objfrmOptionUptime.Dispose()

    End Sub
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim intRtn As Integer = 0

        ' Timer1 is a UI-thread timer, so the first tick comes one full interval after Start is
        ' pressed.
        Timer1.Enabled = True

        intRtn = Set_Start(True)

    End Sub

    Private Sub cmdInterrupt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInterrupt.Click
        Dim intRtn As Integer = 0

        ' The tick runs on the same UI thread, so this click cannot happen in the middle of a
        ' running job.
        Timer1.Enabled = False

        intRtn = Set_Start(False)

    End Sub
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        Dim intRtn As Integer = 0

        ' The result is logged only when it contains the lowercase text "error". The search is
        ' case-sensitive.
        intRtn = basORCAAPI.Check_PushData()

        If basORCAAPI.strPushAPIResult.IndexOf("error") >= 0 Then
            intRtn = basNetKyoutuu.Log_Write("PUSH通知", basORCAAPI.strPushAPIResult)
        End If

    End Sub

    Private Sub cmdTest2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest2.Click
        Dim intRtn As Integer = 0
        Dim sr As System.IO.StreamReader
        Dim txt As String = ""

        intRtn = 0

        Dim strLine As String = ""

        sr = New System.IO.StreamReader("D:\source_backup\eltenix\VS_2008Source\ORCA_PushAPI_Launcher\result05.txt", System.Text.Encoding.GetEncoding("shift_jis"))
        strLine = sr.ReadToEnd
        ' The whole file text goes to Set_PushData, and then the launcher job runs on that data.
        intRtn = basORCAAPI.Set_PushData(strLine)

        Debug.Print(intRtn.ToString)

        intRtn = basORCA_PushAPI_Launchar.Start_API_Launcher()

    End Sub

    Private Sub cmdTest3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest3.Click

    End Sub

    Private Sub cmdTest4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest4.Click
        Dim intRtn As Integer = 0
        Dim sr As System.IO.StreamReader
        Dim txt As String = ""

        intRtn = 0

        sr = New System.IO.StreamReader("D:\source_backup\eltenix\VS_2008Source\Apokul2SimCLINIC\reservations2.json.txt", System.Text.Encoding.GetEncoding("shift_jis"))
        txt = sr.ReadToEnd

    End Sub

#Region "タスク管理化"
    Private Sub comteExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comteExit.Click
        Me.Close()

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Mono's NotifyIcon ignores the components container; left to the finalizer, a shown tray icon hangs the exit.
        NotifyIcon1.Dispose()
    End Sub

    Private Sub comteMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comteMain.Click
        ' The window is restored and shown in the taskbar, and the tray icon stays visible.
        NotifyIcon1.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True

    End Sub
#End Region

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' The window hides from the taskbar only when it is minimized in auto-start mode. Any
        ' other state shows it in the taskbar again.
        If Me.WindowState = FormWindowState.Minimized Then
            If basORCA_PushAPI_Launchar.strStartMode = "1" Then
                Me.ShowInTaskbar = False
            End If
        Else : Me.ShowInTaskbar = True
        End If

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim intRtn As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        ' The timer is turned off while Start_Job runs, so a job longer than the interval does not
        ' queue more ticks. The next run starts one interval after this one ends.
        Timer1.Enabled = False

        intRtn = basORCA_PushAPI_Launchar.Start_Job()

        Timer1.Enabled = True

        Cursor.Current = Cursors.Default
    End Sub

    Private Function Set_Start(ByVal blnWork As Boolean) As Integer
        ' blnWork True turns Start off, turns Interrupt on and locks the Tool and Help menus.
        ' False reverses all four. No value is assigned, so the function returns 0.
        Me.cmdStart.Enabled = Not blnWork
        Me.cmdInterrupt.Enabled = blnWork

        Me.mnuTool.Enabled = Not blnWork
        Me.mnuHelp.Enabled = Not blnWork

    End Function

End Class
