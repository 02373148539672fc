Imports System.Math

Partial Public Class Form1

#Region "Transmit chain"

    '送信側の計算と表示: 送信源 XX → Zo*Co 積分 XCR → X'tal 内部 XIP / 出力 XOP → 遅延材 XDO → カプラント XCO
    'その後 受信側 (CalcAndDispReceive) へ渡す
    '時間は基本周期 (NoOfDataOfOneWave 点)、厚さは波長、Z は MRayl、境界の反射 r=(Z2-Z1)/(Z2+Z1)、透過 1+r
    Private Sub CalcAndDisp()
        ' N is the number of samples in one fundamental period; every time or thickness entered in
        ' periods becomes a sample count by multiplying by N, so 0.5 with N=100 gives 50 samples.
        Dim N As Double = NoOfDataOfOneWave
        Dim L, tc, i, k, dx, Db, dd, dc As Integer
        Dim M, cyc, RC, RCs, RCoff, d, lvl, Zx, Zb, Zf, Ze, Zp, Zd, Zn, rb, rf, rp, rn, c, sp, spb As Double
        Dim tmp() As Double
        Dim bOff() As Boolean
        Dim bOn As Boolean

        ' While bStartUpFlg is set, controls are being changed by code (as ResetGroughGain does),
        ' and the whole chain is skipped so that no half-set state is computed.
        If bStartUpFlg Then Exit Sub
        ' Must run before any array is used; it allocates only arrays that are still Nothing, so a
        ' loaded XCO or XEXT keeps its data.
        Call AllocateArrays()
        ' L is the display length in samples; every loop below stops at L-1.
        L = CInt(N * Val(TextBox15.Text))
        NoOfReflections = CInt(Val(TextBox26.Text))
        ' Stored in quarter periods, matching DrawWave's long tick pitch of
        ' CInt(N/4)*CInt(4*TextBox27).
        LargeScalePitch = 4 * Val(TextBox27.Text)

        '受信のみ / 2K,3K 読込データ: XCO は読み込んだ波形なので送信側は計算しない
        If (ReceveOnlyToolStripMenuItem.Checked Or bLoaded2Kdata) And bRcvDataAvalable Then
            ' Only the loaded couplant output is redrawn; no transmit stage is computed before the
            ' receive chain runs.
            Call DrawWave(PictureBox6, XCO, Pic6BackColor, Old_Max_CO, Old_Min_CO, TextBox23, "Out.Couplant")
            Call CalcAndDispReceive()
            Exit Sub
        End If
        ' External source chosen but nothing loaded: return with all arrays left as they were.
        If RadioButton6.Checked And Not ExtFileLoaded Then Exit Sub

        '---- 送信源 XX
        Select Case True
            Case RadioButton4.Checked : sFuncType = "STEP"
            Case RadioButton3.Checked : sFuncType = "SQUARE"
            Case RadioButton2.Checked : sFuncType = "COS"
            Case RadioButton1.Checked : sFuncType = "SPIKE"
            Case RadioButton5.Checked : sFuncType = "BURST"
            Case RadioButton22.Checked : sFuncType = "BURSTPM"
            Case RadioButton14.Checked : sFuncType = "SIN"
            Case RadioButton10.Checked : sFuncType = "EXPSIN"
            Case RadioButton11.Checked : sFuncType = "GAUSIANSIN"
            Case RadioButton12.Checked : sFuncType = "CHIRPSIN"
            Case RadioButton13.Checked : sFuncType = "CHIRPSQR"
            Case RadioButton15.Checked : sFuncType = "WHITE"
            Case RadioButton16.Checked : sFuncType = "PINK"
            Case RadioButton33.Checked : sFuncType = "TRIANGLE"
            Case RadioButton6.Checked : sFuncType = "EXT"
        End Select
        ' tc is the trigger delay in samples, and M is the number of samples in one source cycle.
        tc = CInt(N * Val(TextBox25.Text))
        M = N * Val(TextBox84.Text)
        '波数 N (TextBox17) を使う波形以外は表示範囲の残り全部; FuncGenerate は tc+cyc*M 点まで書く
        Select Case sFuncType
            Case "COS", "BURST", "BURSTPM", "SIN", "EXPSIN", "GAUSIANSIN", "CHIRPSIN", "CHIRPSQR"
                ' The cap keeps tc+cyc*M below maxdata-1; with maxdata=1001, tc=10 and M=100 the
                ' limit is 9.9 cycles.
                cyc = Min(Val(TextBox17.Text), (maxdata - 1 - tc) / M)
            Case Else
                ' Fills from the trigger to the display end; L=500, tc=10 and M=100 give 4.9
                ' cycles.
                cyc = (L - tc) / M
        End Select
        ' Cleared first so that samples outside the generated range read as zero.
        Array.Clear(XX, 0, XX.Length)
        If sFuncType = "EXT" Then
            Array.Copy(XEXT, XX, L)
        Else
            Call FuncGenerate(sFuncType, maxdata, tc, cyc, Val(TextBox16.Text), 0, 0, 0, XX, M, Val(TextBox31.Text), Val(TextBox32.Text), Val(TextBox37.Text), IIf(ToolStripMenuItem32.Checked, Val(TextBox71.Text), 0), CheckBox38.Checked)
        End If
        'Extd: 終点から水平に延ばす
        If CheckBox24.Checked Then
            ' Each sample from the end of the generated range onward copies its predecessor, so
            ' the last generated value is held up to L-1.
            For i = tc + CInt(cyc * M) To L - 1
                XX(i) = XX(i - 1)
            Next i
        End If
        'Integ.Source: 送信源の積分
        If CheckBox37.Checked Then
            ' A running sum scaled by 1/N integrates with time in periods; XX(0) is left
            ' unchanged.
            For i = 1 To L - 1
                XX(i) = XX(i - 1) + XX(i) / N
            Next i
        End If

        '---- パルサ OFF (高インピーダンス) の区間: Zoff (Spike=OFF時間, その他=OFFレベル) と Drive Duty
        ReDim bOff(L)
        ' bOff(i) marks samples where the pulser is off; the XCR loop then only decays them with
        ' RCoff.
        If CheckBox33.Checked Then
            lvl = Val(TextBox24.Text)
            For i = tc + 1 To L - 1
                If sFuncType = "SPIKE" Then
                    ' SPIKE is switched off at lvl periods after the trigger and stays off to the
                    ' end.
                    bOff(i) = i >= tc + lvl * N
                Else
                    ' Once the source has exceeded lvl (bOn), the first sample back within ±lvl
                    ' turns it off, and carrying bOff(i-1) keeps it off.
                    bOff(i) = bOff(i - 1) Or (bOn And Abs(XX(i)) <= lvl)
                    bOn = bOn Or Abs(XX(i)) > lvl
                End If
            Next i
        End If
        If CheckBox40.Checked And (sFuncType = "SQUARE" Or sFuncType = "BURST" Or sFuncType = "BURSTPM") Then
            For i = tc To L - 1
                ' Within each cycle of M samples, positions at or after Duty*M are off; M=100 with
                ' duty 0.3 turns off samples 30 to 99 of every cycle.
                bOff(i) = bOff(i) Or ((i - tc) Mod CInt(M) >= Val(TextBox74.Text) * M)
            Next i
        End If

        '---- XCR: 出力時定数 Zo*Co (TextBox13, Sink), Source Zo*Co (TextBox59), 電流飽和, OFF 時の時定数 (TextBox81)
        Array.Clear(XCR, 0, XCR.Length)
        ' Per-sample decay factor of a first-order low-pass; a time constant of 1 period with
        ' N=100 gives exp(-0.01), about 0.990.
        RC = Exp(-1 / (Val(TextBox13.Text) * N))
        ' The sample-by-sample loop is needed only when a source constant, saturation, OFF
        ' interval or duty is active; otherwise the linear filter gives the same result.
        If CheckBox46.Checked Or CheckBox34.Checked Or CheckBox33.Checked Or CheckBox40.Checked Then
            ' RCs applies while the output charges toward a larger source magnitude, and RC
            ' applies while it sinks.
            RCs = IIf(CheckBox46.Checked, Exp(-1 / (Val(TextBox59.Text) * N)), RC)
            RCoff = Exp(-1 / (Val(TextBox81.Text) * N))
            XCR(0) = XX(0)
            For i = 1 To L - 1
                d = XX(i) - XCR(i - 1)
                ' Current saturation clamps each step d to the range TextBox69 to TextBox70 before
                ' it is scaled.
                If CheckBox34.Checked Then d = Min(Max(d, Val(TextBox69.Text)), Val(TextBox70.Text))
                If bOff(i) Then
                    XCR(i) = RCoff * XCR(i - 1)
                ElseIf Abs(XX(i)) > Abs(XCR(i - 1)) Then
                    XCR(i) = XCR(i - 1) + (1 - RCs) * d
                Else
                    XCR(i) = XCR(i - 1) + (1 - RC) * d
                End If
            Next i
        Else
            ' Linear case: a step input rises as 1-exp(-n/(tau*N)), as checked in FunctionsTests.
            Call CalcRCfilter(RC, L, XX, XCR)
        End If
        '送信ケーブル: 遅延 TextBox46, パルサ側反射 rs=TextBox47, 振動子側反射 rt=TextBox48
        If CheckBox28.Checked Then
            ' The clone is needed because XCR is rebuilt from its own earlier values.
            tmp = XCR.Clone()
            Array.Clear(XCR, 0, XCR.Length)
            dc = CInt(Val(TextBox46.Text) * N)
            For k = 0 To NoOfReflections
                ' Arrival k passes the transducer end (1+rt) once and makes k round trips of rs*rt
                ' at odd multiples of the one-way delay; rs=-1 and rt=0.5 give 1.5, -0.75, 0.375.
                Call AddDelayedWave(tmp, XCR, (1 + Val(TextBox48.Text)) * (Val(TextBox47.Text) * Val(TextBox48.Text)) ^ k, dc * (2 * k + 1), 0, False, L)
            Next k
        End If
        'キックバック吸収: 正側 TextBox72, 負側 TextBox73 の割合を吸収
        If CheckBox39.Checked Then
            For i = 0 To L - 1
                ' The sign of each sample selects the absorbed fraction: positive samples are
                ' scaled by 1-TextBox72, negative ones by 1-TextBox73.
                XCR(i) = XCR(i) * (1 - IIf(XCR(i) > 0, Val(TextBox72.Text), Val(TextBox73.Text)))
            Next i
        End If

        '---- X'tal: 両面で逆向きに発生した圧力が背面 (rb) と前面 (rf) の間で TextBox26 回反射する
        dx = CInt(Val(TextBox3.Text) * N)
        Zx = Val(TextBox2.Text)
        ' When the backing matches the crystal, rb becomes 0 and the back face does not reflect.
        Zb = IIf(CheckBox1.Checked, Zx, Val(TextBox19.Text))
        ' The crystal faces the object directly when no delay is used (RadioButton9); otherwise it
        ' faces the delay.
        Zf = IIf(RadioButton9.Checked, Val(TextBox11.Text), Val(TextBox5.Text))
        Ze = IIf(CheckBox45.Checked, Val(TextBox68.Text), Zf)
        ' Zp is the impedance the delay sees behind it: the layer if one is used, otherwise the
        ' crystal.
        Zp = IIf(CheckBox45.Checked, Ze, Zx)
        ' With Zx=30 and Zb=5, rb=-25/35, about -0.714.
        rb = (Zb - Zx) / (Zb + Zx)
        rf = (Ze - Zx) / (Ze + Zx)
        ' c is the amplitude factor for one round trip inside the crystal.
        c = rf * rb
        ' 2*dx/N is the round trip in periods, so the loss is exp(-π·D·round trip).
        If CheckBox30.Checked Then c = c * Exp(-PI * Val(TextBox56.Text) * 2 * dx / N)  'D=1/Q の往復損失
        sp = IIf(CheckBox41.Checked, Val(TextBox75.Text), 0)                         '音速分布
        Array.Clear(XIP, 0, XIP.Length)
        For k = 0 To NoOfReflections
            ' For each k, two copies of XCR are added: one at odd multiples of dx with -(1-rb)c^k
            ' and one at even multiples with -rb(1-rf)c^k; the spread grows with path length, so
            ' later echoes are broader.
            Call AddDelayedWave(XCR, XIP, -(1 - rb) * c ^ k, dx * (2 * k + 1), sp * dx * (2 * k + 1), CheckBox44.Checked, L)
            Call AddDelayedWave(XCR, XIP, -rb * (1 - rf) * c ^ k, dx * (2 * k + 2), sp * dx * (2 * k + 2), CheckBox44.Checked, L)
        Next k
        'バッキングの 1st,2nd エコー (厚さ TextBox20, 音速分布 TextBox64): XTB = X'tal に戻る波
        Array.Clear(XTB, 0, XTB.Length)
        ' Skipped when CheckBox1 makes the backing the same material as the crystal.
        If (RefrectionInBackingBToolStripMenuItem.Checked Or CheckBox32.Checked) And Not CheckBox1.Checked Then
            ReDim tmp(L)
            For i = 0 To L - 1
                ' tmp is the wave that enters the backing: (1+rb) times the source plus, after dx
                ' samples, the part that arrives from the front face.
                tmp(i) = (1 + rb) * XCR(i)
                If i >= dx Then tmp(i) = tmp(i) + (1 + rb) * (rf * XIP(i - dx) - (1 - rf) * XCR(i - dx))
            Next i
            Db = CInt(Val(TextBox20.Text) * N)
            spb = IIf(CheckBox32.Checked, Val(TextBox64.Text), 0)
            ' First and second backing echoes after 2Db and 4Db round trips; the second has one
            ' more reflection at the crystal (-rb).
            Call AddDelayedWave(tmp, XTB, -(1 - rb), 2 * Db, spb * 2 * Db, False, L)
            Call AddDelayedWave(tmp, XTB, -rb * (1 - rb), 4 * Db, spb * 4 * Db, False, L)
            For k = 0 To NoOfReflections
                ' Returning backing echoes re-enter the crystal and reverberate with the same c^k
                ' pattern as the source.
                Call AddDelayedWave(XTB, XIP, c ^ k, dx * (2 * k + 1), sp * dx * (2 * k + 1), CheckBox44.Checked, L)
            Next k
        End If
        Array.Clear(XOP, 0, XOP.Length)
        For i = 0 To L - 1
            ' The direct XCR term is added last, and the output is the internal pressure
            ' transmitted through the front face by 1+rf.
            XIP(i) = XIP(i) + XCR(i)
            XOP(i) = (1 + rf) * XIP(i)
        Next i
        '電極/接着層 (厚さ TextBox67, Z TextBox68)
        If CheckBox45.Checked Then
            tmp = XOP.Clone()
            Array.Clear(XOP, 0, XOP.Length)
            ' rp and rn reflect at the layer's crystal side and front side, so each pass through
            ' the layer multiplies the wave by rp*rn.
            rp = (Zx - Ze) / (Zx + Ze)
            rn = (Zf - Ze) / (Zf + Ze)
            For k = 0 To NoOfReflections
                Call AddDelayedWave(tmp, XOP, (1 + rn) * (rp * rn) ^ k, CInt(Val(TextBox67.Text) * N) * (2 * k + 1), 0, False, L)
            Next k
        End If

        '---- 遅延材 XDO (Not Use では無し) → カプラント XCO (Use All のみ), 次の媒質へ
        Array.Clear(XDO, 0, XDO.Length)
        If RadioButton9.Checked Then
            ' Without a delay, XDO is an exact copy of XOP.
            Array.Copy(XOP, XDO, XOP.Length)
        Else
            dd = CInt(Val(TextBox4.Text) * N)
            Zd = Val(TextBox5.Text)
            ' The medium after the delay is the couplant with Use All (RadioButton7), otherwise
            ' the object.
            Zn = IIf(RadioButton7.Checked, Val(TextBox8.Text), Val(TextBox11.Text))
            rp = (Zp - Zd) / (Zp + Zd)
            rn = (Zn - Zd) / (Zn + Zd)
            For k = 0 To NoOfReflections
                Call AddDelayedWave(XOP, XDO, (1 + rn) * (rp * rn) ^ k, dd * (2 * k + 1), 0, False, L)
            Next k
        End If
        Array.Clear(XCO, 0, XCO.Length)
        ' rp is the reflection at the delay/couplant face and rn at the object/couplant face, both
        ' seen from inside the couplant.
        If RadioButton7.Checked Then
            dc = CInt(Val(TextBox7.Text) * N)
            rp = (Val(TextBox5.Text) - Val(TextBox8.Text)) / (Val(TextBox5.Text) + Val(TextBox8.Text))
            rn = (Val(TextBox11.Text) - Val(TextBox8.Text)) / (Val(TextBox11.Text) + Val(TextBox8.Text))
            For k = 0 To NoOfReflections
                Call AddDelayedWave(XDO, XCO, (1 + rn) * (rp * rn) ^ k, dc * (2 * k + 1), 0, False, L)
            Next k
        Else
            Array.Copy(XDO, XCO, XDO.Length)
        End If

        ' ResetGroughGain reads this flag to tell whether any computed range exists.
        bXmitDataCalclated = True
        bSourceCondtionAvalable = Not RadioButton6.Checked
        Call DispTransmit()
        ' The receive chain starts from XCO, so it must run after XCO is final.
        Call CalcAndDispReceive()
    End Sub

    'y(n) に amp*x(n-D) を加える (n<L)。spread>=1 点なら遅れ D を分布させる (標準分布 / bPoisson でポアソン分布)
    Private Sub AddDelayedWave(ByRef x() As Double, ByRef y() As Double, ByVal amp As Double, ByVal D As Integer, ByVal spread As Double, ByVal bPoisson As Boolean, ByVal L As Integer)
        Dim w() As Double
        Dim j, j0, n As Integer
        Dim s As Double
        ' A spread below one sample gives a single weight of 1, which is a pure delay D.
        If spread < 1 Then
            ReDim w(0)
            w(0) = 1
        ElseIf bPoisson Then
            'R^x/x! (平均 R=spread 点) を順に作る (PoisonDistribution の e^-R は正規化で消える)
            ReDim w(CInt(spread + 4 * Sqrt(spread)) + 1)
            j0 = -CInt(spread)
            w(0) = 1
            For j = 1 To UBound(w)
                w(j) = w(j - 1) * spread / j
            Next j
        Else
            ' Gaussian weights over ±3 spread samples around D.
            ReDim w(CInt(6 * spread))
            j0 = -CInt(3 * spread)
            For j = 0 To UBound(w)
                w(j) = NormalDistribution(0, spread, j + j0)
            Next j
        End If
        ' Dividing by the weight sum s makes the weights total 1, so spreading changes the shape
        ' but keeps the area of amp*x.
        For j = 0 To UBound(w)
            s = s + w(j)
        Next j
        For j = 0 To UBound(w)
            ' Starting n at D+j0+j (or 0) keeps the read index n-D-j0-j from going below zero.
            For n = Max(0, D + j0 + j) To L - 1
                y(n) = y(n) + amp * w(j) / s * x(n - D - j0 - j)
            Next n
        Next j
    End Sub

    '波形・FFT・分布の配列を一度だけ確保する (Nothing の時のみ。読み込んだ XCO, XEXT を消さない)
    Private Sub AllocateArrays()
        ' Each waveform array has maxdata+1 elements and is created only once.
        If XX Is Nothing Then ReDim XX(CInt(maxdata))
        If XCR Is Nothing Then ReDim XCR(CInt(maxdata))
        If XIP Is Nothing Then ReDim XIP(CInt(maxdata))
        If XOP Is Nothing Then ReDim XOP(CInt(maxdata))
        If XTB Is Nothing Then ReDim XTB(CInt(maxdata))
        If BTX Is Nothing Then ReDim BTX(CInt(maxdata))
        If XDO Is Nothing Then ReDim XDO(CInt(maxdata))
        If XCO Is Nothing Then ReDim XCO(CInt(maxdata))
        If XCI Is Nothing Then ReDim XCI(CInt(maxdata))
        If XDI Is Nothing Then ReDim XDI(CInt(maxdata))
        If XXI Is Nothing Then ReDim XXI(CInt(maxdata))
        If XII Is Nothing Then ReDim XII(CInt(maxdata))
        If XAI Is Nothing Then ReDim XAI(CInt(maxdata))
        If XEXT Is Nothing Then ReDim XEXT(CInt(maxdata))
        If XXX Is Nothing Then ReDim XXX(CInt(maxdata))
        If XXY Is Nothing Then ReDim XXY(CInt(maxdata))
        If DSTRBTN Is Nothing Then ReDim DSTRBTN(CInt(maxdata))
        ' The FFT buffers have a fixed size of 131073 elements, whatever maxdata is.
        If FFT1x Is Nothing Then ReDim FFT1x(131072)
        If FFT1y Is Nothing Then ReDim FFT1y(131072)
        If FFT1sp Is Nothing Then ReDim FFT1sp(131072)
        If FFT2x Is Nothing Then ReDim FFT2x(131072)
        If FFT2y Is Nothing Then ReDim FFT2y(131072)
        If FFT2sp Is Nothing Then ReDim FFT2sp(131072)
    End Sub

    '送信側グラフ PictureBox1-6 を計算済みの配列から描く (再計算しない)
    Private Sub DispTransmit()
        Dim mx, mn As Double
        Call DrawWave(PictureBox1, XX, Pic1BackColor, Old_Max_XX, Old_Min_XX, Nothing, "Source")
        ' Local copies make XCR use the source's scale; with Auto Gain, DrawWave overwrites only
        ' these locals, so Old_Max_XX is kept.
        mx = Old_Max_XX : mn = Old_Min_XX      'XCR は送信源の目盛り (Auto Gain では自分の範囲)
        Call DrawWave(PictureBox2, XCR, Pic2BackColor, mx, mn, Nothing, "Ro*Co Intg.")
        Call DrawWave(PictureBox3, XIP, Pic3BackColor, Old_Max_IP, Old_Min_IP, TextBox40, "Pressure inside")
        ' Drawn after the internal pressure, as an overlay on the same picture.
        If CheckBox32.Checked Then Call DrawEcho(PictureBox3, XTB, OLD_Max_TB, OLD_Min_TB, TextBox40)
        Call DrawWave(PictureBox4, XOP, Pic4BackColor, Old_Max_OP, Old_Min_OP, TextBox21, "Out.X'tal")
        Call DrawWave(PictureBox5, XDO, Pic5BackColor, Old_Max_DO, Old_Min_DO, TextBox22, "Out.Delay")
        Call DrawWave(PictureBox6, XCO, Pic6BackColor, Old_Max_CO, Old_Min_CO, TextBox23, "Out.Couplant")
    End Sub

    'バッキングエコーを自分の範囲でオレンジで重ねる (送信 XTB は PictureBox3、受信 BTX は PictureBox9)
    Private Sub DrawEcho(ByVal pic As PictureBox, ByRef x() As Double, ByRef OldMax As Double, ByRef OldMin As Double, ByVal gainBox As TextBox)
        Dim cl As Color = cForeColor
        ' The shared foreground colour is changed only for this call and restored afterwards;
        ' Color.Empty as the background stops DrawWave from clearing.
        cForeColor = Color.Orange
        Call DrawWave(pic, x, Color.Empty, OldMax, OldMin, gainBox, "Backing Echo")
        cForeColor = cl
    End Sub

    '波形 1 本を描く: Add (CheckBox14) でなければ消す (cBack が Empty なら重ね描き)。
    'Auto Gain なら範囲をデータから OldMax/OldMin へ、でなければ記憶した範囲 / ゲイン。No Comment ならラベル無し
    Private Sub DrawWave(ByVal pic As PictureBox, ByRef x() As Double, ByVal cBack As Color, ByRef OldMax As Double, ByRef OldMin As Double, ByVal gainBox As TextBox, ByVal label As String)
        Dim L As Integer = CInt(NoOfDataOfOneWave * Val(TextBox15.Text))
        Dim g As Double = 1
        ' An empty foreground defaults to blue.
        If cForeColor.IsEmpty Then cForeColor = Color.Blue
        ' The picture is cleared only when neither Add nor an overlay call asks to keep it.
        If Not (CheckBox14.Checked Or cBack.IsEmpty) Then Call DrawDataCLEAR(pic, cBack)
        If CheckBox2.Checked Then
            ' With Auto Gain, the range comes from the first L samples and is written back through
            ' ByRef.
            Call Functions1.calcMaxMin(x, L, OldMax, OldMin)
        ElseIf gainBox IsNot Nothing Then
            ' The stored range is divided by the gain, so a gain of 2 halves the range and doubles
            ' the drawn height.
            g = Val(gainBox.Text)
        End If
        If CheckBox5.Checked Then label = ""
        '目盛りは 1/4 周期ごと、トリガ遅れから TextBox27 周期ごとに長い目盛り
        Call Functions1.DrawData(pic, x, 0, L, CInt(NoOfDataOfOneWave), cForeColor, OldMax / g, OldMin / g, label, CInt(NoOfDataOfOneWave * Val(TextBox25.Text)), CInt(NoOfDataOfOneWave / 4) * CInt(4 * Val(TextBox27.Text)), Color.Red)
    End Sub

    'STATUS の "Pulser Type" から送信源のラジオボタンを戻す (CalcAndDisp が sFuncType に書く文字列の逆)。計算はしない
    Private Sub SetFuncType(ByVal sType As String)
        ' An unknown string leaves the current selection unchanged.
        Select Case sType
            Case "STEP" : RadioButton4.Checked = True
            Case "SQUARE" : RadioButton3.Checked = True
            Case "COS" : RadioButton2.Checked = True
            Case "SPIKE" : RadioButton1.Checked = True
            Case "BURST" : RadioButton5.Checked = True
            Case "BURSTPM" : RadioButton22.Checked = True
            Case "SIN" : RadioButton14.Checked = True
            Case "EXPSIN" : RadioButton10.Checked = True
            Case "GAUSIANSIN" : RadioButton11.Checked = True
            Case "CHIRPSIN" : RadioButton12.Checked = True
            Case "CHIRPSQR" : RadioButton13.Checked = True
            Case "WHITE" : RadioButton15.Checked = True
            Case "PINK" : RadioButton16.Checked = True
            Case "TRIANGLE" : RadioButton33.Checked = True
            Case "EXT" : RadioButton6.Checked = True
        End Select
    End Sub

    'Auto Gain OFF の "Absolute": 各グラフが送信源と同じ絶対目盛りになるゲイン (段の範囲 / 送信源の範囲) を書く
    'まだ何も計算していなければ、先に Auto Gain で一度計算して各グラフの範囲を取る
    Private Sub ResetGroughGain()
        Dim r As Double
        ' bStartUpFlg keeps the Auto Gain change from starting a computation; CalcAndDisp is then
        ' called once with the flag cleared.
        If Not (bXmitDataCalclated Or bRcvDataCalclated) Then
            bStartUpFlg = True
            CheckBox2.Checked = True
            bStartUpFlg = False
            Call CalcAndDisp()
        End If
        ' r is the source's range, and each gain is the stage range divided by r; a stage range of
        ' 0.2 against r=2 is written as 1.0e-1.
        r = Old_Max_XX - Old_Min_XX
        bStartUpFlg = True
        ' With the flag set, any CalcAndDisp started by these changes returns at once.
        CheckBox2.Checked = False              '上で ON にした時も OFF に戻す
        TextBox40.Text = Format((Old_Max_IP - Old_Min_IP) / r, "0.0e0")
        TextBox21.Text = Format((Old_Max_OP - Old_Min_OP) / r, "0.0e0")
        TextBox22.Text = Format((Old_Max_DO - Old_Min_DO) / r, "0.0e0")
        TextBox23.Text = Format((Old_Max_CO - Old_Min_CO) / r, "0.0e0")
        TextBox33.Text = Format((Old_Max_DI - Old_Min_DI) / r, "0.0e0")
        TextBox34.Text = Format((Old_Max_XI - Old_Min_XI) / r, "0.0e0")
        TextBox35.Text = Format((Old_Max_II - Old_Min_II) / r, "0.0e0")
        TextBox36.Text = Format((Old_Max_AI - Old_Min_AI) / r, "0.0e0")
        bStartUpFlg = False
    End Sub

#End Region

End Class
