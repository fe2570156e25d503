''' <summary>
''' Edits two settings held in shared fields of basORCA_PatientGet_Cloud: an output folder path and
''' a zero flag stored as "1" or "0". Load copies them into the controls, Save writes them back and
''' calls Put_Sys before closing, and Cancel closes without writing.
''' </summary>
Public Class frmOption
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSansyo_Click(sender As Object, e As EventArgs) Handles cmdSansyo.Click
        Dim strForder As String = ""
        Dim strAppPath As String = basNetKyoutu7.Get_AppPath2()
        strForder = basNetKyoutu7.Get_Forder("ファイルを出力するフォルダー", strAppPath)
        ' An empty result leaves the existing folder text unchanged.
        If strForder.Length > 0 Then
            Me.txtForder.Text = strForder
        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim intRet As Integer = 0
        basORCA_PatientGet_Cloud.strForderName = Me.txtForder.Text
        If Me.chkZero.Checked Then
            basORCA_PatientGet_Cloud.strFileZero = "1"
        Else
            basORCA_PatientGet_Cloud.strFileZero = "0"
        End If
        intRet = basORCA_PatientGet_Cloud.Put_Sys()
        Me.Close()
    End Sub

    Private Sub frmOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtForder.Text = basORCA_PatientGet_Cloud.strForderName
        ' Any stored value other than "1", including an empty one, shows as unchecked.
        Me.chkZero.Checked = (basORCA_PatientGet_Cloud.strFileZero = "1")
    End Sub
End Class
