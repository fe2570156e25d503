''' <summary>
''' 試験用: このスレッドでメッセージボックスが開いたら、その見出しとボタン数を記録し、answer で閉じる。
''' 新しい Answer を作ると、前の Answer は待つのをやめる。
''' </summary>
Public Class Answer
    Public Caption As String = Nothing
    Public Buttons As Integer = 0
    Private ReadOnly answer As DialogResult
    ''' <summary>
    ''' Polls every 100 ms for a box that has opened.
    ''' </summary>
    Private WithEvents objTimer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Holding the newest instance lets a new Answer stop the previous one's polling.
    ''' </summary>
    Private Shared objLast As Answer

    Public Sub New(Optional answer As DialogResult = DialogResult.OK)
        Me.answer = answer
        If objLast IsNot Nothing Then objLast.objTimer.Stop()
        objLast = Me
        objTimer.Start()
    End Sub

    Private Sub objTimer_Tick(sender As Object, e As EventArgs) Handles objTimer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                ' Stopping first means only the first box seen is recorded and answered.
                objTimer.Stop()
                Caption = f.Text
                Buttons = f.Controls.OfType(Of Button)().Count()
                ' Setting DialogResult on a modally shown form closes it and makes that value the
                ' box's result.
                f.DialogResult = answer
                Exit For
            End If
        Next
    End Sub
End Class
