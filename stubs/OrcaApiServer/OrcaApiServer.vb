' 代替品: ORCA API サーバー（クラウド）の代わり。患者情報取得 (patientlst2v2) だけを受け付ける。
' 使い方: OrcaApiServer <ポート> <患者データ CSV> <証明書フォルダー> <ユーザー> <パスワード>
' 証明書フォルダーには stubs/make-certs.sh が作る ca.crt, server.crt, server.key を置く。
' HTTPS でクライアント証明書を求め、その CA の証明書がなければ 403、Basic 認証が違えば 401。
' 患者データ CSV (UTF-8) は 1 行 1 患者: 患者番号,氏名,カナ氏名,生年月日,性別,郵便番号,住所1,住所2,電話1,電話2
Module OrcaApiServer

    Private ReadOnly strFields As String() = {"Patient_ID", "WholeName", "WholeName_inKana", "BirthDate", "Sex", "Address_ZipCode", "WholeAddress1", "WholeAddress2", "PhoneNumber1", "PhoneNumber2"}

    Sub Main(args As String())
        Dim patients As String()() = File.ReadAllLines(args(1)).Select(Function(l) l.Split(","c)).Where(Function(f) f.Length = 10).ToArray()
        Dim ca As X509Certificate2 = X509Certificate2.CreateFromPem(File.ReadAllText(Path.Combine(args(2), "ca.crt")))
        Dim server As X509Certificate2 = X509Certificate2.CreateFromPemFile(Path.Combine(args(2), "server.crt"), Path.Combine(args(2), "server.key"))
        Dim strBasic As String = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(args(3) & ":" & args(4)))
        Dim builder As WebApplicationBuilder = WebApplication.CreateBuilder()
        builder.WebHost.ConfigureKestrel(Sub(k) k.ListenLocalhost(Integer.Parse(args(0)), Sub(l) l.UseHttps(
            Sub(h)
                h.ServerCertificate = server
                h.ClientCertificateMode = ClientCertificateMode.AllowCertificate
                h.AllowAnyClientCertificate()
            End Sub)))
        Dim app As WebApplication = builder.Build()
        app.Run(Async Function(ctx As HttpContext)
                    If Not FromCA(ctx.Connection.ClientCertificate, ca) Then
                        ctx.Response.StatusCode = 403
                    ElseIf ctx.Request.Headers.Authorization.ToString() <> strBasic Then
                        ctx.Response.StatusCode = 401
                        ctx.Response.Headers.WWWAuthenticate = "Basic realm=""ORCA API"""
                    ElseIf ctx.Request.Method <> "POST" OrElse ctx.Request.Path.Value <> "/api01rv2/patientlst2v2" OrElse ctx.Request.Query("class").ToString() <> "01" Then
                        ctx.Response.StatusCode = 404
                    Else
                        Dim strBody As String = Await New StreamReader(ctx.Request.Body).ReadToEndAsync()
                        ctx.Response.ContentType = "application/xml; charset=utf-8"
                        Await ctx.Response.WriteAsync(Answer(XDocument.Parse(strBody), patients))
                    End If
                End Function)
        app.Run()
    End Sub

    ''' <summary>クライアント証明書が ca から出ているか。</summary>
    Private Function FromCA(cert As X509Certificate2, ca As X509Certificate2) As Boolean
        If cert Is Nothing Then Return False
        Using chain As New X509Chain()
            chain.ChainPolicy.TrustMode = X509ChainTrustMode.CustomRootTrust
            chain.ChainPolicy.CustomTrustStore.Add(ca)
            chain.ChainPolicy.RevocationMode = X509RevocationMode.NoCheck
            Return chain.Build(cert)
        End Using
    End Function

    ''' <summary>要求の Patient_ID ごとに患者データを探して xml2 の応答を作る。番号は先頭のゼロを無視して比べる。</summary>
    Private Function Answer(request As XDocument, patients As String()()) As String
        Dim ids As String() = request.Descendants("Patient_ID").Select(Function(x) x.Value.Trim()).ToArray()
        Dim res As New XElement("patientlst2res", New XAttribute("type", "record"))
        Dim list As New XElement("Patient_Information", New XAttribute("type", "array"))
        Dim strResult As String = "00", strMessage As String = "処理終了"
        For Each id As String In ids
            If id.Length = 0 Then
                strResult = "01" : strMessage = "患者番号の指定がありません"
            ElseIf Not id.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
                strResult = "02" : strMessage = "患者番号に数字以外の文字があります"
            End If
            Dim found As String() = patients.FirstOrDefault(Function(f) f(0).TrimStart("0"c) = id.TrimStart("0"c))
            If found Is Nothing Then found = {id, "【患者番号がありません】", "", "", "", "", "", "", "", ""}
            Dim child As New XElement("Patient_Information_child", New XAttribute("type", "record"))
            Dim address As New XElement("Home_Address_Information", New XAttribute("type", "record"))
            For i As Integer = 0 To 9
                Dim item As New XElement(strFields(i), New XAttribute("type", "string"), found(i))
                If i < 5 Then child.Add(item) Else address.Add(item)
            Next
            child.Add(address)
            list.Add(child)
        Next
        res.Add(New XElement("Api_Result", New XAttribute("type", "string"), strResult))
        res.Add(New XElement("Api_Result_Message", New XAttribute("type", "string"), strMessage))
        If strResult = "00" Then res.Add(list)
        Return "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & New XElement("xmlio2", res).ToString(SaveOptions.DisableFormatting)
    End Function

End Module
