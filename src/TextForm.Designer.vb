Partial Class TextForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Text"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(232, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 24)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Font"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"1"})
        Me.ComboBox1.Location = New System.Drawing.Point(232, 46)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Poloha textu"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Items.AddRange(New Object() {"rovně", "po oblouku - vně", "po oblouku - uvnitř"})
        Me.ComboBox2.Location = New System.Drawing.Point(232, 76)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox2.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(220, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Zrcadlení"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Items.AddRange(New Object() {"bez zrcadlení", "zrcadlit Y", "zrcadlit X"})
        Me.ComboBox3.Location = New System.Drawing.Point(232, 106)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox3.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(220, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Výška písma"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(232, 136)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(200, 24)
        Me.TextBox4.TabIndex = 9
        Me.TextBox4.Text = "10"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(220, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Šířka (poměr)"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(232, 166)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(200, 24)
        Me.TextBox11.TabIndex = 11
        Me.TextBox11.Text = "1"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(220, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Sklon [°]"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(232, 196)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(200, 24)
        Me.TextBox10.TabIndex = 13
        Me.TextBox10.Text = "0"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 229)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(220, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "X (začátek / střed oblouku)"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(232, 226)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(200, 24)
        Me.TextBox2.TabIndex = 15
        Me.TextBox2.Text = "0"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 259)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 20)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Y (začátek / střed oblouku)"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(232, 256)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(200, 24)
        Me.TextBox3.TabIndex = 17
        Me.TextBox3.Text = "0"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 289)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(220, 20)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Úhel natočení / poloměr oblouku"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(232, 286)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(200, 24)
        Me.TextBox12.TabIndex = 19
        Me.TextBox12.Text = "0"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 319)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(220, 20)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Počáteční úhel oblouku [°]"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(232, 316)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(200, 24)
        Me.TextBox13.TabIndex = 21
        Me.TextBox13.Text = "90"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(12, 346)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(220, 24)
        Me.CheckBox1.TabIndex = 22
        Me.CheckBox1.Text = "Délka textu (u oblouku úhel [°])"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(232, 346)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(200, 24)
        Me.TextBox15.TabIndex = 23
        Me.TextBox15.Text = "0"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(460, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 20)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Výška odjezdu Z"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(630, 16)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(100, 24)
        Me.TextBox6.TabIndex = 25
        Me.TextBox6.Text = "20"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(460, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 20)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Nájezd nad začátek Z"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(630, 46)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(100, 24)
        Me.TextBox5.TabIndex = 27
        Me.TextBox5.Text = "2"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(460, 79)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 20)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Začátek Z"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(630, 76)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(100, 24)
        Me.TextBox7.TabIndex = 29
        Me.TextBox7.Text = "0"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(460, 109)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(170, 20)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Hloubka"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(630, 106)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(100, 24)
        Me.TextBox8.TabIndex = 31
        Me.TextBox8.Text = "1"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(460, 139)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 20)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Posuv"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(630, 136)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(100, 24)
        Me.TextBox9.TabIndex = 33
        Me.TextBox9.Text = "100"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(460, 169)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 20)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Počet opakování"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(630, 166)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(100, 24)
        Me.TextBox14.TabIndex = 35
        Me.TextBox14.Text = "0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(460, 386)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 30)
        Me.Button1.TabIndex = 36
        Me.Button1.Text = "OK"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(600, 386)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 30)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = "Zrušit"
        '
        'TextForm
        '
        Me.AcceptButton = Me.Button1
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(750, 431)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button2, Me.Button1, Me.TextBox14, Me.Label17, Me.TextBox9, Me.Label16, Me.TextBox8, Me.Label15, Me.TextBox7, Me.Label14, Me.TextBox5, Me.Label13, Me.TextBox6, Me.Label12, Me.TextBox15, Me.CheckBox1, Me.TextBox13, Me.Label11, Me.TextBox12, Me.Label10, Me.TextBox3, Me.Label9, Me.TextBox2, Me.Label8, Me.TextBox10, Me.Label7, Me.TextBox11, Me.Label6, Me.TextBox4, Me.Label5, Me.ComboBox3, Me.Label4, Me.ComboBox2, Me.Label3, Me.ComboBox1, Me.Label2, Me.TextBox1, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TextForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Text"
        Me.ResumeLayout(False)

    End Sub

End Class
