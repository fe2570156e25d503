''' <summary>
''' Holds the ORCA API connection settings in public fields and moves them to and from the INI file
''' named after the executable, in sections ORCA_API and ORCA_API_Cloud. The Get_Sys_ functions fill
''' the fields from the file, using defaults for missing keys, and the Put_Sys_ functions write the
''' fields back. frmOption_ORCA_API edits the fields between the two.
''' </summary>
Module basORCA_API7_Sys

    'ORCA API 接続設定 ************************************************************************
    Public strORCA_HOST As String = ""
    Public strORCA_PORT As String = "443"
    Public strORCA_USER As String = ""
    Public strORCA_PASSWD As String = ""
    Public strP12FileName As String = ""
    Public strP12Password As String = ""
    Public strORCA_CONTENT_TYPE As String = "application/xml"

    ''' <summary>
    ''' 実行ファイルと同じフォルダーの「実行ファイル名.ini」。
    ''' </summary>
    Public Function Get_IniFileName() As String
        Return Get_AppPath2() & "\" & Get_AppExeName2() & ".ini"
    End Function

    ''' <summary>
    ''' INI の [strSection] strKey の値。なければ strDefault。
    ''' </summary>
    Public Function Get_IniValue(strSection As String, strKey As String, strDefault As String) As String
        Dim objSB As New System.Text.StringBuilder()
        ' The capacity is passed as nSize, so any stored value longer than 255 characters comes
        ' back cut to 255.
        objSB.Capacity = 256
        GetPrivateProfileString(strSection, strKey, strDefault, objSB, objSB.Capacity, Get_IniFileName())
        Return objSB.ToString()
    End Function

    Public Function Get_Sys_ORCAAPI() As Integer
        strORCA_HOST = Get_IniValue("ORCA_API", "HOST", "")
        strORCA_PORT = Get_IniValue("ORCA_API", "PORT", "443")
        strORCA_USER = Get_IniValue("ORCA_API", "USER", "")
        strORCA_PASSWD = Get_IniValue("ORCA_API", "PASSWD", "")
        ' The results live only in the fields; the return value is always 0.
        Return 0
    End Function

    Public Function Get_Sys_ORCAAPI_Cloud() As Integer
        strP12FileName = Get_IniValue("ORCA_API_Cloud", "P12FileName", "")
        strP12Password = Get_IniValue("ORCA_API_Cloud", "P12Password", "")
        Return 0
    End Function

    Public Function Put_Sys_ORCAAPI() As Integer
        Dim strIniFile As String = Get_IniFileName()
        ' Every call re-reads and rewrites the whole file: the first creates the section if needed
        ' and the rest find it. Write results are ignored and 0 is returned regardless.
        WritePrivateProfileString("ORCA_API", "HOST", strORCA_HOST, strIniFile)
        WritePrivateProfileString("ORCA_API", "PORT", strORCA_PORT, strIniFile)
        WritePrivateProfileString("ORCA_API", "USER", strORCA_USER, strIniFile)
        WritePrivateProfileString("ORCA_API", "PASSWD", strORCA_PASSWD, strIniFile)
        Return 0
    End Function

    Public Function Put_Sys_ORCAAPI_Cloud() As Integer
        Dim strIniFile As String = Get_IniFileName()
        WritePrivateProfileString("ORCA_API_Cloud", "P12FileName", strP12FileName, strIniFile)
        WritePrivateProfileString("ORCA_API_Cloud", "P12Password", strP12Password, strIniFile)
        Return 0
    End Function

End Module
