''' <summary>
''' Lets the user edit the stored last-update day and time, loading them from shared strings on open
''' and writing them back after a combined date-time check.
''' </summary>
Public Class frmOptionUptime

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim ret As Integer
        ' Day and time are joined with a space, so an invalid part in either one fails the whole
        ' check and the form stays open.
        If IsDate(txtDay.Text & " " & txtUpTime.Text) = False Then
            MessageBox.Show("対象日または更新時刻が誤りです。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The shared strings are assigned before the two Put_ calls, which take no arguments.
            strGetLastDate = txtDay.Text
            strGetLastTime = txtUpTime.Text
            ret = Put_Sys_Last_Update_Date()
            ret = Put_Sys_Last_Update_Time()
            Me.Close()
        End If
    End Sub

    Private Sub frmOptionUptime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームのアイコンをmainと合わせる
        Me.Icon = frmMain.Icon
        '現在日設定
        txtDay.Value = Date.Today()
        ' This replaces the value just set to today, and Date.Parse throws if strGetLastDate
        ' cannot be parsed.
        txtDay.Value = Date.Parse(strGetLastDate)
        txtUpTime.Text = strGetLastTime
    End Sub

End Class
