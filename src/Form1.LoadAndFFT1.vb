' Sets up the main window when it loads and runs the first FFT of a chosen simulated waveform.
' Form1_Load warns about a second running instance and lets the user quit. It then styles and
' hides controls according to isDebug and sLicenseType, fills the list boxes, restores settings
' from Last.ini and only then clears bStartUpFlg. Button2_Click and CalcFFT1 both do nothing while
' bStartUpFlg is True. CalcFFT1 copies the waveform array picked by ListBox1, zero-pads it to a
' power of two, optionally windows it, transforms it, stores the magnitude spectrum in FFT1sp and
' only then sets bFFT1Calced.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once as the form loads, and the order of steps matters. The list boxes are filled and
    ''' the controls set up before DataOpen reads Last.ini. The excitation check and the clearing of
    ''' bStartUpFlg come after it, so they see the state DataOpen leaves behind.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '二重起動チェック
        Dim crProcess As String
        Dim SameNameProcesses As System.Diagnostics.Process()
        Dim mResult As MsgBoxResult

        '起動プロセスと同じ名称のプロセスを取得
        crProcess = System.Diagnostics.Process.GetCurrentProcess.ProcessName
        ' GetProcessesByName returns every running process with this name, the current one
        ' included, so a length above 1 means at least one other instance is running.
        SameNameProcesses = System.Diagnostics.Process.GetProcessesByName(crProcess)
        '同じプロセスがある場合　続けますか？
        If SameNameProcesses.Length > 1 Then
            ' OK continues and Cancel ends. vbCr breaks the message into lines.
            mResult = MsgBox("既に起動しています。" + vbCr + "このまま続けますか？Yes" + vbCr + "中止しますか？Cancel", MsgBoxStyle.OkCancel, "選択")
            ' Only Cancel leads to End, which stops the whole program at once; OK lets loading
            ' carry on as an extra instance.
            If mResult = vbCancel Then
                End
            End If
        End If


        ' isDebug picks between SetBackColor(0) and SetBackColor(1); the same flag decides below
        ' which controls stay usable.
        If isDebug Then
            SetBackColor(0)
        Else
            SetBackColor(1)
        End If

        ' These seven labels get fixed pale backgrounds, the same in both modes, set in pairs: 25
        ' and 32 near white, 26 and 30 pale green, 27 and 29 pale pink, with Label28 alone in
        ' light cyan.
        Label25.BackColor = Color.FromArgb(250, 250, 250)
        Label32.BackColor = Color.FromArgb(250, 250, 250)
        Label26.BackColor = Color.FromArgb(235, 255, 210)
        Label30.BackColor = Color.FromArgb(235, 255, 210)
        Label27.BackColor = Color.FromArgb(250, 230, 230)
        Label29.BackColor = Color.FromArgb(250, 230, 230)
        Label28.BackColor = Color.LightCyan

        ' Controls are hidden by moving them above the visible area with a negative Top instead of
        ' setting Visible. Button1, Button4 and CheckBox3 start off screen in both modes, and the
        ' release branch only moves Button1 further up.
        Button1.Top = -100
        Button4.Top = -100
        CheckBox3.Top = -100


        If isDebug Then

            ' In debug mode TextBox42 is editable and placed on screen at the right edge, with
            ' Left equal to the form width minus its own width and Top at 190.
            CheckBox27.Checked = False
            TextBox42.ReadOnly = False
            TextBox42.Left = Me.Width - TextBox42.Width
            TextBox42.Top = 190
            RefrectionInBackingBToolStripMenuItem.Checked = True

            GroupBox4.Enabled = True

        Else

            ' In release mode GroupBox5, CheckBox18, CheckBox27 and ToolStripMenuItem35 are
            ' disabled for every license type, before the per-license settings below.
            GroupBox5.Enabled = False


            Button1.Top = -200
            Button4.Top = -100
            CheckBox18.Enabled = False
            CheckBox27.Enabled = False
            ToolStripMenuItem35.Enabled = False

            ' sLicenseType is compared with four exact strings. A value matching none of them
            ' keeps only the common release settings above and leaves TextBox42 where the designer
            ' put it.
            If sLicenseType = "AuthLicense" Then

                ' AuthLicense, JpLicense and EnLicense all leave TextBox42 editable but move it to
                ' Top -600, far outside the visible area. JpLicense and EnLicense also disable the
                ' menu item for the other language.
                TextBox42.ReadOnly = False
                TextBox42.Top = -600
                TextBox42.Left = Me.Width - TextBox42.Width

            ElseIf sLicenseType = "JpLicense" Then

                TextBox42.ReadOnly = False
                TextBox42.Top = -600
                TextBox42.Left = Me.Width - TextBox42.Width
                EnglishToolStripMenuItem.Enabled = False

            ElseIf sLicenseType = "EnLicense" Then

                TextBox42.ReadOnly = False
                TextBox42.Top = -600
                TextBox42.Left = Me.Width - TextBox42.Width
                JapaneseToolStripMenuItem.Enabled = False

            ElseIf sLicenseType = "FreeLicense" Then

                ' FreeLicense disables eight menu items, including LoadWaveToolStripMenuItem and
                ' SaveAsToolStripMenuItem, plus GroupBox3 and a range of buttons, check boxes and
                ' text boxes.
                ToolStripMenuItem19.Enabled = False
                ToolStripMenuItem15.Enabled = False
                ToolStripMenuItem12.Enabled = False
                ToolStripMenuItem13.Enabled = False
                LoadWaveToolStripMenuItem.Enabled = False
                SaveAsToolStripMenuItem.Enabled = False
                ToolStripMenuItem17.Enabled = False
                ToolStripMenuItem8.Enabled = False

                TextBox43.Enabled = False

                GroupBox3.Enabled = False
                CheckBox3.Top = -100

                ' CheckBox13 is the one control this branch enables rather than disables.
                CheckBox13.Enabled = True
                Button9.Enabled = False
                CheckBox10.Enabled = False
                Button10.Enabled = False
                Button3.Enabled = False
                Button7.Enabled = False
                CheckBox11.Enabled = False
                CheckBox15.Enabled = False
                TextBox38.Enabled = False
                TextBox39.Enabled = False
                TextBox41.Enabled = False
                ' Unlike the other license types, FreeLicense makes TextBox42 read-only as well as
                ' moving it off screen; Label19 is hidden the same off-screen way.
                TextBox42.ReadOnly = True
                TextBox42.Top = -600
                TextBox42.Left = Me.Width - TextBox42.Width
                RefrectionInBackingBToolStripMenuItem.Enabled = False
                TextBox20.Enabled = False

                Label19.Top = -100
            End If

        End If


        'XTAB画面
        ListBox1.Items.Clear()
        ' ListBox1 and ListBox2 get the same ten entries. In CalcFFT1 the index chosen in ListBox1
        ' selects which waveform array is transformed, in this same order from 0 (Source) to 9
        ' (Amp.In/Out).
        ListBox1.Items.Add("Source")
        ListBox1.Items.Add("Ro*Co Intg.")
        ListBox1.Items.Add("Pressure inside")
        ListBox1.Items.Add("Out.X'tal")
        ListBox1.Items.Add("Out.Delay")
        ListBox1.Items.Add("Out.Couplant")
        ListBox1.Items.Add("Input to Delay")
        ListBox1.Items.Add("Input to X'tal")
        ListBox1.Items.Add("Charge")
        ListBox1.Items.Add("Amp.In/Out")


        'FFT1
        ListBox2.Items.Clear()
        ListBox2.Items.Add("Source")
        ListBox2.Items.Add("Ro*Co Intg.")
        ListBox2.Items.Add("Pressure inside")
        ListBox2.Items.Add("Out.X'tal")
        ListBox2.Items.Add("Out.Delay")
        ListBox2.Items.Add("Out.Couplant")
        ListBox2.Items.Add("Input to Delay")
        ListBox2.Items.Add("Input to X'tal")
        ListBox2.Items.Add("Charge")
        ListBox2.Items.Add("Amp.In/Out")

        ' Setting SelectedIndex raises SelectedIndexChanged when the index changes. The defaults
        ' are the first entry for ListBox1 and the last, index 9, for ListBox2.
        ListBox1.SelectedIndex = 0
        ListBox2.SelectedIndex = 9


        'ListBox5
        ListBox5.Items.Clear()
        ' Each entry follows the pattern name, colon, default value, comma, then an optional note.
        ' Switches come as paired ON and OFF entries, and lines starting with dashes act as
        ' section headings. The list is hidden once it is filled.
        ListBox5.Items.Add("---Source--")
        ListBox5.Items.Add("Step:ON,Step Function")
        ListBox5.Items.Add("Sqrt:ON,Square Function")
        ListBox5.Items.Add("Cos:ON, Cosine Function")
        ListBox5.Items.Add("Sin:ON, Sin Function")
        ListBox5.Items.Add("Burst:ON,Burst Function")
        ListBox5.Items.Add("Duty:0.500,Squart")
        ListBox5.Items.Add("ExpSin:ON,Exponential Sin Func.")
        ListBox5.Items.Add("Gauss:ON,Gaussian Sin Func.")
        ListBox5.Items.Add("Sqrt:ON,Square Function")
        ListBox5.Items.Add("Chirp:ON,Chirp Func.")
        ListBox5.Items.Add("CSin:ON,Sine Chirp Func.")
        ListBox5.Items.Add("White:ON,White Noise")
        ListBox5.Items.Add("Pink:ON,Pink Noise")

        ' Numeric entries carry their default after the colon; for example, N and Tau start at 00,
        ' and trf and try start at 0.02.
        ListBox5.Items.Add("N:00,")
        ListBox5.Items.Add("Tau:00,")
        ListBox5.Items.Add("trf:0.02,")
        ListBox5.Items.Add("try:0.02,")

        ListBox5.Items.Add("Zoff:ON,")
        ListBox5.Items.Add("Zoff:OFF,")
        ListBox5.Items.Add("Zofft:0.1,")

        ListBox5.Items.Add("Zo*Co:0.159, Sink")
        ListBox5.Items.Add("Zo*Co2:0.159, Source")
        ListBox5.Items.Add("UseZo*Co2:ON,")
        ListBox5.Items.Add("Co*Zin:0.159,")

        ListBox5.Items.Add("UseCableT:ON,")
        ListBox5.Items.Add("UseCableT:OFF,")
        ListBox5.Items.Add("CableTI:0.1, refrection % In")
        ListBox5.Items.Add("CableTO:0.1, refrection % Out")
        ListBox5.Items.Add("CableTL:7, cable length")

        ListBox5.Items.Add("UseCableR:ON,")
        ListBox5.Items.Add("UseCableR:OFF,")
        ListBox5.Items.Add("CableRI:0.1, refrection % In")
        ListBox5.Items.Add("CableRO:0.1, refrection % Out")
        ListBox5.Items.Add("CableRL:5, cable length")

        ListBox5.Items.Add("CurrentLimit:ON,")
        ListBox5.Items.Add("CurrentLimit:OFF,")
        ListBox5.Items.Add("StrtSatulation:0.2,")
        ListBox5.Items.Add("SatulationPeek:0.4,")
        ListBox5.Items.Add("DrvDuty:ON,")
        ListBox5.Items.Add("DrvDuty:OFF,")
        ListBox5.Items.Add("DrvDutyTerm:0.1,")
        ListBox5.Items.Add("DrvDutyTimeConst:2,")

        ListBox5.Items.Add("SourceInteg:ON,")
        ListBox5.Items.Add("SourceInteg:OFF,")

        ListBox5.Items.Add("OverShoot:ON,")
        ListBox5.Items.Add("OverShoot:OFF,")
        ListBox5.Items.Add("OverShootVal:0.3,")

        ListBox5.Items.Add("AbsorbKB:ON, Absorb Kick Back")
        ListBox5.Items.Add("AbsorbKB:OFF,")
        ListBox5.Items.Add("AbsorbPos:0.8,Pos.Absorb Level")
        ListBox5.Items.Add("AbsorbNeg:0.8,Neg.Absorb Level")


        ListBox5.Items.Add("--Calc.and Disp.---")
        ListBox5.Items.Add("Repeat:15,")
        ListBox5.Items.Add("Add:ON,Add Graphs")
        ListBox5.Items.Add("Add:OFF,Add Graphs")
        ListBox5.Items.Add("NoComment:ON,")
        ListBox5.Items.Add("NoComment:OFF,")
        ListBox5.Items.Add("DispWidth:15,")
        ListBox5.Items.Add("LageScale:1,")
        ListBox5.Items.Add("Delay:1,Display Delay")

        ListBox5.Items.Add("LOG/LIN:ON,")
        ListBox5.Items.Add("LOG/LIN:OFF,")
        ListBox5.Items.Add("FFT:ON,")
        ListBox5.Items.Add("FFT:OFF,")

        ListBox5.Items.Add("vs:ON,")
        ListBox5.Items.Add("vs:OFF,")
        ListBox5.Items.Add("X:ON,")
        ListBox5.Items.Add("X:OFF,")
        ListBox5.Items.Add("ZvsPeek:ON,")
        ListBox5.Items.Add("ZvsPeek:OFF,")
        ListBox5.Items.Add("ABS:ON,")
        ListBox5.Items.Add("ABS:OFF,")
        ListBox5.Items.Add("AutoGainY:ON,")
        ListBox5.Items.Add("AutoGainN:ON,")
        ListBox5.Items.Add("bestZ:ON,")
        ListBox5.Items.Add("bestZ:OFF,")
        ListBox5.Items.Add("ThvsPeek:ON,")
        ListBox5.Items.Add("ThvsPeek:OFF,")
        ListBox5.Items.Add("AddBackR:ON,Back refrection form ")
        ListBox5.Items.Add("AddBackR:OFF, Rec.Transducer")
        ListBox5.Items.Add("AddBackT:ON,Back refrection form ")
        ListBox5.Items.Add("AddBackT:OFF, T'mitTransducer")

        'MEDIA数値定義
        ListBox5.Items.Add("---Materials--")

        ListBox5.Items.Add("Use2nd:ON,diffrent material")
        ListBox5.Items.Add("Use2nd:OFF, for Rcv.")
        ListBox5.Items.Add("UseAll:ON,")
        ListBox5.Items.Add("UseAll:OFF,")
        ListBox5.Items.Add("UseDelay:ON,")
        ListBox5.Items.Add("UseDelay:OFF,")
        ListBox5.Items.Add("NotUse:ON,")
        ListBox5.Items.Add("NotUse:OFF,")
        ListBox5.Items.Add("DiffX:ON,Diff.X'tal")
        ListBox5.Items.Add("DiffX:OFF,  for Receive")
        ListBox5.Items.Add("DiffD:ON,Diff.Delay")
        ListBox5.Items.Add("DiffD:OFF,  for Receive")
        ListBox5.Items.Add("DiffC:ON,Diff.Couplant")
        ListBox5.Items.Add("DiffC:OFF,  for Receive")
        ListBox5.Items.Add("IdealDamper:ON,")
        ListBox5.Items.Add("IdealDamper:OFF,")
        ListBox5.Items.Add("IdealDamper2:ON,")
        ListBox5.Items.Add("IdealDamper2:OFF,")
        ListBox5.Items.Add("DamperVelo:1000,")
        ListBox5.Items.Add("DamperZ:10,")
        ListBox5.Items.Add("DamperTh:5,")
        ListBox5.Items.Add("DamperZ2:10,")
        ListBox5.Items.Add("DamperTh2:5,")
        ListBox5.Items.Add("XtalVelo:3000,")
        ListBox5.Items.Add("XtalZ:19,")
        ListBox5.Items.Add("XtalZ2:11,")
        ListBox5.Items.Add("XtalTh:0.50,")
        ListBox5.Items.Add("XtalTh2:0.10,")
        ListBox5.Items.Add("DelayZ:2.3,")
        ListBox5.Items.Add("DelayZ2:2.3,")
        ListBox5.Items.Add("DelayTh:0.5,")
        ListBox5.Items.Add("DelayTh2:0.01,")
        ListBox5.Items.Add("ElectZ:25.0,")
        ListBox5.Items.Add("ElectZ2:25.0,")
        ListBox5.Items.Add("ElectTh:0.01,")
        ListBox5.Items.Add("ElectTh2:0.005,")
        ListBox5.Items.Add("UseElectrode:ON,")
        ListBox5.Items.Add("UseElectrode:OFF,")
        ListBox5.Items.Add("CouplantVelo:1500,")
        ListBox5.Items.Add("CouplantZ:1.5,")
        ListBox5.Items.Add("CouplantZ2:1.5,")
        ListBox5.Items.Add("CouplantTh:0.02,")
        ListBox5.Items.Add("CouplantTh2:0.02,")
        ListBox5.Items.Add("ObjectVelo:5900,")
        ListBox5.Items.Add("ObjectZ:46,")
        ListBox5.Items.Add("ObjectTh:3,")

        ListBox5.Items.Add("QualityF:ON, Quality Factor")
        ListBox5.Items.Add("QualityF:OFF, of X'tal")
        ListBox5.Items.Add("Qfactor:5, Q value")

        ListBox5.Items.Add("PoisonT:ON, Poison/Std.")
        ListBox5.Items.Add("PoisonT:OFF, for X'mit")
        ListBox5.Items.Add("VelDistT:0.2, Dist.value")
        ListBox5.Items.Add("PoisonR:ON, Poison/Std.")
        ListBox5.Items.Add("PoisonR:OFF, for Rcv.")
        ListBox5.Items.Add("VelDistR:0.2, Dist.value")

        ListBox5.Items.Add("XtaslDist:ON, Distribution")
        ListBox5.Items.Add("XtaslDist:OFF, Calc.in Xtal")
        ListBox5.Items.Add("VelDistX:0.1,Dst val in Xtal")

        ListBox5.Items.Add("-----")
        ListBox5.Items.Add("ATT:ON,Distributed Attenuation")
        ListBox5.Items.Add("ATT:OFF,  in Object")
        ListBox5.Items.Add("ATT1:0.01,")
        ListBox5.Items.Add("ATT2:0.01,")
        ListBox5.Items.Add("ATT%:0.02,")

        ListBox5.Items.Add("-----")
        ListBox5.Items.Add("Delay/Coup:ON,")
        ListBox5.Items.Add("Delay/Coup:OFF,")

        ListBox5.Items.Add("Dfrt:ON,")
        ListBox5.Items.Add("Dfrt:OFF,")

        ListBox5.Items.Add("DisplayGraphs:ON,")
        ListBox5.Items.Add("DisplayGraphs:OFF,")

        ListBox5.Items.Add("IdealCondition:ON,")
        ListBox5.Items.Add("IdealCondition:OFF,")

        ListBox5.Items.Add("--Distributions---")
        ListBox5.Items.Add("Binom:00,")
        ListBox5.Items.Add("StdDist:00,")
        ListBox5.Items.Add("Boltmann:00,")
        ListBox5.Items.Add("Boltmann2:00,")
        ListBox5.Items.Add("Poisson:00,")
        ListBox5.Items.Add("MatRatio:00,")
        ListBox5.Items.Add("-----")

        ListBox5.Items.Add("Wait:00:00,")
        ListBox5.Items.Add("FFTinh:00,")
        ListBox5.Items.Add("Shift2nd:00,")
        ListBox5.Items.Add("SourceAsRec:ON,Use Source wave As")
        ListBox5.Items.Add("SourceAsRec:OFF, Receiver input")
        ListBox5.Items.Add("CalcAndDisp:ON,")
        ListBox5.Items.Add("End:,")

        ListBox5.Hide()

        'ListBox3
        ListBox3.Items.Clear()
        ' ListBox3 is a material table. Each row gives a name, a sound velocity in m/S and an
        ' acoustic impedance in MRayls, grouped under dashed headings after the two rows Above and
        ' Bellow. Impedance is velocity times density, so Steel at 5920 m/S and 46 MRayls matches
        ' about 7.8 g/cm3. This list is also hidden once filled.
        ListBox3.Items.Add("Above  :Same as above")
        ListBox3.Items.Add("Bellow :Same as Bellow")
        ListBox3.Items.Add("----X'tal/Damper----------")
        ListBox3.Items.Add("W-damper H:1400m/S 18.0MRayls")
        ListBox3.Items.Add("W-damper M:1100m/S 13.5MRayls")
        ListBox3.Items.Add("W-damper L: 850m/S 10.5MRayls")
        ListBox3.Items.Add("W-damper S:2000m/S  6.0MRayls")
        ListBox3.Items.Add("C-3 PZT 1900:4920m/S 37.4MRayls")
        ListBox3.Items.Add("M-6 Pt850:4460m/S 30.9MRayls")
        ListBox3.Items.Add("K83 650 : 5480m/S 24.7MRayls")
        ListBox3.Items.Add("C-9 PZT 25:2780m/S 21.5MRayls")
        ListBox3.Items.Add("K85 15  : 3350m/S 19.1MRayls")
        ListBox3.Items.Add("K81 15  : 3050m/S 18.9MRayls")
        ListBox3.Items.Add("F-100 20: 3260m/S 18.6MRayls")
        ListBox3.Items.Add("Crystal : 5720m/S 15.2MRayls")
        ListBox3.Items.Add("Pt0-3   : 2000m/S 10MRayls")
        ListBox3.Items.Add("PZT1-3  : 2800m/S  9.5MRayls")
        ListBox3.Items.Add("PVDF    : 1900m/S  3.4MRayls")
        ListBox3.Items.Add("PVDCN/VAC:2500m/S  3.2MRayls")

        ListBox3.Items.Add("-------- Metal -------------")
        ListBox3.Items.Add("W    　 : 5460m/S 104.3MRayls")
        ListBox3.Items.Add("WC      : 6800m/S 90MRayls")
        ListBox3.Items.Add("Steel   : 5920m/S 46MRayls")
        ListBox3.Items.Add("Gold    : 3240m/S 62.5MRayls")
        ListBox3.Items.Add("Cupper  : 4700m/S 41.8MRayls")
        ListBox3.Items.Add("Silver  : 3600m/S 37.8MRayls")
        ListBox3.Items.Add("AL2O3   : 9000m/S 33.2MRayls")
        ListBox3.Items.Add("BS      : 3600m/S 30.6MRayls")
        ListBox3.Items.Add("Pb      : 2160m/S 24.5MRayls")
        ListBox3.Items.Add("Tin     : 3364m/S 24.2MRayls")
        ListBox3.Items.Add("Si(100) : 7492m/S 17.4MRayls")
        ListBox3.Items.Add("AL      : 6420m/S 17.3MRayls")
        ListBox3.Items.Add("Tin Solder: 3200m/S 23.4MRayls")
        ListBox3.Items.Add("Na      : 2400m/S 2.2MRayls")

        ListBox3.Items.Add("---- Plastics,Rubber -----")
        ListBox3.Items.Add("PBI     : 2925m/S  3.8MRayls")
        ListBox3.Items.Add("PEEK    : 2600m/S  3.4MRayls")
        ListBox3.Items.Add("Acrylic : 2730m/S  3.2MRayls")
        ListBox3.Items.Add("ULTEM   : 2467m/S  3.15MRayls")
        ListBox3.Items.Add("U       : 2300m/S  2.76MRayls")
        ListBox3.Items.Add("Flax    : 2200m/S  2.2MRayls")
        ListBox3.Items.Add("HDPS    : 2325m/S  1.21MRayls")
        ListBox3.Items.Add("UPE     : 2100m/S  1.05MRayls")
        ListBox3.Items.Add("EP Rubber:1500m/S  1.35MRayls")

        ListBox3.Items.Add("---Composite/Natural Material---")

        ListBox3.Items.Add("Track Bed Ballast:6200m/S 17.5MRayls")
        ListBox3.Items.Add("Marble  : 6100m/S 16MRayls")
        ListBox3.Items.Add("FlintGlass: 4260m/S 15.3MRayls")
        ListBox3.Items.Add("Sillica Glass: 5960m/S 13.2MRayls")
        ListBox3.Items.Add("Concreet H: 5400m/S 13.5MRayls")
        ListBox3.Items.Add("Mortar25%W: 4600m/S 9.2MRayls")
        ListBox3.Items.Add("Pyrex   : 5640m/S 12.6MRayls")
        ListBox3.Items.Add("Concreet : 4000m/S 9.6MRayls")
        ListBox3.Items.Add("Graphite : 2480m/S  4.2MRayls")
        ListBox3.Items.Add("SK36 Brick: 2300m/S  3.57MRayls")
        ListBox3.Items.Add("Pink Brick : 960m/S  1.5MRayls")
        ListBox3.Items.Add("Cork     :  500m/S  0.1MRayls")

        ListBox3.Items.Add("-------- Liquid -------------")
        ListBox3.Items.Add("Mercury : 1451m/S 19.7MRayls")
        ListBox3.Items.Add("HIGHZ   : 3637m/S  3.96MRayls")
        ListBox3.Items.Add("Sonycoat : 2400m/S  2.7MRayls")
        ListBox3.Items.Add("Glycerin : 1920m/S  2.5MRayls")
        ListBox3.Items.Add("Na 200degC: 2400m/S  2.35MRayls")
        ListBox3.Items.Add("SOUNDSAFE: 1650m/S  1.8MRayls")
        ListBox3.Items.Add("Water20℃: 1480m/S  1.48MRayls")
        ListBox3.Items.Add("PYLOGEL  : 1200m/S  1.32MRayls")
        ListBox3.Items.Add("Light Oil: 1324m/S  1.07MRayls")
        ListBox3.Items.Add("Silicon Oil:1000m/S  0.95MRayls")

        ListBox3.Items.Add("-------- Gas -------------")
        ListBox3.Items.Add("Cl2     : 200m/S  0.0007MRayls")
        ListBox3.Items.Add("Air     : 332m/S  0.0004MRayls")
        ListBox3.Items.Add("H2      : 1300m/S  0.0001MRayls")

        'ListBox4
        ListBox3.Hide()

        ' ListBox4 holds array names. The ten arrays CalcFFT1 copies from (XX, XCR, XIP, XOP, XDO,
        ' XCO, XDI, XXI, XII, XAI) are all among them.
        ListBox4.Items.Clear()
        ListBox4.Items.Add("XXX")
        ListBox4.Items.Add("XXY")
        ListBox4.Items.Add("XEXT")
        ListBox4.Items.Add("XF")
        ListBox4.Items.Add("XX")
        ListBox4.Items.Add("XCR")
        ListBox4.Items.Add("XIP")
        ListBox4.Items.Add("XOP")
        ListBox4.Items.Add("XTB")
        ListBox4.Items.Add("BTX")
        ListBox4.Items.Add("XDO")
        ListBox4.Items.Add("XCO")
        ListBox4.Items.Add("XCI")
        ListBox4.Items.Add("XDI")
        ListBox4.Items.Add("XXI")
        ListBox4.Items.Add("XII")
        ListBox4.Items.Add("XAI")
        ListBox4.Items.Add("XFsp")
        ListBox4.Items.Add("XFx")
        ListBox4.Items.Add("XFy")
        ListBox4.Items.Add("XFx2")
        ListBox4.Items.Add("XFy2")
        ListBox4.Items.Add("DSTR")

        Dim s_query As String = "SELECT * FROM Win32_NetworkAdapter " _
                                     & "WHERE MACAddress IS NOT NULL"
        Dim item As Object
        For Each item In GetObject("winmgmts:").ExecQuery(s_query)
        Next


        'フォームサイズ、位置の再調整 
        FormSizePosAdjust(Form1Space)

        'デフォルト値
        Me.Text = Me.Text & "  (C)Sample Works Inc."

        'ファイルオープン
        DataOpen("STATUS", Environment.CurrentDirectory + "\Last.ini")

        '励起条件は最低1つ必要
        If (RadioButton1.Checked Or
        RadioButton2.Checked Or
        RadioButton3.Checked Or
        RadioButton4.Checked Or
        RadioButton5.Checked Or
        RadioButton10.Checked Or
        RadioButton11.Checked Or
        RadioButton12.Checked Or
        RadioButton13.Checked Or
        RadioButton14.Checked Or
        RadioButton15.Checked Or
        RadioButton16.Checked Or
        RadioButton22.Checked Or
        RadioButton33.Checked) = False Then
            ' The Or chain runs after DataOpen, so it sees the selection left by the settings
            ' file. When none of the fourteen listed radio buttons is checked, RadioButton1 is
            ' chosen.
            RadioButton1.Checked = True
        End If

        ' CheckBox2 is checked on every start, overriding whatever state DataOpen left it in.
        CheckBox2.Checked = True

        ' Cleared only as the last step of loading. While it is True, Button2_Click and CalcFFT1
        ' return without work, so the control changes above cannot start a calculation through
        ' them.
        bStartUpFlg = False

    End Sub

