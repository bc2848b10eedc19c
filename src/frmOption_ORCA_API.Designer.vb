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
        Me.chkWebORCA = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtP12FileName = New WakoTextBox7.WakoTextBox7()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtP12Password = New WakoTextBox7.WakoTextBox7()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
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
        Me.GroupBox1.Controls.Add(Me.chkWebORCA)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtP12FileName)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtP12Password)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 264)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ORCA接続設定"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "ホスト名"
        '
        'txtHost
        '
        Me.txtHost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHost.Location = New System.Drawing.Point(150, 22)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHost.OutBackColor = System.Drawing.Color.White
        Me.txtHost.Size = New System.Drawing.Size(300, 22)
        Me.txtHost.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "ポート番号"
        '
        'txtPort
        '
        Me.txtPort.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPort.Location = New System.Drawing.Point(150, 56)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPort.OutBackColor = System.Drawing.Color.White
        Me.txtPort.Size = New System.Drawing.Size(160, 22)
        Me.txtPort.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "ユーザー"
        '
        'txtUser
        '
        Me.txtUser.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtUser.Location = New System.Drawing.Point(150, 90)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtUser.OutBackColor = System.Drawing.Color.White
        Me.txtUser.Size = New System.Drawing.Size(160, 22)
        Me.txtUser.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "パスワード"
        '
        'txtPasswd
        '
        Me.txtPasswd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPasswd.Location = New System.Drawing.Point(150, 124)
        Me.txtPasswd.Name = "txtPasswd"
        Me.txtPasswd.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPasswd.OutBackColor = System.Drawing.Color.White
        Me.txtPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswd.Size = New System.Drawing.Size(160, 22)
        Me.txtPasswd.TabIndex = 3
        '
        'chkWebORCA
        '
        Me.chkWebORCA.AutoSize = True
        Me.chkWebORCA.Location = New System.Drawing.Point(150, 158)
        Me.chkWebORCA.Name = "chkWebORCA"
        Me.chkWebORCA.TabIndex = 4
        Me.chkWebORCA.Text = "WebORCA（APIのパスに/apiを付ける）"
        Me.chkWebORCA.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "証明書(P12)"
        '
        'txtP12FileName
        '
        Me.txtP12FileName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtP12FileName.Location = New System.Drawing.Point(150, 192)
        Me.txtP12FileName.Name = "txtP12FileName"
        Me.txtP12FileName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtP12FileName.OutBackColor = System.Drawing.Color.White
        Me.txtP12FileName.Size = New System.Drawing.Size(300, 22)
        Me.txtP12FileName.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 229)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "証明書パスワード"
        '
        'txtP12Password
        '
        Me.txtP12Password.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtP12Password.Location = New System.Drawing.Point(150, 226)
        Me.txtP12Password.Name = "txtP12Password"
        Me.txtP12Password.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtP12Password.OutBackColor = System.Drawing.Color.White
        Me.txtP12Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtP12Password.Size = New System.Drawing.Size(160, 22)
        Me.txtP12Password.TabIndex = 6
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(508, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(110, 43)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "保存"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(508, 90)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 43)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmOption_ORCA_API
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 288)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption_ORCA_API"
        Me.Text = "ORCA接続設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents txtHost As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents txtPort As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents txtUser As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents txtPasswd As WakoTextBox7.WakoTextBox7
    Friend WithEvents chkWebORCA As Windows.Forms.CheckBox
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents txtP12FileName As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents txtP12Password As WakoTextBox7.WakoTextBox7
    Friend WithEvents cmdCancel As Windows.Forms.Button
    Friend WithEvents cmdSave As Windows.Forms.Button
End Class
