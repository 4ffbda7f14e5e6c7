''' <summary>
''' ORCAクラウドの設定。保存したときだけ入力内容を共有の設定値に戻す
''' </summary>
Public Class frmOptionORCA_API_Cloud

    ''' <summary>
    ''' Cancel leaves the shared cloud fields as they were.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The checkbox is stored as "1" or "0", the exact text that Check_PushData compares with
        ' "1" to choose the cloud.
        strCloudUse = If(chkUseCloud.Checked, "1", "0")
        strCloudURL = txtBaseURL.Text
        strCloudUser = txtUser.Text
        strCloudAPIKey = txtAPIKey.Text
        '保存
        Dim intRtn As Integer = Put_Sys_ORCAAPI_Cloud()
        Me.Close()
    End Sub

    Private Sub frmOptionORCA_API_Cloud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        ' Only "1" checks the box; an empty or any other stored value shows as unchecked.
        chkUseCloud.Checked = (strCloudUse = "1")
        txtBaseURL.Text = strCloudURL
        txtUser.Text = strCloudUser
        txtAPIKey.Text = strCloudAPIKey
    End Sub

End Class
