''' <summary>
''' A settings dialog that copies the shared values strInterval, strOutForderName, strLanchExeName
''' slots 1 to 5 and strPushData2Log into its controls on Load. The browse buttons fill the folder
''' box and the five program boxes. Save copies every control back into the same shared variables,
''' calls Put_Sys and closes. Cancel only closes, so the shared values keep what they held before
''' the dialog opened.
''' </summary>
Public Class frmOption

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSansyo0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo0.Click
        Dim strActionFileName As String
        strActionFileName = Get_Forder("Push情報を出力するフォルダーの指定", Get_AppPath2)
        ' A non-empty result replaces the box text, while an empty result leaves whatever is
        ' already in the box.
        If strActionFileName.Length > 0 Then
            txtOutForderName.Text = strActionFileName
        End If
    End Sub

    Private Sub cmdSansyo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo1.Click
        Dim strActionFileName As String
        ' The five program browse handlers share this filter and title and differ only in which
        ' text box they fill.
        strActionFileName = Get_FileName("", Get_AppPath2, "実行ファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*", "起動するプログラムの指定")
        If strActionFileName.Length > 0 Then
            txtExeName1.Text = strActionFileName
        End If
    End Sub

    Private Sub cmdSansyo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo2.Click
        Dim strActionFileName As String
        strActionFileName = Get_FileName("", Get_AppPath2, "実行ファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*", "起動するプログラムの指定")
        If strActionFileName.Length > 0 Then
            txtExeName2.Text = strActionFileName
        End If
    End Sub

    Private Sub cmdSansyo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo3.Click
        Dim strActionFileName As String
        strActionFileName = Get_FileName("", Get_AppPath2, "実行ファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*", "起動するプログラムの指定")
        If strActionFileName.Length > 0 Then
            txtExeName3.Text = strActionFileName
        End If
    End Sub

    Private Sub cmdSansyo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo4.Click
        Dim strActionFileName As String
        strActionFileName = Get_FileName("", Get_AppPath2, "実行ファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*", "起動するプログラムの指定")
        If strActionFileName.Length > 0 Then
            txtExeName4.Text = strActionFileName
        End If
    End Sub

    Private Sub cmdSansyo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo5.Click
        Dim strActionFileName As String
        strActionFileName = Get_FileName("", Get_AppPath2, "実行ファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*", "起動するプログラムの指定")
        If strActionFileName.Length > 0 Then
            txtExeName5.Text = strActionFileName
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Values are copied as raw text with no checking, so the interval is stored as whatever
        ' string was typed.
        strInterval = txtInterval.Text
        strOutForderName = txtOutForderName.Text
        strLanchExeName(1) = txtExeName1.Text
        strLanchExeName(2) = txtExeName2.Text
        strLanchExeName(3) = txtExeName3.Text
        strLanchExeName(4) = txtExeName4.Text
        strLanchExeName(5) = txtExeName5.Text
        ' The checkbox is stored as "1" or "0". Load checks the box only for "1", so any other
        ' stored value opens unchecked and is saved back as "0".
        strPushData2Log = If(chkLog.Checked, "1", "0")

        '保存
        Dim intRtn As Integer
        ' Put_Sys takes no arguments, so the edits reach it only through the shared variables
        ' assigned above, which is why they must be set first.
        intRtn = Put_Sys()
        '終了
        Me.Close()

    End Sub


    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon

        txtInterval.Text = strInterval
        txtOutForderName.Text = strOutForderName
        ' Slots 1 to 5 map in order to txtExeName1 through txtExeName5, matching the assignments
        ' in cmdSave_Click.
        txtExeName1.Text = strLanchExeName(1)
        txtExeName2.Text = strLanchExeName(2)
        txtExeName3.Text = strLanchExeName(3)
        txtExeName4.Text = strLanchExeName(4)
        txtExeName5.Text = strLanchExeName(5)
        chkLog.Checked = (strPushData2Log = "1")
    End Sub

End Class
