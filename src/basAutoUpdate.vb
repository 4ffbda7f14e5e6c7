Imports System.IO
Imports System.Net
Module basAutoUpdate
    Public strUpdateURL As String
    Public strUpdate_Version As String

    ''' <summary>
    ''' 自動更新
    ''' </summary>
    Public Function Auto_Update() As Integer
        ' Returns 0 when no update is needed, when the user declines, or when the download
        ' succeeded and the app restarts. Returns 1 when the download fails, or when any exception
        ' (including one raised by Check_Update) has been shown in the warning box.
        Dim intRet As Integer = 0
        Dim blnRet As Boolean = False
        Dim intRtn As Integer = 0
        Try
            '更新確認
            blnRet = Check_Update()
            If blnRet Then
                '●●●更新版がある●●●
                If MessageBox.Show("最新版 " & strUpdate_Version & "に更新しますか？", "更新確認", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    intRet = Download_Update_File()
                    intRtn = intRet
                    If intRet = 0 Then
                        ' Restart launches the executable now at the original path, which
                        ' Download_Update_File has just replaced.
                        Application.Restart()
                    End If
                End If
            Else
                MessageBox.Show("最新のバージョンです。", "更新版なし", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                intRtn = 0
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            intRtn = 1
        End Try
        '結果を返す
        Return intRtn
    End Function
    ''' <summary>
    ''' 更新確認
    ''' </summary>
    Public Function Check_Update() As Boolean
        Dim webClient_DL As System.Net.WebClient = Nothing
        Dim strHTML As String
        Dim strVer As String = ""
        Dim strPATN As String = String.Format("Ver-{0}", My.Application.Info.Version.ToString)
        Dim intPos_VerStart As Integer = 0
        Dim intPos_VerEnd As Integer = 0
        Dim blnRtn As Boolean = False
        Try
            'WebClientの作成
            webClient_DL = New System.Net.WebClient
            '文字コードを指定
            webClient_DL.Encoding = System.Text.Encoding.GetEncoding(932)

            'Webから取得
            strHTML = webClient_DL.DownloadString(strUpdateURL)

            'バージョン開始位置
            intPos_VerStart = strHTML.IndexOf("Ver-", 0)
            If intPos_VerStart >= 0 Then
                'バージョン終了位置
                intPos_VerEnd = strHTML.IndexOf(" は", intPos_VerStart)
                'バージョン確定
                strVer = strHTML.Substring(intPos_VerStart, intPos_VerEnd - intPos_VerStart)
            Else
                Throw New FormatException("更新ページにバージョンがありません。")
            End If
            '更新確認
            If strVer <> strPATN Then
                '●●●更新あり●●●
                blnRtn = True
                ' Any difference counts as an update, whether the page version is newer or older.
                strUpdate_Version = strVer
            Else
                blnRtn = False
            End If
        Finally
            '解放
            If webClient_DL IsNot Nothing Then webClient_DL.Dispose()
        End Try
        Return blnRtn
    End Function

    ''' <summary>
    ''' Webのファイルをダウンロード
    ''' </summary>
    Public Function Download_Update_File() As Integer
        Dim AppName As String = Get_AppExeName2()
        Dim strPath As String = Get_AppPath2() & "\"
        Dim strExeURL As String = strUpdateURL.Replace(".html", ".exe")
        Dim strResult As String = ""
        Dim intRtn As Integer = 0
        Try

            'Exe
            If File_Found(strPath & AppName & ".old") = True Then
                ' File.Move fails when the target exists, so a leftover .old from an earlier
                ' update is removed first.
                File.Delete(strPath & AppName & ".old")
            End If
            ' Renaming the current executable frees its name for the download and keeps a copy to
            ' roll back to.
            File.Move(strPath & AppName & ".exe", strPath & AppName & ".old")
            'ダウンロード
            strResult = DownLoadFile_VBOnly(strExeURL, strPath & AppName & ".exe")

            ' An empty result from DownLoadFile_VBOnly means success. Any other text is an error
            ' message, shown after the old executable is moved back.
            If strResult.Length = 0 Then
                intRtn = 0
            Else
                File.Move(strPath & AppName & ".old", strPath & AppName & ".exe")
                MessageBox.Show(strResult, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                intRtn = 1
            End If

        Catch ex As Exception
            intRtn = 1
        End Try
        Return intRtn
    End Function
End Module
