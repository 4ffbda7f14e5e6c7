' Stand-in for the outside start-up licence dialog. 認証 always refuses, since no key exists here.
' 試用 goes on as a trial while fewer than intFreeDay days have passed since the first start,
' which is recorded beside the exe; the first start itself, a trial past its days and any other
' way of closing leave intUserComplet at -1.
Public Class frmKaniPass
    Inherits System.Windows.Forms.Form

    Private ReadOnly txtID As New TextBox With {.Location = New Point(120, 50), .Width = 300}
    Private ReadOnly txtPass As New TextBox With {.Location = New Point(120, 80), .Width = 300, .UseSystemPasswordChar = True}
    Private ReadOnly lblDays As New Label With {.Location = New Point(12, 115), .AutoSize = True}
    Private blnFirst As Boolean
    Private intDaysLeft As Integer

    Public Sub New()
        Me.Text = "起動パスワード"
        Me.ClientSize = New Size(440, 210)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Dim cmdAuth As New Button With {.Text = "認証", .Location = New Point(120, 170)}
        Dim cmdTrial As New Button With {.Text = "試用", .Location = New Point(240, 170)}
        AddHandler cmdAuth.Click, AddressOf cmdAuth_Click
        AddHandler cmdTrial.Click, AddressOf cmdTrial_Click
        Me.Controls.AddRange(New Control() {
            New Label With {.Text = "製品ID: " & strProductID1 & "-" & strProductID2, .Location = New Point(12, 20), .AutoSize = True},
            New Label With {.Text = "ID", .Location = New Point(12, 53), .AutoSize = True, .Visible = (intPassHoushiki = 1)},
            New Label With {.Text = "パスワード", .Location = New Point(12, 83), .AutoSize = True},
            New Label With {.Text = strMemberHP, .Location = New Point(12, 140), .AutoSize = True},
            txtID, txtPass, lblDays, cmdAuth, cmdTrial})
        txtID.Visible = (intPassHoushiki = 1)
    End Sub

    Private Sub frmKaniPass_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim strFile As String = basNetKyoutuu.Get_AppPath2() & "\KaniPass.dat"
        intUserComplet = -1
        If Not IO.File.Exists(strFile) Then
            IO.File.WriteAllText(strFile, DateTime.Today.ToString("yyyy/MM/dd"))
            blnFirst = True
        End If
        intDaysLeft = intFreeDay - CInt((DateTime.Today - DateTime.Parse(IO.File.ReadAllText(strFile).Trim())).TotalDays)
        lblDays.Text = "試用期間の残り: " & Math.Max(intDaysLeft, 0).ToString() & " 日"
    End Sub

    Private Sub cmdAuth_Click(ByVal sender As Object, ByVal e As EventArgs)
        MessageBox.Show("パスワードが違います。", "認証", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub cmdTrial_Click(ByVal sender As Object, ByVal e As EventArgs)
        If blnFirst Then
            MessageBox.Show("試用の開始日を記録しました。もう一度起動してください。", "試用")
        ElseIf intDaysLeft > 0 Then
            intUserComplet = 0
        Else
            MessageBox.Show("試用期間が終了しました。", "試用")
        End If
        Me.Close()
    End Sub
End Class
