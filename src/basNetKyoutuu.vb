''' <summary>
''' 共通処理
''' </summary>
Module basNetKyoutuu
    ''' <summary>
    ''' Shift_JIS is used both for reading and rewriting INI files and for appending log lines, so
    ''' text saved by one method reads back unchanged through the others.
    ''' </summary>
    Private ReadOnly encIni As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>
    ''' コマンドライン引数（プログラム名を除く）
    ''' </summary>
    Public Function Get_CommandLine() As String
        ' Arguments are rejoined with single spaces after the program path is dropped, so quoting
        ' is lost: the arguments a and "b c" come back as the text a b c.
        Return String.Join(" ", Environment.GetCommandLineArgs().Skip(1))
    End Function

    ''' <summary>
    ''' 実行ファイルのフォルダー（末尾の区切りなし）
    ''' </summary>
    Public Function Get_AppPath() As String
        ' Location is the full path of the assembly that holds this module. GetDirectoryName
        ' strips the file name and leaves no trailing separator, so callers add "\" themselves.
        Return IO.Path.GetDirectoryName(GetType(basNetKyoutuu).Assembly.Location)
    End Function

    Public Function Get_AppPath2() As String
        Return Get_AppPath()
    End Function

    ''' <summary>
    ''' 実行ファイル名（拡張子なし）
    ''' </summary>
    Public Function Get_AppExeName2() As String
        Return IO.Path.GetFileNameWithoutExtension(GetType(basNetKyoutuu).Assembly.Location)
    End Function

    ''' <summary>
    ''' INIファイルの読込（キーまたはファイルがないときは既定値）
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String,
                                            ByVal sbValue As Text.StringBuilder, ByVal intSize As Integer, ByVal strFileName As String) As Integer
        ' Works like the Win32 call of the same name in managed code. The value is the text after
        ' the first "=" of the matching line, trimmed, or strDefault when the file, section or key
        ' is missing.
        Dim strValue As String = strDefault
        Dim lines As List(Of String) = Read_Ini(strFileName)
        Dim intLine As Integer = Find_IniKey(lines, strSection, strKey, Nothing)
        If intLine >= 0 Then
            strValue = lines(intLine).Substring(lines(intLine).IndexOf("="c) + 1).Trim()
        End If
        ' At most intSize - 1 characters are kept, following the Win32 buffer rule: with intSize
        ' 256, a 300-character value comes back as its first 255. The return value is the length
        ' that was kept.
        If strValue.Length > intSize - 1 Then strValue = strValue.Substring(0, intSize - 1)
        sbValue.Clear().Append(strValue)
        Return strValue.Length
    End Function

    ''' <summary>
    ''' INIファイルの書込（ほかのキーとセクションは残す）
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String, ByVal strFileName As String) As Integer
        ' The whole file is read, edited as a list of lines and written back, so comments, blank
        ' lines and other sections survive.
        Dim lines As List(Of String) = Read_Ini(strFileName)
        Dim intSectionEnd As Integer
        Dim intLine As Integer = Find_IniKey(lines, strSection, strKey, intSectionEnd)
        Dim strLine As String = strKey & "=" & strValue
        If intLine >= 0 Then
            ' An existing key line is replaced whole, so any spacing around "=" on that line is
            ' lost.
            lines(intLine) = strLine
        ElseIf intSectionEnd >= 0 Then
            ' A new key goes right after the section's last non-blank line, ahead of any blank
            ' lines that separate it from the next section.
            lines.Insert(intSectionEnd, strLine)
        Else
            ' When neither the section nor the key exists, or the file is missing, the header and
            ' key are appended at the end.
            lines.Add("[" & strSection & "]")
            lines.Add(strLine)
        End If
        ' WriteAllLines creates or overwrites the file. Failures throw to the caller, because the
        ' return value is fixed at 1.
        IO.File.WriteAllLines(strFileName, lines, encIni)
        Return 1
    End Function

    Private Function Read_Ini(ByVal strFileName As String) As List(Of String)
        ' A missing file reads as no lines, which makes the reader fall back to its default and
        ' the writer create the file.
        If Not IO.File.Exists(strFileName) Then Return New List(Of String)
        Return IO.File.ReadAllLines(strFileName, encIni).ToList()
    End Function

    ''' <summary>
    ''' キーの行番号（ないときは-1）。intSectionEnd にはセクションの最後のキーの次の行（セクションがないときは-1）
    ''' </summary>
    Private Function Find_IniKey(ByVal lines As List(Of String), ByVal strSection As String, ByVal strKey As String, ByRef intSectionEnd As Integer) As Integer
        ' blnIn stays true while inside a header that matches strSection case-insensitively.
        ' intSectionEnd becomes i + 1 after that header and after each non-blank line in it.
        ' Example: lines [A], x=1, blank, [B] with key y give -1 and intSectionEnd 2, so the
        ' insert lands before the blank.
        Dim blnIn As Boolean = False
        intSectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim strLine As String = lines(i).Trim()
            If strLine.StartsWith("[") Then
                blnIn = String.Equals(strLine.Trim("["c, "]"c), strSection, StringComparison.OrdinalIgnoreCase)
                If blnIn Then intSectionEnd = i + 1
            ElseIf blnIn AndAlso strLine.Length > 0 Then
                intSectionEnd = i + 1
                Dim intEq As Integer = strLine.IndexOf("="c)
                ' intEq > 0 skips lines with no "=" or with an empty key. Keys are compared
                ' trimmed and case-insensitively, and if a key repeats, the first one wins.
                If intEq > 0 AndAlso String.Equals(strLine.Substring(0, intEq).Trim(), strKey, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' ログ書込み
    ''' </summary>
    Public Function Log_Write(ByVal strTitle As String, ByVal strMessage As String) As Integer
        Return basLogWrite.Write_LogData(strTitle, strMessage)
    End Function

    ''' <summary>
    ''' 月のフォルダーの日ファイルに1行追記（日時,データ,データ2）
    ''' </summary>
    Public Function Put_LogData_MonthInDay(ByVal strFolder As String, ByVal strFileName As String, ByVal strData As String, ByVal strData2 As String) As Integer
        ' The folder is a subfolder of strFolder named by the current year and month as six
        ' digits. CreateDirectory does nothing if the folder already exists.
        Dim strMonth As String = strFolder & "\" & DateTime.Now.ToString("yyyyMM")
        Try
            IO.Directory.CreateDirectory(strMonth)
            ' Each call appends one line, timestamp,strData,strData2 plus CRLF, creating the file
            ' on first use. Commas inside the data are written as they are.
            IO.File.AppendAllText(strMonth & "\" & strFileName,
                               DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & "," & strData & "," & strData2 & vbCrLf, encIni)
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Public Function File_Found(ByVal strPath As String) As Boolean
        Return IO.File.Exists(strPath)
    End Function

    ''' <summary>
    ''' ファイル移動（移動先にあるときは置き換える）
    ''' </summary>
    Public Function File_Move(ByVal strFrom As String, ByVal strTo As String) As Integer
        ' Deleting first lets the move replace an existing target. Exceptions from either step
        ' reach the caller, since the result is always 0.
        If IO.File.Exists(strTo) Then IO.File.Delete(strTo)
        IO.File.Move(strFrom, strTo)
        Return 0
    End Function

    ''' <summary>
    ''' プログラム起動
    ''' </summary>
    Public Function Start_Process(ByVal strExe As String, ByVal strArguments As String, ByVal windowStyle As ProcessWindowStyle) As Integer
        Try
            Process.Start(New ProcessStartInfo(strExe, strArguments) With {.WindowStyle = windowStyle})
            Return 0
        Catch ex As Exception
            ' A failure to start is logged with the exe path and the message, and turns into -1
            ' instead of an exception.
            Log_Write("エラー発生:Start_Process", strExe & " " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' ダウンロード（成功は""、失敗はエラー内容）
    ''' </summary>
    Public Function DownLoadFile_VBOnly(ByVal strURL As String, ByVal strPath As String) As String
        Try
            Using wc As New System.Net.WebClient
                wc.DownloadFile(strURL, strPath)
            End Using
            ' An empty string means success; any exception becomes its message text.
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' フォルダー選択（キャンセルは""）
    ''' </summary>
    Public Function Get_Forder(ByVal strTitle As String, ByVal strStartFolder As String) As String
        Using dlg As New FolderBrowserDialog With {.Description = strTitle, .SelectedPath = strStartFolder}
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.SelectedPath
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' ファイル選択（キャンセルは""）
    ''' </summary>
    Public Function Get_FileName(ByVal strName As String, ByVal strStartFolder As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Using dlg As New OpenFileDialog With {.FileName = strName, .InitialDirectory = strStartFolder, .Filter = strFilter, .Title = strTitle}
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function
End Module
