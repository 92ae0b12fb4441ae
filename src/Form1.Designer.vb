Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button72.UseVisualStyleBackColor = True
        Me.TextBox77.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox77.Location = New System.Drawing.Point(204, 55)
        Me.TextBox77.Name = "TextBox77"
        Me.TextBox77.ReadOnly = True
        Me.TextBox77.Size = New System.Drawing.Size(56, 20)
        Me.TextBox77.TabIndex = 8
        Me.TextBox77.Text = "3000"
        Me.TextBox77.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox78
        '
        Me.TextBox78.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox78.Location = New System.Drawing.Point(203, 29)
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.ReadOnly = True
        Me.TextBox78.Size = New System.Drawing.Size(56, 20)
        Me.TextBox78.TabIndex = 7
        Me.TextBox78.Text = "15000"
        Me.TextBox78.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(26, 58)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(172, 13)
        Me.Label96.TabIndex = 6
        Me.Label96.Text = "C-Band: Ignore Symbol Rate below"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(20, 32)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(178, 13)
        Me.Label97.TabIndex = 5
        Me.Label97.Text = "Ku-Band: Ignore Symbol Rate below"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Button68)
        Me.GroupBox18.Controls.Add(Me.Label89)
        Me.GroupBox18.Controls.Add(Me.TextBox74)
        Me.GroupBox18.Controls.Add(Me.CheckBox5)
        Me.GroupBox18.Controls.Add(Me.Label88)
        Me.GroupBox18.Controls.Add(Me.TextBox73)
        Me.GroupBox18.Controls.Add(Me.Label87)
        Me.GroupBox18.Controls.Add(Me.TextBox72)
        Me.GroupBox18.Controls.Add(Me.Label86)
        Me.GroupBox18.Controls.Add(Me.TextBox71)
        Me.GroupBox18.Controls.Add(Me.Button67)
        Me.GroupBox18.Location = New System.Drawing.Point(526, 569)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(717, 116)
        Me.GroupBox18.TabIndex = 43
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "e-mail Settings"
        '
        'Button68
        '
        Me.Button68.Location = New System.Drawing.Point(606, 59)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(105, 43)
        Me.Button68.TabIndex = 52
        Me.Button68.Text = "Save e-mail Settings"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(50, 52)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(36, 13)
        Me.Label89.TabIndex = 51
        Me.Label89.Text = "Login:"
        '
        'TextBox74
        '
        Me.TextBox74.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox74.Location = New System.Drawing.Point(89, 45)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(196, 20)
        Me.TextBox74.TabIndex = 46
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(315, 60)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(156, 17)
        Me.CheckBox5.TabIndex = 49
        Me.CheckBox5.Text = "Send e-mail on trigger alarm"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(30, 76)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(56, 13)
        Me.Label88.TabIndex = 48
        Me.Label88.Text = "Password:"
        '
        'TextBox73
        '
        Me.TextBox73.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox73.Location = New System.Drawing.Point(89, 71)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox73.Size = New System.Drawing.Size(196, 20)
        Me.TextBox73.TabIndex = 47
        Me.TextBox73.UseSystemPasswordChar = True
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(12, 22)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(74, 13)
        Me.Label87.TabIndex = 46
        Me.Label87.Text = "SMTP Server:"
        '
        'TextBox72
        '
        Me.TextBox72.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox72.Location = New System.Drawing.Point(89, 19)
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(196, 20)
        Me.TextBox72.TabIndex = 45
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(312, 22)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(77, 13)
        Me.Label86.TabIndex = 44
        Me.Label86.Text = "Send e-mail to:"
        '
        'TextBox71
        '
        Me.TextBox71.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox71.Location = New System.Drawing.Point(395, 19)
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(196, 20)
        Me.TextBox71.TabIndex = 43
        '
        'Button67
        '
        Me.Button67.Location = New System.Drawing.Point(606, 10)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(105, 43)
        Me.Button67.TabIndex = 42
        Me.Button67.Text = "Send test e-mail"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Button54)
        Me.GroupBox14.Controls.Add(Me.Label78)
        Me.GroupBox14.Controls.Add(Me.Label75)
        Me.GroupBox14.Controls.Add(Me.GroupBox15)
        Me.GroupBox14.Controls.Add(Me.CheckBox4)
        Me.GroupBox14.Controls.Add(Me.ComboBox3)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 569)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(414, 116)
        Me.GroupBox14.TabIndex = 41
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "GPS"
        '
        'Button54
        '
        Me.Button54.Location = New System.Drawing.Point(296, 35)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(105, 43)
        Me.Button54.TabIndex = 44
        Me.Button54.Text = "SAVE GPS POSITION"
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(6, 89)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(33, 13)
        Me.Label78.TabIndex = 43
        Me.Label78.Text = "RAW"
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Black
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Lime
        Me.Label75.Location = New System.Drawing.Point(40, 89)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(250, 16)
        Me.Label75.TabIndex = 42
        Me.Label75.Text = "---"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TextBox70)
        Me.GroupBox15.Controls.Add(Me.Label77)
        Me.GroupBox15.Controls.Add(Me.TextBox69)
        Me.GroupBox15.Controls.Add(Me.Label76)
        Me.GroupBox15.Location = New System.Drawing.Point(122, 19)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(168, 67)
        Me.GroupBox15.TabIndex = 42
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "GPS Position"
        '
        'TextBox70
        '
        Me.TextBox70.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox70.Location = New System.Drawing.Point(71, 39)
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.Size = New System.Drawing.Size(91, 20)
        Me.TextBox70.TabIndex = 45
        Me.TextBox70.Text = "-8.54763"
        Me.TextBox70.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(6, 42)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(54, 13)
        Me.Label77.TabIndex = 3
        Me.Label77.Text = "Longitude"
        '
        'TextBox69
        '
        Me.TextBox69.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox69.Location = New System.Drawing.Point(71, 16)
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(91, 20)
        Me.TextBox69.TabIndex = 44
        Me.TextBox69.Text = "41.218088"
        Me.TextBox69.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(6, 19)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(45, 13)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Latitude"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(6, 46)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox4.TabIndex = 41
        Me.CheckBox4.Text = "Use GPS location"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.Color.LightBlue
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"- - - - -"})
        Me.ComboBox3.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(68, 21)
        Me.ComboBox3.TabIndex = 25
        Me.ComboBox3.Text = "COM1"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.PictureBox6)
        Me.GroupBox12.Controls.Add(Me.TextBox68)
        Me.GroupBox12.Location = New System.Drawing.Point(526, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(717, 560)
        Me.GroupBox12.TabIndex = 40
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Donation"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox6.Location = New System.Drawing.Point(254, 437)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(457, 94)
        Me.PictureBox6.TabIndex = 3
        Me.PictureBox6.TabStop = False
        '
        'TextBox68
        '
        Me.TextBox68.Enabled = False
        Me.TextBox68.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox68.Location = New System.Drawing.Point(6, 19)
        Me.TextBox68.Multiline = True
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(705, 412)
        Me.TextBox68.TabIndex = 1
        Me.TextBox68.Text = resources.GetString("TextBox68.Text")
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label63)
        Me.GroupBox10.Controls.Add(Me.Button47)
        Me.GroupBox10.Controls.Add(Me.Button46)
        Me.GroupBox10.Controls.Add(Me.TextBox64)
        Me.GroupBox10.Controls.Add(Me.TextBox63)
        Me.GroupBox10.Controls.Add(Me.TextBox62)
        Me.GroupBox10.Controls.Add(Me.Label62)
        Me.GroupBox10.Controls.Add(Me.Label61)
        Me.GroupBox10.Controls.Add(Me.Label60)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 440)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(518, 123)
        Me.GroupBox10.TabIndex = 39
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "License Information"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(297, 86)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(202, 13)
        Me.Label63.TabIndex = 8
        Me.Label63.Text = "Send license request to: contact@analyser.example"
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(296, 26)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(203, 20)
        Me.Button47.TabIndex = 7
        Me.Button47.Text = "SELECT MAC ADDRESS"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(296, 57)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(203, 20)
        Me.Button46.TabIndex = 6
        Me.Button46.Text = "UPDATE ACTIVATION CODE"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'TextBox64
        '
        Me.TextBox64.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox64.Enabled = False
        Me.TextBox64.Location = New System.Drawing.Point(123, 83)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(167, 20)
        Me.TextBox64.TabIndex = 5
        '
        'TextBox63
        '
        Me.TextBox63.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox63.Location = New System.Drawing.Point(123, 57)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(167, 20)
        Me.TextBox63.TabIndex = 4
        '
        'TextBox62
        '
        Me.TextBox62.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox62.Enabled = False
        Me.TextBox62.Location = New System.Drawing.Point(123, 27)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(167, 20)
        Me.TextBox62.TabIndex = 3
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(56, 86)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(61, 13)
        Me.Label62.TabIndex = 2
        Me.Label62.Text = "Expiry Date"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(35, 60)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(82, 13)
        Me.Label61.TabIndex = 1
        Me.Label61.Text = "Activation Code"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(48, 30)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(69, 13)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "System Code"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox47)
        Me.GroupBox5.Controls.Add(Me.TextBox48)
        Me.GroupBox5.Controls.Add(Me.TextBox49)
        Me.GroupBox5.Controls.Add(Me.TextBox50)
        Me.GroupBox5.Controls.Add(Me.TextBox51)
        Me.GroupBox5.Controls.Add(Me.TextBox52)
        Me.GroupBox5.Controls.Add(Me.TextBox53)
        Me.GroupBox5.Controls.Add(Me.TextBox54)
        Me.GroupBox5.Controls.Add(Me.TextBox55)
        Me.GroupBox5.Controls.Add(Me.TextBox56)
        Me.GroupBox5.Controls.Add(Me.TextBox57)
        Me.GroupBox5.Controls.Add(Me.TextBox58)
        Me.GroupBox5.Controls.Add(Me.TextBox41)
        Me.GroupBox5.Controls.Add(Me.TextBox42)
        Me.GroupBox5.Controls.Add(Me.TextBox43)
        Me.GroupBox5.Controls.Add(Me.TextBox44)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.TextBox45)
        Me.GroupBox5.Controls.Add(Me.TextBox46)
        Me.GroupBox5.Controls.Add(Me.Button38)
        Me.GroupBox5.Controls.Add(Me.TextBox33)
        Me.GroupBox5.Controls.Add(Me.TextBox34)
        Me.GroupBox5.Controls.Add(Me.TextBox35)
        Me.GroupBox5.Controls.Add(Me.TextBox36)
        Me.GroupBox5.Controls.Add(Me.TextBox37)
        Me.GroupBox5.Controls.Add(Me.TextBox38)
        Me.GroupBox5.Controls.Add(Me.TextBox27)
        Me.GroupBox5.Controls.Add(Me.TextBox28)
        Me.GroupBox5.Controls.Add(Me.TextBox29)
        Me.GroupBox5.Controls.Add(Me.TextBox30)
        Me.GroupBox5.Controls.Add(Me.TextBox31)
        Me.GroupBox5.Controls.Add(Me.TextBox32)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.TextBox13)
        Me.GroupBox5.Controls.Add(Me.TextBox14)
        Me.GroupBox5.Controls.Add(Me.TextBox15)
        Me.GroupBox5.Controls.Add(Me.TextBox12)
        Me.GroupBox5.Controls.Add(Me.TextBox11)
        Me.GroupBox5.Controls.Add(Me.TextBox10)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 140)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(518, 294)
        Me.GroupBox5.TabIndex = 38
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Frequency Preset"
        '
        'TextBox47
        '
        Me.TextBox47.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox47.Location = New System.Drawing.Point(300, 261)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.ReadOnly = True
        Me.TextBox47.Size = New System.Drawing.Size(81, 20)
        Me.TextBox47.TabIndex = 46
        Me.TextBox47.Text = "0"
        Me.TextBox47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox48
        '
        Me.TextBox48.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox48.Location = New System.Drawing.Point(300, 234)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.ReadOnly = True
        Me.TextBox48.Size = New System.Drawing.Size(81, 20)
        Me.TextBox48.TabIndex = 45
        Me.TextBox48.Text = "0"
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox49
        '
        Me.TextBox49.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox49.Location = New System.Drawing.Point(300, 208)
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.ReadOnly = True
        Me.TextBox49.Size = New System.Drawing.Size(81, 20)
        Me.TextBox49.TabIndex = 44
        Me.TextBox49.Text = "0"
        Me.TextBox49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox50
        '
        Me.TextBox50.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox50.Location = New System.Drawing.Point(213, 261)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.ReadOnly = True
        Me.TextBox50.Size = New System.Drawing.Size(81, 20)
        Me.TextBox50.TabIndex = 43
        Me.TextBox50.Text = "4400"
        Me.TextBox50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox51
        '
        Me.TextBox51.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox51.Location = New System.Drawing.Point(126, 261)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.ReadOnly = True
        Me.TextBox51.Size = New System.Drawing.Size(81, 20)
        Me.TextBox51.TabIndex = 42
        Me.TextBox51.Text = "138"
        Me.TextBox51.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox52
        '
        Me.TextBox52.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox52.Location = New System.Drawing.Point(18, 261)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(99, 20)
        Me.TextBox52.TabIndex = 41
        Me.TextBox52.Text = "06"
        '
        'TextBox53
        '
        Me.TextBox53.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox53.Location = New System.Drawing.Point(213, 234)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.ReadOnly = True
        Me.TextBox53.Size = New System.Drawing.Size(81, 20)
        Me.TextBox53.TabIndex = 40
        Me.TextBox53.Text = "4400"
        Me.TextBox53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox54
        '
        Me.TextBox54.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox54.Location = New System.Drawing.Point(126, 234)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.ReadOnly = True
        Me.TextBox54.Size = New System.Drawing.Size(81, 20)
        Me.TextBox54.TabIndex = 39
        Me.TextBox54.Text = "138"
        Me.TextBox54.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox55
        '
        Me.TextBox55.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox55.Location = New System.Drawing.Point(18, 234)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(99, 20)
        Me.TextBox55.TabIndex = 38
        Me.TextBox55.Text = "05"
        '
        'TextBox56
        '
        Me.TextBox56.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox56.Location = New System.Drawing.Point(213, 208)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ReadOnly = True
        Me.TextBox56.Size = New System.Drawing.Size(81, 20)
        Me.TextBox56.TabIndex = 37
        Me.TextBox56.Text = "4400"
        Me.TextBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox57
        '
        Me.TextBox57.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox57.Location = New System.Drawing.Point(126, 208)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.ReadOnly = True
        Me.TextBox57.Size = New System.Drawing.Size(81, 20)
        Me.TextBox57.TabIndex = 36
        Me.TextBox57.Text = "138"
        Me.TextBox57.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox58
        '
        Me.TextBox58.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox58.Location = New System.Drawing.Point(18, 208)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(99, 20)
        Me.TextBox58.TabIndex = 35
        Me.TextBox58.Text = "04"
        '
        'TextBox41
        '
        Me.TextBox41.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox41.Location = New System.Drawing.Point(300, 182)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.ReadOnly = True
        Me.TextBox41.Size = New System.Drawing.Size(81, 20)
        Me.TextBox41.TabIndex = 34
        Me.TextBox41.Text = "0"
        Me.TextBox41.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox42
        '
        Me.TextBox42.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox42.Location = New System.Drawing.Point(300, 155)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.ReadOnly = True
        Me.TextBox42.Size = New System.Drawing.Size(81, 20)
        Me.TextBox42.TabIndex = 33
        Me.TextBox42.Text = "0"
        Me.TextBox42.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox43
        '
        Me.TextBox43.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox43.Location = New System.Drawing.Point(300, 129)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ReadOnly = True
        Me.TextBox43.Size = New System.Drawing.Size(81, 20)
        Me.TextBox43.TabIndex = 32
        Me.TextBox43.Text = "0"
        Me.TextBox43.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox44
        '
        Me.TextBox44.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox44.Location = New System.Drawing.Point(300, 102)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.ReadOnly = True
        Me.TextBox44.Size = New System.Drawing.Size(81, 20)
        Me.TextBox44.TabIndex = 31
        Me.TextBox44.Text = "0"
        Me.TextBox44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(297, 33)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 13)
        Me.Label26.TabIndex = 30
        Me.Label26.Text = "LOF (MHz)"
        '
        'TextBox45
        '
        Me.TextBox45.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox45.Location = New System.Drawing.Point(300, 76)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.ReadOnly = True
        Me.TextBox45.Size = New System.Drawing.Size(81, 20)
        Me.TextBox45.TabIndex = 29
        Me.TextBox45.Text = "0"
        Me.TextBox45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox46
        '
        Me.TextBox46.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox46.Location = New System.Drawing.Point(300, 49)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.ReadOnly = True
        Me.TextBox46.Size = New System.Drawing.Size(81, 20)
        Me.TextBox46.TabIndex = 28
        Me.TextBox46.Text = "0"
        Me.TextBox46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(409, 239)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(103, 42)
        Me.Button38.TabIndex = 27
        Me.Button38.Text = "SAVE"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox33.Location = New System.Drawing.Point(213, 182)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(81, 20)
        Me.TextBox33.TabIndex = 26
        Me.TextBox33.Text = "4400"
        Me.TextBox33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox34
        '
        Me.TextBox34.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox34.Location = New System.Drawing.Point(126, 182)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.Size = New System.Drawing.Size(81, 20)
        Me.TextBox34.TabIndex = 25
        Me.TextBox34.Text = "138"
        Me.TextBox34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox35
        '
        Me.TextBox35.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox35.Location = New System.Drawing.Point(18, 182)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(99, 20)
        Me.TextBox35.TabIndex = 24
        Me.TextBox35.Text = "06"
        '
        'TextBox36
        '
        Me.TextBox36.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox36.Location = New System.Drawing.Point(213, 155)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(81, 20)
        Me.TextBox36.TabIndex = 23
        Me.TextBox36.Text = "4400"
        Me.TextBox36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox37
        '
        Me.TextBox37.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox37.Location = New System.Drawing.Point(126, 155)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(81, 20)
        Me.TextBox37.TabIndex = 22
        Me.TextBox37.Text = "138"
        Me.TextBox37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox38
        '
        Me.TextBox38.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox38.Location = New System.Drawing.Point(18, 155)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(99, 20)
        Me.TextBox38.TabIndex = 21
        Me.TextBox38.Text = "05"
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox27.Location = New System.Drawing.Point(213, 129)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.ReadOnly = True
        Me.TextBox27.Size = New System.Drawing.Size(81, 20)
        Me.TextBox27.TabIndex = 20
        Me.TextBox27.Text = "4400"
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox28.Location = New System.Drawing.Point(126, 129)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(81, 20)
        Me.TextBox28.TabIndex = 19
        Me.TextBox28.Text = "138"
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox29.Location = New System.Drawing.Point(18, 129)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(99, 20)
        Me.TextBox29.TabIndex = 18
        Me.TextBox29.Text = "04"
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox30.Location = New System.Drawing.Point(213, 102)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(81, 20)
        Me.TextBox30.TabIndex = 17
        Me.TextBox30.Text = "4400"
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox31.Location = New System.Drawing.Point(126, 102)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(81, 20)
        Me.TextBox31.TabIndex = 16
        Me.TextBox31.Text = "138"
        Me.TextBox31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox32.Location = New System.Drawing.Point(18, 102)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(99, 20)
        Me.TextBox32.TabIndex = 15
        Me.TextBox32.Text = "03"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(210, 33)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(84, 13)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "End Freq. (MHz)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(123, 33)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(87, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "Start Freq. (MHz)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(15, 33)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(33, 13)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Label"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox13.Location = New System.Drawing.Point(213, 76)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(81, 20)
        Me.TextBox13.TabIndex = 5
        Me.TextBox13.Text = "4400"
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox14.Location = New System.Drawing.Point(126, 76)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(81, 20)
        Me.TextBox14.TabIndex = 4
        Me.TextBox14.Text = "138"
        Me.TextBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox15.Location = New System.Drawing.Point(18, 76)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(99, 20)
        Me.TextBox15.TabIndex = 3
        Me.TextBox15.Text = "02"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox12.Location = New System.Drawing.Point(213, 49)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(81, 20)
        Me.TextBox12.TabIndex = 2
        Me.TextBox12.Text = "4400"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox11.Location = New System.Drawing.Point(126, 49)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(81, 20)
        Me.TextBox11.TabIndex = 1
        Me.TextBox11.Text = "138"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox10.Location = New System.Drawing.Point(18, 49)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(99, 20)
        Me.TextBox10.TabIndex = 0
        Me.TextBox10.Text = "01"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox15)
        Me.GroupBox2.Controls.Add(Me.CheckBox13)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.ComboBox4)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(246, 131)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "WELNEFEN Simple Spectrum Analyser Setup"
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(9, 106)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(160, 17)
        Me.CheckBox15.TabIndex = 42
        Me.CheckBox15.Text = "Memorize frequency settings"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Location = New System.Drawing.Point(9, 83)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox13.TabIndex = 41
        Me.CheckBox13.Text = "Show transponder names"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(9, 62)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(227, 17)
        Me.CheckBox2.TabIndex = 40
        Me.CheckBox2.Text = "Show frequency grid with 3 decimal places"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(78, 19)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(39, 13)
        Me.Label53.TabIndex = 28
        Me.Label53.Text = "Model:"
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.Color.LightBlue
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"ADF4350 (138MHz-4.4GHz)", "ADF4351 (35MHz-4.4GHz)", "MAX2870 (21MHz-6.2GHz)", "AD9951 (40KHz-160MHz)", "AD9858 (0.1MHz-550MHz)", "AD9857 (0.05MHz-600MHz)", "D6 JTGP-1033 with ADF4351", "LTDZ 35-4400M with ADF4351"})
        Me.ComboBox4.Location = New System.Drawing.Point(81, 35)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(159, 21)
        Me.ComboBox4.TabIndex = 27
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBox20)
        Me.TabPage4.Controls.Add(Me.TextBox8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "About"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox20
        '
        Me.TextBox20.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox20.Location = New System.Drawing.Point(3, 192)
        Me.TextBox20.Multiline = True
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox20.Size = New System.Drawing.Size(1240, 493)
        Me.TextBox20.TabIndex = 1
        Me.TextBox20.Text = resources.GetString("TextBox20.Text")
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(3, 3)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(1240, 183)
        Me.TextBox8.TabIndex = 0
        Me.TextBox8.Text = vbCrLf & "© 2016, 2017, 2018, 2019 Jane Smith" & vbCrLf & vbCrLf & "Contact: contact@analyser.example" & vbCrLf & vbCrLf & "Visit my" & _
            " blog: http://blog.analyser.example" & vbCrLf
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "PNG|*.png"
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        Me.Timer4.Interval = 250
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.Filter = "SSA|*.ssa"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "SSA|*.ssa"
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'SaveFileDialog3
        '
        Me.SaveFileDialog3.Filter = "SAL|*.sal"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog1"
        Me.OpenFileDialog2.Filter = "SSA|*.ssa"
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.FileName = "OpenFileDialog1"
        Me.OpenFileDialog3.Filter = "SAL|*.sal"
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 4800
        '
        'OpenFileDialog4
        '
        Me.OpenFileDialog4.FileName = "OpenFileDialog1"
        Me.OpenFileDialog4.Filter = "SFL|*.sfl"
        '
        'SaveFileDialog4
        '
        Me.SaveFileDialog4.Filter = "SFL|*.sfl"
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'Timer5
        '
        Me.Timer5.Interval = 300000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'OpenFileDialog5
        '
        Me.OpenFileDialog5.FileName = "OpenFileDialog1"
        Me.OpenFileDialog5.Filter = "CSV|*.csv"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 718)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = " WELNEFEN Simple Spectrum Analyser"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
