' 代替品: メーカーのバージョンアップ確認ページの代わり。
' 使い方: UpdatePageServer <ポート> <バージョン番号 n.n.n.n>
' localhost の HTTP で、どの GET にも、与えられたバージョン番号を載せたページを返す。
' プログラムの URL は固定なので、http_proxy=http://localhost:<ポート> でここへ向ける。
Module UpdatePageServer

    Sub Main(args As String())
        Dim app As WebApplication = WebApplication.Create()
        app.Urls.Add("http://localhost:" & args(0))
        app.MapGet("/{**page}", Function() Results.Content("<html><body><p>最新バージョン " & args(1) & "</p></body></html>", "text/html; charset=utf-8"))
        app.Run()
    End Sub

End Module
