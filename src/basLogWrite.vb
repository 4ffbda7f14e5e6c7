''' <summary>
''' Appends a log entry to a day-numbered CSV under the application's log folder, skipping empty
''' entries.
''' </summary>
Module basLogWrite
    Public intDBSelect As Integer
    Public Function Write_LogData(ByVal strWData As String, ByVal strWData2 As String) As Integer
        'ログ書込み
        Dim strLogpath As String
        Dim strLogName As String
        strLogpath = Get_AppPath2() & "\log"
        ' Uses the day of month only, so the 7th writes 07.csv.
        strLogName = Date.Today.Day.ToString("00")
        If strWData.Length > 0 Then
            Put_LogData_MonthInDay(strLogpath, strLogName & ".csv", strWData, strWData2)
        End If
        Return 0

    End Function
End Module
