Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'TextBox49
        '
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(34, 19)
        Me.TextBox49.TabIndex = 45
        Me.TextBox49.Text = "0.10"
        Me.TextBox49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox49, "Refrection at trandsucers for Receiver")
        '
        'TextBox50
        '
        Me.TextBox50.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox50.Location = New System.Drawing.Point(40, 52)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(34, 19)
        Me.TextBox50.TabIndex = 44
        Me.TextBox50.Text = "0.10"
        Me.TextBox50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox50, "Refrection at Amp.")
        '
        'TextBox51
        '
        Me.TextBox51.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox51.Location = New System.Drawing.Point(3, 52)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(34, 19)
        Me.TextBox51.TabIndex = 43
        Me.TextBox51.Text = "0.10"
        Me.TextBox51.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox51, "Receiver Cable Length")
        '
        'TextBox52
        '
        Me.TextBox52.Location = New System.Drawing.Point(66, 76)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(29, 19)
        Me.TextBox52.TabIndex = 43
        Me.TextBox52.Text = "15"
        Me.TextBox52.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox52, "Number of Layers")
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox22.Location = New System.Drawing.Point(421, 62)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(101, 16)
        Me.CheckBox22.TabIndex = 81
        Me.CheckBox22.Text = "Source as Rcv."
        Me.ToolTip1.SetToolTip(Me.CheckBox22, "Use Source Wave for input from Object")
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(60, 28)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(44, 16)
        Me.CheckBox23.TabIndex = 82
        Me.CheckBox23.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.CheckBox23, "Add inpt to output ")
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'TextBox53
        '
        Me.TextBox53.ForeColor = System.Drawing.Color.Black
        Me.TextBox53.Location = New System.Drawing.Point(95, 90)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(34, 19)
        Me.TextBox53.TabIndex = 46
        Me.TextBox53.Text = "1"
        Me.TextBox53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox53, "LPF in Wave length or Time Const.")
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(6, 90)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(81, 16)
        Me.CheckBox25.TabIndex = 80
        Me.CheckBox25.Text = "FFT LP Fil."
        Me.ToolTip1.SetToolTip(Me.CheckBox25, "Use LPF of Amp.")
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Location = New System.Drawing.Point(6, 73)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(83, 16)
        Me.CheckBox26.TabIndex = 82
        Me.CheckBox26.Text = "FFT HP Fil."
        Me.ToolTip1.SetToolTip(Me.CheckBox26, "Use LPF of Amp.")
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'TextBox54
        '
        Me.TextBox54.ForeColor = System.Drawing.Color.Black
        Me.TextBox54.Location = New System.Drawing.Point(95, 70)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(34, 19)
        Me.TextBox54.TabIndex = 81
        Me.TextBox54.Text = "0.9"
        Me.TextBox54.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox54, "HPF in Wave length or Time Const. ")
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(4, 123)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(61, 16)
        Me.CheckBox27.TabIndex = 83
        Me.CheckBox27.Text = "* Filter"
        Me.ToolTip1.SetToolTip(Me.CheckBox27, "Combolution Filter.")
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Checked = True
        Me.RadioButton26.Location = New System.Drawing.Point(4, 139)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(46, 16)
        Me.RadioButton26.TabIndex = 84
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "AVE"
        Me.ToolTip1.SetToolTip(Me.RadioButton26, "Moving Average filter")
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(48, 139)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(39, 16)
        Me.RadioButton27.TabIndex = 85
        Me.RadioButton27.Text = "RC"
        Me.ToolTip1.SetToolTip(Me.RadioButton27, "RC filter")
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Location = New System.Drawing.Point(4, 155)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(66, 16)
        Me.RadioButton28.TabIndex = 86
        Me.RadioButton28.Text = "Savitzky"
        Me.ToolTip1.SetToolTip(Me.RadioButton28, "Savitzky filter")
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.Location = New System.Drawing.Point(76, 155)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(50, 16)
        Me.RadioButton29.TabIndex = 87
        Me.RadioButton29.Text = "DIFF."
        Me.ToolTip1.SetToolTip(Me.RadioButton29, "Differntial")
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'TextBox55
        '
        Me.TextBox55.ForeColor = System.Drawing.Color.Black
        Me.TextBox55.Location = New System.Drawing.Point(92, 121)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(34, 19)
        Me.TextBox55.TabIndex = 88
        Me.TextBox55.Text = "0.15"
        Me.TextBox55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox55, "Filter *λ")
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox28.Location = New System.Drawing.Point(8, 13)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(46, 16)
        Me.CheckBox28.TabIndex = 89
        Me.CheckBox28.Text = "Xmt."
        Me.ToolTip1.SetToolTip(Me.CheckBox28, "X'mt.Cable")
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox29.Location = New System.Drawing.Point(50, 13)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(79, 16)
        Me.CheckBox29.TabIndex = 90
        Me.CheckBox29.Text = "Rcv. Cable"
        Me.ToolTip1.SetToolTip(Me.CheckBox29, "Rcv.Cable")
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox30.Location = New System.Drawing.Point(234, 32)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(54, 16)
        Me.CheckBox30.TabIndex = 91
        Me.CheckBox30.Text = "Qality"
        Me.ToolTip1.SetToolTip(Me.CheckBox30, "Use Distribution Loss for X'tal.")
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'TextBox56
        '
        Me.TextBox56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox56.Location = New System.Drawing.Point(294, 30)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(34, 19)
        Me.TextBox56.TabIndex = 92
        Me.TextBox56.Text = "0.10"
        Me.TextBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox56, "D of X'tal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Simple distribution)")
        '
        'TextBox57
        '
        Me.TextBox57.ForeColor = System.Drawing.Color.Black
        Me.TextBox57.Location = New System.Drawing.Point(146, 101)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(40, 19)
        Me.TextBox57.TabIndex = 93
        Me.TextBox57.Text = "5920"
        Me.TextBox57.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox57, "Velocity(m/S)")
        '
        'TextBox58
        '
        Me.TextBox58.ForeColor = System.Drawing.Color.Black
        Me.TextBox58.Location = New System.Drawing.Point(146, 120)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(40, 19)
        Me.TextBox58.TabIndex = 94
        Me.TextBox58.Text = "0.05"
        Me.TextBox58.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox58, "Thickness(mm)")
        '
        'TextBox59
        '
        Me.TextBox59.ForeColor = System.Drawing.Color.Black
        Me.TextBox59.Location = New System.Drawing.Point(198, 80)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(30, 19)
        Me.TextBox59.TabIndex = 96
        Me.TextBox59.Text = "5"
        Me.TextBox59.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox59, "Source Z")
        '
        'TextBox60
        '
        Me.TextBox60.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox60.Location = New System.Drawing.Point(388, 60)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(30, 19)
        Me.TextBox60.TabIndex = 97
        Me.TextBox60.Text = "18.0"
        Me.TextBox60.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox60, "Acustic Impedance of X'tal for receive")
        '
        'TextBox61
        '
        Me.TextBox61.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox61.Location = New System.Drawing.Point(388, 75)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(30, 19)
        Me.TextBox61.TabIndex = 98
        Me.TextBox61.Text = "2.5"
        Me.TextBox61.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox61, "Acustic Impedance of Delay for receive")
        '
        'TextBox62
        '
        Me.TextBox62.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox62.Location = New System.Drawing.Point(388, 93)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(30, 19)
        Me.TextBox62.TabIndex = 99
        Me.TextBox62.Text = "1.5"
        Me.TextBox62.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox62, "Acustic Impedance of Couplant for receive")
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox31.Location = New System.Drawing.Point(340, 11)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(153, 16)
        Me.CheckBox31.TabIndex = 100
        Me.CheckBox31.Text = "Use 2nd.Material for Rcv."
        Me.ToolTip1.SetToolTip(Me.CheckBox31, "Use Acaustic Impedance for Receve")
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'TextBox63
        '
        Me.TextBox63.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox63.Location = New System.Drawing.Point(388, 42)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(30, 19)
        Me.TextBox63.TabIndex = 101
        Me.TextBox63.Text = "16.0"
        Me.TextBox63.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox63, "Acustic Impedance of Damper for receive")
        '
        'TextBox64
        '
        Me.TextBox64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox64.Location = New System.Drawing.Point(298, 84)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(34, 19)
        Me.TextBox64.TabIndex = 102
        Me.TextBox64.Text = "0.10"
        Me.TextBox64.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox64, "Velocity Distribution of Transmiter Damper" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox32.Location = New System.Drawing.Point(234, 84)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(65, 16)
        Me.CheckBox32.TabIndex = 103
        Me.CheckBox32.Text = "Backing"
        Me.ToolTip1.SetToolTip(Me.CheckBox32, "Disp. Baking waves for Transmit")
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'TextBox65
        '
        Me.TextBox65.ForeColor = System.Drawing.Color.Black
        Me.TextBox65.Location = New System.Drawing.Point(202, 124)
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(40, 19)
        Me.TextBox65.TabIndex = 104
        Me.TextBox65.Text = "5"
        Me.TextBox65.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox65, "Address")
        '
        'TextBox67
        '
        Me.TextBox67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox67.Location = New System.Drawing.Point(476, 106)
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.Size = New System.Drawing.Size(40, 19)
        Me.TextBox67.TabIndex = 107
        Me.TextBox67.Text = "0.01"
        Me.TextBox67.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox67, "Electrode λ")
        '
        'TextBox68
        '
        Me.TextBox68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox68.Location = New System.Drawing.Point(440, 106)
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(30, 19)
        Me.TextBox68.TabIndex = 108
        Me.TextBox68.Text = "16.0"
        Me.TextBox68.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox68, "Electrode Z")
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.Location = New System.Drawing.Point(138, 13)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(95, 16)
        Me.CheckBox34.TabIndex = 109
        Me.CheckBox34.Text = "Cur.Satulation"
        Me.ToolTip1.SetToolTip(Me.CheckBox34, "Pulser Current Saturation")
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'TextBox69
        '
        Me.TextBox69.ForeColor = System.Drawing.Color.Black
        Me.TextBox69.Location = New System.Drawing.Point(140, 26)
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(36, 19)
        Me.TextBox69.TabIndex = 110
        Me.TextBox69.Text = "-0.10"
        Me.TextBox69.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox69, "Negative Current Satulation/Peek  ")
        '
        'TextBox70
        '
        Me.TextBox70.ForeColor = System.Drawing.Color.Black
        Me.TextBox70.Location = New System.Drawing.Point(176, 26)
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.Size = New System.Drawing.Size(36, 19)
        Me.TextBox70.TabIndex = 111
        Me.TextBox70.Text = "0.20"
        Me.TextBox70.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox70, "Positive Current Satulation/Peek")
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.Location = New System.Drawing.Point(6, 107)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(67, 16)
        Me.CheckBox35.TabIndex = 112
        Me.CheckBox35.Text = "FFT/RC"
        Me.ToolTip1.SetToolTip(Me.CheckBox35, "Type of filter: FFT/RFFT or RC/CR")
        Me.CheckBox35.UseVisualStyleBackColor = True
        '
        'CheckBox36
        '
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.Location = New System.Drawing.Point(76, 107)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(63, 16)
        Me.CheckBox36.TabIndex = 113
        Me.CheckBox36.Text = "12/6ｄB"
        Me.ToolTip1.SetToolTip(Me.CheckBox36, "Type of filter: FFT/RFFT or RC/CR")
        Me.CheckBox36.UseVisualStyleBackColor = True
        '
        'TextBox71
        '
        Me.TextBox71.ForeColor = System.Drawing.Color.Black
        Me.TextBox71.Location = New System.Drawing.Point(278, 11)
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(40, 19)
        Me.TextBox71.TabIndex = 114
        Me.TextBox71.Text = "0.20"
        Me.TextBox71.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox71, "Asymetoric of Pulser Out" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.0...0.5")
        '
        'CheckBox37
        '
        Me.CheckBox37.AutoSize = True
        Me.CheckBox37.Location = New System.Drawing.Point(293, 105)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(86, 16)
        Me.CheckBox37.TabIndex = 116
        Me.CheckBox37.Text = "Integ.Source"
        Me.ToolTip1.SetToolTip(Me.CheckBox37, "Integration of Source wave")
        Me.CheckBox37.UseVisualStyleBackColor = True
        '
        'CheckBox38
        '
        Me.CheckBox38.AutoSize = True
        Me.CheckBox38.Location = New System.Drawing.Point(388, 145)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Size = New System.Drawing.Size(106, 16)
        Me.CheckBox38.TabIndex = 117
        Me.CheckBox38.Text = "UnderOvershoot"
        Me.ToolTip1.SetToolTip(Me.CheckBox38, "Add Undrshoot/Overshoot" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to the edge of Falling/Rising edge")
        Me.CheckBox38.UseVisualStyleBackColor = True
        '
        'CheckBox39
        '
        Me.CheckBox39.AutoSize = True
        Me.CheckBox39.Location = New System.Drawing.Point(202, 145)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(116, 16)
        Me.CheckBox39.TabIndex = 118
        Me.CheckBox39.Text = "Absorb Kick Back"
        Me.ToolTip1.SetToolTip(Me.CheckBox39, "Absorb Kick Back from X'tal")
        Me.CheckBox39.UseVisualStyleBackColor = True
        '
        'TextBox72
        '
        Me.TextBox72.ForeColor = System.Drawing.Color.Black
        Me.TextBox72.Location = New System.Drawing.Point(316, 143)
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(30, 19)
        Me.TextBox72.TabIndex = 119
        Me.TextBox72.Text = "0.80"
        Me.TextBox72.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox72, "Absorb Positive Kik back")
        '
        'TextBox73
        '
        Me.TextBox73.ForeColor = System.Drawing.Color.Black
        Me.TextBox73.Location = New System.Drawing.Point(350, 143)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(30, 19)
        Me.TextBox73.TabIndex = 120
        Me.TextBox73.Text = "0.00"
        Me.TextBox73.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox73, "Absorb Negative Kik back")
        '
        'CheckBox40
        '
        Me.CheckBox40.AutoSize = True
        Me.CheckBox40.Location = New System.Drawing.Point(138, 45)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Size = New System.Drawing.Size(79, 16)
        Me.CheckBox40.TabIndex = 121
        Me.CheckBox40.Text = "Drive Duty"
        Me.ToolTip1.SetToolTip(Me.CheckBox40, "Drive Duty of Sqrt and Burst Func.")
        Me.CheckBox40.UseVisualStyleBackColor = True
        '
        'TextBox74
        '
        Me.TextBox74.Location = New System.Drawing.Point(156, 61)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(30, 19)
        Me.TextBox74.TabIndex = 122
        Me.TextBox74.Text = "0.10"
        Me.TextBox74.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox74, "Toff of pulser(High Impedance)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.1...0.49")
        '
        'TextBox75
        '
        Me.TextBox75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox75.Location = New System.Drawing.Point(302, 66)
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.Size = New System.Drawing.Size(30, 19)
        Me.TextBox75.TabIndex = 124
        Me.TextBox75.Text = "0.05"
        Me.TextBox75.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox75, "Velocity Distribution" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " in X'tal")
        '
        'CheckBox41
        '
        Me.CheckBox41.AutoSize = True
        Me.CheckBox41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox41.Location = New System.Drawing.Point(234, 66)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(71, 16)
        Me.CheckBox41.TabIndex = 123
        Me.CheckBox41.Text = "Xtal Dist."
        Me.ToolTip1.SetToolTip(Me.CheckBox41, "Velocity Distribution in X'tal")
        Me.CheckBox41.UseVisualStyleBackColor = True
        '
        'CheckBox42
        '
        Me.CheckBox42.AutoSize = True
        Me.CheckBox42.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox42.Location = New System.Drawing.Point(340, 26)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Size = New System.Drawing.Size(82, 16)
        Me.CheckBox42.TabIndex = 126
        Me.CheckBox42.Text = "Add Bckng."
        Me.ToolTip1.SetToolTip(Me.CheckBox42, "Disp. Baking waves for Receiver")
        Me.CheckBox42.UseVisualStyleBackColor = True
        '
        'TextBox76
        '
        Me.TextBox76.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox76.Location = New System.Drawing.Point(482, 42)
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.Size = New System.Drawing.Size(34, 19)
        Me.TextBox76.TabIndex = 125
        Me.TextBox76.Text = "0.10"
        Me.TextBox76.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox76, "Velocity Distribution of Damper" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " for Receiver")
        '
        'TextBox78
        '
        Me.TextBox78.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox78.Location = New System.Drawing.Point(428, 42)
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.Size = New System.Drawing.Size(30, 19)
        Me.TextBox78.TabIndex = 128
        Me.TextBox78.Text = "1"
        Me.TextBox78.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox78, "Thickness of Rcv.Backing")
        '
        'CheckBox43
        '
        Me.CheckBox43.AutoSize = True
        Me.CheckBox43.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox43.Location = New System.Drawing.Point(424, 25)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Size = New System.Drawing.Size(98, 16)
        Me.CheckBox43.TabIndex = 129
        Me.CheckBox43.Text = "Poison/Simple"
        Me.ToolTip1.SetToolTip(Me.CheckBox43, "Use Poison Distribution" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for Rcv.Backing")
        Me.CheckBox43.UseVisualStyleBackColor = True
        '
        'CheckBox44
        '
        Me.CheckBox44.AutoSize = True
        Me.CheckBox44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox44.Location = New System.Drawing.Point(234, 50)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(98, 16)
        Me.CheckBox44.TabIndex = 130
        Me.CheckBox44.Text = "Poison/Simple"
        Me.ToolTip1.SetToolTip(Me.CheckBox44, "Use Poison Distribution for X'tal")
        Me.CheckBox44.UseVisualStyleBackColor = True
        '
        'CheckBox45
        '
        Me.CheckBox45.AutoSize = True
        Me.CheckBox45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox45.Location = New System.Drawing.Point(420, 87)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox45.TabIndex = 136
        Me.CheckBox45.Text = "Use Electrode"
        Me.ToolTip1.SetToolTip(Me.CheckBox45, "Use Electrode/Adhensive")
        Me.CheckBox45.UseVisualStyleBackColor = True
        '
        'TextBox77
        '
        Me.TextBox77.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox77.Location = New System.Drawing.Point(440, 124)
        Me.TextBox77.Name = "TextBox77"
        Me.TextBox77.Size = New System.Drawing.Size(30, 19)
        Me.TextBox77.TabIndex = 138
        Me.TextBox77.Text = "16.0"
        Me.TextBox77.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox77, "Electrode Z")
        '
        'TextBox79
        '
        Me.TextBox79.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox79.Location = New System.Drawing.Point(476, 124)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.Size = New System.Drawing.Size(40, 19)
        Me.TextBox79.TabIndex = 137
        Me.TextBox79.Text = "0.01"
        Me.TextBox79.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox79, "Electrode λ")
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(939, 29)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(47, 22)
        Me.Button21.TabIndex = 92
        Me.Button21.Text = "Show"
        Me.ToolTip1.SetToolTip(Me.Button21, "Show Script")
        Me.Button21.UseVisualStyleBackColor = True
        '
        'TextBox80
        '
        Me.TextBox80.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox80.Location = New System.Drawing.Point(488, 143)
        Me.TextBox80.Name = "TextBox80"
        Me.TextBox80.Size = New System.Drawing.Size(34, 19)
        Me.TextBox80.TabIndex = 139
        Me.TextBox80.Text = "0.10"
        Me.TextBox80.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox80, "Velocity Distribution of Damper" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " for Receiver")
        '
        'TextBox81
        '
        Me.TextBox81.Location = New System.Drawing.Point(187, 61)
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.Size = New System.Drawing.Size(30, 19)
        Me.TextBox81.TabIndex = 140
        Me.TextBox81.Text = "1"
        Me.TextBox81.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox81, "Time Const after Drive Off OFF(Higher Impedance)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'CheckBox46
        '
        Me.CheckBox46.AutoSize = True
        Me.CheckBox46.Location = New System.Drawing.Point(138, 82)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Size = New System.Drawing.Size(63, 16)
        Me.CheckBox46.TabIndex = 142
        Me.CheckBox46.Text = "Zo*Co2"
        Me.ToolTip1.SetToolTip(Me.CheckBox46, "Zo*Co2")
        Me.CheckBox46.UseVisualStyleBackColor = True
        '
        'TextBox82
        '
        Me.TextBox82.ForeColor = System.Drawing.Color.Blue
        Me.TextBox82.Location = New System.Drawing.Point(569, 123)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.Size = New System.Drawing.Size(40, 19)
        Me.TextBox82.TabIndex = 143
        Me.TextBox82.Text = "0.80"
        Me.TextBox82.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox82, "Amp.Input Satulation Neg.")
        '
        'TextBox83
        '
        Me.TextBox83.ForeColor = System.Drawing.Color.Red
        Me.TextBox83.Location = New System.Drawing.Point(569, 101)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.Size = New System.Drawing.Size(40, 19)
        Me.TextBox83.TabIndex = 144
        Me.TextBox83.Text = "0.70"
        Me.TextBox83.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox83, "Amp.Input Satulation Pos/")
        '
        'CheckBox47
        '
        Me.CheckBox47.AutoSize = True
        Me.CheckBox47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox47.Location = New System.Drawing.Point(522, 77)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(125, 16)
        Me.CheckBox47.TabIndex = 145
        Me.CheckBox47.Text = "Use Amp.Saturation"
        Me.ToolTip1.SetToolTip(Me.CheckBox47, "Use Electrode/Adhensive")
        Me.CheckBox47.UseVisualStyleBackColor = True
        '
        'TextBox84
        '
        Me.TextBox84.ForeColor = System.Drawing.Color.Blue
        Me.TextBox84.Location = New System.Drawing.Point(604, 145)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.Size = New System.Drawing.Size(31, 19)
        Me.TextBox84.TabIndex = 147
        Me.TextBox84.Text = "1.0"
        Me.TextBox84.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox84, "Source λ *")
        '
        'TextBox85
        '
        Me.TextBox85.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox85.Location = New System.Drawing.Point(6, 13)
        Me.TextBox85.Name = "TextBox85"
        Me.TextBox85.Size = New System.Drawing.Size(20, 19)
        Me.TextBox85.TabIndex = 129
        Me.TextBox85.Text = "1"
        Me.TextBox85.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox85, resources.GetString("TextBox85.ToolTip"))
        '
        'TextBox86
        '
        Me.TextBox86.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox86.Location = New System.Drawing.Point(6, 33)
        Me.TextBox86.Name = "TextBox86"
        Me.TextBox86.Size = New System.Drawing.Size(20, 19)
        Me.TextBox86.TabIndex = 130
        Me.TextBox86.Text = "2"
        Me.TextBox86.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox86, resources.GetString("TextBox86.ToolTip"))
        '
        'TextBox87
        '
        Me.TextBox87.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox87.Location = New System.Drawing.Point(6, 51)
        Me.TextBox87.Name = "TextBox87"
        Me.TextBox87.Size = New System.Drawing.Size(20, 19)
        Me.TextBox87.TabIndex = 131
        Me.TextBox87.Text = "3"
        Me.TextBox87.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox87, resources.GetString("TextBox87.ToolTip"))
        '
        'TextBox88
        '
        Me.TextBox88.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox88.Location = New System.Drawing.Point(28, 14)
        Me.TextBox88.Name = "TextBox88"
        Me.TextBox88.Size = New System.Drawing.Size(20, 19)
        Me.TextBox88.TabIndex = 132
        Me.TextBox88.Text = "6"
        Me.TextBox88.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox88, resources.GetString("TextBox88.ToolTip"))
        '
        'TextBox89
        '
        Me.TextBox89.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox89.Location = New System.Drawing.Point(28, 34)
        Me.TextBox89.Name = "TextBox89"
        Me.TextBox89.Size = New System.Drawing.Size(20, 19)
        Me.TextBox89.TabIndex = 133
        Me.TextBox89.Text = "7"
        Me.TextBox89.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox89, resources.GetString("TextBox89.ToolTip"))
        '
        'TextBox90
        '
        Me.TextBox90.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox90.Location = New System.Drawing.Point(28, 50)
        Me.TextBox90.Name = "TextBox90"
        Me.TextBox90.Size = New System.Drawing.Size(20, 19)
        Me.TextBox90.TabIndex = 134
        Me.TextBox90.Text = "8"
        Me.TextBox90.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox90, resources.GetString("TextBox90.ToolTip"))
        '
        'TextBox91
        '
        Me.TextBox91.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox91.Location = New System.Drawing.Point(28, 68)
        Me.TextBox91.Name = "TextBox91"
        Me.TextBox91.Size = New System.Drawing.Size(20, 19)
        Me.TextBox91.TabIndex = 138
        Me.TextBox91.Text = "9"
        Me.TextBox91.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox91, resources.GetString("TextBox91.ToolTip"))
        '
        'TextBox92
        '
        Me.TextBox92.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox92.Location = New System.Drawing.Point(6, 69)
        Me.TextBox92.Name = "TextBox92"
        Me.TextBox92.Size = New System.Drawing.Size(20, 19)
        Me.TextBox92.TabIndex = 137
        Me.TextBox92.Text = "4"
        Me.TextBox92.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox92, resources.GetString("TextBox92.ToolTip"))
        '
        'TextBox93
        '
        Me.TextBox93.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox93.Location = New System.Drawing.Point(28, 90)
        Me.TextBox93.Name = "TextBox93"
        Me.TextBox93.Size = New System.Drawing.Size(20, 19)
        Me.TextBox93.TabIndex = 141
        Me.TextBox93.Text = "10"
        Me.TextBox93.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox93, resources.GetString("TextBox93.ToolTip"))
        '
        'TextBox94
        '
        Me.TextBox94.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox94.Location = New System.Drawing.Point(6, 91)
        Me.TextBox94.Name = "TextBox94"
        Me.TextBox94.Size = New System.Drawing.Size(20, 19)
        Me.TextBox94.TabIndex = 140
        Me.TextBox94.Text = "5"
        Me.TextBox94.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox94, resources.GetString("TextBox94.ToolTip"))
        '
        'TextBox95
        '
        Me.TextBox95.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox95.Location = New System.Drawing.Point(28, 115)
        Me.TextBox95.Name = "TextBox95"
        Me.TextBox95.Size = New System.Drawing.Size(20, 19)
        Me.TextBox95.TabIndex = 144
        Me.TextBox95.Text = "12"
        Me.TextBox95.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox95, resources.GetString("TextBox95.ToolTip"))
        '
        'TextBox96
        '
        Me.TextBox96.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox96.Location = New System.Drawing.Point(6, 116)
        Me.TextBox96.Name = "TextBox96"
        Me.TextBox96.Size = New System.Drawing.Size(20, 19)
        Me.TextBox96.TabIndex = 143
        Me.TextBox96.Text = "11"
        Me.TextBox96.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox96, resources.GetString("TextBox96.ToolTip"))
        '
        'TextBox97
        '
        Me.TextBox97.ForeColor = System.Drawing.Color.Magenta
        Me.TextBox97.Location = New System.Drawing.Point(80, 134)
        Me.TextBox97.Name = "TextBox97"
        Me.TextBox97.Size = New System.Drawing.Size(20, 19)
        Me.TextBox97.TabIndex = 146
        Me.TextBox97.Text = "1"
        Me.TextBox97.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox97, "BackColor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(11, 144)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 12)
        Me.Label21.TabIndex = 147
        Me.Label21.Text = "Back Color"
        Me.ToolTip1.SetToolTip(Me.Label21, "Change Back Color" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0: White" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1:  Standard" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "2 : Litht Blue")
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(12, 743)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox5.TabIndex = 41
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(283, 196)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox6.TabIndex = 42
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(283, 326)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox7.TabIndex = 43
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(283, 465)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox8.TabIndex = 44
        Me.PictureBox8.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＦｉｌｅToolStripMenuItem, Me.ToolStripMenuItem6, Me.ToolStripMenuItem4, Me.ＨｅｌｐToolStripMenuItem, Me.DalriNexCoLtdToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(2060, 24)
        Me.MenuStrip1.TabIndex = 46
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ＦｉｌｅToolStripMenuItem
        '
        Me.ＦｉｌｅToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem3, Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.ToolStripMenuItem16, Me.ToolStripSeparator3, Me.LoadWaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem17, Me.ToolStripSeparator8, Me.ToolStripMenuItem24, Me.ToolStripMenuItem23, Me.ToolStripMenuItem8, Me.ToolStripSeparator4, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripSeparator2, Me.ToolStripMenuItem18, Me.ToolStripMenuItem21, Me.ToolStripSeparator5, Me.ToolStripMenuItem27, Me.ToolStripMenuItem29, Me.ToolStripMenuItem28, Me.ToolStripSeparator10, Me.ExitToolStripMenuItem})
        Me.ＦｉｌｅToolStripMenuItem.Name = "ＦｉｌｅToolStripMenuItem"
        Me.ＦｉｌｅToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.ＦｉｌｅToolStripMenuItem.Text = "File(&F)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem7.Text = "Load Status(&U)"
        Me.ToolStripMenuItem7.ToolTipText = "Load setting file"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem1.Text = "Save Status(&S)"
        Me.ToolStripMenuItem1.ToolTipText = "Save setting to file"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem3.Text = "Save All Outputs(&A)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem5.Text = "Save Peeks(&P)"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem16.Text = "Save FFTs(&F)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(221, 6)
        '
        'LoadWaveToolStripMenuItem
        '
        Me.LoadWaveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PwRStandardSToolStripMenuItem, Me.AgilentAToolStripMenuItem})
        Me.LoadWaveToolStripMenuItem.Name = "LoadWaveToolStripMenuItem"
        Me.LoadWaveToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.LoadWaveToolStripMenuItem.Text = "Load Pulser Wave(&L)"
        Me.LoadWaveToolStripMenuItem.ToolTipText = "Load external pulser wave form a"
        '
        'PwRStandardSToolStripMenuItem
        '
        Me.PwRStandardSToolStripMenuItem.Name = "PwRStandardSToolStripMenuItem"
        Me.PwRStandardSToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.PwRStandardSToolStripMenuItem.Text = "P2R standard(&S)"
        Me.PwRStandardSToolStripMenuItem.ToolTipText = resources.GetString("PwRStandardSToolStripMenuItem.ToolTipText")
        '
        'AgilentAToolStripMenuItem
        '
        Me.AgilentAToolStripMenuItem.Name = "AgilentAToolStripMenuItem"
        Me.AgilentAToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AgilentAToolStripMenuItem.Text = "Agilent(&A)"
        Me.AgilentAToolStripMenuItem.ToolTipText = "Puser ossiloscope data of Agilent" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CSV 1000data only 1 channel use." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """X-a" & _
            "xis"", ""N"" CR LF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """second"", ""Volt"" CR LF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "time0 , data0 CR LF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "time1 , data1" & _
            " CR LF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save X'ducer Wave(&W)"
        Me.SaveAsToolStripMenuItem.ToolTipText = "Save data of ouput from X'ducer as csv file "
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem17.Text = "Load Received Wave(&R)"
        Me.ToolStripMenuItem17.ToolTipText = "Load Received wave form" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only analysis receiver X'ducer"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem24.Text = "Load Received Plot 2K/3K(&2)"
        Me.ToolStripMenuItem24.ToolTipText = "Load ploted data text file from W2K"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem23.Text = "Convert Plot data to CSV(&3)"
        Me.ToolStripMenuItem23.ToolTipText = "Convert ploted data text file from W2K to csv files"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem42, Me.CouplantOutCToolStripMenuItem, Me.AMPInputAToolStripMenuItem})
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem8.Text = "Save Wave out  for  2K/3K(&K)"
        Me.ToolStripMenuItem8.ToolTipText = "Save tranducer ouput pressure data tor  W2K"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem9.Text = "Couplant out(&C)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem10.Text = "X'tal out(&X)"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem11.Text = "Delay/Maching out(&D)"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem42.Text = "Pressure of Dly/Mch out(&M)"
        '
        'CouplantOutCToolStripMenuItem
        '
        Me.CouplantOutCToolStripMenuItem.Name = "CouplantOutCToolStripMenuItem"
        Me.CouplantOutCToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.CouplantOutCToolStripMenuItem.Text = "Couplant out(&C)"
        '
        'AMPInputAToolStripMenuItem
        '
        Me.AMPInputAToolStripMenuItem.Name = "AMPInputAToolStripMenuItem"
        Me.AMPInputAToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.AMPInputAToolStripMenuItem.Text = "AMP input(&A)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem12.Text = "Load Script(&I)"
        Me.ToolStripMenuItem12.ToolTipText = "Load Script file"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem13.Text = "Save Script(&T)"
        Me.ToolStripMenuItem13.ToolTipText = "Save script file"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem18.Text = "Load Amp.Input(&M)"
        Me.ToolStripMenuItem18.ToolTipText = "Load Amp input wave form" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for de-convorution"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem21.Text = "Save Amp.Input(&U)"
        Me.ToolStripMenuItem21.ToolTipText = "Save Amp.input wave form"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem27.Text = "Save All Image(&G)"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem29.Text = "Save Single Image(&1)"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem28.Text = "Print Image(&N)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(221, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ExitToolStripMenuItem.Text = "EXIT(&X)"
        Me.ExitToolStripMenuItem.ToolTipText = "Exit this application software"
    End Sub

End Class
