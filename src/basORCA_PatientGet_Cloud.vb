Imports System.IO
Imports System.Text

Module basORCA_PatientGet_Cloud

    '共通変数 *******************************************************************************
    Public strForderName As String = ""
    ''' <summary>
    ''' When set to "1", a lookup whose Set_PatientInfo result is nonzero still names its file after
    ''' the command-line code. Any other value names the file after strOutData(1).
    ''' </summary>
    Public strFileZero As String = "1"
    Public strCommandLine As String = ""
    ''' <summary>
    ''' Put_OutFile writes slots 1 to 10 and Patient_Out_Start clears slots 1 to 20, so index 0 is
    ''' not used.
    ''' </summary>
    Public strOutData(20) As String

    Public Function Get_Sys() As Integer

        Dim objSB As New StringBuilder()
        Dim mRetc As Integer
        Dim strIniFile As String
        Dim strAppPath As String

        objSB.Capacity = 256
        strAppPath = Get_AppPath2()
        If Not strAppPath.EndsWith("\") Then strAppPath &= "\"
        ' The ini file sits beside the executable and shares its name, for example a folder path
        ' followed by the exe name plus ".ini".
        strIniFile = strAppPath & Get_AppExeName2() & ".ini"

        ' The API fills the 256-character builder with the key's value. With an empty default, a
        ' missing key leaves strForderName empty.
        mRetc = GetPrivateProfileString("Option", "ForderName", "", objSB, objSB.Capacity, strIniFile)
        strForderName = objSB.ToString()

        mRetc = GetPrivateProfileString("Option", "FileZero", "1", objSB, objSB.Capacity, strIniFile)
        strFileZero = objSB.ToString()

        Return 0

    End Function

    Public Function Put_OutFile(strwCode As String) As Integer

        Dim intRtn As Integer = 0
        Dim strFileName As String = ""
        Dim strExePth As String = Get_AppPath2()

        Dim strOutStr As String = ""
        Dim intIdx As Integer = 0

        Try

            strFileName = strwCode + ".txt"

            Dim e As Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
            ' The file is first written beside the executable, overwriting any earlier copy, and
            ' is moved into the target folder only after it is closed.
            Dim writer As New System.IO.StreamWriter(strExePth & "\" & strFileName, False, e)

            'スプリットデータ書き込み
            strOutStr = ""
            ' Slots 1 to 10 are joined by commas into one CRLF-terminated line, and unset slots
            ' become empty text. For example, "A" and "B" followed by eight empty slots give
            ' "A,B,,,,,,,,".
            For intIdx = 1 To 10
                If intIdx = 1 Then
                    strOutStr = strOutData(intIdx)
                Else
                    strOutStr = strOutStr & "," & strOutData(intIdx)
                End If
            Next
            strOutStr &= vbCrLf
            writer.Write(strOutStr)

            writer.Close()

            ' File.Move throws when the destination exists, so an earlier file of the same name is
            ' removed first. File.Delete does not throw when the file is absent.
            File.Delete(strForderName & "\" & strFileName)

            File.Move(strExePth & "\" & strFileName, strForderName & "\" & strFileName)

            intRtn = 0

        Catch ex As Exception
            intRtn = 1
        End Try

        Return intRtn

    End Function

    Public Function Put_Sys() As Integer

        Dim mRetc As Integer
        Dim strIniFile As String
        Dim strAppPath As String

        strAppPath = Get_AppPath2()
        If Not strAppPath.EndsWith("\") Then strAppPath &= "\"
        strIniFile = strAppPath & Get_AppExeName2() & ".ini"

        ' Saves the current settings to the same ini file that Get_Sys reads.
        mRetc = WritePrivateProfileString("Option", "ForderName", strForderName, strIniFile)

        mRetc = WritePrivateProfileString("Option", "FileZero", strFileZero, strIniFile)

        Return 0

    End Function

End Module
