Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.TextBox10)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox11)
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.TextBox12)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.TextBox7)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.TextBox9)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(231, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(443, 139)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Materials"
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Checked = True
        Me.CheckBox20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox20.Location = New System.Drawing.Point(235, 10)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox20.TabIndex = 50
        Me.CheckBox20.Text = "FFT"
        Me.ToolTip1.SetToolTip(Me.CheckBox20, "Link to Auto Gain for FFT")
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox19.Location = New System.Drawing.Point(214, 29)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(138, 16)
        Me.CheckBox19.TabIndex = 53
        Me.CheckBox19.Text = "Ideal Damper/Backing"
        Me.ToolTip1.SetToolTip(Me.CheckBox19, "Ideal Backing=Z X'tal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for Receive")
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label38.Location = New System.Drawing.Point(173, 8)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(182, 1)
        Me.Label38.TabIndex = 75
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label20.Location = New System.Drawing.Point(353, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(2, 50)
        Me.Label20.TabIndex = 74
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(326, 116)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(31, 16)
        Me.CheckBox16.TabIndex = 58
        Me.CheckBox16.Text = "X"
        Me.ToolTip1.SetToolTip(Me.CheckBox16, "Invert Amp. Input Display")
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label17.Location = New System.Drawing.Point(327, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 1)
        Me.Label17.TabIndex = 72
        '
        'TextBox41
        '
        Me.TextBox41.Enabled = False
        Me.TextBox41.Location = New System.Drawing.Point(267, 115)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(33, 19)
        Me.TextBox41.TabIndex = 41
        Me.TextBox41.Text = "0.00"
        Me.TextBox41.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox41, "% of fiber material area" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vs. hole area" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for two mat" & _
                "erial composite")
        '
        'TextBox40
        '
        Me.TextBox40.Enabled = False
        Me.TextBox40.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox40.Location = New System.Drawing.Point(397, 7)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(40, 18)
        Me.TextBox40.TabIndex = 70
        Me.TextBox40.Text = "1"
        Me.TextBox40.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox40, "Gain:Generated Pressure")
        '
        'TextBox39
        '
        Me.TextBox39.Enabled = False
        Me.TextBox39.Location = New System.Drawing.Point(298, 115)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(29, 19)
        Me.TextBox39.TabIndex = 42
        Me.TextBox39.Text = "0.05"
        Me.TextBox39.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox39, "Distribution of velocity for fiber material  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delay from #1material is set by Object T" & _
                "h." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TextBox38
        '
        Me.TextBox38.Enabled = False
        Me.TextBox38.HideSelection = False
        Me.TextBox38.Location = New System.Drawing.Point(238, 115)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(29, 19)
        Me.TextBox38.TabIndex = 40
        Me.TextBox38.Text = "0.01"
        Me.TextBox38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox38, "Distribution of velocity ,base material")
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(195, 115)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(46, 16)
        Me.CheckBox13.TabIndex = 57
        Me.CheckBox13.Text = "ATT"
        Me.ToolTip1.SetToolTip(Me.CheckBox13, "Attenuation of material" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Object Th is used as delay for material#2")
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'TextBox36
        '
        Me.TextBox36.Enabled = False
        Me.TextBox36.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox36.Location = New System.Drawing.Point(397, 120)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(40, 18)
        Me.TextBox36.TabIndex = 60
        Me.TextBox36.Text = "1"
        Me.TextBox36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox36, "Gain:Input to AMP")
        '
        'TextBox35
        '
        Me.TextBox35.Enabled = False
        Me.TextBox35.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox35.Location = New System.Drawing.Point(397, 104)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(40, 18)
        Me.TextBox35.TabIndex = 59
        Me.TextBox35.Text = "1"
        Me.TextBox35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox35, "Gain:Input to X'tal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TextBox34
        '
        Me.TextBox34.Enabled = False
        Me.TextBox34.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox34.Location = New System.Drawing.Point(397, 88)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(40, 18)
        Me.TextBox34.TabIndex = 58
        Me.TextBox34.Text = "1"
        Me.TextBox34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox34, "Gain:Input to Delay" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TextBox33
        '
        Me.TextBox33.Enabled = False
        Me.TextBox33.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox33.Location = New System.Drawing.Point(397, 72)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(40, 18)
        Me.TextBox33.TabIndex = 57
        Me.TextBox33.Text = "1"
        Me.TextBox33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox33, "Gain:Input to Couplant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Fuchsia
        Me.Label37.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label37.Location = New System.Drawing.Point(353, 87)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(2, 40)
        Me.Label37.TabIndex = 56
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Fuchsia
        Me.Label36.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label36.Location = New System.Drawing.Point(216, 112)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(136, 1)
        Me.Label36.TabIndex = 55
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(357, 105)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(39, 10)
        Me.Label32.TabIndex = 54
        Me.Label32.Text = "X'tal"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DarkRed
        Me.Label29.Location = New System.Drawing.Point(357, 85)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 10)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "Couplant"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(357, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(39, 10)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "Maching"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Black
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(357, 115)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(39, 25)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = "Backing"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Silver
        Me.Label28.ForeColor = System.Drawing.Color.Maroon
        Me.Label28.Location = New System.Drawing.Point(357, 63)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 23)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Object"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DarkRed
        Me.Label27.Location = New System.Drawing.Point(357, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 10)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "Couplant"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(357, 45)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 10)
        Me.Label26.TabIndex = 48
        Me.Label26.Text = "Maching"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(357, 29)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 16)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "X'tal"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Black
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(357, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 18)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "Backing"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox8.Location = New System.Drawing.Point(236, 93)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox8.TabIndex = 56
        Me.CheckBox8.Text = "Diff."
        Me.ToolTip1.SetToolTip(Me.CheckBox8, "Different thickness of Couplant")
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox7.Location = New System.Drawing.Point(236, 71)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox7.TabIndex = 55
        Me.CheckBox7.Text = "Diff."
        Me.ToolTip1.SetToolTip(Me.CheckBox7, "Different thickness of Delay/Maching Layer")
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'TextBox30
        '
        Me.TextBox30.Enabled = False
        Me.TextBox30.ForeColor = System.Drawing.Color.Fuchsia
        Me.TextBox30.Location = New System.Drawing.Point(199, 90)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(34, 19)
        Me.TextBox30.TabIndex = 36
        Me.TextBox30.Text = "0.05"
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox30, "Couplant Thickness" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on Receiving X'ducer")
        '
        'TextBox29
        '
        Me.TextBox29.Enabled = False
        Me.TextBox29.ForeColor = System.Drawing.Color.Fuchsia
        Me.TextBox29.Location = New System.Drawing.Point(199, 68)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(34, 19)
        Me.TextBox29.TabIndex = 35
        Me.TextBox29.Text = "0.10"
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox29, "Delay/Maching Layer Thickness" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on Receiving X'ducer")
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label23.Location = New System.Drawing.Point(193, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 12)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Th（λ）"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox6.Location = New System.Drawing.Point(236, 51)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox6.TabIndex = 54
        Me.CheckBox6.Text = "Diff."
        Me.ToolTip1.SetToolTip(Me.CheckBox6, "Different thickness of X'tal")
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'TextBox28
        '
        Me.TextBox28.Enabled = False
        Me.TextBox28.ForeColor = System.Drawing.Color.Fuchsia
        Me.TextBox28.Location = New System.Drawing.Point(199, 48)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(34, 19)
        Me.TextBox28.TabIndex = 34
        Me.TextBox28.Text = "0.10"
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox28, "X'tal thickness for Receiver")
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(285, 90)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton9.TabIndex = 37
        Me.RadioButton9.Text = "Not Use"
        Me.ToolTip1.SetToolTip(Me.RadioButton9, "Not Use Couplant and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delay/Maching Layer")
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(285, 71)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(72, 16)
        Me.RadioButton8.TabIndex = 36
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "UseDelay"
        Me.ToolTip1.SetToolTip(Me.RadioButton8, "Use Delay/Maching Layer Only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not use Couplant")
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Location = New System.Drawing.Point(285, 53)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(61, 16)
        Me.RadioButton7.TabIndex = 35
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Use All"
        Me.ToolTip1.SetToolTip(Me.RadioButton7, "Use Couplant and Delay/Maching Layer")
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(281, 10)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(75, 16)
        Me.CheckBox2.TabIndex = 51
        Me.CheckBox2.Text = "Auto Gain"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TextBox23
        '
        Me.TextBox23.Enabled = False
        Me.TextBox23.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox23.Location = New System.Drawing.Point(397, 56)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(40, 18)
        Me.TextBox23.TabIndex = 33
        Me.TextBox23.Text = "1"
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox23, "Gain:Output from Couiplant")
        '
        'TextBox22
        '
        Me.TextBox22.Enabled = False
        Me.TextBox22.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox22.Location = New System.Drawing.Point(397, 40)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(40, 18)
        Me.TextBox22.TabIndex = 32
        Me.TextBox22.Text = "1"
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox22, "Gain:Output from Delay")
        '
        'TextBox21
        '
        Me.TextBox21.Enabled = False
        Me.TextBox21.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox21.Location = New System.Drawing.Point(397, 24)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(40, 18)
        Me.TextBox21.TabIndex = 31
        Me.TextBox21.Text = "1"
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox21, "Gain:Output Pressure")
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(68, 27)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(39, 19)
        Me.TextBox18.TabIndex = 27
        Me.TextBox18.Text = "1500"
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox19
        '
        Me.TextBox19.ForeColor = System.Drawing.Color.Red
        Me.TextBox19.Location = New System.Drawing.Point(113, 27)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(40, 19)
        Me.TextBox19.TabIndex = 24
        Me.TextBox19.Text = "8.0"
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 24)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Damper/Backing"
        '
        'TextBox20
        '
        Me.TextBox20.Enabled = False
        Me.TextBox20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox20.Location = New System.Drawing.Point(159, 27)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(34, 19)
        Me.TextBox20.TabIndex = 29
        Me.TextBox20.Text = "50.00"
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(195, 29)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Ideal Backing=Z X'tal for transmit")
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(680, 144)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(47, 16)
        Me.CheckBox11.TabIndex = 64
        Me.CheckBox11.Text = "ABS"
        Me.ToolTip1.SetToolTip(Me.CheckBox11, "Absolute of both peek of negative and Positive")
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(680, 120)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 20)
        Me.Button3.TabIndex = 34
        Me.Button3.Text = "Th. vs Peak"
        Me.ToolTip1.SetToolTip(Me.Button3, "Calc.Thickness vs Peak" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of Delay/Maching Layer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or Cou" & _
                "planmt")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(680, 80)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(85, 16)
        Me.CheckBox10.TabIndex = 63
        Me.CheckBox10.Text = "Delay/Coup"
        Me.ToolTip1.SetToolTip(Me.CheckBox10, "Select Delay/Maching Layer or  Couplant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for bext/peek")
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(710, 166)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(57, 20)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "Disp vs"
        Me.ToolTip1.SetToolTip(Me.Button6, "Desplay chart of Thickness/Z vs Peak")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(1120, 256)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(107, 16)
        Me.CheckBox3.TabIndex = 45
        Me.CheckBox3.Text = "Calc Backwords"
        Me.ToolTip1.SetToolTip(Me.CheckBox3, "Reverse")
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1128, 226)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 24)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Calculator"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(25, 163)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 24)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "Calc.and Dsp."
        Me.ToolTip1.SetToolTip(Me.Button2, "Calc.and Dsplay Waveforms")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Process1
        '
        Me.Process1.StartInfo.Domain = ""
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = ""
        Me.Process1.SynchronizingObject = Me
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 196)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1120, 196)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(106, 24)
        Me.Button4.TabIndex = 35
        Me.Button4.Text = "Test Write Graph"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(12, 326)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox2.TabIndex = 36
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(12, 465)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox3.TabIndex = 37
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(12, 604)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox4.TabIndex = 38
        Me.PictureBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(215, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 12)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Width"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(247, 167)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(34, 19)
        Me.TextBox15.TabIndex = 37
        Me.TextBox15.Text = "16"
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox15, "Time Axis Disp Area" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "= * cycle")
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(370, 169)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(45, 16)
        Me.CheckBox4.TabIndex = 59
        Me.CheckBox4.Text = "FFT"
        Me.ToolTip1.SetToolTip(Me.CheckBox4, "Calc. and Disp FFT result" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when <Calc and Disp.> pusshed")
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(92, 145)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(90, 16)
        Me.CheckBox5.TabIndex = 48
        Me.CheckBox5.Text = "No Comment"
        Me.ToolTip1.SetToolTip(Me.CheckBox5, "No Comments on Graph")
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(64, 143)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(25, 19)
        Me.TextBox26.TabIndex = 23
        Me.TextBox26.Text = "16"
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox26, "Refrection number at border")
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(281, 167)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(19, 19)
        Me.TextBox27.TabIndex = 38
        Me.TextBox27.Text = "1"
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox27, "Large Vertical Sale Pitch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1=one cycle")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 146)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 12)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "Repeat #"
        Me.ToolTip1.SetToolTip(Me.Label22, "Delay of Pulser" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Electric delay from Internal Trigger" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(412, 169)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox9.TabIndex = 60
        Me.CheckBox9.Text = "LOG/LIN"
        Me.ToolTip1.SetToolTip(Me.CheckBox9, "LOG or Linear Vertical Scale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for FFT result chart")
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.Honeydew
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(477, 163)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(96, 28)
        Me.ListBox1.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.ListBox1, "Select data")
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.Beige
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(614, 163)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.ScrollAlwaysVisible = True
        Me.ListBox2.Size = New System.Drawing.Size(96, 28)
        Me.ListBox2.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.ListBox2, "Select data")
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(680, 33)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 20)
        Me.Button5.TabIndex = 64
        Me.Button5.Text = "Ideal condition"
        Me.ToolTip1.SetToolTip(Me.Button5, "Put zero to tr,tf,trf,Zo*Co " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and 1000 to Co*Zin" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or R" & _
                "eturn")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.BackColor = System.Drawing.Color.Beige
        Me.CheckBox12.Location = New System.Drawing.Point(576, 170)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(38, 16)
        Me.CheckBox12.TabIndex = 61
        Me.CheckBox12.Text = "vs."
        Me.ToolTip1.SetToolTip(Me.CheckBox12, "Disp last peek vs th. Only")
        Me.CheckBox12.UseVisualStyleBackColor = False
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(181, 145)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(44, 16)
        Me.CheckBox14.TabIndex = 49
        Me.CheckBox14.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.CheckBox14, "Not Clear Graphs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Add Liness")
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(644, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "MAX= MIN="
        Me.ToolTip1.SetToolTip(Me.Label19, "Delay of Pulser" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Electric delay from Internal Trigger" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(680, 98)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(74, 20)
        Me.Button7.TabIndex = 70
        Me.Button7.Text = "Z. vs Peak"
        Me.ToolTip1.SetToolTip(Me.Button7, "Calc.Z vs Peak of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delay/Maching Layer or Couplanmt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "V" & _
                "alue changes Current/10 to Current*10")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(163, 165)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(54, 20)
        Me.Button8.TabIndex = 71
        Me.Button8.Text = "Display"
        Me.ToolTip1.SetToolTip(Me.Button8, "Desplay Graph of Waves ")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(680, 54)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(74, 20)
        Me.Button9.TabIndex = 72
        Me.Button9.Text = "best Z"
        Me.ToolTip1.SetToolTip(Me.Button9, "Calc.best Z of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delay/Maching Layer and Couplanmt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Va" & _
                "lue changes Current/10 to Current*10")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(724, 144)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(51, 16)
        Me.CheckBox15.TabIndex = 73
        Me.CheckBox15.Text = "Show"
        Me.ToolTip1.SetToolTip(Me.CheckBox15, "Show all waves in process" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'TextBox42
        '
        Me.TextBox42.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox42.Location = New System.Drawing.Point(760, 209)
        Me.TextBox42.Multiline = True
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.ReadOnly = True
        Me.TextBox42.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox42.Size = New System.Drawing.Size(345, 354)
        Me.TextBox42.TabIndex = 74
        Me.TextBox42.Text = "comment"
        Me.ToolTip1.SetToolTip(Me.TextBox42, "Comment will be saved when ""Save Status""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DubleClick for hide")
        '
        'TextBox43
        '
        Me.TextBox43.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox43.Location = New System.Drawing.Point(769, 54)
        Me.TextBox43.Multiline = True
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox43.Size = New System.Drawing.Size(227, 136)
        Me.TextBox43.TabIndex = 75
        Me.TextBox43.Text = resources.GetString("TextBox43.Text")
        Me.ToolTip1.SetToolTip(Me.TextBox43, resources.GetString("TextBox43.ToolTip"))
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(788, 33)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(95, 16)
        Me.CheckBox18.TabIndex = 62
        Me.CheckBox18.Text = "Control Script"
        Me.ToolTip1.SetToolTip(Me.CheckBox18, "Save with Control Text")
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(889, 29)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(47, 22)
        Me.Button10.TabIndex = 77
        Me.Button10.Text = "Test"
        Me.ToolTip1.SetToolTip(Me.Button10, "Text Script")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(540, 2)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(23, 19)
        Me.Button11.TabIndex = 78
        Me.Button11.Text = "<"
        Me.ToolTip1.SetToolTip(Me.Button11, "move Left")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(565, 2)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(23, 19)
        Me.Button12.TabIndex = 79
        Me.Button12.Text = ">"
        Me.ToolTip1.SetToolTip(Me.Button12, "move Right")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(515, 2)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(23, 19)
        Me.Button13.TabIndex = 80
        Me.Button13.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button13, "Hide/Show Comment box")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(590, 2)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(23, 19)
        Me.Button14.TabIndex = 81
        Me.Button14.Text = "U"
        Me.ToolTip1.SetToolTip(Me.Button14, "move Up")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(615, 2)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(23, 19)
        Me.Button15.TabIndex = 82
        Me.Button15.Text = "D"
        Me.ToolTip1.SetToolTip(Me.Button15, "move Down")
        Me.Button15.UseVisualStyleBackColor = True
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(46, 94)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(29, 19)
        Me.TextBox44.TabIndex = 44
        Me.TextBox44.Text = "0.5"
        Me.TextBox44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox44, "Volume Ratio of higher velocity base material")
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(2, 58)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(77, 16)
        Me.RadioButton21.TabIndex = 72
        Me.RadioButton21.Text = "Boltmann2"
        Me.ToolTip1.SetToolTip(Me.RadioButton21, "Energy")
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 97)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(38, 12)
        Me.Label40.TabIndex = 73
        Me.Label40.Text = "Ratio="
        Me.ToolTip1.SetToolTip(Me.Label40, "Ratio of Higher Velocity Material")
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(7, 117)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(35, 12)
        Me.Label41.TabIndex = 75
        Me.Label41.Text = "Shift="
        Me.ToolTip1.SetToolTip(Me.Label41, "Shift Left Waveform")
        '
        'TextBox45
        '
        Me.TextBox45.Location = New System.Drawing.Point(47, 114)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(29, 19)
        Me.TextBox45.TabIndex = 45
        Me.TextBox45.Text = "0"
        Me.TextBox45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox45, "Shift 2nd Pos.")
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(4, 135)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(40, 22)
        Me.Button16.TabIndex = 78
        Me.Button16.Text = "Disp"
        Me.ToolTip1.SetToolTip(Me.Button16, "Disp Selected Distribution")
        Me.Button16.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(47, 138)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(40, 16)
        Me.CheckBox21.TabIndex = 79
        Me.CheckBox21.Text = "Fix"
        Me.ToolTip1.SetToolTip(Me.CheckBox21, "Fix for Glaph")
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(110, 163)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(54, 24)
        Me.Button17.TabIndex = 84
        Me.Button17.Text = "Receive"
        Me.ToolTip1.SetToolTip(Me.Button17, "Calc.and Dsplay Waveforms" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Receive Only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(10, 18)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(95, 24)
        Me.Button18.TabIndex = 85
        Me.Button18.Text = "Rev.Calc  Disp"
        Me.ToolTip1.SetToolTip(Me.Button18, "Rev.Calc.and Dsplay Waveforms" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Receive Only" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Button18.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox66)
        Me.GroupBox4.Controls.Add(Me.RadioButton25)
        Me.GroupBox4.Controls.Add(Me.Button19)
        Me.GroupBox4.Controls.Add(Me.RadioButton24)
        Me.GroupBox4.Controls.Add(Me.RadioButton23)
        Me.GroupBox4.Controls.Add(Me.Button18)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(1100, 30)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(106, 160)
        Me.GroupBox4.TabIndex = 85
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "*Receive"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "Decombolution for Receive to Input Pressure")
        '
        'TextBox66
        '
        Me.TextBox66.ForeColor = System.Drawing.Color.Black
        Me.TextBox66.Location = New System.Drawing.Point(28, 42)
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(32, 19)
        Me.TextBox66.TabIndex = 105
        Me.TextBox66.Text = "0.98"
        Me.TextBox66.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox66, "Convergence Factor")
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(10, 136)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(78, 16)
        Me.RadioButton25.TabIndex = 90
        Me.RadioButton25.Text = "*Substruct"
        Me.ToolTip1.SetToolTip(Me.RadioButton25, "Reverse Convolution by Substruct")
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(11, 74)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(95, 24)
        Me.Button19.TabIndex = 89
        Me.Button19.Text = "Calc Freq.Res."
        Me.ToolTip1.SetToolTip(Me.Button19, "Calc.and Disp Freq.Responce")
        Me.Button19.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Checked = True
        Me.RadioButton24.Location = New System.Drawing.Point(10, 118)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(63, 16)
        Me.RadioButton24.TabIndex = 88
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "*Jacobi"
        Me.ToolTip1.SetToolTip(Me.RadioButton24, "Reverse Convolution by FFT")
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(10, 100)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(50, 16)
        Me.RadioButton23.TabIndex = 87
        Me.RadioButton23.Text = "*FFT"
        Me.ToolTip1.SetToolTip(Me.RadioButton23, "De-convolution by FFT")
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Image = CType(resources.GetObject("Button20.Image"), System.Drawing.Image)
        Me.Button20.Location = New System.Drawing.Point(0, 163)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(24, 24)
        Me.Button20.TabIndex = 86
        Me.ToolTip1.SetToolTip(Me.Button20, "Open Status")
        Me.Button20.UseVisualStyleBackColor = True
        '
        'TextBox46
        '
        Me.TextBox46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox46.Location = New System.Drawing.Point(3, 31)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(34, 19)
        Me.TextBox46.TabIndex = 40
        Me.TextBox46.Text = "0.10"
        Me.TextBox46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox46, "X'mit Cable Length")
        '
        'TextBox47
        '
        Me.TextBox47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox47.Location = New System.Drawing.Point(40, 31)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(34, 19)
        Me.TextBox47.TabIndex = 41
        Me.TextBox47.Text = "0.10"
        Me.TextBox47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox47, "Refrection at Pulser")
        '
        'TextBox48
        '
        Me.TextBox48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox48.Location = New System.Drawing.Point(77, 31)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(34, 19)
        Me.TextBox48.TabIndex = 42
        Me.TextBox48.Text = "0.10"
        Me.TextBox48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox48, "Refrection at trandsucers for Receiver")
        '
        'TextBox49
        '
        Me.TextBox49.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox49.Location = New System.Drawing.Point(77, 52)
    End Sub

End Class
