<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmKariPass7
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.cmdTrial = New System.Windows.Forms.Button()
        Me.cmdHP = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPass = New WakoTextBox7.WakoTextBox7()
        Me.cmdRegist = New System.Windows.Forms.Button()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(16, 16)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(420, 44)
        Me.lblMessage.TabIndex = 0
        '
        'cmdTrial
        '
        Me.cmdTrial.Location = New System.Drawing.Point(16, 68)
        Me.cmdTrial.Name = "cmdTrial"
        Me.cmdTrial.Size = New System.Drawing.Size(200, 39)
        Me.cmdTrial.TabIndex = 1
        Me.cmdTrial.Text = "試用(&T)"
        Me.cmdTrial.UseVisualStyleBackColor = True
        '
        'cmdHP
        '
        Me.cmdHP.Location = New System.Drawing.Point(236, 68)
        Me.cmdHP.Name = "cmdHP"
        Me.cmdHP.Size = New System.Drawing.Size(200, 39)
        Me.cmdHP.TabIndex = 2
        Me.cmdHP.Text = "購入・登録ページ(&H)"
        Me.cmdHP.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPass)
        Me.GroupBox1.Controls.Add(Me.cmdRegist)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 70)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "パスワード"
        '
        'txtPass
        '
        Me.txtPass.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPass.Location = New System.Drawing.Point(16, 30)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPass.OutBackColor = System.Drawing.Color.White
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(280, 22)
        Me.txtPass.TabIndex = 0
        '
        'cmdRegist
        '
        Me.cmdRegist.Location = New System.Drawing.Point(310, 22)
        Me.cmdRegist.Name = "cmdRegist"
        Me.cmdRegist.Size = New System.Drawing.Size(97, 39)
        Me.cmdRegist.TabIndex = 1
        Me.cmdRegist.Text = "登録(&R)"
        Me.cmdRegist.UseVisualStyleBackColor = True
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(332, 200)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(104, 39)
        Me.cmdEnd.TabIndex = 4
        Me.cmdEnd.Text = "終了(&X)"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'frmKariPass7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 252)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdHP)
        Me.Controls.Add(Me.cmdTrial)
        Me.Controls.Add(Me.lblMessage)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKariPass7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ライセンス確認"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As Label
    Friend WithEvents cmdTrial As Button
    Friend WithEvents cmdHP As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtPass As WakoTextBox7.WakoTextBox7
    Friend WithEvents cmdRegist As Button
    Friend WithEvents cmdEnd As Button
End Class
