Partial Class Form1
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResolutionRToolStripMenuItem, Me.ToolStripMenuItem44, Me.ToolStripSeparator12, Me.ToolStripMenuItem33, Me.ToolStripMenuItem39, Me.ToolStripMenuItem38, Me.RefrectionInBackingBToolStripMenuItem, Me.ToolStripMenuItem34, Me.ToolStripMenuItem36, Me.ToolStripMenuItem41, Me.ToolStripMenuItem35, Me.ToolStripMenuItem32, Me.ToolStripMenuItem31, Me.ToolStripMenuItem19, Me.ToolStripSeparator11, Me.ToolStripMenuItem37, Me.ToolStripMenuItem40, Me.ToolStripMenuItem20, Me.ToolStripMenuItem22, Me.ToolStripMenuItem30, Me.ToolStripMenuItem43, Me.ToolStripSeparator6, Me.ToolStripMenuItem15, Me.HammingHanningHToolStripMenuItem, Me.ToolStripMenuItem26, Me.ReceveOnlyToolStripMenuItem, Me.ToolStripSeparator9, Me.CheckDataKToolStripMenuItem})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(73, 20)
        Me.ToolStripMenuItem6.Text = "Option(&O)"
        '
        'ResolutionRToolStripMenuItem
        '
        Me.ResolutionRToolStripMenuItem.Name = "ResolutionRToolStripMenuItem"
        Me.ResolutionRToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ResolutionRToolStripMenuItem.Text = "Resolution(&R)"
        Me.ResolutionRToolStripMenuItem.ToolTipText = "Resolution of one wave"
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem44.Text = "Base Period(&P)"
        Me.ToolStripMenuItem44.ToolTipText = "Set Base Period" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "At power oin, set to 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Range: 0.05...9.99"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(284, 6)
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem33.Text = "Integrate Sound Source(&I)"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Enabled = False
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem39.Text = "Use Quality Factor of X'tal(&Q)"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem38.Text = "Use Velocity Distribution in Tmt.X'tal(&Z)"
        '
        'RefrectionInBackingBToolStripMenuItem
        '
        Me.RefrectionInBackingBToolStripMenuItem.CheckOnClick = True
        Me.RefrectionInBackingBToolStripMenuItem.Name = "RefrectionInBackingBToolStripMenuItem"
        Me.RefrectionInBackingBToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.RefrectionInBackingBToolStripMenuItem.Text = "Add 1st,2nd Backing Echo of Transmit(&B)"
        Me.RefrectionInBackingBToolStripMenuItem.ToolTipText = "Caliculate Backing Refrection"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem34.Text = "Add Under/Over shoot(&U)"
        Me.ToolStripMenuItem34.ToolTipText = "Add Under/Over shoot to applied potential"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem36.Text = "Drive Duty(&T)"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem41.Text = "Source Zo*Co(&U)"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem35.Text = "Absorb Kick Back(&K)"
        Me.ToolStripMenuItem35.ToolTipText = "Absorb Kick Back from X'tal"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem32.Text = "Asymmetric(&S)"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem31.Text = "Use Current Satulation(&I)"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem19.Text = "X'mit Cable(&C)"
        Me.ToolStripMenuItem19.ToolTipText = "Calculate refrection in Cable connected to Pulser"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(284, 6)
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem37.Text = "Use Source Wave from Object(&O)"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem40.Text = "Add 1st Back Echo of Rcv..X'tal(&X)"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem20.Text = "Rrv Cable(&L)"
        Me.ToolStripMenuItem20.ToolTipText = "Calculate refrection in Cable connecting to Amp."
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem22.Text = "Amp Filter(&A)"
        Me.ToolStripMenuItem22.ToolTipText = "Amplifire frequency responce"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem30.Text = "Amp Conv.Filter(&N)"
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem43.Text = "Amp Saturation(&S)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(284, 6)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem15.Text = "FFT Range(&F)"
        Me.ToolStripMenuItem15.ToolTipText = "FFT display range"
        '
        'HammingHanningHToolStripMenuItem
        '
        Me.HammingHanningHToolStripMenuItem.Name = "HammingHanningHToolStripMenuItem"
        Me.HammingHanningHToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.HammingHanningHToolStripMenuItem.Text = "Hamming/Hanning(&H)"
        Me.HammingHanningHToolStripMenuItem.ToolTipText = "set FFT window type"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(287, 22)
        Me.ToolStripMenuItem26.Text = "Use Adhensive/Electrode(&E)"
        '
        'ReceveOnlyToolStripMenuItem
        '
        Me.ReceveOnlyToolStripMenuItem.Name = "ReceveOnlyToolStripMenuItem"
        Me.ReceveOnlyToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ReceveOnlyToolStripMenuItem.Text = "Receve Only(&R)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(284, 6)
        '
        'CheckDataKToolStripMenuItem
        '
        Me.CheckDataKToolStripMenuItem.Name = "CheckDataKToolStripMenuItem"
        Me.CheckDataKToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.CheckDataKToolStripMenuItem.Text = "CheckData(&K)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem25, Me.ToolStripSeparator7, Me.ShowCommentCToolStripMenuItem, Me.ToolStripMenuItem14, Me.ShowControlTextTToolStripMenuItem, Me.GraphPlacementGToolStripMenuItem})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(82, 20)
        Me.ToolStripMenuItem4.Text = "Window(&W)"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem25.Text = "RC Calculator(&C)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(180, 6)
        '
        'ShowCommentCToolStripMenuItem
        '
        Me.ShowCommentCToolStripMenuItem.Name = "ShowCommentCToolStripMenuItem"
        Me.ShowCommentCToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShowCommentCToolStripMenuItem.Text = "Show Comment(&S)"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem14.Text = "Move Comment(&M)"
        '
        'ShowControlTextTToolStripMenuItem
        '
        Me.ShowControlTextTToolStripMenuItem.Name = "ShowControlTextTToolStripMenuItem"
        Me.ShowControlTextTToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShowControlTextTToolStripMenuItem.Text = "Show Control Text(&T)"
        '
        'GraphPlacementGToolStripMenuItem
        '
        Me.GraphPlacementGToolStripMenuItem.Name = "GraphPlacementGToolStripMenuItem"
        Me.GraphPlacementGToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.GraphPlacementGToolStripMenuItem.Text = "Graph Placement(&G)"
        '
        'ＨｅｌｐToolStripMenuItem
        '
        Me.ＨｅｌｐToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.VersionToolStripMenuItem})
        Me.ＨｅｌｐToolStripMenuItem.Name = "ＨｅｌｐToolStripMenuItem"
        Me.ＨｅｌｐToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ＨｅｌｐToolStripMenuItem.Text = "Help(&H)"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.JapaneseToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.HelpToolStripMenuItem.Text = "Help(&H)"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.EnglishToolStripMenuItem.Text = "English(&E)"
        '
        'JapaneseToolStripMenuItem
        '
        Me.JapaneseToolStripMenuItem.Name = "JapaneseToolStripMenuItem"
        Me.JapaneseToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.JapaneseToolStripMenuItem.Text = "Japanese(&J)"
        '
        'VersionToolStripMenuItem
        '
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        Me.VersionToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.VersionToolStripMenuItem.Text = "Version(&V)"
        '
        'DalriNexCoLtdToolStripMenuItem
        '
        Me.DalriNexCoLtdToolStripMenuItem.Enabled = False
        Me.DalriNexCoLtdToolStripMenuItem.Name = "DalriNexCoLtdToolStripMenuItem"
        Me.DalriNexCoLtdToolStripMenuItem.Size = New System.Drawing.Size(196, 20)
        Me.DalriNexCoLtdToolStripMenuItem.Text = "Example Acoustics Lab. Co.,Ltd."
        Me.DalriNexCoLtdToolStripMenuItem.ToolTipText = "info@company.example " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1-2-3 Sample-cho Example-shi Japan "
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(283, 604)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox9.TabIndex = 47
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(283, 743)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox10.TabIndex = 48
        Me.PictureBox10.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(283, 882)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox11.TabIndex = 55
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(12, 882)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(265, 133)
        Me.PictureBox12.TabIndex = 54
        Me.PictureBox12.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox23)
        Me.GroupBox3.Controls.Add(Me.TextBox52)
        Me.GroupBox3.Controls.Add(Me.CheckBox21)
        Me.GroupBox3.Controls.Add(Me.Button16)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.TextBox45)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.RadioButton21)
        Me.GroupBox3.Controls.Add(Me.RadioButton20)
        Me.GroupBox3.Controls.Add(Me.TextBox44)
        Me.GroupBox3.Controls.Add(Me.RadioButton19)
        Me.GroupBox3.Controls.Add(Me.RadioButton18)
        Me.GroupBox3.Controls.Add(Me.RadioButton17)
        Me.GroupBox3.Location = New System.Drawing.Point(1000, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(101, 160)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dist.Type"
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(2, 11)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(55, 16)
        Me.RadioButton20.TabIndex = 71
        Me.RadioButton20.Text = "Binom"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Location = New System.Drawing.Point(2, 42)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton19.TabIndex = 2
        Me.RadioButton19.Text = "Boltmann"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Checked = True
        Me.RadioButton18.Location = New System.Drawing.Point(2, 76)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(63, 16)
        Me.RadioButton18.TabIndex = 1
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "Poisson"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(2, 26)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(61, 16)
        Me.RadioButton17.TabIndex = 0
        Me.RadioButton17.Text = "StdDist"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.TextBox84)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.CheckBox47)
        Me.GroupBox5.Controls.Add(Me.TextBox83)
        Me.GroupBox5.Controls.Add(Me.TextBox82)
        Me.GroupBox5.Controls.Add(Me.CheckBox46)
        Me.GroupBox5.Controls.Add(Me.TextBox81)
        Me.GroupBox5.Controls.Add(Me.TextBox80)
        Me.GroupBox5.Controls.Add(Me.TextBox77)
        Me.GroupBox5.Controls.Add(Me.TextBox79)
        Me.GroupBox5.Controls.Add(Me.CheckBox45)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.CheckBox44)
        Me.GroupBox5.Controls.Add(Me.CheckBox43)
        Me.GroupBox5.Controls.Add(Me.TextBox78)
        Me.GroupBox5.Controls.Add(Me.CheckBox42)
        Me.GroupBox5.Controls.Add(Me.TextBox76)
        Me.GroupBox5.Controls.Add(Me.TextBox74)
        Me.GroupBox5.Controls.Add(Me.CheckBox22)
        Me.GroupBox5.Controls.Add(Me.TextBox75)
        Me.GroupBox5.Controls.Add(Me.CheckBox40)
        Me.GroupBox5.Controls.Add(Me.TextBox73)
        Me.GroupBox5.Controls.Add(Me.CheckBox41)
        Me.GroupBox5.Controls.Add(Me.TextBox72)
        Me.GroupBox5.Controls.Add(Me.CheckBox39)
        Me.GroupBox5.Controls.Add(Me.CheckBox38)
        Me.GroupBox5.Controls.Add(Me.CheckBox37)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.TextBox71)
        Me.GroupBox5.Controls.Add(Me.CheckBox36)
        Me.GroupBox5.Controls.Add(Me.CheckBox35)
        Me.GroupBox5.Controls.Add(Me.TextBox70)
        Me.GroupBox5.Controls.Add(Me.TextBox69)
        Me.GroupBox5.Controls.Add(Me.CheckBox34)
        Me.GroupBox5.Controls.Add(Me.TextBox68)
        Me.GroupBox5.Controls.Add(Me.TextBox67)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.ListBox4)
        Me.GroupBox5.Controls.Add(Me.TextBox65)
        Me.GroupBox5.Controls.Add(Me.TextBox63)
        Me.GroupBox5.Controls.Add(Me.CheckBox31)
        Me.GroupBox5.Controls.Add(Me.TextBox62)
        Me.GroupBox5.Controls.Add(Me.TextBox61)
        Me.GroupBox5.Controls.Add(Me.TextBox60)
        Me.GroupBox5.Controls.Add(Me.TextBox59)
        Me.GroupBox5.Controls.Add(Me.CheckBox32)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.TextBox64)
        Me.GroupBox5.Controls.Add(Me.TextBox58)
        Me.GroupBox5.Controls.Add(Me.TextBox57)
        Me.GroupBox5.Controls.Add(Me.CheckBox29)
        Me.GroupBox5.Controls.Add(Me.CheckBox28)
        Me.GroupBox5.Controls.Add(Me.TextBox55)
        Me.GroupBox5.Controls.Add(Me.RadioButton29)
        Me.GroupBox5.Controls.Add(Me.RadioButton28)
        Me.GroupBox5.Controls.Add(Me.RadioButton27)
        Me.GroupBox5.Controls.Add(Me.RadioButton26)
        Me.GroupBox5.Controls.Add(Me.CheckBox27)
        Me.GroupBox5.Controls.Add(Me.TextBox56)
        Me.GroupBox5.Controls.Add(Me.CheckBox26)
        Me.GroupBox5.Controls.Add(Me.TextBox54)
        Me.GroupBox5.Controls.Add(Me.CheckBox30)
        Me.GroupBox5.Controls.Add(Me.CheckBox25)
        Me.GroupBox5.Controls.Add(Me.TextBox53)
        Me.GroupBox5.Controls.Add(Me.TextBox49)
        Me.GroupBox5.Controls.Add(Me.TextBox50)
        Me.GroupBox5.Controls.Add(Me.TextBox51)
        Me.GroupBox5.Controls.Add(Me.TextBox48)
        Me.GroupBox5.Controls.Add(Me.TextBox47)
        Me.GroupBox5.Controls.Add(Me.TextBox46)
        Me.GroupBox5.Location = New System.Drawing.Point(1218, 23)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(644, 170)
        Me.GroupBox5.TabIndex = 87
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "BehindBox"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(539, 148)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 12)
        Me.Label18.TabIndex = 148
        Me.Label18.Text = "Base Period"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioButton32)
        Me.GroupBox6.Controls.Add(Me.RadioButton31)
        Me.GroupBox6.Controls.Add(Me.RadioButton30)
        Me.GroupBox6.Location = New System.Drawing.Point(528, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(115, 52)
        Me.GroupBox6.TabIndex = 146
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Mous Wheel"
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.Location = New System.Drawing.Point(6, 32)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(55, 16)
        Me.RadioButton32.TabIndex = 2
        Me.RadioButton32.Text = "*2,1/2"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'RadioButton31
        '
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.Location = New System.Drawing.Point(66, 13)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton31.TabIndex = 1
        Me.RadioButton31.Text = "Log"
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.Checked = True
        Me.RadioButton30.Location = New System.Drawing.Point(6, 12)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(54, 16)
        Me.RadioButton30.TabIndex = 0
        Me.RadioButton30.TabStop = True
        Me.RadioButton30.Text = "Linear"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Magenta
        Me.Label48.Location = New System.Drawing.Point(348, 96)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(34, 12)
        Me.Label48.TabIndex = 134
        Me.Label48.Text = "Cplnt."
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Magenta
        Me.Label47.Location = New System.Drawing.Point(351, 75)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(24, 12)
        Me.Label47.TabIndex = 133
        Me.Label47.Text = "Dly."
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Magenta
        Me.Label46.Location = New System.Drawing.Point(348, 60)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(27, 12)
        Me.Label46.TabIndex = 132
        Me.Label46.Text = "X'tal"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Magenta
        Me.Label45.Location = New System.Drawing.Point(348, 45)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(39, 12)
        Me.Label45.TabIndex = 131
        Me.Label45.Text = "Bckng."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(218, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 12)
        Me.Label14.TabIndex = 115
        Me.Label14.Text = "Asymmetric"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(244, 130)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(44, 12)
        Me.Label44.TabIndex = 106
        Me.Label44.Text = "Label44"
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(202, 110)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(82, 16)
        Me.ListBox4.TabIndex = 105
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(136, 142)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(44, 12)
        Me.Label43.TabIndex = 95
        Me.Label43.Text = "Result="
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(488, 197)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(221, 280)
        Me.ListBox3.TabIndex = 90
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ListBox5
        '
        Me.ListBox5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 16
        Me.ListBox5.Location = New System.Drawing.Point(939, 300)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(221, 500)
        Me.ListBox5.TabIndex = 91
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button27)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.TextBox97)
        Me.GroupBox7.Controls.Add(Me.Button26)
        Me.GroupBox7.Controls.Add(Me.TextBox95)
        Me.GroupBox7.Controls.Add(Me.TextBox96)
        Me.GroupBox7.Controls.Add(Me.Button25)
        Me.GroupBox7.Controls.Add(Me.TextBox93)
        Me.GroupBox7.Controls.Add(Me.TextBox94)
        Me.GroupBox7.Controls.Add(Me.Button24)
        Me.GroupBox7.Controls.Add(Me.TextBox91)
        Me.GroupBox7.Controls.Add(Me.TextBox92)
        Me.GroupBox7.Controls.Add(Me.Button23)
        Me.GroupBox7.Controls.Add(Me.Button22)
        Me.GroupBox7.Controls.Add(Me.TextBox90)
        Me.GroupBox7.Controls.Add(Me.TextBox89)
        Me.GroupBox7.Controls.Add(Me.TextBox88)
        Me.GroupBox7.Controls.Add(Me.TextBox87)
        Me.GroupBox7.Controls.Add(Me.TextBox86)
        Me.GroupBox7.Controls.Add(Me.TextBox85)
        Me.GroupBox7.Location = New System.Drawing.Point(1868, 30)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(165, 157)
        Me.GroupBox7.TabIndex = 93
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Graph Placement"
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(50, 110)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(50, 21)
        Me.Button26.TabIndex = 145
        Me.Button26.Text = "Arr.2x6"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(50, 85)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(50, 21)
        Me.Button25.TabIndex = 142
        Me.Button25.Text = "Arr.2x5"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(50, 63)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(50, 21)
        Me.Button24.TabIndex = 139
        Me.Button24.Text = "Arr.2x4"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(50, 39)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(50, 21)
        Me.Button23.TabIndex = 136
        Me.Button23.Text = "Arr.2x3"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(50, 18)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(50, 21)
        Me.Button22.TabIndex = 135
        Me.Button22.Text = "Arr.2x2"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(106, 110)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(59, 21)
        Me.Button27.TabIndex = 148
        Me.Button27.Text = "Arr.2x6R"
        Me.ToolTip1.SetToolTip(Me.Button27, "Receive Only")
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2060, 1011)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.TextBox42)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.CheckBox18)
        Me.Controls.Add(Me.TextBox43)
        Me.Controls.Add(Me.CheckBox15)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.CheckBox14)
        Me.Controls.Add(Me.CheckBox11)
        Me.Controls.Add(Me.CheckBox12)
        Me.Controls.Add(Me.CheckBox10)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.CheckBox9)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TextBox27)
        Me.Controls.Add(Me.TextBox26)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Pulser to Receiver /　送信から受信まで"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
