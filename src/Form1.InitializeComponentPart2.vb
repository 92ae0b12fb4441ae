Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))

        Me.TextBox21.TabIndex = 23
        Me.TextBox21.Text = "0"
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(145, 158)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(28, 12)
        Me.Label111.TabIndex = 50
        Me.Label111.Text = "Trace"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label79)
        Me.GroupBox13.Controls.Add(Me.Label80)
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.Label71)
        Me.GroupBox13.Controls.Add(Me.Button52)
        Me.GroupBox13.Controls.Add(Me.Label70)
        Me.GroupBox13.Controls.Add(Me.HScrollBar1)
        Me.GroupBox13.Controls.Add(Me.Button51)
        Me.GroupBox13.Controls.Add(Me.Button50)
        Me.GroupBox13.Controls.Add(Me.Button49)
        Me.GroupBox13.Location = New System.Drawing.Point(904, 618)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(348, 63)
        Me.GroupBox13.TabIndex = 56
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Logger"
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Black
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Lime
        Me.Label79.Location = New System.Drawing.Point(129, 44)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(40, 10)
        Me.Label79.TabIndex = 9
        Me.Label79.Text = "Longitude"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Black
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Lime
        Me.Label80.Location = New System.Drawing.Point(129, 34)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(40, 10)
        Me.Label80.TabIndex = 8
        Me.Label80.Text = "Latitude"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Black
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Lime
        Me.Label72.Location = New System.Drawing.Point(169, 44)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(46, 10)
        Me.Label72.TabIndex = 7
        Me.Label72.Text = "---"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Black
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Lime
        Me.Label71.Location = New System.Drawing.Point(169, 34)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(46, 10)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "---"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button52
        '
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.Location = New System.Drawing.Point(224, 36)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(109, 20)
        Me.Button52.TabIndex = 5
        Me.Button52.Text = "Start Log on Marker 1"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(160, 17)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(61, 13)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "Play Speed"
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(224, 13)
        Me.HScrollBar1.Maximum = 550
        Me.HScrollBar1.Minimum = 50
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(108, 20)
        Me.HScrollBar1.TabIndex = 3
        Me.HScrollBar1.Value = 300
        '
        'Button51
        '
        Me.Button51.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.Location = New System.Drawing.Point(84, 14)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(35, 42)
        Me.Button51.TabIndex = 2
        Me.Button51.Text = "Stop"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.Location = New System.Drawing.Point(6, 36)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(72, 20)
        Me.Button50.TabIndex = 1
        Me.Button50.Text = "Play"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.Location = New System.Drawing.Point(6, 14)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(72, 20)
        Me.Button49.TabIndex = 0
        Me.Button49.Text = "Record"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(5, 618)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(35, 63)
        Me.Button48.TabIndex = 55
        Me.Button48.Text = "H" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "D" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(5, 193)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(36, 106)
        Me.Button45.TabIndex = 52
        Me.Button45.Text = "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button40)
        Me.GroupBox1.Controls.Add(Me.Button41)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Location = New System.Drawing.Point(305, 618)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(253, 63)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Spectrum Overlay"
        '
        'Button40
        '
        Me.Button40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.Location = New System.Drawing.Point(168, 19)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(75, 37)
        Me.Button40.TabIndex = 49
        Me.Button40.Text = "Clear Spectrum"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.Location = New System.Drawing.Point(87, 19)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(75, 37)
        Me.Button41.TabIndex = 48
        Me.Button41.Text = "Load Spectrum"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(6, 19)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 37)
        Me.Button7.TabIndex = 27
        Me.Button7.Text = "Save Spectrum"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Button99)
        Me.GroupBox8.Controls.Add(Me.Button98)
        Me.GroupBox8.Controls.Add(Me.Button97)
        Me.GroupBox8.Controls.Add(Me.Button96)
        Me.GroupBox8.Controls.Add(Me.Button95)
        Me.GroupBox8.Controls.Add(Me.Button93)
        Me.GroupBox8.Controls.Add(Me.CheckBox12)
        Me.GroupBox8.Controls.Add(Me.Button92)
        Me.GroupBox8.Controls.Add(Me.Button91)
        Me.GroupBox8.Controls.Add(Me.Button32)
        Me.GroupBox8.Controls.Add(Me.Button21)
        Me.GroupBox8.Controls.Add(Me.CheckBox1)
        Me.GroupBox8.Controls.Add(Me.Button22)
        Me.GroupBox8.Controls.Add(Me.Button28)
        Me.GroupBox8.Controls.Add(Me.Button31)
        Me.GroupBox8.Location = New System.Drawing.Point(46, 618)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(253, 63)
        Me.GroupBox8.TabIndex = 46
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Trace"
        '
        'Button99
        '
        Me.Button99.Image = CType(resources.GetObject("Button99.Image"), System.Drawing.Image)
        Me.Button99.Location = New System.Drawing.Point(204, 36)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(20, 20)
        Me.Button99.TabIndex = 87
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button98
        '
        Me.Button98.BackColor = System.Drawing.Color.Gray
        Me.Button98.Location = New System.Drawing.Point(164, 34)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(38, 10)
        Me.Button98.TabIndex = 86
        Me.Button98.Text = "Button98"
        Me.Button98.UseVisualStyleBackColor = False
        '
        'Button97
        '
        Me.Button97.BackColor = System.Drawing.Color.Gray
        Me.Button97.Location = New System.Drawing.Point(124, 34)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(38, 10)
        Me.Button97.TabIndex = 85
        Me.Button97.Text = "Button97"
        Me.Button97.UseVisualStyleBackColor = False
        '
        'Button96
        '
        Me.Button96.BackColor = System.Drawing.Color.Gray
        Me.Button96.Location = New System.Drawing.Point(84, 34)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(38, 10)
        Me.Button96.TabIndex = 84
        Me.Button96.Text = "Button96"
        Me.Button96.UseVisualStyleBackColor = False
        '
        'Button95
        '
        Me.Button95.BackColor = System.Drawing.Color.Gray
        Me.Button95.Location = New System.Drawing.Point(44, 34)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(38, 10)
        Me.Button95.TabIndex = 83
        Me.Button95.Text = "Button95"
        Me.Button95.UseVisualStyleBackColor = False
        '
        'Button93
        '
        Me.Button93.BackColor = System.Drawing.Color.Gray
        Me.Button93.Location = New System.Drawing.Point(4, 34)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(38, 10)
        Me.Button93.TabIndex = 82
        Me.Button93.Text = "Button93"
        Me.Button93.UseVisualStyleBackColor = False
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(103, 45)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(99, 16)
        Me.CheckBox12.TabIndex = 81
        Me.CheckBox12.Text = "White Background"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Button92
        '
        Me.Button92.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button92.Location = New System.Drawing.Point(164, 14)
        Me.Button92.Margin = New System.Windows.Forms.Padding(1)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(38, 21)
        Me.Button92.TabIndex = 80
        Me.Button92.Text = "MATH"
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Button91
        '
        Me.Button91.Image = CType(resources.GetObject("Button91.Image"), System.Drawing.Image)
        Me.Button91.Location = New System.Drawing.Point(222, 36)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(20, 20)
        Me.Button91.TabIndex = 79
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(204, 14)
        Me.Button32.Margin = New System.Windows.Forms.Padding(1)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(38, 21)
        Me.Button32.TabIndex = 43
        Me.Button32.Text = "CLR"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Green
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(4, 14)
        Me.Button21.Margin = New System.Windows.Forms.Padding(1)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(38, 21)
        Me.Button21.TabIndex = 39
        Me.Button21.Text = "LIVE"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(4, 45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(97, 16)
        Me.CheckBox1.TabIndex = 45
        Me.CheckBox1.Text = "Shaded Spectrum"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(44, 14)
        Me.Button22.Margin = New System.Windows.Forms.Padding(1)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(38, 21)
        Me.Button22.TabIndex = 40
        Me.Button22.Text = "MIN"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(84, 14)
        Me.Button28.Margin = New System.Windows.Forms.Padding(1)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(38, 21)
        Me.Button28.TabIndex = 41
        Me.Button28.Text = "MAX"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(124, 14)
        Me.Button31.Margin = New System.Windows.Forms.Padding(1)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(38, 21)
        Me.Button31.TabIndex = 42
        Me.Button31.Text = "AVG"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(1175, 7)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(72, 22)
        Me.Button35.TabIndex = 44
        Me.Button35.Text = "Save Picture"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.PeachPuff
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(5, 456)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(35, 19)
        Me.Label34.TabIndex = 38
        Me.Label34.Text = "-90 dB"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.PeachPuff
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 37)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(36, 19)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "5 dB"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(5, 426)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(36, 27)
        Me.Button20.TabIndex = 36
        Me.Button20.Text = "/\"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(5, 59)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(36, 27)
        Me.Button19.TabIndex = 35
        Me.Button19.Text = "\/"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(5, 478)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(36, 27)
        Me.Button18.TabIndex = 34
        Me.Button18.Text = "\/"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(5, 7)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(36, 27)
        Me.Button17.TabIndex = 33
        Me.Button17.Text = "/\"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox17)
        Me.GroupBox3.Controls.Add(Me.ComboBox5)
        Me.GroupBox3.Controls.Add(Me.Label104)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.TextBox26)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.TextBox25)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.TextBox24)
        Me.GroupBox3.Controls.Add(Me.ComboBox8)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(1050, 215)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(202, 185)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Spectrum Parameters"
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(150, 136)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox17.TabIndex = 39
        Me.CheckBox17.Text = "Notch"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.Color.LightBlue
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"0", "10", "20", "30", "40", "50", "60", "70", "80", "90"})
        Me.ComboBox5.Location = New System.Drawing.Point(56, 158)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox5.TabIndex = 38
        Me.ComboBox5.Text = "0"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(8, 161)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(49, 13)
        Me.Label104.TabIndex = 37
        Me.Label104.Text = "Wait (µs)"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(76, 103)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(24, 22)
        Me.Button8.TabIndex = 36
        Me.Button8.Text = "+"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(51, 103)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 22)
        Me.Button6.TabIndex = 35
        Me.Button6.Text = "-"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(14, 106)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 15)
        Me.Label38.TabIndex = 33
        Me.Label38.Text = "Span"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox26.Location = New System.Drawing.Point(106, 103)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.Size = New System.Drawing.Size(60, 21)
        Me.TextBox26.TabIndex = 32
        Me.TextBox26.Text = "4262"
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(166, 108)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 13)
        Me.Label52.TabIndex = 34
        Me.Label52.Text = "MHz"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(1, 50)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(103, 15)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "Center Frequency"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox25.Location = New System.Drawing.Point(106, 47)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(60, 21)
        Me.TextBox25.TabIndex = 29
        Me.TextBox25.Text = "2269"
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(166, 52)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 13)
        Me.Label37.TabIndex = 31
        Me.Label37.Text = "MHz"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(166, 162)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 13)
        Me.Label35.TabIndex = 28
        Me.Label35.Text = "MHz"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(112, 137)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(33, 13)
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "RBW"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox24.Location = New System.Drawing.Point(112, 159)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(54, 20)
        Me.TextBox24.TabIndex = 24
        Me.TextBox24.Text = "0"
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox8
        '
        Me.ComboBox8.BackColor = System.Drawing.Color.LightBlue
        Me.ComboBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"100", "200", "250", "500", "1000"})
        Me.ComboBox8.Location = New System.Drawing.Point(56, 134)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox8.TabIndex = 17
        Me.ComboBox8.Text = "500"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(47, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1000, 500)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(46, 512)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1000, 100)
        Me.PictureBox2.TabIndex = 23
        Me.PictureBox2.TabStop = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label95)
        Me.GroupBox17.Controls.Add(Me.Button71)
        Me.GroupBox17.Controls.Add(Me.Button70)
        Me.GroupBox17.Controls.Add(Me.Label94)
        Me.GroupBox17.Controls.Add(Me.CheckBox7)
        Me.GroupBox17.Controls.Add(Me.Button69)
        Me.GroupBox17.Controls.Add(Me.Label92)
        Me.GroupBox17.Controls.Add(Me.Label93)
        Me.GroupBox17.Controls.Add(Me.TextBox76)
        Me.GroupBox17.Controls.Add(Me.Label91)
        Me.GroupBox17.Controls.Add(Me.Label90)
        Me.GroupBox17.Controls.Add(Me.TextBox75)
        Me.GroupBox17.Controls.Add(Me.Button59)
        Me.GroupBox17.Controls.Add(Me.CheckBox6)
        Me.GroupBox17.Location = New System.Drawing.Point(564, 618)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(333, 63)
        Me.GroupBox17.TabIndex = 64
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Measurements - Pattern Recognition"
        Me.GroupBox17.Visible = False
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.PeachPuff
        Me.Label95.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(74, 41)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(25, 16)
        Me.Label95.TabIndex = 77
        Me.Label95.Text = "1"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button71
        '
        Me.Button71.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button71.Location = New System.Drawing.Point(53, 40)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(20, 19)
        Me.Button71.TabIndex = 76
        Me.Button71.Text = "-"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.Location = New System.Drawing.Point(100, 40)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(20, 19)
        Me.Button70.TabIndex = 75
        Me.Button70.Text = "+"
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(6, 44)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(49, 12)
        Me.Label94.TabIndex = 74
        Me.Label94.Text = "Sensitivity"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(6, 28)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(90, 16)
        Me.CheckBox7.TabIndex = 73
        Me.CheckBox7.Text = "Identify Satellite"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.Location = New System.Drawing.Point(243, 6)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(88, 32)
        Me.Button69.TabIndex = 71
        Me.Button69.Text = "Save Transponder List"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(220, 35)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(26, 12)
        Me.Label92.TabIndex = 70
        Me.Label92.Text = "MHz"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(117, 32)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(70, 12)
        Me.Label93.TabIndex = 69
        Me.Label93.Text = "Min. Bandwidth"
        '
        'TextBox76
        '
        Me.TextBox76.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox76.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox76.Location = New System.Drawing.Point(193, 32)
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.ReadOnly = True
        Me.TextBox76.Size = New System.Drawing.Size(27, 18)
        Me.TextBox76.TabIndex = 68
        Me.TextBox76.Text = "5"
        Me.TextBox76.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(220, 17)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(13, 12)
        Me.Label91.TabIndex = 67
        Me.Label91.Text = "%"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(147, 16)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(40, 12)
        Me.Label90.TabIndex = 66
        Me.Label90.Text = "Treshold"
        '
        'TextBox75
        '
        Me.TextBox75.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox75.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox75.Location = New System.Drawing.Point(193, 13)
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.Size = New System.Drawing.Size(27, 18)
        Me.TextBox75.TabIndex = 65
        Me.TextBox75.Text = "60"
        Me.TextBox75.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button59
        '
        Me.Button59.Location = New System.Drawing.Point(278, 39)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(53, 22)
        Me.Button59.TabIndex = 63
        Me.Button59.Text = "NEXT"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(6, 12)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(119, 16)
        Me.CheckBox6.TabIndex = 64
        Me.CheckBox6.Text = "Recognize transponder"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.ListBox3)
        Me.GroupBox23.Controls.Add(Me.Button102)
        Me.GroupBox23.Controls.Add(Me.Label105)
        Me.GroupBox23.Controls.Add(Me.Label110)
        Me.GroupBox23.Controls.Add(Me.Label109)
        Me.GroupBox23.Controls.Add(Me.Label108)
        Me.GroupBox23.Controls.Add(Me.Label107)
        Me.GroupBox23.Controls.Add(Me.Label106)
        Me.GroupBox23.Controls.Add(Me.TextBox83)
        Me.GroupBox23.Controls.Add(Me.Button101)
        Me.GroupBox23.Controls.Add(Me.CheckBox14)
        Me.GroupBox23.Location = New System.Drawing.Point(564, 618)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(333, 63)
        Me.GroupBox23.TabIndex = 79
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Measurements - Reflectometer"
        Me.GroupBox23.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(188, 19)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(87, 40)
        Me.ListBox3.TabIndex = 84
        '
        'Button102
        '
        Me.Button102.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button102.Location = New System.Drawing.Point(278, 5)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(53, 33)
        Me.Button102.TabIndex = 83
        Me.Button102.Text = "Calculate v/c"
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(174, 43)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(13, 12)
        Me.Label105.TabIndex = 82
        Me.Label105.Text = "%"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(186, 6)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(51, 12)
        Me.Label110.TabIndex = 81
        Me.Label110.Text = "Cable Type"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(133, 43)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(13, 12)
        Me.Label109.TabIndex = 79
        Me.Label109.Text = "m"
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.PeachPuff
        Me.Label108.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(79, 41)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(52, 16)
        Me.Label108.TabIndex = 78
        Me.Label108.Text = "0"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(9, 42)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(72, 12)
        Me.Label107.TabIndex = 71
        Me.Label107.Text = "Distance to fault"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(149, 24)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(19, 12)
        Me.Label106.TabIndex = 69
        Me.Label106.Text = "v/c"
        '
        'TextBox83
        '
        Me.TextBox83.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox83.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox83.Location = New System.Drawing.Point(149, 40)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.ReadOnly = True
        Me.TextBox83.Size = New System.Drawing.Size(23, 18)
        Me.TextBox83.TabIndex = 68
        Me.TextBox83.Text = "82"
        Me.TextBox83.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button101
        '
        Me.Button101.Location = New System.Drawing.Point(278, 39)
        Me.Button101.Name = "Button101"
        Me.Button101.Size = New System.Drawing.Size(53, 22)
        Me.Button101.TabIndex = 64
        Me.Button101.Text = "NEXT"
        Me.Button101.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox14.Location = New System.Drawing.Point(8, 17)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(121, 16)
        Me.CheckBox14.TabIndex = 0
        Me.CheckBox14.Text = "Activate Reflectometer"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label85)
        Me.GroupBox16.Controls.Add(Me.Button61)
        Me.GroupBox16.Controls.Add(Me.Button60)
        Me.GroupBox16.Controls.Add(Me.Button58)
        Me.GroupBox16.Location = New System.Drawing.Point(564, 618)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(333, 63)
        Me.GroupBox16.TabIndex = 58
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Measurements - Trigger"
        Me.GroupBox16.Visible = False
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Lime
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(169, 20)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(101, 36)
        Me.Label85.TabIndex = 66
        Me.Label85.Text = "STATUS: OK"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button61
        '
        Me.Button61.Location = New System.Drawing.Point(87, 19)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(75, 37)
        Me.Button61.TabIndex = 65
        Me.Button61.Text = "Clear Trigger Mask"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.Location = New System.Drawing.Point(6, 19)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(75, 37)
        Me.Button60.TabIndex = 64
        Me.Button60.Text = "Load Trigger Mask"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.Location = New System.Drawing.Point(278, 39)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(53, 22)
        Me.Button58.TabIndex = 63
        Me.Button58.Text = "NEXT"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Button57)
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.Label68)
        Me.GroupBox11.Controls.Add(Me.Label67)
        Me.GroupBox11.Controls.Add(Me.Label66)
        Me.GroupBox11.Controls.Add(Me.Label65)
        Me.GroupBox11.Controls.Add(Me.Label64)
        Me.GroupBox11.Controls.Add(Me.TextBox67)
        Me.GroupBox11.Controls.Add(Me.TextBox66)
        Me.GroupBox11.Controls.Add(Me.TextBox65)
        Me.GroupBox11.Controls.Add(Me.CheckBox3)
        Me.GroupBox11.Location = New System.Drawing.Point(564, 618)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(333, 63)
        Me.GroupBox11.TabIndex = 54
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Measurements - MIN/MAX/AVG"
        '
        'Button57
        '
        Me.Button57.Location = New System.Drawing.Point(278, 39)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(53, 22)
        Me.Button57.TabIndex = 62
        Me.Button57.Text = "NEXT"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label69.Location = New System.Drawing.Point(223, 21)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(29, 13)
        Me.Label69.TabIndex = 61
        Me.Label69.Text = "AVG"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label68.Location = New System.Drawing.Point(120, 21)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(30, 13)
        Me.Label68.TabIndex = 60
        Me.Label68.Text = "MAX"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label67.Location = New System.Drawing.Point(20, 20)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(27, 13)
        Me.Label67.TabIndex = 28
        Me.Label67.Text = "MIN"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(295, 21)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(24, 12)
        Me.Label66.TabIndex = 59
        Me.Label66.Text = "dBm"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(193, 21)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(24, 12)
        Me.Label65.TabIndex = 58
        Me.Label65.Text = "dBm"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(90, 21)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(24, 12)
        Me.Label64.TabIndex = 57
        Me.Label64.Text = "dBm"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox67
        '
        Me.TextBox67.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox67.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox67.Location = New System.Drawing.Point(258, 18)
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.ReadOnly = True
        Me.TextBox67.Size = New System.Drawing.Size(31, 18)
        Me.TextBox67.TabIndex = 56
        '
        'TextBox66
        '
        Me.TextBox66.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox66.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox66.Location = New System.Drawing.Point(156, 17)
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.ReadOnly = True
        Me.TextBox66.Size = New System.Drawing.Size(31, 18)
        Me.TextBox66.TabIndex = 55
        '
        'TextBox65
        '
        Me.TextBox65.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox65.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox65.Location = New System.Drawing.Point(53, 17)
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.ReadOnly = True
        Me.TextBox65.Size = New System.Drawing.Size(31, 18)
        Me.TextBox65.TabIndex = 54
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(23, 41)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(155, 17)
        Me.CheckBox3.TabIndex = 53
        Me.CheckBox3.Text = "Show MIN/MAX/AVG lines"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label103)
        Me.GroupBox21.Controls.Add(Me.TextBox82)
        Me.GroupBox21.Controls.Add(Me.Label100)
        Me.GroupBox21.Controls.Add(Me.TextBox81)
        Me.GroupBox21.Controls.Add(Me.Label101)
        Me.GroupBox21.Controls.Add(Me.TextBox80)
        Me.GroupBox21.Controls.Add(Me.Label98)
        Me.GroupBox21.Controls.Add(Me.TextBox79)
        Me.GroupBox21.Controls.Add(Me.CheckBox11)
        Me.GroupBox21.Controls.Add(Me.CheckBox10)
        Me.GroupBox21.Controls.Add(Me.CheckBox9)
        Me.GroupBox21.Controls.Add(Me.Button94)
        Me.GroupBox21.Controls.Add(Me.Label102)
        Me.GroupBox21.Location = New System.Drawing.Point(564, 618)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(333, 63)
        Me.GroupBox21.TabIndex = 78
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Measurements - Bandwidth"
        Me.GroupBox21.Visible = False
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(250, 6)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(83, 12)
        Me.Label103.TabIndex = 77
        Me.Label103.Text = "Min. seek distance"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox82
        '
        Me.TextBox82.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox82.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox82.Location = New System.Drawing.Point(252, 19)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.ReadOnly = True
        Me.TextBox82.Size = New System.Drawing.Size(50, 18)
        Me.TextBox82.TabIndex = 75
        Me.TextBox82.Text = "0.500"
        Me.TextBox82.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(230, 37)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(26, 12)
        Me.Label100.TabIndex = 74
        Me.Label100.Text = "MHz"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox81
        '
        Me.TextBox81.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox81.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox81.Location = New System.Drawing.Point(177, 34)
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.ReadOnly = True
        Me.TextBox81.Size = New System.Drawing.Size(50, 18)
        Me.TextBox81.TabIndex = 73
        Me.TextBox81.Text = "0"
        Me.TextBox81.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(149, 37)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(26, 12)
        Me.Label101.TabIndex = 72
        Me.Label101.Text = "MHz"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox80
        '
        Me.TextBox80.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox80.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox80.Location = New System.Drawing.Point(96, 34)
        Me.TextBox80.Name = "TextBox80"
        Me.TextBox80.ReadOnly = True
        Me.TextBox80.Size = New System.Drawing.Size(50, 18)
        Me.TextBox80.TabIndex = 71
        Me.TextBox80.Text = "0"
        Me.TextBox80.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(67, 37)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(26, 12)
        Me.Label98.TabIndex = 69
        Me.Label98.Text = "MHz"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox79
        '
        Me.TextBox79.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox79.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox79.Location = New System.Drawing.Point(14, 34)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.ReadOnly = True
        Me.TextBox79.Size = New System.Drawing.Size(50, 18)
        Me.TextBox79.TabIndex = 68
        Me.TextBox79.Text = "0"
        Me.TextBox79.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(177, 16)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(65, 17)
        Me.CheckBox11.TabIndex = 66
        Me.CheckBox11.Text = "-60 dBm"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(96, 17)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox10.TabIndex = 65
        Me.CheckBox10.Text = "-6 dBm"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(14, 17)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox9.TabIndex = 64
        Me.CheckBox9.Text = "-3 dBm"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Button94
        '
        Me.Button94.Location = New System.Drawing.Point(278, 39)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(53, 22)
        Me.Button94.TabIndex = 63
        Me.Button94.Text = "NEXT"
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(305, 22)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(26, 12)
        Me.Label102.TabIndex = 76
        Me.Label102.Text = "MHz"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Button66)
        Me.TabPage8.Controls.Add(Me.Button65)
        Me.TabPage8.Controls.Add(Me.Button64)
        Me.TabPage8.Controls.Add(Me.Button63)
        Me.TabPage8.Controls.Add(Me.Button62)
        Me.TabPage8.Controls.Add(Me.ListBox2)
        Me.TabPage8.Controls.Add(Me.PictureBox7)
        Me.TabPage8.Controls.Add(Me.PictureBox8)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Trigger Log"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.Location = New System.Drawing.Point(116, 516)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(96, 30)
        Me.Button66.TabIndex = 72
        Me.Button66.Text = "USE MASK"
        Me.Button66.UseVisualStyleBackColor = True
        Me.Button66.Visible = False
        '
        'Button65
        '
        Me.Button65.Location = New System.Drawing.Point(14, 516)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(96, 30)
        Me.Button65.TabIndex = 71
        Me.Button65.Text = "NEW MASK"
        Me.Button65.UseVisualStyleBackColor = True
        Me.Button65.Visible = False
        '
        'Button64
        '
        Me.Button64.Location = New System.Drawing.Point(218, 516)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(96, 30)
        Me.Button64.TabIndex = 69
        Me.Button64.Text = "SAVE MASK"
        Me.Button64.UseVisualStyleBackColor = True
        Me.Button64.Visible = False
        '
        'Button63
        '
        Me.Button63.Location = New System.Drawing.Point(161, 632)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(141, 40)
        Me.Button63.TabIndex = 68
        Me.Button63.Text = "Open Trigger Mask Editor"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.Location = New System.Drawing.Point(14, 632)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(141, 40)
        Me.Button62.TabIndex = 67
        Me.Button62.Text = "Clear Trigger Log"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 18
        Me.ListBox2.Location = New System.Drawing.Point(14, 10)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.ScrollAlwaysVisible = True
        Me.ListBox2.Size = New System.Drawing.Size(1217, 616)
        Me.ListBox2.TabIndex = 0
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Black
        Me.PictureBox7.Location = New System.Drawing.Point(14, 10)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(1000, 500)
        Me.PictureBox7.TabIndex = 66
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Black
        Me.PictureBox8.Location = New System.Drawing.Point(14, 10)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(1000, 500)
        Me.PictureBox8.TabIndex = 70
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Button56)
        Me.TabPage7.Controls.Add(Me.Label84)
        Me.TabPage7.Controls.Add(Me.Label83)
        Me.TabPage7.Controls.Add(Me.Label82)
        Me.TabPage7.Controls.Add(Me.Label81)
        Me.TabPage7.Controls.Add(Me.Label74)
        Me.TabPage7.Controls.Add(Me.Label73)
        Me.TabPage7.Controls.Add(Me.ListBox1)
        Me.TabPage7.Controls.Add(Me.Button53)
        Me.TabPage7.Controls.Add(Me.WebBrowser1)
        Me.TabPage7.Controls.Add(Me.PictureBox5)
    End Sub

End Class