#Region "Button1"

    '計算＆表示
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Clicks are ignored until Form1_Load has finished and cleared bStartUpFlg.
        If bStartUpFlg Then Exit Sub

        ' bLoaded2Kdata and Old_Max_XX are reset on every click before CalcAndDisp runs, so that
        ' run sees False and 1 rather than what a previous run left.
        bLoaded2Kdata = False
        Old_Max_XX = 1

        CalcAndDisp()

    End Sub

    'FFTのみ＆表示
    Private Sub CalcFFT1()

        ' Holds the count of real samples copied into FFT1x; the rest of the nowdiv-point buffer
        ' stays zero.
        Dim NoOfSamples As Integer

        If bStartUpFlg Then Exit Sub

        ' Which result must already exist depends on the chosen index. Indices 6 to 9 need
        ' bRcvDataCalclated and 0 to 4 need bXmitDataCalclated. Index 5 goes on if either
        ' bXmitDataCalclated or bRcvDataAvalable is True.
        If ListBox1.SelectedIndex > 5 Then
            If bRcvDataCalclated = False Then Exit Sub
        ElseIf ListBox1.SelectedIndex < 5 Then
            If bXmitDataCalclated = False Then Exit Sub
        Else
            If bXmitDataCalclated = False And bRcvDataAvalable = False Then Exit Sub
        End If

        Dim nowdiv As Integer = 7

        Dim repeats As Integer
        ' Val reads the leading number of TextBox15. Text that does not start with a number gives
        ' 0, which makes the sample count 0 and ends the method at the size check below.
        repeats = Val(TextBox15.Text) '今回の繰り返し数

        '適正なパワー数を求める
        For nowdiv = 16 To 5 Step -1
            ' The loop walks exponents from 16 down to 5 and stops at the largest one whose power
            ' of two is strictly below NoOfDataOfOneWave * repeats. If none is, the loop finishes
            ' with nowdiv at 4.
            If (2 ^ nowdiv) < CInt(NoOfDataOfOneWave * repeats) Then
                Exit For
            End If
        Next

        ' Fewer than 65 samples leave nowdiv at 5 or 4, so the method stops without transforming.
        ' For example, exactly 64 samples fail because 2^6 is not strictly below 64.
        If nowdiv < 6 Then Exit Sub

        ' nowdiv becomes the point count, two to the power one above the exponent found. With 500
        ' samples per wave and 2 repeats, the 1000 samples stop the loop at 9 (512 < 1000), giving
        ' 2^10 = 1024 points. The exponent is capped at 16, so the count is at most 131072.
        nowdiv = 2 ^ (nowdiv + 1)

        ' FFTN holds the point count of this latest transform.
        FFTN = nowdiv

        ' NoOfSamples is the number of samples copied, one wave's samples times the repeat count. The
        ' transform runs over nowdiv points, which is at least this many in the range above, so
        ' the points after them are padding.
        NoOfSamples = NoOfDataOfOneWave * repeats

        ' Both buffers are zeroed over all nowdiv points first. FFT1y, the second array handed to
        ' calcFFT, starts at zero, and the entries after NoOfSamples in FFT1x form the zero
        ' padding.
        Array.Clear(FFT1y, 0, nowdiv)
        Array.Clear(FFT1x, 0, nowdiv)
        ' The index follows ListBox1's ten entries. Any other value, such as -1 when nothing is
        ' selected, falls back to XX like index 0.
        Select Case ListBox1.SelectedIndex
            Case 0  'source pulse   original 
                ' Each copy takes NoOfSamples elements from the start of the source array, so that
                ' array must hold at least that many, or Array.Copy throws.
                Array.Copy(XX, FFT1x, NoOfSamples)
            Case 1  'mematr intgr.  CR*ZCO
                Array.Copy(XCR, FFT1x, NoOfSamples)
            Case 2  'mem inside  
                Array.Copy(XIP, FFT1x, NoOfSamples)
            Case 3  'mem out delay  CR*ZC0
                Array.Copy(XOP, FFT1x, NoOfSamples)
            Case 4  'out xtal 
                Array.Copy(XDO, FFT1x, NoOfSamples)
            Case 5  'out couplant 
                Array.Copy(XCO, FFT1x, NoOfSamples)
            Case 6  'LOAD at crystal
                Array.Copy(XDI, FFT1x, NoOfSamples)
            Case 7  'current at crystal
                Array.Copy(XXI, FFT1x, NoOfSamples)
            Case 8  'charge
                Array.Copy(XII, FFT1x, NoOfSamples)
            Case 9  'amp in/out
                Array.Copy(XAI, FFT1x, NoOfSamples)
            Case Else
                Array.Copy(XX, FFT1x, NoOfSamples)
        End Select


        ' Only the exact strings Hamming and Hanning apply a window over the nowdiv points; any
        ' other FFTwinType transforms the samples unwindowed.
        If FFTwinType = "Hamming" Then
            windHamming(FFT1x, FFT1y, nowdiv)
        ElseIf FFTwinType = "Hanning" Then
            windHanning(FFT1x, FFT1y, nowdiv)
        End If

        ' At this point nowdiv is a power of two from 128 to 131072. calcAbs then takes nowdiv / 2
        ' bins, up to the Nyquist frequency, for example 512 of 1024, and writes their magnitudes
        ' into FFT1sp.
        calcFFT(FFT1x, FFT1y, nowdiv, -1)

        '-1 : inv.Transform +1 : Transform , nyquist
        calcAbs(FFT1x, FFT1y, FFT1sp, nowdiv / 2)

        ' Set only when every step above has run; each early Exit Sub leaves bFFT1Calced
        ' unchanged.
        bFFT1Calced = True


    End Sub

#End Region

End Class
