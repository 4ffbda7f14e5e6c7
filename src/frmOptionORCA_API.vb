''' <summary>
''' ORCAサーバーの設定。保存したときだけ入力内容を共有の設定値に戻す
''' </summary>
Public Class frmOptionORCA_API

    ''' <summary>
    ''' Cancel closes without touching the shared fields, so the edits are dropped.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The shared basORCAAPI fields are updated before saving, so the next Check_PushData uses the
    ''' new values at once.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        strORCAHost = txtHost.Text
        strORCAPort = txtPort.Text
        strORCAUser = txtUser.Text
        strORCAPassword = txtPassword.Text
        '保存
        Dim intRtn As Integer = Put_Sys_ORCAAPI()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The boxes show whatever the shared fields hold, which are INI values only after
    ''' Get_Sys_ORCAAPI has run.
    ''' </summary>
    Private Sub frmOptionORCA_API_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        txtHost.Text = strORCAHost
        txtPort.Text = strORCAPort
        txtUser.Text = strORCAUser
        txtPassword.Text = strORCAPassword
    End Sub

End Class
