''' <summary>
''' Checks helpers against fixed inputs: exact-name XML lookup, error-code texts with their
''' fallback, and byte-based string functions that count Shift_JIS bytes.
''' </summary>
Public Class HelperTests
    <Fact>
    Public Sub XmlKeyValueTakesExactName()
        Dim strXml As String = "<data><Patient_ID_Information type=""array""><Patient_ID_Information_child type=""record""><Patient_ID type=""string"">00012</Patient_ID></Patient_ID_Information_child></Patient_ID_Information></data>"
        Assert.Equal("00012", Get_XML_Key_Value(strXml, "Patient_ID"))
        Assert.Equal("", Get_XML_Key_Value(strXml, "WholeName"))
    End Sub

    <Fact>
    Public Sub ErrorMessages()
        Assert.Equal("該当患者番号なし", Get_Error_Code_Kanjya("10"))
        Assert.Equal("その他エラー77", Get_Error_Code_Kanjya("77"))
        Assert.Equal("", Get_Error_Code_Kanjya(""))
        Assert.Equal("その他エラー10", Get_Error_Code_Shinryo("10"))
    End Sub

    <Fact>
    Public Sub ShiftJisBytes()
        ' Each katakana here is two bytes in Shift_JIS, so "アイ" counts 4 and a 2-byte left part is
        ' "ア".
        Assert.Equal(4, GARROLIO_LenB("アイ"))
        Assert.Equal("ア", GARROLIO_LeftB("アイ", 2))
        Assert.Equal("イ", GARROLIO_MidB("アイウ", 3, 2))
        Assert.Equal("B", GARROLIO_RightB("アB", 1))
        ' "𠮷" is one character made of two UTF-16 code units and is expected to count as one.
        Assert.Equal(2, GARROLIO_Length("𠮷a"))
        Assert.ThrowsAny(Of ArgumentException)(Function() GARROLIO_LeftB("ア", 3))
    End Sub
End Class
