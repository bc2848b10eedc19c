<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOption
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
        Me.cmbPrinter = New WakoComboBox7.WakoComboBox7()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTen1 = New WakoTextBox7.WakoTextBox7()
        Me.txtTen2 = New WakoTextBox7.WakoTextBox7()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTen3 = New WakoTextBox7.WakoTextBox7()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTen6 = New WakoTextBox7.WakoTextBox7()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTen5 = New WakoTextBox7.WakoTextBox7()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTen4 = New WakoTextBox7.WakoTextBox7()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTen9 = New WakoTextBox7.WakoTextBox7()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTen8 = New WakoTextBox7.WakoTextBox7()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTen7 = New WakoTextBox7.WakoTextBox7()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTen12 = New WakoTextBox7.WakoTextBox7()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTen11 = New WakoTextBox7.WakoTextBox7()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTen10 = New WakoTextBox7.WakoTextBox7()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTen15 = New WakoTextBox7.WakoTextBox7()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTen14 = New WakoTextBox7.WakoTextBox7()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTen13 = New WakoTextBox7.WakoTextBox7()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTen18 = New WakoTextBox7.WakoTextBox7()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTen17 = New WakoTextBox7.WakoTextBox7()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTen16 = New WakoTextBox7.WakoTextBox7()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTen21 = New WakoTextBox7.WakoTextBox7()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTen20 = New WakoTextBox7.WakoTextBox7()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTen19 = New WakoTextBox7.WakoTextBox7()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTen24 = New WakoTextBox7.WakoTextBox7()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtTen23 = New WakoTextBox7.WakoTextBox7()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTen22 = New WakoTextBox7.WakoTextBox7()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtTen27 = New WakoTextBox7.WakoTextBox7()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTen26 = New WakoTextBox7.WakoTextBox7()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtTen25 = New WakoTextBox7.WakoTextBox7()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtTen30 = New WakoTextBox7.WakoTextBox7()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtTen29 = New WakoTextBox7.WakoTextBox7()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtTen28 = New WakoTextBox7.WakoTextBox7()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTen30)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtTen29)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtTen28)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtTen27)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtTen26)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txtTen25)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtTen24)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtTen23)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtTen22)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtTen21)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtTen20)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtTen19)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtTen18)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtTen17)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtTen16)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtTen15)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtTen14)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtTen13)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtTen12)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtTen11)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtTen10)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtTen9)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtTen8)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtTen7)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtTen6)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtTen5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtTen4)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtTen3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTen2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTen1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbPrinter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(507, 406)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "設定"
        '
        'cmbPrinter
        '
        Me.cmbPrinter.BackColor = System.Drawing.Color.White
        Me.cmbPrinter.FormattingEnabled = True
        Me.cmbPrinter.Location = New System.Drawing.Point(102, 366)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbPrinter.OutBackColor = System.Drawing.Color.White
        Me.cmbPrinter.Size = New System.Drawing.Size(383, 23)
        Me.cmbPrinter.TabIndex = 62
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 369)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "出力プリンタ"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(536, 90)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 43)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(536, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(110, 43)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "入院料の点数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "区分1"
        '
        'txtTen1
        '
        Me.txtTen1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen1.Location = New System.Drawing.Point(87, 62)
        Me.txtTen1.Name = "txtTen1"
        Me.txtTen1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen1.OutBackColor = System.Drawing.Color.White
        Me.txtTen1.Size = New System.Drawing.Size(66, 22)
        Me.txtTen1.TabIndex = 2
        '
        'txtTen2
        '
        Me.txtTen2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen2.Location = New System.Drawing.Point(251, 62)
        Me.txtTen2.Name = "txtTen2"
        Me.txtTen2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen2.OutBackColor = System.Drawing.Color.White
        Me.txtTen2.Size = New System.Drawing.Size(66, 22)
        Me.txtTen2.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(200, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "区分2"
        '
        'txtTen3
        '
        Me.txtTen3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen3.Location = New System.Drawing.Point(419, 62)
        Me.txtTen3.Name = "txtTen3"
        Me.txtTen3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen3.OutBackColor = System.Drawing.Color.White
        Me.txtTen3.Size = New System.Drawing.Size(66, 22)
        Me.txtTen3.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(368, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "区分3"
        '
        'txtTen6
        '
        Me.txtTen6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen6.Location = New System.Drawing.Point(419, 90)
        Me.txtTen6.Name = "txtTen6"
        Me.txtTen6.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen6.OutBackColor = System.Drawing.Color.White
        Me.txtTen6.Size = New System.Drawing.Size(66, 22)
        Me.txtTen6.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(368, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "区分6"
        '
        'txtTen5
        '
        Me.txtTen5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen5.Location = New System.Drawing.Point(251, 90)
        Me.txtTen5.Name = "txtTen5"
        Me.txtTen5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen5.OutBackColor = System.Drawing.Color.White
        Me.txtTen5.Size = New System.Drawing.Size(66, 22)
        Me.txtTen5.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(200, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "区分5"
        '
        'txtTen4
        '
        Me.txtTen4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen4.Location = New System.Drawing.Point(87, 90)
        Me.txtTen4.Name = "txtTen4"
        Me.txtTen4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen4.OutBackColor = System.Drawing.Color.White
        Me.txtTen4.Size = New System.Drawing.Size(66, 22)
        Me.txtTen4.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(36, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "区分4"
        '
        'txtTen9
        '
        Me.txtTen9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen9.Location = New System.Drawing.Point(419, 118)
        Me.txtTen9.Name = "txtTen9"
        Me.txtTen9.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen9.OutBackColor = System.Drawing.Color.White
        Me.txtTen9.Size = New System.Drawing.Size(66, 22)
        Me.txtTen9.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(368, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "区分9"
        '
        'txtTen8
        '
        Me.txtTen8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen8.Location = New System.Drawing.Point(251, 118)
        Me.txtTen8.Name = "txtTen8"
        Me.txtTen8.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen8.OutBackColor = System.Drawing.Color.White
        Me.txtTen8.Size = New System.Drawing.Size(66, 22)
        Me.txtTen8.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(200, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 15)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "区分8"
        '
        'txtTen7
        '
        Me.txtTen7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen7.Location = New System.Drawing.Point(87, 118)
        Me.txtTen7.Name = "txtTen7"
        Me.txtTen7.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen7.OutBackColor = System.Drawing.Color.White
        Me.txtTen7.Size = New System.Drawing.Size(66, 22)
        Me.txtTen7.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(36, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 15)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "区分7"
        '
        'txtTen12
        '
        Me.txtTen12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen12.Location = New System.Drawing.Point(419, 146)
        Me.txtTen12.Name = "txtTen12"
        Me.txtTen12.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen12.OutBackColor = System.Drawing.Color.White
        Me.txtTen12.Size = New System.Drawing.Size(66, 22)
        Me.txtTen12.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(368, 149)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 15)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "区分12"
        '
        'txtTen11
        '
        Me.txtTen11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen11.Location = New System.Drawing.Point(251, 146)
        Me.txtTen11.Name = "txtTen11"
        Me.txtTen11.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen11.OutBackColor = System.Drawing.Color.White
        Me.txtTen11.Size = New System.Drawing.Size(66, 22)
        Me.txtTen11.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(200, 149)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 15)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "区分11"
        '
        'txtTen10
        '
        Me.txtTen10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen10.Location = New System.Drawing.Point(87, 146)
        Me.txtTen10.Name = "txtTen10"
        Me.txtTen10.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen10.OutBackColor = System.Drawing.Color.White
        Me.txtTen10.Size = New System.Drawing.Size(66, 22)
        Me.txtTen10.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(36, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 15)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "区分10"
        '
        'txtTen15
        '
        Me.txtTen15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen15.Location = New System.Drawing.Point(419, 174)
        Me.txtTen15.Name = "txtTen15"
        Me.txtTen15.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen15.OutBackColor = System.Drawing.Color.White
        Me.txtTen15.Size = New System.Drawing.Size(66, 22)
        Me.txtTen15.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(368, 177)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 15)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "区分15"
        '
        'txtTen14
        '
        Me.txtTen14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen14.Location = New System.Drawing.Point(251, 174)
        Me.txtTen14.Name = "txtTen14"
        Me.txtTen14.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen14.OutBackColor = System.Drawing.Color.White
        Me.txtTen14.Size = New System.Drawing.Size(66, 22)
        Me.txtTen14.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(200, 177)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 15)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "区分14"
        '
        'txtTen13
        '
        Me.txtTen13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen13.Location = New System.Drawing.Point(87, 174)
        Me.txtTen13.Name = "txtTen13"
        Me.txtTen13.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen13.OutBackColor = System.Drawing.Color.White
        Me.txtTen13.Size = New System.Drawing.Size(66, 22)
        Me.txtTen13.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(36, 177)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 15)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "区分13"
        '
        'txtTen18
        '
        Me.txtTen18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen18.Location = New System.Drawing.Point(419, 202)
        Me.txtTen18.Name = "txtTen18"
        Me.txtTen18.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen18.OutBackColor = System.Drawing.Color.White
        Me.txtTen18.Size = New System.Drawing.Size(66, 22)
        Me.txtTen18.TabIndex = 36
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(368, 205)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 15)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "区分18"
        '
        'txtTen17
        '
        Me.txtTen17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen17.Location = New System.Drawing.Point(251, 202)
        Me.txtTen17.Name = "txtTen17"
        Me.txtTen17.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen17.OutBackColor = System.Drawing.Color.White
        Me.txtTen17.Size = New System.Drawing.Size(66, 22)
        Me.txtTen17.TabIndex = 34
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(200, 205)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 15)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "区分17"
        '
        'txtTen16
        '
        Me.txtTen16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen16.Location = New System.Drawing.Point(87, 202)
        Me.txtTen16.Name = "txtTen16"
        Me.txtTen16.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen16.OutBackColor = System.Drawing.Color.White
        Me.txtTen16.Size = New System.Drawing.Size(66, 22)
        Me.txtTen16.TabIndex = 32
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(36, 205)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 15)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "区分16"
        '
        'txtTen21
        '
        Me.txtTen21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen21.Location = New System.Drawing.Point(419, 230)
        Me.txtTen21.Name = "txtTen21"
        Me.txtTen21.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen21.OutBackColor = System.Drawing.Color.White
        Me.txtTen21.Size = New System.Drawing.Size(66, 22)
        Me.txtTen21.TabIndex = 42
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(368, 233)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 15)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "区分21"
        '
        'txtTen20
        '
        Me.txtTen20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen20.Location = New System.Drawing.Point(251, 230)
        Me.txtTen20.Name = "txtTen20"
        Me.txtTen20.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen20.OutBackColor = System.Drawing.Color.White
        Me.txtTen20.Size = New System.Drawing.Size(66, 22)
        Me.txtTen20.TabIndex = 40
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(200, 233)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 15)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "区分20"
        '
        'txtTen19
        '
        Me.txtTen19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen19.Location = New System.Drawing.Point(87, 230)
        Me.txtTen19.Name = "txtTen19"
        Me.txtTen19.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen19.OutBackColor = System.Drawing.Color.White
        Me.txtTen19.Size = New System.Drawing.Size(66, 22)
        Me.txtTen19.TabIndex = 38
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(36, 233)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 15)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "区分19"
        '
        'txtTen24
        '
        Me.txtTen24.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen24.Location = New System.Drawing.Point(419, 258)
        Me.txtTen24.Name = "txtTen24"
        Me.txtTen24.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen24.OutBackColor = System.Drawing.Color.White
        Me.txtTen24.Size = New System.Drawing.Size(66, 22)
        Me.txtTen24.TabIndex = 48
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(368, 261)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 15)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "区分24"
        '
        'txtTen23
        '
        Me.txtTen23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen23.Location = New System.Drawing.Point(251, 258)
        Me.txtTen23.Name = "txtTen23"
        Me.txtTen23.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen23.OutBackColor = System.Drawing.Color.White
        Me.txtTen23.Size = New System.Drawing.Size(66, 22)
        Me.txtTen23.TabIndex = 46
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(200, 261)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 15)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "区分23"
        '
        'txtTen22
        '
        Me.txtTen22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen22.Location = New System.Drawing.Point(87, 258)
        Me.txtTen22.Name = "txtTen22"
        Me.txtTen22.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen22.OutBackColor = System.Drawing.Color.White
        Me.txtTen22.Size = New System.Drawing.Size(66, 22)
        Me.txtTen22.TabIndex = 44
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(36, 261)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 15)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "区分22"
        '
        'txtTen27
        '
        Me.txtTen27.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen27.Location = New System.Drawing.Point(419, 286)
        Me.txtTen27.Name = "txtTen27"
        Me.txtTen27.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen27.OutBackColor = System.Drawing.Color.White
        Me.txtTen27.Size = New System.Drawing.Size(66, 22)
        Me.txtTen27.TabIndex = 54
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(368, 289)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 15)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "区分27"
        '
        'txtTen26
        '
        Me.txtTen26.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen26.Location = New System.Drawing.Point(251, 286)
        Me.txtTen26.Name = "txtTen26"
        Me.txtTen26.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen26.OutBackColor = System.Drawing.Color.White
        Me.txtTen26.Size = New System.Drawing.Size(66, 22)
        Me.txtTen26.TabIndex = 52
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(200, 289)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 15)
        Me.Label28.TabIndex = 51
        Me.Label28.Text = "区分26"
        '
        'txtTen25
        '
        Me.txtTen25.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen25.Location = New System.Drawing.Point(87, 286)
        Me.txtTen25.Name = "txtTen25"
        Me.txtTen25.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen25.OutBackColor = System.Drawing.Color.White
        Me.txtTen25.Size = New System.Drawing.Size(66, 22)
        Me.txtTen25.TabIndex = 50
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(36, 289)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 15)
        Me.Label29.TabIndex = 49
        Me.Label29.Text = "区分25"
        '
        'txtTen30
        '
        Me.txtTen30.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen30.Location = New System.Drawing.Point(419, 314)
        Me.txtTen30.Name = "txtTen30"
        Me.txtTen30.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen30.OutBackColor = System.Drawing.Color.White
        Me.txtTen30.Size = New System.Drawing.Size(66, 22)
        Me.txtTen30.TabIndex = 60
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(368, 317)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 15)
        Me.Label30.TabIndex = 59
        Me.Label30.Text = "区分30"
        '
        'txtTen29
        '
        Me.txtTen29.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen29.Location = New System.Drawing.Point(251, 314)
        Me.txtTen29.Name = "txtTen29"
        Me.txtTen29.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen29.OutBackColor = System.Drawing.Color.White
        Me.txtTen29.Size = New System.Drawing.Size(66, 22)
        Me.txtTen29.TabIndex = 58
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(200, 317)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 15)
        Me.Label31.TabIndex = 57
        Me.Label31.Text = "区分29"
        '
        'txtTen28
        '
        Me.txtTen28.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTen28.Location = New System.Drawing.Point(87, 314)
        Me.txtTen28.Name = "txtTen28"
        Me.txtTen28.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTen28.OutBackColor = System.Drawing.Color.White
        Me.txtTen28.Size = New System.Drawing.Size(66, 22)
        Me.txtTen28.TabIndex = 56
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(36, 317)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 15)
        Me.Label32.TabIndex = 55
        Me.Label32.Text = "区分28"
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 443)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.Text = "オプションの設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents cmbPrinter As WakoComboBox7.WakoComboBox7
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents cmdCancel As Windows.Forms.Button
    Friend WithEvents cmdSave As Windows.Forms.Button
    Friend WithEvents txtTen30 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label30 As Windows.Forms.Label
    Friend WithEvents txtTen29 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label31 As Windows.Forms.Label
    Friend WithEvents txtTen28 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label32 As Windows.Forms.Label
    Friend WithEvents txtTen27 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label27 As Windows.Forms.Label
    Friend WithEvents txtTen26 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label28 As Windows.Forms.Label
    Friend WithEvents txtTen25 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label29 As Windows.Forms.Label
    Friend WithEvents txtTen24 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label24 As Windows.Forms.Label
    Friend WithEvents txtTen23 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label25 As Windows.Forms.Label
    Friend WithEvents txtTen22 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label26 As Windows.Forms.Label
    Friend WithEvents txtTen21 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label21 As Windows.Forms.Label
    Friend WithEvents txtTen20 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label22 As Windows.Forms.Label
    Friend WithEvents txtTen19 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label23 As Windows.Forms.Label
    Friend WithEvents txtTen18 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label18 As Windows.Forms.Label
    Friend WithEvents txtTen17 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label19 As Windows.Forms.Label
    Friend WithEvents txtTen16 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label20 As Windows.Forms.Label
    Friend WithEvents txtTen15 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label15 As Windows.Forms.Label
    Friend WithEvents txtTen14 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents txtTen13 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label17 As Windows.Forms.Label
    Friend WithEvents txtTen12 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label12 As Windows.Forms.Label
    Friend WithEvents txtTen11 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents txtTen10 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents txtTen9 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents txtTen8 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents txtTen7 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label11 As Windows.Forms.Label
    Friend WithEvents txtTen6 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents txtTen5 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents txtTen4 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents txtTen3 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents txtTen2 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents txtTen1 As WakoTextBox7.WakoTextBox7
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
End Class
