''' <summary>
''' Checks for a newer release. It downloads the page at strUpdateURL as UTF-8 text, takes the
''' highest four-part version number found anywhere in it, and compares that with the running
''' application's version. Any failure to download or parse gives one error box and a return of 1.
''' Otherwise the user is asked whether to open the page, or, for intMode 1, is told the running
''' version is current.
''' </summary>
Module basAutoUpdate7

    Public strUpdateURL As String = ""  'バージョンアップ確認のページ

    ''' <summary>
    ''' strUpdateURL のページを読み、その中で最も新しいバージョン番号 (n.n.n.n) を実行中のバージョンと比べる。
    ''' 新しければ確認し、「はい」でページを開く。新しくなければ intMode = 1 のとき最新である旨を表示する。
    ''' ページが読めない（バージョン番号がない）ときはエラーを表示して 1 を返す。それ以外は 0。
    ''' </summary>
    Public Function Auto_Update7(intMode As Integer) As Integer
        Dim verNew As Version = Nothing
        Try
            Dim strPage As String
            Using objWC As New System.Net.WebClient
                objWC.Encoding = System.Text.Encoding.UTF8
                strPage = objWC.DownloadString(strUpdateURL)
            End Using
            For Each objMatch As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(strPage, "\d+\.\d+\.\d+\.\d+")
                Dim ver As New Version(objMatch.Value)
                If verNew Is Nothing OrElse ver > verNew Then verNew = ver
            Next
            If verNew Is Nothing Then Throw New Exception("バージョン番号が見つかりません。")
        Catch ex As Exception
            MessageBox.Show("バージョン情報を取得できませんでした。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 1
        End Try

        ' An equal version is not newer, so it falls through to the up-to-date branch.
        If verNew > My.Application.Info.Version Then
            If MessageBox.Show("新しいバージョン " & verNew.ToString() & " があります。" & vbCrLf & "ダウンロードページを開きますか？", "バージョンアップ確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                System.Diagnostics.Process.Start(strUpdateURL)
            End If
        ElseIf intMode = 1 Then
            MessageBox.Show("お使いのバージョン " & My.Application.Info.Version.ToString() & " は最新です。", "バージョンアップ確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return 0
    End Function

End Module
