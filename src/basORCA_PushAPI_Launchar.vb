Imports System.IO
Module basORCA_PushAPI_Launchar
    ''' <summary>
    ''' Date and time of the last retrieval, loaded from LastGetDate and LastGetTime in the ini file
    ''' and advanced by Start_Job.
    ''' </summary>
    Public strGetLastDate As String = ""
    Public strGetLastTime As String = ""
    ''' <summary>
    ''' When True, Start_Job advances the stored retrieval time by one minute, saves it and clears
    ''' this flag, but only in a cycle that returned records.
    ''' </summary>
    Public blnUpdate As Boolean = False
    ''' <summary>
    ''' Settings from the Option section of the ini file. Get_Sys loads them and Put_Sys writes them
    ''' back under the same keys.
    ''' </summary>
    Public strInterval As String = ""
    Public strOutForderName As String = ""
    ''' <summary>
    ''' Elements 1 to 5 hold the programs started after patient_accept, patient_infomation,
    ''' patient_account, patient_hospital_stay and patient_memo files. Element 0 is not used here,
    ''' and an empty entry means nothing is started.
    ''' </summary>
    Public strLanchExeName(5) As String
    Public strPushData2Log As String = "0"
    Public strStartMode As String = ""
    Public strNowORCAkanjyaCode As String = ""
    ''' <summary>
    ''' 受付 取得したJSONデータをCSVファイルに変換
    ''' </summary>
    ''' <param name="intWDCount"></param>
    Public Function Create_File_Patient_Accept(intWDCount As Integer) As Integer
        ' Builds one record from the push arrays at index intWDCount and writes it without a line
        ' break to a Shift_JIS file in the Work folder. It then moves the file to the output
        ' folder and returns 0, or -1 after logging any exception.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strWorkFolder As String = ""
        Dim strSPath As String
        Dim strCSVname As String = ""
        Dim strCSVData1 As String
        Dim strCSVData As String = ""
        Dim swStreamWriter As System.IO.StreamWriter
        Try
            ' The name joins the patient ID with the accept date and time stripped of - and :, so
            ' time 09:30:00 ends the name with _093000.csv. Two events for one patient in the same
            ' second get the same name, and the later one overwrites the earlier in Work.
            strCSVname = "Patient_Accept_" _
                         & strPushPatient_ID(intWDCount) _
                         & "_" _
                         & strPushAccept_Date(intWDCount).Replace("-", "") _
                         & "_" _
                         & strPushAccept_Time(intWDCount).Replace(":", "") _
                         & ".csv"
            ' Thirteen fields are joined by commas without quoting, so every value must be free of
            ' commas to keep the column count.
            strCSVData1 = strPushUUID(intWDCount) _
                         & "," _
                         & strPushID(intWDCount) _
                         & "," _
                         & strPushEvent(intWDCount) _
                         & "," _
                         & strPushUser(intWDCount) _
                         & "," _
                         & strPushPatient_Mode(intWDCount) _
                         & "," _
                         & strPushPatient_ID(intWDCount) _
                         & "," _
                         & strPushAccept_Date(intWDCount) _
                         & "," _
                         & strPushAccept_Time(intWDCount) _
                         & "," _
                         & strPushAccept_Id(intWDCount) _
                         & "," _
                         & strPushDepartment_Code(intWDCount) _
                         & "," _
                         & strPushPhysician_Code(intWDCount) _
                         & "," _
                         & strPushInsurance_Combination_Number(intWDCount) _
                         & "," _
                         & strPushtime(intWDCount)

            strCSVData = strCSVData1

            strWorkFolder = Get_AppPath2() & "\Work\"

            ' Writing in Work and moving afterward means the output folder receives the file only
            ' once it is closed.
            swStreamWriter = New StreamWriter(strWorkFolder & strCSVname, False, System.Text.Encoding.GetEncoding("shift_jis"))
            swStreamWriter.Write(strCSVData)
            swStreamWriter.Close()

            strSPath = strWorkFolder & strCSVname
            intRet = File_Move(strSPath, strOutForderName & "\" & strCSVname)
            intRet = Log_Write("受付連携ファイル出力", "ファイル名=" & strCSVname)
            frmMain.lisData.Items.Add("受付連携ファイル出力=" & strCSVname)

            intRtn = 0
        Catch ex As Exception
            intRet = Log_Write("エラー発生:Create_File_Patient_Accept", ex.Message)
            intRtn = -1
        End Try

        Return intRtn

    End Function
    ''' <summary>
    ''' 診療 取得したJSONデータをCSVファイルに変換
    ''' </summary>
    ''' <param name="intWDCount"></param>
    Public Function Create_File_Patient_Account(intWDCount As Integer) As Integer
        ' Unlike the other creators, this writes one line per medical-information entry of the
        ' record, each line starting with the shared fields.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim intWCount As Integer
        Dim strWorkFolder As String = ""
        Dim strSPath As String
        Dim strCSVname As String = ""
        Dim strCSVData1 As String
        Dim strCSVData2 As String
        Dim swStreamWriter As System.IO.StreamWriter
        Try
            ' The prefix is Patient_Accountt_ as written. The date and time come from the
            ' information fields, not the accept fields.
            strCSVname = "Patient_Accountt_" _
                         & strPushPatient_ID(intWDCount) _
                         & "_" _
                         & strPushInformation_Date(intWDCount).Replace("-", "") _
                         & "_" _
                         & strPushInformation_Time(intWDCount).Replace(":", "") _
                         & ".csv"
            ' Ends with a comma, so each line is the shared fields followed directly by the four
            ' per-entry fields.
            strCSVData1 = strPushUUID(intWDCount) _
                         & "," _
                         & strPushID(intWDCount) _
                         & "," _
                         & strPushEvent(intWDCount) _
                         & "," _
                         & strPushUser(intWDCount) _
                         & "," _
                         & strPushPatient_Mode(intWDCount) _
                         & "," _
                         & strPushPatient_ID(intWDCount) _
                         & "," _
                         & strPushInformation_Date(intWDCount) _
                         & "," _
                         & strPushInformation_Time(intWDCount) _
                         & "," _
                         & strPushPerform_Date(intWDCount) _
                         & "," _
                         & strPushtime(intWDCount) _
                         & ","

            strWorkFolder = Get_AppPath2() & "\Work\"

            swStreamWriter = New StreamWriter(strWorkFolder & strCSVname, False, System.Text.Encoding.GetEncoding("shift_jis"))

            ' Entries are 1-based and counted by intPushMedical_Information. With a count of 0 the
            ' loop is skipped, and an empty file is still moved to the output folder.
            For intWCount = 1 To intPushMedical_Information(intWDCount)
                strCSVData2 = strPushMedical_Information_Insurance_Combination_Number(intWDCount, intWCount) _
                             & "," _
                             & strPushMedical_Information_Department_Code(intWDCount, intWCount) _
                             & "," _
                             & strPushMedical_Physician_Code(intWDCount, intWCount) _
                             & "," _
                             & strPushMedical_Invoice_Number(intWDCount, intWCount)

                ' WriteLine ends every line, including the last, with a line break, unlike the
                ' single-record files.
                swStreamWriter.WriteLine(strCSVData1 & strCSVData2)
            Next
            swStreamWriter.Close()

            strSPath = strWorkFolder & strCSVname
            intRet = File_Move(strSPath, strOutForderName & "\" & strCSVname)
            intRet = Log_Write("診療行為連携ファイル出力", "ファイル名=" & strCSVname)
            frmMain.lisData.Items.Add("診療行為連携ファイル出力=" & strCSVname)

            intRtn = 0
        Catch ex As Exception
            intRet = Log_Write("エラー発生:Create_File_Patient_Account", ex.Message)
            intRtn = -1
        End Try

        Return intRtn

    End Function
    ''' <summary>
    ''' 入院予定または入院実期 取得したJSONデータをCSVファイルに変換
    ''' </summary>
    ''' <param name="intWDCount"></param>
    Public Function Create_File_Patient_Hospital_Stay(intWDCount As Integer) As Integer
        ' Follows the same write-then-move flow as the accept file, but the name's date and time
        ' are cut from the time field.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strWorkFolder As String = ""
        Dim strSPath As String
        Dim strCSVname As String = ""
        Dim strCSVData1 As String
        Dim strCSVData As String = ""
        Dim swStreamWriter As System.IO.StreamWriter
        Try
            ' Characters 0 to 9 with / and - removed give the date digits, and characters 11 to 18
            ' with : removed give the time, so a time part of 14:05:09 gives _140509.csv. A value
            ' shorter than 19 characters makes Substring throw, and the method returns -1.
            strCSVname = "Patient_Hospital_Stay_" _
                         & strPushPatient_ID(intWDCount) _
                         & "_" _
                         & strPushtime(intWDCount).Substring(0, 10).Replace("/", "").Replace("-", "") _
                         & "_" _
                         & strPushtime(intWDCount).Substring(11, 8).Replace(":", "") _
                         & ".csv"
            ' Nine fields: the request number takes the place other records give the patient mode,
            ' and the admission and discharge dates follow.
            strCSVData1 = strPushUUID(intWDCount) _
                         & "," _
                         & strPushID(intWDCount) _
                         & "," _
                         & strPushEvent(intWDCount) _
                         & "," _
                         & strPushUser(intWDCount) _
                         & "," _
                         & strPushRequest_Number(intWDCount) _
                         & "," _
                         & strPushPatient_ID(intWDCount) _
                         & "," _
                         & strPushAdmission_Date(intWDCount) _
                         & "," _
                         & strPushDischarge_Date(intWDCount) _
                         & "," _
                          & strPushtime(intWDCount)

            strCSVData = strCSVData1

            strWorkFolder = Get_AppPath2() & "\Work\"

            swStreamWriter = New StreamWriter(strWorkFolder & strCSVname, False, System.Text.Encoding.GetEncoding("shift_jis"))
            swStreamWriter.Write(strCSVData)
            swStreamWriter.Close()

            strSPath = strWorkFolder & strCSVname
            intRet = File_Move(strSPath, strOutForderName & "\" & strCSVname)
            intRet = Log_Write("入退院連携ファイル出力", "ファイル名=" & strCSVname)
            frmMain.lisData.Items.Add("入退院連携ファイル出力=" & strCSVname)

            intRtn = 0
        Catch ex As Exception
            intRet = Log_Write("エラー発生:Create_File_Patient_Hospital_Stay", ex.Message)
            intRtn = -1
        End Try

        Return intRtn

    End Function
    ''' <summary>
    ''' 患者登録 取得したJSONデータをCSVファイルに変換
    ''' </summary>
    ''' <param name="intWDCount"></param>
    Public Function Create_File_Patient_Infomation(intWDCount As Integer) As Integer
        ' Follows the same flow as the accept file with nine fields, named by the information date
        ' and time.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strWorkFolder As String = ""
        Dim strSPath As String
        Dim strCSVname As String = ""
        Dim strCSVData1 As String
        Dim strCSVData As String = ""
        Dim swStreamWriter As System.IO.StreamWriter
        Try
            strCSVname = "Patient_Infomation_" _
                         & strPushPatient_ID(intWDCount) _
                         & "_" _
                         & strPushInformation_Date(intWDCount).Replace("-", "") _
                         & "_" _
                         & strPushInformation_Time(intWDCount).Replace(":", "") _
                         & ".csv"
            strCSVData1 = strPushUUID(intWDCount) _
                         & "," _
                         & strPushID(intWDCount) _
                         & "," _
                         & strPushEvent(intWDCount) _
                         & "," _
                         & strPushUser(intWDCount) _
                         & "," _
                         & strPushPatient_Mode(intWDCount) _
                         & "," _
                         & strPushPatient_ID(intWDCount) _
                         & "," _
                         & strPushInformation_Date(intWDCount) _
                         & "," _
                         & strPushInformation_Time(intWDCount) _
                         & "," _
                          & strPushtime(intWDCount)

            strCSVData = strCSVData1

            strWorkFolder = Get_AppPath2() & "\Work\"

            swStreamWriter = New StreamWriter(strWorkFolder & strCSVname, False, System.Text.Encoding.GetEncoding("shift_jis"))
            swStreamWriter.Write(strCSVData)
            swStreamWriter.Close()

            strSPath = strWorkFolder & strCSVname
            intRet = File_Move(strSPath, strOutForderName & "\" & strCSVname)
            intRet = Log_Write("患者登録連携ファイル出力", "ファイル名=" & strCSVname)
            frmMain.lisData.Items.Add("患者登録連携ファイル出力=" & strCSVname)

            intRtn = 0
        Catch ex As Exception
            intRet = Log_Write("エラー発生:Create_File_Patient_Infomation", ex.Message)
            intRtn = -1
        End Try

        Return intRtn

    End Function
    ''' <summary>
    ''' メモ登録 取得したJSONデータをCSVファイルに変換
    ''' </summary>
    ''' <param name="intWDCount"></param>
    Public Function Create_File_Patient_Memo(intWDCount As Integer) As Integer
        ' Produces the same thirteen fields and naming as Create_File_Patient_Accept, differing
        ' only in the Patient_Memo_ prefix and the log and list texts.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strWorkFolder As String = ""
        Dim strSPath As String
        Dim strCSVname As String = ""
        Dim strCSVData1 As String
        Dim strCSVData As String = ""
        Dim swStreamWriter As System.IO.StreamWriter
        Try
            strCSVname = "Patient_Memo_" _
                         & strPushPatient_ID(intWDCount) _
                         & "_" _
                         & strPushAccept_Date(intWDCount).Replace("-", "") _
                         & "_" _
                         & strPushAccept_Time(intWDCount).Replace(":", "") _
                         & ".csv"
            strCSVData1 = strPushUUID(intWDCount) _
                         & "," _
                         & strPushID(intWDCount) _
                         & "," _
                         & strPushEvent(intWDCount) _
                         & "," _
                         & strPushUser(intWDCount) _
                         & "," _
                         & strPushPatient_Mode(intWDCount) _
                         & "," _
                         & strPushPatient_ID(intWDCount) _
                         & "," _
                         & strPushAccept_Date(intWDCount) _
                         & "," _
                         & strPushAccept_Time(intWDCount) _
                         & "," _
                         & strPushAccept_Id(intWDCount) _
                         & "," _
                         & strPushDepartment_Code(intWDCount) _
                         & "," _
                         & strPushPhysician_Code(intWDCount) _
                         & "," _
                         & strPushInsurance_Combination_Number(intWDCount) _
                         & "," _
                         & strPushtime(intWDCount)

            strCSVData = strCSVData1

            strWorkFolder = Get_AppPath2() & "\Work\"

            swStreamWriter = New StreamWriter(strWorkFolder & strCSVname, False, System.Text.Encoding.GetEncoding("shift_jis"))
            swStreamWriter.Write(strCSVData)
            swStreamWriter.Close()

            strSPath = strWorkFolder & strCSVname
            intRet = File_Move(strSPath, strOutForderName & "\" & strCSVname)
            intRet = Log_Write("メモ登録連携ファイル出力", "ファイル名=" & strCSVname)
            frmMain.lisData.Items.Add("メモ登録連携ファイル出力=" & strCSVname)

            intRtn = 0
        Catch ex As Exception
            intRet = Log_Write("エラー発生:Create_File_Patient_Memo", ex.Message)
            intRtn = -1
        End Try

        Return intRtn

    End Function
    ''' <summary>
    ''' 環境設定　読込
    ''' </summary>
    Public Function Get_Sys() As Integer
        ' Reads the Option section of the ini file named after the executable, in its folder, into
        ' the module's settings. Put_Sys writes the same keys back, so the two must change
        ' together.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim intCount As Integer
        Dim strSname As String
        ' One buffer is reused for every key. GetPrivateProfileString overwrites it each time and
        ' copies the default when a key is missing.
        Dim strValue As New System.Text.StringBuilder
        Dim strPath As String
        Dim strIniFileName As String

        ' Values longer than 255 characters are cut to fit this buffer with its terminator.
        strValue.Capacity = 256


        strPath = Get_AppPath2()
        ' Ensures exactly one backslash before the ini file name, whether or not Get_AppPath2 ends
        ' with one.
        If strPath.EndsWith("\") = False Then
            strPath = strPath & "\"
        End If
        strIniFileName = strPath & Get_AppExeName2() & ".ini"

        intRet = GetPrivateProfileString("Option", "OutForderName", "", strValue, strValue.Capacity, strIniFileName)
        strOutForderName = strValue.ToString

        ' Interval stays text, and 60 is used when the key is absent.
        intRet = GetPrivateProfileString("Option", "Interval", "60", strValue, strValue.Capacity, strIniFileName)
        strInterval = strValue.ToString

        ' Keys LanchEXEName-01 to LanchEXEName-05 fill array elements 1 to 5.
        For intCount = 1 To 5
            strSname = "LanchEXEName-" & intCount.ToString("00")
            intRet = GetPrivateProfileString("Option", strSname, "", strValue, strValue.Capacity, strIniFileName)
            strLanchExeName(intCount) = strValue.ToString
        Next

        intRet = GetPrivateProfileString("Option", "PushData2Log", "0", strValue, strValue.Capacity, strIniFileName)
        strPushData2Log = strValue.ToString

        Return intRtn
    End Function
    ''' <summary>
    ''' システム情報　日付　読込
    ''' </summary>
    Public Function Get_Sys_Last_Update_Date() As Integer
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strValue As New System.Text.StringBuilder
        Dim strPath As String
        Dim strIniFileName As String

        strValue.Capacity = 256


        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath & "\"
        End If
        strIniFileName = strPath & Get_AppExeName2() & ".ini"

        ' This default applies before any retrieval date is saved. Together with LastGetTime it
        ' must parse in Start_Job.
        intRet = GetPrivateProfileString("Option", "LastGetDate", "2000/01/01", strValue, strValue.Capacity, strIniFileName)
        strGetLastDate = strValue.ToString

        Return intRtn
    End Function
    ''' <summary>
    ''' システム情報　時間　読込
    ''' </summary>
    Public Function Get_Sys_Last_Update_Time() As Integer
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strValue As New System.Text.StringBuilder
        Dim strPath As String
        Dim strIniFileName As String

        strValue.Capacity = 256


        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath & "\"
        End If
        strIniFileName = strPath & Get_AppExeName2() & ".ini"

        ' The default 06:00 has no seconds while Start_Job saves HH:mm:ss; DateTime.Parse accepts
        ' both forms.
        intRet = GetPrivateProfileString("Option", "LastGetTime", "06:00", strValue, strValue.Capacity, strIniFileName)
        strGetLastTime = strValue.ToString

        Return intRtn
    End Function
    ''' <summary>
    ''' 環境設定　書込
    ''' </summary>
    Public Function Put_Sys() As Integer
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim intCount As Integer
        Dim strSname As String
        Dim strPath As String
        Dim strIniFileName As String


        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath & "\"
        End If
        strIniFileName = strPath & Get_AppExeName2() & ".ini"

        ' WritePrivateProfileString creates the file or section when needed and replaces existing
        ' values.
        intRet = WritePrivateProfileString("Option", "OutForderName", strOutForderName, strIniFileName)

        intRet = WritePrivateProfileString("Option", "Interval", strInterval, strIniFileName)

        For intCount = 1 To 5
            strSname = "LanchEXEName-" & intCount.ToString("00")
            intRet = WritePrivateProfileString("Option", strSname, strLanchExeName(intCount), strIniFileName)
        Next

        intRet = WritePrivateProfileString("Option", "PushData2Log", strPushData2Log, strIniFileName)

        Return intRtn
    End Function
    ''' <summary>
    ''' システム情報　日付　書込
    ''' </summary>
    Public Function Put_Sys_Last_Update_Date() As Integer
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strPath As String
        Dim strIniFileName As String

        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath & "\"
        End If
        strIniFileName = strPath & Get_AppExeName2() & ".ini"

        intRet = WritePrivateProfileString("Option", "LastGetDate", strGetLastDate, strIniFileName)

        Return intRtn
    End Function
    ''' <summary>
    ''' システム情報　時間　書込
    ''' </summary>
    Public Function Put_Sys_Last_Update_Time() As Integer
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim strPath As String
        Dim strIniFileName As String

        strPath = Get_AppPath2()
        If strPath.EndsWith("\") = False Then
            strPath = strPath & "\"
        End If
        strIniFileName = strPath & Get_AppExeName2() & ".ini"

        intRet = WritePrivateProfileString("Option", "LastGetTime", strGetLastTime, strIniFileName)

        Return intRtn
    End Function
    ''' <summary>
    ''' 処理の開始
    ''' </summary>
    Public Function Start_API_Launcher() As Integer
        ' Walks the push records from 1 to intPushDataCount and passes each, by event name, to its
        ' file creator. If the file was produced and a program is set for that event, it starts
        ' that program maximized. Unknown events are ignored, and an exception stops the remaining
        ' records and is only logged. The return value is 0 in every case.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim intCount As Integer

        Try

            For intCount = 1 To intPushDataCount
                ' Events map to launcher slots: patient_accept to 1, patient_infomation to 2,
                ' patient_account to 3, patient_hospital_stay to 4 and patient_memo to 5.
                Select Case strPushEvent(intCount)
                    Case "patient_accept"
                        intRet = Create_File_Patient_Accept(intCount)
                        ' Creators catch their own errors and return -1, so a failed record only
                        ' skips its launch and the loop goes on.
                        If intRet = 0 AndAlso strLanchExeName(1).Length > 0 Then
                            ' A program is started once per successful record, so three accept
                            ' records in one batch start it three times.
                            intRet = Start_Process(strLanchExeName(1), "", ProcessWindowStyle.Maximized)
                            intRet = Log_Write("受付情報連携プログラム起動", "ファイル名=" & strLanchExeName(1))
                            frmMain.lisData.Items.Add("受付情報連携プログラム起動=" & strLanchExeName(1))
                        End If
                    Case "patient_infomation"
                        intRet = Create_File_Patient_Infomation(intCount)
                        If intRet = 0 AndAlso strLanchExeName(2).Length > 0 Then
                            intRet = Start_Process(strLanchExeName(2), "", ProcessWindowStyle.Maximized)
                            intRet = Log_Write("患者登録連携プログラム起動", "ファイル名=" & strLanchExeName(2))
                            frmMain.lisData.Items.Add("患者登録連携プログラム起動=" & strLanchExeName(2))
                        End If
                    Case "patient_account"
                        intRet = Create_File_Patient_Account(intCount)
                        If intRet = 0 AndAlso strLanchExeName(3).Length > 0 Then
                            intRet = Start_Process(strLanchExeName(3), "", ProcessWindowStyle.Maximized)
                            intRet = Log_Write("診療行為連携プログラム起動", "ファイル名=" & strLanchExeName(3))
                            frmMain.lisData.Items.Add("診療行為連携プログラム起動=" & strLanchExeName(3))
                        End If
                    Case "patient_hospital_stay"
                        intRet = Create_File_Patient_Hospital_Stay(intCount)
                        If intRet = 0 AndAlso strLanchExeName(4).Length > 0 Then
                            intRet = Start_Process(strLanchExeName(4), "", ProcessWindowStyle.Maximized)
                            intRet = Log_Write("入退院登録連携プログラム起動", "ファイル名=" & strLanchExeName(4))
                            frmMain.lisData.Items.Add("入退院登録連携プログラム起動=" & strLanchExeName(4))
                        End If
                    Case "patient_memo"
                        intRet = Create_File_Patient_Memo(intCount)
                        If intRet = 0 AndAlso strLanchExeName(5).Length > 0 Then
                            intRet = Start_Process(strLanchExeName(5), "", ProcessWindowStyle.Maximized)
                            intRet = Log_Write("メモ登録連携プログラム起動", "ファイル名=" & strLanchExeName(5))
                            frmMain.lisData.Items.Add("メモ登録連携プログラム起動=" & strLanchExeName(5))
                        End If
                End Select

            Next

        Catch ex As Exception
            intRet = Log_Write("エラー発生:Start_API_Launcher", ex.Message)
        End Try

        Return intRtn

    End Function
    ''' <summary>
    ''' 処理の開始
    ''' </summary>
    Public Function Start_Job() As Integer
        ' Runs one polling cycle: Check_PushData fills strPushAPIResult, and an error text is only
        ' logged. Otherwise Set_PushData parses the text into the push arrays, and when records
        ' exist the saved time is advanced if requested and Start_API_Launcher writes the files.
        ' Returns 0, or -1 after logging an exception.
        Dim intRet As Integer
        Dim intRtn As Integer = 0
        Dim dteLastGetTime As DateTime
        Dim dteNewLastGetTime As DateTime

        Try

            intRet = Check_PushData()
            If intRet = 0 Then
                ' The word error anywhere in the result, even inside data, sends the whole text to
                ' the log instead of parsing it.
                If strPushAPIResult.IndexOf("error") >= 0 Then
                    intRet = Log_Write("PUSH通知", strPushAPIResult)
                Else
                    intRet = Set_PushData(strPushAPIResult)

                    ' With no records, the saved time stays unchanged even when blnUpdate is set.
                    If intPushDataCount > 0 Then
                        If blnUpdate Then
                            ' For example, a saved time of 06:00 becomes 06:01:00, and the date
                            ' rolls over when the added minute passes midnight. Parse follows the
                            ' current culture, so the saved yyyy/MM/dd form must be readable in
                            ' it.
                            dteLastGetTime = DateTime.Parse(strGetLastDate & " " & strGetLastTime)
                            dteNewLastGetTime = dteLastGetTime.AddMinutes(1)
                            strGetLastDate = dteNewLastGetTime.ToString("yyyy/MM/dd")
                            strGetLastTime = dteNewLastGetTime.ToString("HH:mm:ss")
                            ' Both keys are saved before any files are produced, so the advanced
                            ' time persists even if later steps fail.
                            intRet = Put_Sys_Last_Update_Date()
                            intRet = Put_Sys_Last_Update_Time()
                            blnUpdate = False
                        End If

                        intRet = Start_API_Launcher()
                    End If

                End If

            End If
            intRtn = 0
        Catch ex As Exception
            intRet = Log_Write("エラー発生:Start_Job", ex.Message)
            intRtn = -1
        End Try

        Return intRtn

    End Function

End Module
