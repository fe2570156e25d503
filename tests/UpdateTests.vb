''' <summary>
''' バージョンアップ確認。tests/run.sh が代替ページサーバーを 18081 (新しいバージョン) と
''' 18082 (実行中のバージョン) で起動する。18083 には何もない。
''' </summary>
Public Class UpdateTests
    Private Function CheckThrough(intPort As Integer, answer As DialogResult) As Answer
        ' WebClient uses the default proxy, so every request, whatever its URL, reaches the page
        ' server on this port.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://localhost:" & intPort)
        Dim box As New Answer(answer)
        Dim f As New frmMain
        f.mnuHelpVerUp.PerformClick()
        Return box
    End Function

    <Fact>
    Public Sub NewerVersionAsks()
        Dim box As Answer = CheckThrough(18081, DialogResult.No)
        Assert.Equal("バージョンアップ確認", box.Caption)
        ' Two buttons mean the yes/no question for a newer version; answering No keeps the page
        ' from opening.
        Assert.Equal(2, box.Buttons)
    End Sub

    <Fact>
    Public Sub SameVersionIsUpToDate()
        Dim box As Answer = CheckThrough(18082, DialogResult.OK)
        Assert.Equal("バージョンアップ確認", box.Caption)
        Assert.Equal(1, box.Buttons)
    End Sub

    <Fact>
    Public Sub NoServerFails()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://localhost:18083")
        Dim box As New Answer()
        ' Nothing listens on 18083, so the download fails and Auto_Update7 shows the error box and
        ' returns 1.
        Assert.Equal(1, Auto_Update7(1))
        Assert.Equal("エラー", box.Caption)
    End Sub
End Class
