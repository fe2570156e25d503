''' <summary>
''' 代替 ORCA API サーバー (localhost:443、tests/run.sh が起動) に対する患者情報取得。
''' 証明書は環境変数 ORCA_TEST_CERTS のフォルダー (stubs/make-certs.sh が作る)。
''' </summary>
Public Class PatientFetchTests
    ''' <summary>
    ''' If the variable is unset, this is Nothing and the Path.Combine calls below throw.
    ''' </summary>
    Private ReadOnly strCerts As String = Environment.GetEnvironmentVariable("ORCA_TEST_CERTS")

    ''' <summary>
    ''' 実行ファイル一式を新しい一時フォルダーに複製し、代替サーバーを指す INI を置いて
    ''' "Debug55 番号" で起動し、自分で閉じるのを待つ。出力ファイルを Shift_JIS で読んで返す。
    ''' </summary>
    Private Function Run(strNumber As String, strFileZero As String, strOutName As String) As String
        ' A fresh random folder gives each run its own INI and output files.
        Dim strDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(strDir, "out"))
        For Each strFile As String In Directory.GetFiles(Path.GetDirectoryName(GetType(frmMain).Assembly.Location))
            File.Copy(strFile, Path.Combine(strDir, Path.GetFileName(strFile)))
        Next
        ' The INI takes the executable's name because Get_IniFileName derives it that way. It
        ' points the program at localhost:443 and at the client certificate.
        File.WriteAllLines(Path.Combine(strDir, "ORCAPatientGetCloud.ini"), {"[Option]", "ForderName=" & Path.Combine(strDir, "out"), "FileZero=" & strFileZero,
            "[ORCA_API]", "HOST=localhost", "PORT=443", "USER=orcauser", "PASSWD=orcapass",
            "[ORCA_API_Cloud]", "P12FileName=" & Path.Combine(strCerts, "client.p12"), "P12Password=p12pass"})
        ' The wait is bounded at 30 seconds, and the process is killed on timeout, so a stuck
        ' program fails the test instead of hanging it.
        Using p As Process = Process.Start(New ProcessStartInfo("mono", Path.Combine(strDir, "ORCAPatientGetCloud.exe") & " Debug55 " & strNumber) With {.UseShellExecute = False})
            Dim blnClosed As Boolean = p.WaitForExit(30000)
            If Not blnClosed Then p.Kill()
            Assert.True(blnClosed, "the program did not close by itself")
        End Using
        Return File.ReadAllText(Path.Combine(strDir, "out", strOutName), Text.Encoding.GetEncoding("Shift_JIS"))
    End Function

    <Fact>
    Public Sub PatientInFile()
        Dim strLine As String = "00012,山田　太郎,ヤマダ　タロウ,1960-04-01,1,1000001,東京都千代田区千代田１丁目１番,〇〇ビル３Ｆ,03-1234-5678,090-1234-5678" & vbCrLf
        ' Number 12 matches the server's row 00012 because the server compares numbers without
        ' leading zeros. The expected file name is 12.txt with FileZero 1 and 00012.txt with
        ' FileZero 0.
        Assert.Equal(strLine, Run("12", "1", "12.txt"))
        Assert.Equal(strLine, Run("12", "0", "00012.txt"))
    End Sub

    <Fact>
    Public Sub PatientNotInFile()
        ' The server answers an unknown number with its placeholder row instead of an error.
        Assert.Equal("99,【患者番号がありません】,,,,,,,," & vbCrLf, Run("99", "1", "99.txt"))
    End Sub

    <Fact>
    Public Sub ApiErrorResult()
        ' "1a" makes the server return result 02 with no patient list, and the expected line is
        ' the number followed by that message.
        Assert.Equal("1a,患者番号に数字以外の文字があります,,,,,,,," & vbCrLf, Run("1a", "1", "1a.txt"))
    End Sub

    <Fact>
    Public Sub WrongPasswordGivesEmpty()
        ' With a wrong password the server answers 401, and the call is expected to return ""
        ' without opening any message box.
        strORCA_HOST = "localhost" : strORCA_PORT = "443" : strORCA_USER = "orcauser" : strORCA_PASSWD = "wrong"
        strP12FileName = Path.Combine(strCerts, "client.p12") : strP12Password = "p12pass"
        Dim box As New Answer()
        Assert.Equal("", ORCA_API_Get_PatientInfo_Cloud2("12"))
        Assert.Null(box.Caption)
    End Sub

    <Fact>
    Public Sub SslStreamCreatorAcceptsOnlyThroughItsHandler()
        Dim objCreator As New SslStreamCreator7
        Assert.ThrowsAny(Of Exception)(Function() objCreator.CreateStream("localhost"))
        ' 断られた接続も、閉じた接続も、ソケットを開いたまま残さない。
        Dim intOpenFiles As Integer = Directory.GetFileSystemEntries("/proc/self/fd").Length
        Assert.ThrowsAny(Of Exception)(Function() objCreator.CreateStream("localhost"))
        ' The handler accepts only certificates with no policy errors.
        AddHandler objCreator.RemoteCertificationValidation, Sub(s, e) e.IsAccept = (e.SslPolicyErrors = Net.Security.SslPolicyErrors.None)
        Using objStream As Net.Security.SslStream = objCreator.CreateStream("localhost")
            Assert.True(objStream.IsAuthenticated)
        End Using
        ' The same count after a second refusal and a closed stream shows that neither left a
        ' socket open.
        Assert.Equal(intOpenFiles, Directory.GetFileSystemEntries("/proc/self/fd").Length)
    End Sub
End Class
