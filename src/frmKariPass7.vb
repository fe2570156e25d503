''' <summary>
''' Trial screen. On load it works out the days left from a first-use date kept in the INI section
''' KariPass. Its buttons either accept the trial by setting intUserComplet to 0, open the purchase
''' page, reject a password, or just close.
''' </summary>
Public Class frmKariPass7

    ''' <summary>
    ''' 初回起動日を INI に記録し、試用期間 intFreeDay の残り日数を表示する。
    ''' 残りがない（または記録された日付が読めない、未来の日付）ときは試用できない。
    ''' </summary>
    Private Sub frmKariPass7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strFirst As String = Get_IniValue("KariPass", "FirstDate", "")
        Dim dtFirst As Date
        Dim intNokori As Integer = 0

        If strFirst.Length = 0 Then
            ' The invariant culture keeps the stored yyyyMMdd text independent of the user's
            ' calendar. The same string is parsed just below, so a first run gets the full
            ' intFreeDay.
            strFirst = Today.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
            WritePrivateProfileString("KariPass", "FirstDate", strFirst, Get_IniFileName())
        End If
        If Date.TryParseExact(strFirst, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtFirst) AndAlso dtFirst <= Today Then
            ' With intFreeDay 14, a first date 13 days ago leaves 1 day, and one 14 days ago
            ' leaves 0, which ends the trial.
            intNokori = intFreeDay - (Today - dtFirst).Days
        End If

        If intNokori > 0 Then
            lblMessage.Text = "試用期間の残りは " & intNokori & " 日です。"
        Else
            lblMessage.Text = "試用期間が終了しました。" & vbCrLf & "引き続きご利用になるには登録して下さい。"
            ' With this button disabled, nothing else here sets intUserComplet, so it keeps its
            ' earlier value.
            cmdTrial.Enabled = False
        End If
    End Sub

    Private Sub cmdTrial_Click(sender As Object, e As EventArgs) Handles cmdTrial.Click
        intUserComplet = 0
        Me.Close()
    End Sub

    Private Sub cmdHP_Click(sender As Object, e As EventArgs) Handles cmdHP.Click
        System.Diagnostics.Process.Start(strMemberHP)
    End Sub

    ''' <summary>
    ''' このプロジェクトには登録キーの仕組みがないため、どのパスワードも受け付けない。
    ''' </summary>
    Private Sub cmdRegist_Click(sender As Object, e As EventArgs) Handles cmdRegist.Click
        MessageBox.Show("パスワードが正しくありません。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

End Class
