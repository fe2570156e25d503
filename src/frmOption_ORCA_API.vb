''' <summary>
''' Edits the ORCA API settings held in module fields. Load copies the fields into the boxes, Save
''' copies them back and writes both INI sections through Put_Sys_ORCAAPI and Put_Sys_ORCAAPI_Cloud,
''' and Cancel leaves fields and file untouched.
''' </summary>
Public Class frmOption_ORCA_API
    ''' <summary>
    ''' キャンセルは何も書かない。
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        strORCA_HOST = Me.txtHost.Text.Trim()
        strORCA_PORT = Me.txtPort.Text.Trim()
        ' The user and password texts are stored untrimmed, so surrounding spaces are kept.
        strORCA_USER = Me.txtUser.Text
        strORCA_PASSWD = Me.txtPasswd.Text
        strP12FileName = Me.txtP12File.Text.Trim()
        strP12Password = Me.txtP12Pass.Text
        Put_Sys_ORCAAPI()
        Put_Sys_ORCAAPI_Cloud()
        Me.Close()
    End Sub

    Private Sub frmOption_ORCA_API_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtHost.Text = strORCA_HOST
        Me.txtPort.Text = strORCA_PORT
        Me.txtUser.Text = strORCA_USER
        Me.txtPasswd.Text = strORCA_PASSWD
        Me.txtP12File.Text = strP12FileName
        Me.txtP12Pass.Text = strP12Password
    End Sub
End Class
