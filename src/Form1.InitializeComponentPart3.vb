Imports System.Math
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Security.Permissions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Log on Maps"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.Location = New System.Drawing.Point(260, 82)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(89, 25)
        Me.Button56.TabIndex = 58
        Me.Button56.Text = "Print Map"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(159, 70)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(57, 13)
        Me.Label84.TabIndex = 10
        Me.Label84.Text = "Frequency"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(17, 70)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(91, 13)
        Me.Label83.TabIndex = 9
        Me.Label83.Text = "File Creation Date"
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.PeachPuff
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.Location = New System.Drawing.Point(16, 83)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(140, 24)
        Me.Label82.TabIndex = 8
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.PeachPuff
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.Location = New System.Drawing.Point(162, 83)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(92, 24)
        Me.Label81.TabIndex = 7
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(138, 19)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(91, 13)
        Me.Label74.TabIndex = 6
        Me.Label74.Text = "Showing Log File:"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.PeachPuff
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label73.Location = New System.Drawing.Point(141, 39)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(197, 20)
        Me.Label73.TabIndex = 5
        Me.Label73.Text = "---"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(16, 110)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(333, 563)
        Me.ListBox1.TabIndex = 4
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(16, 19)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(100, 41)
        Me.Button53.TabIndex = 2
        Me.Button53.Text = "Import Log-File"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(372, 19)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(859, 649)
        Me.WebBrowser1.TabIndex = 1
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.Location = New System.Drawing.Point(355, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(888, 685)
        Me.PictureBox5.TabIndex = 3
        Me.PictureBox5.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button90)
        Me.TabPage2.Controls.Add(Me.GroupBox20)
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Button30)
        Me.TabPage2.Controls.Add(Me.Button29)
        Me.TabPage2.Controls.Add(Me.Button27)
        Me.TabPage2.Controls.Add(Me.Button26)
        Me.TabPage2.Controls.Add(Me.Button25)
        Me.TabPage2.Controls.Add(Me.Button24)
        Me.TabPage2.Controls.Add(Me.Button23)
        Me.TabPage2.Controls.Add(Me.Button16)
        Me.TabPage2.Controls.Add(Me.Button15)
        Me.TabPage2.Controls.Add(Me.Button14)
        Me.TabPage2.Controls.Add(Me.Button13)
        Me.TabPage2.Controls.Add(Me.Button12)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Controls.Add(Me.PictureBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Signal Source"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button90
        '
        Me.Button90.Enabled = False
        Me.Button90.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.Location = New System.Drawing.Point(936, 6)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(160, 168)
        Me.Button90.TabIndex = 61
        Me.Button90.Text = "STOP"
        Me.Button90.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Button89)
        Me.GroupBox20.Controls.Add(Me.CheckBox8)
        Me.GroupBox20.Controls.Add(Me.Button88)
        Me.GroupBox20.Controls.Add(Me.Button87)
        Me.GroupBox20.Controls.Add(Me.Button86)
        Me.GroupBox20.Controls.Add(Me.Button85)
        Me.GroupBox20.Controls.Add(Me.Button84)
        Me.GroupBox20.Controls.Add(Me.Button83)
        Me.GroupBox20.Controls.Add(Me.Button82)
        Me.GroupBox20.Controls.Add(Me.Button81)
        Me.GroupBox20.Controls.Add(Me.Button80)
        Me.GroupBox20.Controls.Add(Me.Button79)
        Me.GroupBox20.Controls.Add(Me.Button78)
        Me.GroupBox20.Controls.Add(Me.Button77)
        Me.GroupBox20.Controls.Add(Me.Button76)
        Me.GroupBox20.Controls.Add(Me.Button75)
        Me.GroupBox20.Controls.Add(Me.Button74)
        Me.GroupBox20.Controls.Add(Me.Button73)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 180)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(757, 256)
        Me.GroupBox20.TabIndex = 60
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Frequency Presets"
        '
        'Button89
        '
        Me.Button89.Location = New System.Drawing.Point(568, 203)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(180, 40)
        Me.Button89.TabIndex = 17
        Me.Button89.Text = "SAVE"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(10, 226)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(186, 17)
        Me.CheckBox8.TabIndex = 16
        Me.CheckBox8.Text = "Enable Preset Programming Mode"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.Location = New System.Drawing.Point(568, 157)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(180, 40)
        Me.Button88.TabIndex = 15
        Me.Button88.Text = "138.000 MHz"
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.Location = New System.Drawing.Point(568, 111)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(180, 40)
        Me.Button87.TabIndex = 14
        Me.Button87.Text = "138.000 MHz"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button86
        '
        Me.Button86.Location = New System.Drawing.Point(568, 65)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(180, 40)
        Me.Button86.TabIndex = 13
        Me.Button86.Text = "138.000 MHz"
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.Location = New System.Drawing.Point(568, 19)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(180, 40)
        Me.Button85.TabIndex = 12
        Me.Button85.Text = "138.000 MHz"
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.Location = New System.Drawing.Point(382, 157)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(180, 40)
        Me.Button84.TabIndex = 11
        Me.Button84.Text = "138.000 MHz"
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Button83
        '
        Me.Button83.Location = New System.Drawing.Point(382, 111)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(180, 40)
        Me.Button83.TabIndex = 10
        Me.Button83.Text = "138.000 MHz"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.Location = New System.Drawing.Point(382, 65)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(180, 40)
        Me.Button82.TabIndex = 9
        Me.Button82.Text = "138.000 MHz"
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Button81
        '
        Me.Button81.Location = New System.Drawing.Point(382, 19)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(180, 40)
        Me.Button81.TabIndex = 8
        Me.Button81.Text = "138.000 MHz"
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Button80
        '
        Me.Button80.Location = New System.Drawing.Point(196, 157)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(180, 40)
        Me.Button80.TabIndex = 7
        Me.Button80.Text = "138.000 MHz"
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Button79
        '
        Me.Button79.Location = New System.Drawing.Point(196, 111)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(180, 40)
        Me.Button79.TabIndex = 6
        Me.Button79.Text = "138.000 MHz"
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Button78
        '
        Me.Button78.Location = New System.Drawing.Point(196, 65)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(180, 40)
        Me.Button78.TabIndex = 5
        Me.Button78.Text = "138.000 MHz"
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Button77
        '
        Me.Button77.Location = New System.Drawing.Point(196, 19)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(180, 40)
        Me.Button77.TabIndex = 4
        Me.Button77.Text = "138.000 MHz"
        Me.Button77.UseVisualStyleBackColor = True
        '
        'Button76
        '
        Me.Button76.Location = New System.Drawing.Point(10, 157)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(180, 40)
        Me.Button76.TabIndex = 3
        Me.Button76.Text = "138.000 MHz"
        Me.Button76.UseVisualStyleBackColor = True
        '
        'Button75
        '
        Me.Button75.Location = New System.Drawing.Point(10, 111)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(180, 40)
        Me.Button75.TabIndex = 2
        Me.Button75.Text = "138.000 MHz"
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Button74
        '
        Me.Button74.Location = New System.Drawing.Point(10, 65)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(180, 40)
        Me.Button74.TabIndex = 1
        Me.Button74.Text = "138.000 MHz"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.Location = New System.Drawing.Point(10, 19)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(180, 40)
        Me.Button73.TabIndex = 0
        Me.Button73.Text = "138.000 MHz"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(770, 6)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(160, 168)
        Me.Button9.TabIndex = 59
        Me.Button9.Text = "START"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Black
        Me.Label20.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(633, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 66)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "Hz"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(24, 135)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(55, 25)
        Me.Button30.TabIndex = 55
        Me.Button30.Text = "\/"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(85, 135)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(55, 25)
        Me.Button29.TabIndex = 54
        Me.Button29.Text = "\/"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(145, 135)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(55, 25)
        Me.Button27.TabIndex = 53
        Me.Button27.Text = "\/"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(206, 135)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(55, 25)
        Me.Button26.TabIndex = 52
        Me.Button26.Text = "\/"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(267, 135)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(55, 25)
        Me.Button25.TabIndex = 51
        Me.Button25.Text = "\/"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(328, 135)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(55, 25)
        Me.Button24.TabIndex = 50
        Me.Button24.Text = "\/"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(389, 135)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(55, 25)
        Me.Button23.TabIndex = 49
        Me.Button23.Text = "\/"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(389, 19)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(55, 25)
        Me.Button16.TabIndex = 48
        Me.Button16.Text = "/\"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(328, 19)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(55, 25)
        Me.Button15.TabIndex = 47
        Me.Button15.Text = "/\"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(267, 19)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(55, 25)
        Me.Button14.TabIndex = 46
        Me.Button14.Text = "/\"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(206, 19)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(55, 25)
        Me.Button13.TabIndex = 45
        Me.Button13.Text = "/\"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(146, 19)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(55, 25)
        Me.Button12.TabIndex = 44
        Me.Button12.Text = "/\"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(85, 19)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(55, 25)
        Me.Button11.TabIndex = 43
        Me.Button11.Text = "/\"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(24, 19)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(55, 25)
        Me.Button10.TabIndex = 42
        Me.Button10.Text = "/\"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Black
        Me.Label19.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(572, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 66)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "0"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Black
        Me.Label18.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Green
        Me.Label18.Location = New System.Drawing.Point(511, 57)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 66)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "0"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Black
        Me.Label17.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(450, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 66)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "0"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Black
        Me.Label16.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(389, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 66)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "0"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(328, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 66)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "0"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(267, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 66)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "0"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Black
        Me.Label13.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Lime
        Me.Label13.Location = New System.Drawing.Point(206, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 66)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "8"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Black
        Me.Label21.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Lime
        Me.Label21.Location = New System.Drawing.Point(146, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 66)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "3"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Black
        Me.Label22.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Lime
        Me.Label22.Location = New System.Drawing.Point(85, 57)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 66)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "1"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Black
        Me.Label23.Font = New System.Drawing.Font("Arial", 48.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(24, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 66)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "0"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(16, 47)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(739, 82)
        Me.PictureBox3.TabIndex = 57
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Gray
        Me.PictureBox4.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(758, 168)
        Me.PictureBox4.TabIndex = 58
        Me.PictureBox4.TabStop = False
        '
        'TabPage9
        '
        Me.TabPage9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage9.Controls.Add(Me.HScrollBar2)
        Me.TabPage9.Controls.Add(Me.Label124)
        Me.TabPage9.Controls.Add(Me.Label122)
        Me.TabPage9.Controls.Add(Me.Label120)
        Me.TabPage9.Controls.Add(Me.Label118)
        Me.TabPage9.Controls.Add(Me.Label117)
        Me.TabPage9.Controls.Add(Me.RadioButton5)
        Me.TabPage9.Controls.Add(Me.RadioButton4)
        Me.TabPage9.Controls.Add(Me.RadioButton3)
        Me.TabPage9.Controls.Add(Me.RadioButton2)
        Me.TabPage9.Controls.Add(Me.RadioButton1)
        Me.TabPage9.Controls.Add(Me.Button103)
        Me.TabPage9.Controls.Add(Me.Button107)
        Me.TabPage9.Controls.Add(Me.Label125)
        Me.TabPage9.Controls.Add(Me.TextBox88)
        Me.TabPage9.Controls.Add(Me.Label123)
        Me.TabPage9.Controls.Add(Me.TextBox87)
        Me.TabPage9.Controls.Add(Me.Label121)
        Me.TabPage9.Controls.Add(Me.TextBox86)
        Me.TabPage9.Controls.Add(Me.Label119)
        Me.TabPage9.Controls.Add(Me.TextBox85)
        Me.TabPage9.Controls.Add(Me.Label116)
        Me.TabPage9.Controls.Add(Me.TextBox84)
        Me.TabPage9.Controls.Add(Me.PictureBox10)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Harmonics Signal Source"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'HScrollBar2
        '
        Me.HScrollBar2.Location = New System.Drawing.Point(24, 564)
        Me.HScrollBar2.Name = "HScrollBar2"
        Me.HScrollBar2.Size = New System.Drawing.Size(999, 18)
        Me.HScrollBar2.TabIndex = 77
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Pink
        Me.Label124.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label124.Location = New System.Drawing.Point(151, 278)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(119, 15)
        Me.Label124.TabIndex = 75
        Me.Label124.Text = "Label124"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.Yellow
        Me.Label122.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label122.Location = New System.Drawing.Point(151, 211)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(119, 15)
        Me.Label122.TabIndex = 74
        Me.Label122.Text = "Label122"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Orange
        Me.Label120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label120.Location = New System.Drawing.Point(151, 144)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(119, 15)
        Me.Label120.TabIndex = 73
        Me.Label120.Text = "Label120"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Red
        Me.Label118.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label118.Location = New System.Drawing.Point(151, 77)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(119, 15)
        Me.Label118.TabIndex = 72
        Me.Label118.Text = "Label118"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.White
        Me.Label117.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label117.Location = New System.Drawing.Point(151, 10)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(119, 15)
        Me.Label117.TabIndex = 71
        Me.Label117.Text = "Label117"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(24, 271)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton5.TabIndex = 68
        Me.RadioButton5.Text = "5th Harmonic"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(24, 204)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton4.TabIndex = 67
        Me.RadioButton4.Text = "4th Harmonic"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(24, 137)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton3.TabIndex = 66
        Me.RadioButton3.Text = "3rd Harmonic"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(24, 70)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton2.TabIndex = 65
        Me.RadioButton2.Text = "2nd Harmonic"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(24, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(86, 17)
        Me.RadioButton1.TabIndex = 64
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Fundamental"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button103
        '
        Me.Button103.Enabled = False
        Me.Button103.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button103.Location = New System.Drawing.Point(541, 26)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(160, 121)
        Me.Button103.TabIndex = 63
        Me.Button103.Text = "OFF"
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button107
        '
        Me.Button107.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button107.Location = New System.Drawing.Point(375, 26)
        Me.Button107.Name = "Button107"
        Me.Button107.Size = New System.Drawing.Size(160, 121)
        Me.Button107.TabIndex = 62
        Me.Button107.Text = "ON"
        Me.Button107.UseVisualStyleBackColor = True
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(277, 298)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(50, 31)
        Me.Label125.TabIndex = 13
        Me.Label125.Text = "Hz"
        '
        'TextBox88
        '
        Me.TextBox88.BackColor = System.Drawing.Color.LimeGreen
        Me.TextBox88.Enabled = False
        Me.TextBox88.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox88.Location = New System.Drawing.Point(24, 294)
        Me.TextBox88.Name = "TextBox88"
        Me.TextBox88.Size = New System.Drawing.Size(246, 38)
        Me.TextBox88.TabIndex = 12
        Me.TextBox88.Text = "5000000000"
        Me.TextBox88.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(277, 231)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(50, 31)
        Me.Label123.TabIndex = 10
        Me.Label123.Text = "Hz"
        '
        'TextBox87
        '
        Me.TextBox87.BackColor = System.Drawing.Color.LimeGreen
        Me.TextBox87.Enabled = False
        Me.TextBox87.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox87.Location = New System.Drawing.Point(24, 227)
        Me.TextBox87.Name = "TextBox87"
        Me.TextBox87.Size = New System.Drawing.Size(246, 38)
        Me.TextBox87.TabIndex = 9
        Me.TextBox87.Text = "4000000000"
        Me.TextBox87.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(277, 164)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(50, 31)
        Me.Label121.TabIndex = 7
        Me.Label121.Text = "Hz"
        '
        'TextBox86
        '
        Me.TextBox86.BackColor = System.Drawing.Color.LimeGreen
        Me.TextBox86.Enabled = False
        Me.TextBox86.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox86.Location = New System.Drawing.Point(24, 160)
        Me.TextBox86.Name = "TextBox86"
        Me.TextBox86.Size = New System.Drawing.Size(246, 38)
        Me.TextBox86.TabIndex = 6
        Me.TextBox86.Text = "3000000000"
        Me.TextBox86.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(277, 97)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(50, 31)
        Me.Label119.TabIndex = 4
        Me.Label119.Text = "Hz"
        '
        'TextBox85
        '
        Me.TextBox85.BackColor = System.Drawing.Color.LimeGreen
        Me.TextBox85.Enabled = False
        Me.TextBox85.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox85.Location = New System.Drawing.Point(24, 93)
        Me.TextBox85.Name = "TextBox85"
        Me.TextBox85.Size = New System.Drawing.Size(246, 38)
        Me.TextBox85.TabIndex = 3
        Me.TextBox85.Text = "2000000000"
        Me.TextBox85.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(277, 30)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(50, 31)
        Me.Label116.TabIndex = 1
        Me.Label116.Text = "Hz"
        '
        'TextBox84
        '
        Me.TextBox84.BackColor = System.Drawing.Color.LimeGreen
        Me.TextBox84.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox84.Location = New System.Drawing.Point(24, 26)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.Size = New System.Drawing.Size(246, 38)
        Me.TextBox84.TabIndex = 0
        Me.TextBox84.Text = "1000000000"
        Me.TextBox84.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(24, 353)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(1000, 200)
        Me.PictureBox10.TabIndex = 76
        Me.PictureBox10.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label127)
        Me.TabPage5.Controls.Add(Me.Label99)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Sweep Generator"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.Black
        Me.Label127.Font = New System.Drawing.Font("Courier New", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.Lime
        Me.Label127.Location = New System.Drawing.Point(757, 265)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(157, 70)
        Me.Label127.TabIndex = 17
        Me.Label127.Text = "MHz"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Black
        Me.Label99.Font = New System.Drawing.Font("Courier New", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Lime
        Me.Label99.Location = New System.Drawing.Point(227, 265)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(533, 70)
        Me.Label99.TabIndex = 16
        Me.Label99.Text = "0.000"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label126)
        Me.GroupBox6.Controls.Add(Me.ComboBox7)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.TextBox19)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.TextBox18)
        Me.GroupBox6.Controls.Add(Me.TextBox17)
        Me.GroupBox6.Controls.Add(Me.TextBox16)
        Me.GroupBox6.Controls.Add(Me.Button33)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1136, 253)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Sweep Generator"
        '
        'Label126
        '
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(224, 222)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(334, 25)
        Me.Label126.TabIndex = 10
        Me.Label126.Text = "Label126"
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"Fundamental", "2nd Harmonic", "3rd Harmonic", "4th Harmonic", "5th Harmonic"})
        Me.ComboBox7.Location = New System.Drawing.Point(224, 182)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(334, 37)
        Me.ComboBox7.TabIndex = 9
        Me.ComboBox7.Text = "Fundamental"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(277, 148)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(121, 25)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "Pause (ms)"
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox19.Location = New System.Drawing.Point(404, 145)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Size = New System.Drawing.Size(154, 31)
        Me.TextBox19.TabIndex = 7
        Me.TextBox19.Text = "100"
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(278, 111)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(120, 25)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "Step (MHz)"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(176, 74)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(222, 25)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "End Frequency (MHz)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(169, 37)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(229, 25)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "Start Frequency (MHz)"
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox18.Location = New System.Drawing.Point(404, 108)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(154, 31)
        Me.TextBox18.TabIndex = 3
        Me.TextBox18.Text = "5.000"
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox17.Location = New System.Drawing.Point(404, 71)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(154, 31)
        Me.TextBox17.TabIndex = 2
        Me.TextBox17.Text = "4400.000"
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox16.Location = New System.Drawing.Point(404, 34)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(154, 31)
        Me.TextBox16.TabIndex = 1
        Me.TextBox16.Text = "138.000"
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(817, 34)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(184, 142)
        Me.Button33.TabIndex = 0
        Me.Button33.Text = "START"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Power Meter"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label59)
        Me.GroupBox7.Controls.Add(Me.ComboBox2)
        Me.GroupBox7.Controls.Add(Me.TextBox61)
        Me.GroupBox7.Controls.Add(Me.Label58)
        Me.GroupBox7.Controls.Add(Me.TextBox60)
        Me.GroupBox7.Controls.Add(Me.Label57)
        Me.GroupBox7.Controls.Add(Me.Label51)
        Me.GroupBox7.Controls.Add(Me.Label50)
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.Label48)
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Controls.Add(Me.TextBox22)
        Me.GroupBox7.Controls.Add(Me.TextBox23)
        Me.GroupBox7.Controls.Add(Me.Button34)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(668, 549)
        Me.GroupBox7.TabIndex = 18
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Power Meter"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(211, 127)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(95, 25)
        Me.Label59.TabIndex = 24
        Me.Label59.Text = "Samples"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.LightBlue
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"100", "200", "250", "500", "1000"})
        Me.ComboBox2.Location = New System.Drawing.Point(312, 124)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ComboBox2.Size = New System.Drawing.Size(104, 33)
        Me.ComboBox2.TabIndex = 23
        Me.ComboBox2.Text = "500"
        '
        'TextBox61
        '
        Me.TextBox61.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox61.Enabled = False
        Me.TextBox61.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox61.Location = New System.Drawing.Point(312, 232)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(104, 31)
        Me.TextBox61.TabIndex = 22
        Me.TextBox61.Text = "-"
        Me.TextBox61.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(181, 235)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(125, 25)
        Me.Label58.TabIndex = 21
        Me.Label58.Text = "RBW (MHz)"
        '
        'TextBox60
        '
        Me.TextBox60.BackColor = System.Drawing.Color.PeachPuff
        Me.TextBox60.Enabled = False
        Me.TextBox60.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox60.Location = New System.Drawing.Point(312, 195)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(104, 31)
        Me.TextBox60.TabIndex = 20
        Me.TextBox60.Text = "-"
        Me.TextBox60.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(89, 198)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(217, 25)
        Me.Label57.TabIndex = 19
        Me.Label57.Text = "Integration BW (MHz)"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(457, 418)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(145, 73)
        Me.Label51.TabIndex = 18
        Me.Label51.Text = "mW"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(457, 337)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(164, 73)
        Me.Label50.TabIndex = 17
        Me.Label50.Text = "dBm"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Black
        Me.Label47.Font = New System.Drawing.Font("Courier New", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Red
        Me.Label47.Location = New System.Drawing.Point(76, 424)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(375, 70)
        Me.Label47.TabIndex = 16
        Me.Label47.Text = "0"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Black
        Me.Label46.Font = New System.Drawing.Font("Courier New", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Red
        Me.Label46.Location = New System.Drawing.Point(76, 343)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(375, 70)
        Me.Label46.TabIndex = 15
        Me.Label46.Text = "0"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(84, 87)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(222, 25)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = "End Frequency (MHz)"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(77, 53)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(229, 25)
        Me.Label49.TabIndex = 13
        Me.Label49.Text = "Start Frequency (MHz)"
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox22.Location = New System.Drawing.Point(312, 87)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(104, 31)
        Me.TextBox22.TabIndex = 11
        Me.TextBox22.Text = "4400.000"
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.Color.LightBlue
        Me.TextBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox23.Location = New System.Drawing.Point(312, 50)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(104, 31)
        Me.TextBox23.TabIndex = 10
        Me.TextBox23.Text = "138.000"
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button34
        '
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(433, 50)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(184, 68)
        Me.Button34.TabIndex = 9
        Me.Button34.Text = "MEASURE"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.TextBox91)
        Me.TabPage10.Controls.Add(Me.GroupBox27)
        Me.TabPage10.Controls.Add(Me.CheckBox18)
        Me.TabPage10.Controls.Add(Me.GroupBox25)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Calibration"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TextBox91
        '
        Me.TextBox91.Location = New System.Drawing.Point(395, 23)
        Me.TextBox91.Multiline = True
        Me.TextBox91.Name = "TextBox91"
        Me.TextBox91.ReadOnly = True
        Me.TextBox91.Size = New System.Drawing.Size(364, 180)
        Me.TextBox91.TabIndex = 14
        Me.TextBox91.Text = resources.GetString("TextBox91.Text")
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Button111)
        Me.GroupBox27.Controls.Add(Me.TextBox90)
        Me.GroupBox27.Controls.Add(Me.Label131)
        Me.GroupBox27.Location = New System.Drawing.Point(6, 311)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(383, 53)
        Me.GroupBox27.TabIndex = 13
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Compensate Attenuation"
        '
        'Button111
        '
        Me.Button111.Location = New System.Drawing.Point(317, 22)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(57, 20)
        Me.Button111.TabIndex = 2
        Me.Button111.Text = "SAVE"
        Me.Button111.UseVisualStyleBackColor = True
        '
        'TextBox90
        '
        Me.TextBox90.Location = New System.Drawing.Point(241, 22)
        Me.TextBox90.Name = "TextBox90"
        Me.TextBox90.Size = New System.Drawing.Size(70, 20)
        Me.TextBox90.TabIndex = 1
        Me.TextBox90.Text = "0"
        Me.TextBox90.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(144, 25)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(91, 13)
        Me.Label131.TabIndex = 0
        Me.Label131.Text = "Shift samples (dB)"
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(6, 370)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(312, 17)
        Me.CheckBox18.TabIndex = 11
        Me.CheckBox18.Text = "Use Error Map Compensation and Attenuation Compensation"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.PictureBox9)
        Me.GroupBox25.Controls.Add(Me.Button110)
        Me.GroupBox25.Controls.Add(Me.ListBox5)
        Me.GroupBox25.Controls.Add(Me.Button109)
        Me.GroupBox25.Controls.Add(Me.Button108)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 17)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(383, 288)
        Me.GroupBox25.TabIndex = 10
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Error Map"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = My.Resources.Resources.Attenuator
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Location = New System.Drawing.Point(6, 19)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(368, 121)
        Me.PictureBox9.TabIndex = 14
        Me.PictureBox9.TabStop = False
        '
        'Button110
        '
        Me.Button110.Location = New System.Drawing.Point(6, 146)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(223, 40)
        Me.Button110.TabIndex = 7
        Me.Button110.Text = "Start new Error Map"
        Me.Button110.UseVisualStyleBackColor = True
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.Location = New System.Drawing.Point(235, 146)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(139, 134)
        Me.ListBox5.TabIndex = 6
        '
        'Button109
        '
        Me.Button109.Enabled = False
        Me.Button109.Location = New System.Drawing.Point(6, 192)
        Me.Button109.Name = "Button109"
        Me.Button109.Size = New System.Drawing.Size(223, 40)
        Me.Button109.TabIndex = 1
        Me.Button109.Text = "Add sweep saved in CSV format"
        Me.Button109.UseVisualStyleBackColor = True
        '
        'Button108
        '
        Me.Button108.Enabled = False
        Me.Button108.Location = New System.Drawing.Point(6, 238)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(223, 40)
        Me.Button108.TabIndex = 0
        Me.Button108.Text = "Create Error Map"
        Me.Button108.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox22)
        Me.TabPage3.Controls.Add(Me.GroupBox19)
        Me.TabPage3.Controls.Add(Me.GroupBox18)
        Me.TabPage3.Controls.Add(Me.GroupBox14)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1252, 688)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Setup"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Button100)
        Me.GroupBox22.Location = New System.Drawing.Point(423, 569)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(98, 116)
        Me.GroupBox22.TabIndex = 5
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Customization"
        '
        'Button100
        '
        Me.Button100.Location = New System.Drawing.Point(6, 19)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(86, 42)
        Me.Button100.TabIndex = 4
        Me.Button100.Text = "Set Spectrum Colours"
        Me.Button100.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Button72)
        Me.GroupBox19.Controls.Add(Me.TextBox77)
        Me.GroupBox19.Controls.Add(Me.TextBox78)
        Me.GroupBox19.Controls.Add(Me.Label96)
        Me.GroupBox19.Controls.Add(Me.Label97)
        Me.GroupBox19.Location = New System.Drawing.Point(255, 3)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(265, 131)
        Me.GroupBox19.TabIndex = 44
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Satellite Identificaton"
        '
        'Button72
        '
        Me.Button72.Location = New System.Drawing.Point(157, 81)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(103, 42)
        Me.Button72.TabIndex = 28
        Me.Button72.Text = "SAVE"
    End Sub

End Class
