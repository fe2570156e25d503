' 代替品: メーカーのテキストボックス部品 WakoTextBox7 の代わり。
' フォーカスがある間は背景色を OnBackColor、それ以外は OutBackColor にする TextBox。
Public Class WakoTextBox7
    Inherits System.Windows.Forms.TextBox

    Public Property OnBackColor As System.Drawing.Color = System.Drawing.Color.White
    Public Property OutBackColor As System.Drawing.Color = System.Drawing.Color.White

    Protected Overrides Sub OnEnter(e As System.EventArgs)
        Me.BackColor = OnBackColor
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(e As System.EventArgs)
        Me.BackColor = OutBackColor
        MyBase.OnLeave(e)
    End Sub
End Class
