''' <summary>
''' Helpers around the running executable: its folder and name fix where the INI and log files live,
''' and INI access imitates the Win32 profile functions over plain Shift_JIS text. Each INI read or
''' write loads the whole file through Read_IniLines and finds the section and key with Find_IniKey.
''' A write then rewrites the whole file, so nothing is cached between calls.
''' </summary>
Module basNetKyoutu7

    ''' <summary>
    ''' 実行ファイルのあるフォルダー（末尾に区切り文字なし）を返す。
    ''' </summary>
    Public Function Get_AppPath2() As String
        ' GetDirectoryName leaves no trailing separator, which is why callers join with "\".
        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>
    ''' 実行ファイル名（拡張子なし）を返す。
    ''' </summary>
    Public Function Get_AppExeName2() As String
        Return System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>
    ''' コマンドライン引数を一つの文字列で返す（Command() と同じ）。
    ''' </summary>
    Public Function Get_CommandLine() As String
        Return Command()
    End Function

    ''' <summary>
    ''' フォルダー選択ダイアログを開き、選んだフォルダーを返す。キャンセルは ""。
    ''' </summary>
    Public Function Get_Forder(strTitle As String, strStartPath As String) As String
        Using dlg As New FolderBrowserDialog
            dlg.Description = strTitle
            dlg.SelectedPath = strStartPath
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.SelectedPath
            End If
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' INIファイルの全行（Shift_JIS）。ファイルがなければ空。
    ''' </summary>
    Private Function Read_IniLines(strFileName As String) As List(Of String)
        ' A missing file reads as no lines, so lookups fall back to the default and a write
        ' creates the file.
        If Not System.IO.File.Exists(strFileName) Then Return New List(Of String)
        Return New List(Of String)(System.IO.File.ReadAllLines(strFileName, System.Text.Encoding.GetEncoding("Shift_JIS")))
    End Function

    ''' <summary>
    ''' lines の中で [strSection] の行番号と、その中の strKey= の行番号を探す（なければ -1）。
    ''' intEnd はセクションの最後の行の次。
    ''' </summary>
    Private Sub Find_IniKey(lines As List(Of String), strSection As String, strKey As String, ByRef intSec As Integer, ByRef intKey As Integer, ByRef intEnd As Integer)
        Dim strLine As String
        ' intEnd starts at the line count so that, when the section is the last one, a new key is
        ' appended at the end of the file.
        intSec = -1 : intKey = -1 : intEnd = lines.Count
        For i As Integer = 0 To lines.Count - 1
            strLine = lines(i).Trim()
            If strLine.StartsWith("[") AndAlso strLine.EndsWith("]") Then
                ' Once the section has been found, the next header closes it: its index becomes
                ' intEnd and scanning stops, so a repeated section name later in the file is never
                ' looked at.
                If intSec >= 0 Then
                    intEnd = i
                    Exit For
                End If
                ' Section names are trimmed inside the brackets and compared ignoring case, so "[
                ' orca_api ]" matches "ORCA_API".
                If String.Compare(strLine.Substring(1, strLine.Length - 2).Trim(), strSection, True) = 0 Then intSec = i
            ElseIf intSec >= 0 AndAlso intKey < 0 AndAlso strLine.IndexOf("=") > 0 Then
                If String.Compare(strLine.Substring(0, strLine.IndexOf("=")).Trim(), strKey, True) = 0 Then intKey = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Win32 の GetPrivateProfileString と同じ引数と戻り値（コピーした文字数）。
    ''' キーがなければ lpDefault を返す。nSize - 1 文字までに切り詰める。
    ''' </summary>
    Public Function GetPrivateProfileString(lpAppName As String, lpKeyName As String, lpDefault As String, lpReturnedString As System.Text.StringBuilder, nSize As Integer, lpFileName As String) As Integer
        Dim lines As List(Of String) = Read_IniLines(lpFileName)
        Dim intSec, intKey, intEnd As Integer
        Dim strValue As String = lpDefault
        Find_IniKey(lines, lpAppName, lpKeyName, intSec, intKey, intEnd)
        If intKey >= 0 Then
            ' The value is everything after the first "=", trimmed, so "HOST = a=b" gives "a=b".
            strValue = lines(intKey).Substring(lines(intKey).IndexOf("=") + 1).Trim()
        End If
        ' nSize 256 keeps at most 255 characters, and nSize 0 or less gives an empty string.
        If strValue.Length > nSize - 1 Then strValue = strValue.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return strValue.Length
    End Function

    ''' <summary>
    ''' Win32 の WritePrivateProfileString と同じ引数と戻り値（成功で 0 以外）。
    ''' セクション、キーがなければ追加し、ファイルがなければ作る。
    ''' </summary>
    Public Function WritePrivateProfileString(lpAppName As String, lpKeyName As String, lpString As String, lpFileName As String) As Integer
        Dim lines As List(Of String) = Read_IniLines(lpFileName)
        Dim intSec, intKey, intEnd As Integer
        Find_IniKey(lines, lpAppName, lpKeyName, intSec, intKey, intEnd)
        Try
            If intKey >= 0 Then
                ' An existing key line is replaced as key=value with no spaces, with the key
                ' spelled as passed.
                lines(intKey) = lpKeyName & "=" & lpString
            ElseIf intSec >= 0 Then
                ' Inserting at intEnd puts the key just before the next section header: writing
                ' y=2 into A in {"[A]","x=1","[B]"} gives {"[A]","x=1","y=2","[B]"}.
                lines.Insert(intEnd, lpKeyName & "=" & lpString)
            Else
                ' A missing section is added, with the key, at the end of the file.
                lines.Add("[" & lpAppName & "]")
                lines.Add(lpKeyName & "=" & lpString)
            End If
            System.IO.File.WriteAllLines(lpFileName, lines, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' 実行ファイルと同じフォルダーのログ（実行ファイル名.log）に日時付きで1行追記する。
    ''' </summary>
    Public Function Write_LogData(strMessage As String, strWork As String) As Integer
        Try
            ' Each line is a timestamp, a space, then strMessage and strWork joined with no
            ' separator. Unlike the INI writer, 0 here means success and 1 failure.
            System.IO.File.AppendAllText(Get_AppPath2() & "\" & Get_AppExeName2() & ".log", Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & strMessage & strWork & vbCrLf, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function

    Public Function ReadFileAsBytes(strFileName As String) As Byte()
        Return System.IO.File.ReadAllBytes(strFileName)
    End Function

    ''' <summary>
    ''' XML の中で、名前がちょうど strKey の最初の要素の内容を返す。なければ ""。
    ''' </summary>
    Public Function Get_XML_Key_Value(strXml As String, strKey As String) As String
        Try
            Dim doc As New System.Xml.XmlDocument
            doc.LoadXml(strXml)
            ' GetElementsByTagName matches the whole element name, so asking for Patient_ID skips
            ' Patient_ID_Information. Unparsable XML is swallowed and gives "".
            Dim nodes As System.Xml.XmlNodeList = doc.GetElementsByTagName(strKey)
            If nodes.Count > 0 Then Return nodes(0).InnerText
        Catch ex As Exception
        End Try
        Return ""
    End Function

End Module
