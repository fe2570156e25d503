''' <summary>
''' On load, gives the window a fixed caption; the version label shows what Version.ToString yields,
''' after a fixed prefix.
''' </summary>
Public Class frmAbout2
    ''' <summary>
    ''' タイトル、バージョン、著作権はアセンブリの情報から表示する。
    ''' </summary>
    Private Sub frmAbout2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "バージョン情報"
        Me.lblTitle.Text = My.Application.Info.Title
        Me.lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString()
        Me.lblCopyright.Text = My.Application.Info.Copyright
    End Sub
End Class
