''' <summary>
''' Byte-oriented string helpers that measure and cut text by its Shift_JIS byte count rather than
''' by characters. Each function encodes the whole input to Shift_JIS, counts or slices that byte
''' array and decodes the slice back, so half-width characters count as one byte and most full-width
''' ones as two. For example LenB of "Aア" is 3, and MidB("アイウ", 3, 2) takes bytes 2 and 3 and
''' returns "イ". GARROLIO_Length instead counts text elements, so a surrogate pair counts once.
''' </summary>
Module basVBString7

    Public Function GARROLIO_LeftB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        'バイト単位でLeft$する
        Dim stRet As String
        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim sjis() As Byte '符号化された文字列をバイト配列に格納
        sjis = encode.GetBytes(stTarget)
        stRet = encode.GetString(sjis, 0, iByteSize)

        GARROLIO_LeftB = stRet '指定されたバイト数を戻す

    End Function

    Public Function GARROLIO_LenB(ByVal stTarget As String) As Integer
        'バイト単位でカウントする。
        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim sjis() As Byte '符号化された文字列をバイト配列に格納
        sjis = encode.GetBytes(stTarget)

        GARROLIO_LenB = sjis.Length

    End Function

    Public Function GARROLIO_Length(ByVal stTarget As String) As Integer
        '文字単位でカウントする。
        Dim strInfo As New System.Globalization.StringInfo(stTarget)


        GARROLIO_Length = strInfo.LengthInTextElements

    End Function

    Public Function GARROLIO_MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        'バイト単位でMid$する
        Dim stRet As String
        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim sjis() As Byte '符号化された文字列をバイト配列に格納
        sjis = encode.GetBytes(stTarget)
        stRet = encode.GetString(sjis, iStart - 1, iByteSize)

        GARROLIO_MidB = stRet '指定されたバイト数を戻す

    End Function

    Public Function GARROLIO_RightB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        'バイト単位でRight$する
        Dim stRet As String
        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim sjis() As Byte '符号化された文字列をバイト配列に格納
        sjis = encode.GetBytes(stTarget)
        ' The offset counts back from the end of the bytes, so RightB("アイウ", 2) returns "ウ".
        stRet = encode.GetString(sjis, sjis.Length - iByteSize, iByteSize)

        GARROLIO_RightB = stRet '指定されたバイト数を戻す

    End Function

End Module
