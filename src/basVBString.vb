' Byte-based string helpers that measure and slice text by its Shift_JIS byte count. Each byte
' function encodes the whole input to Shift_JIS and then decodes only the requested byte range
' back into a string. GARROLIO_Length is the exception: it counts text elements and uses no
' encoding. The functions share no state.
Option Strict On
Option Explicit On

Module basVBString
    '***********************************************************************
    '     左側からバイト指定分の文字列を取り出す関数
    '***********************************************************************
    Public Function GARROLIO_LeftB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        Dim stModSTR As String 'ネイティブの出力結果を受ける
        Dim bytArray() As Byte 'ネイティブ用のバイト配列(文字列からバイト配列へコンバート後に利用)
        Dim en As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS") 'バイト配列へコンバートするための関数
        bytArray = en.GetBytes(stTarget)                        'バイト配列へコンバート
        ' Decodes the first iByteSize bytes. For "aあ" (1 + 2 bytes), a size of 3 returns the whole
        ' string. A size larger than the byte array makes GetString throw.
        stModSTR = en.GetString(bytArray, 0, iByteSize)         'バイト配列からコンバート
        GARROLIO_LeftB = stModSTR
    End Function
    '***********************************************************************
    '     文字列のバイト数を求める関数
    '***********************************************************************
    Public Function GARROLIO_LenB(ByVal stTarget As String) As Integer
        Dim bytArray() As Byte 'ネイティブ用のバイト配列(文字列からバイト配列へコンバート後に利用)
        Dim en As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS") 'バイト配列へコンバートするための関数
        bytArray = en.GetBytes(stTarget)                        'バイト配列へコンバート
        ' Half-width characters count 1 and full-width characters count 2, so "aあ" gives 3.
        GARROLIO_LenB = bytArray.Length
    End Function
    '***********************************************************************
    '     文字列の文字数を求める関数
    '***********************************************************************
    Public Function GARROLIO_Length(ByVal stTarget As String) As Integer
        Dim objStr As Global.System.Globalization.StringInfo
        objStr = New System.Globalization.StringInfo(stTarget)
        ' Counts text elements rather than UTF-16 chars. A surrogate pair, or a base letter
        ' followed by a combining mark, counts as 1.
        GARROLIO_Length = objStr.LengthInTextElements
    End Function
    '***********************************************************************
    '     文字列の真ん中からbyte指定分の文字列を取り出す関数
    '***********************************************************************
    Public Function GARROLIO_MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        Dim stModSTR As String 'ネイティブの出力結果を受ける
        Dim bytArray() As Byte 'ネイティブ用のバイト配列(文字列からバイト配列へコンバート後に利用)
        Dim en As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS") 'バイト配列へコンバートするための関数
        bytArray = en.GetBytes(stTarget)                        'バイト配列へコンバート
        ' iStart is 1-based, so subtract 1 to get the array offset. For "aあb", iStart 2 with size
        ' 2 decodes bytes 1–2, which gives "あ".
        stModSTR = en.GetString(bytArray, iStart - 1, iByteSize) 'バイト配列からコンバート
        GARROLIO_MidB = stModSTR
    End Function
    '***********************************************************************
    '     文字列の右からbyte指定分の文字列を取り出す関数
    '***********************************************************************
    Public Function GARROLIO_RightB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        Dim stModSTR As String 'ネイティブの出力結果を受ける
        Dim bytArray() As Byte 'ネイティブ用のバイト配列(文字列からバイト配列へコンバート後に利用)
        Dim en As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS") 'バイト配列へコンバートするための関数
        bytArray = en.GetBytes(stTarget)                        'バイト配列へコンバート
        ' The offset is the total length minus the size. For "aあ" with size 2, that is offset 1
        ' and count 2, which gives "あ".
        stModSTR = en.GetString(bytArray, bytArray.Length - iByteSize, iByteSize) 'バイト配列からコンバート
        GARROLIO_RightB = stModSTR
    End Function
End Module
