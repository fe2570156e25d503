<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOption_ORCA_API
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHost = New WakoTextBox7.WakoTextBox7()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPort = New WakoTextBox7.WakoTextBox7()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUser = New WakoTextBox7.WakoTextBox7()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPasswd = New WakoTextBox7.WakoTextBox7()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtP12File = New WakoTextBox7.WakoTextBox7()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtP12Pass = New WakoTextBox7.WakoTextBox7()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtHost)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtUser)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtPasswd)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtP12File)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtP12Pass)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(565, 330)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "設定"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ホスト名"
        '
        'txtHost
        '
        Me.txtHost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHost.Location = New System.Drawing.Point(34, 42)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHost.OutBackColor = System.Drawing.Color.White
        Me.txtHost.Size = New System.Drawing.Size(513, 22)
        Me.txtHost.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ポート番号"
        '
        'txtPort
        '
        Me.txtPort.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPort.Location = New System.Drawing.Point(34, 92)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPort.OutBackColor = System.Drawing.Color.White
        Me.txtPort.Size = New System.Drawing.Size(513, 22)
        Me.txtPort.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ユーザー"
        '
        'txtUser
        '
        Me.txtUser.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtUser.Location = New System.Drawing.Point(34, 142)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtUser.OutBackColor = System.Drawing.Color.White
        Me.txtUser.Size = New System.Drawing.Size(513, 22)
        Me.txtUser.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "パスワード"
        '
        'txtPasswd
        '
        Me.txtPasswd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPasswd.Location = New System.Drawing.Point(34, 192)
        Me.txtPasswd.Name = "txtPasswd"
        Me.txtPasswd.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPasswd.OutBackColor = System.Drawing.Color.White
        Me.txtPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswd.Size = New System.Drawing.Size(513, 22)
        Me.txtPasswd.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "クライアント証明書ファイル (.p12)"
        '
        'txtP12File
        '
        Me.txtP12File.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtP12File.Location = New System.Drawing.Point(34, 242)
        Me.txtP12File.Name = "txtP12File"
        Me.txtP12File.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtP12File.OutBackColor = System.Drawing.Color.White
        Me.txtP12File.Size = New System.Drawing.Size(513, 22)
        Me.txtP12File.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 274)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "クライアント証明書のパスワード"
        '
        'txtP12Pass
        '
        Me.txtP12Pass.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtP12Pass.Location = New System.Drawing.Point(34, 292)
        Me.txtP12Pass.Name = "txtP12Pass"
        Me.txtP12Pass.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtP12Pass.OutBackColor = System.Drawing.Color.White
        Me.txtP12Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtP12Pass.Size = New System.Drawing.Size(513, 22)
        Me.txtP12Pass.TabIndex = 11
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(583, 20)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(104, 39)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(583, 91)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(104, 39)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmOption_ORCA_API
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 354)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption_ORCA_API"
        Me.Text = "ORCA_API設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtHost As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPort As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label3 As Label
    Friend WithEvents txtUser As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label4 As Label
    Friend WithEvents txtPasswd As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label5 As Label
    Friend WithEvents txtP12File As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label6 As Label
    Friend WithEvents txtP12Pass As WakoTextBox7.WakoTextBox7
    Friend WithEvents cmdSave As Button
    Friend WithEvents cmdCancel As Button
End Class
