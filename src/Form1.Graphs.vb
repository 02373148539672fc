Imports System.Math

Partial Public Class Form1

#Region "Graphs, spectra, peaks and distribution"

    ' グラフを色 cl で消す。ビットマップは今の ClientSize で作り直す (配置変更・リサイズ後も新しい大きさで描く)
    Private Sub DrawDataCLEAR(ByVal pic As PictureBox, ByVal cl As Color)
        ' The bitmap is rebuilt only when there is none or its size no longer matches the client
        ' area. Max(…, 1) keeps both sides at least 1, because a Bitmap cannot be created with a
        ' zero width or height, as happens with a collapsed control.
        If pic.Image Is Nothing OrElse pic.Image.Size <> pic.ClientSize Then pic.Image = New Bitmap(Max(pic.ClientSize.Width, 1), Max(pic.ClientSize.Height, 1))
        Using g As Graphics = Graphics.FromImage(pic.Image)
            g.Clear(cl)
        End Using
        ' Drawing into pic.Image does not repaint the control by itself, so Invalidate is needed
        ' for the cleared image to show.
        pic.Invalidate()
    End Sub

    ' スペクトル x(0..range) を描く (消去しない)。scale ごと (基本周波数の倍数) に目盛り。"LOG" は最大値を 0dB、-60dB まで
    Private Sub DrawFFT(ByVal pic As PictureBox, ByRef x() As Double, ByVal range As Integer, ByVal scale As Double, ByVal cl As Color, ByVal sLine As String, ByVal sScale As String, ByVal max As Double, ByVal min As Double, ByVal label As String)
        Dim i As Integer
        Dim y() As Double
        Dim gr As Graph
        ReDim y(range)
        For i = 0 To range
            ' In LOG mode each value is first clamped to 0.1% of max and then divided by max, so
            ' the largest bin becomes 0 dB and nothing falls below -60 dB. For example, x =
            ' max*0.01 gives -40 dB. The dB values must be computed here, before max is
            ' overwritten below.
            If sScale = "LOG" Then y(i) = 20 * Log10(Math.Max(x(i), max * 0.001) / max) Else y(i) = x(i)
        Next
        ' max and min are passed ByVal, so replacing them with the fixed dB axis changes only this
        ' call's copies, not the caller's Old_Max values.
        If sScale = "LOG" Then max = 0 : min = -60
        gr = New Graph(pic, 0.0#, range, min, max, 20, 20)
        gr.Line(0.0#, min, range, min, Color.DarkGray, 1)
        '目盛り
        For i = 1 To Int(range / scale)
            ' A red tick is drawn at each multiple of scale, with a height of 1/20 of the vertical
            ' span. With FFTN=512, NoOfDataOfOneWave=100 and FFTrange=10, the caller passes scale
            ' 5.12 and range 51, which gives ticks at i=1..9.
            gr.Line(i * scale, min, i * scale, min + (max - min) / 20, Color.Red, 1)
        Next
        ' The curve starts at bin 0 with a point; each following bin is joined to it with LineTo,
        ' bins 0..range inclusive.
        gr.PutAPoint(0.0#, y(0), cl, 1)
        For i = 1 To range
            gr.LineTo(i, y(i), cl, 1)
        Next
        gr.Drawtext(label, range, max, cl, 8, "TR", 0, 0)
    End Sub

    'FFT2 (ListBox2 の段) : CalcFFT1 と同じ
    Private Sub CalcFFT2()

        Dim NoOfSamples As Integer

        ' All three data flags are checked before work starts. Stages above 5 need the receive
        ' calculation; stages below 5 need the transmit calculation. Stage 5 (couplant output)
        ' exits only when there is neither transmit data nor received data.
        If bStartUpFlg Then Exit Sub

        If ListBox2.SelectedIndex > 5 Then
            If bRcvDataCalclated = False Then Exit Sub
        ElseIf ListBox2.SelectedIndex < 5 Then
            If bXmitDataCalclated = False Then Exit Sub
        Else
            If bXmitDataCalclated = False And bRcvDataAvalable = False Then Exit Sub
        End If

        Dim nowdiv As Integer = 7

        Dim repeats As Integer
        repeats = Val(TextBox15.Text) '今回の繰り返し数

        '適正なパワー数を求める
        For nowdiv = 16 To 5 Step -1
            ' The loop finds the largest power p in 16..5 with 2^p below the sample count. The FFT
            ' size 2^(p+1) is then the smallest power of two that holds all samples. For example,
            ' 100 samples per wave × 5 repeats = 500 gives p=8 and FFTN=512. If no power fits, the
            ' loop ends with nowdiv=4.
            If (2 ^ nowdiv) < CInt(NoOfDataOfOneWave * repeats) Then
                Exit For
            End If
        Next

        ' Both p=5 and an exhausted loop stop here, so an FFT is done only with at least 128
        ' points, which needs more than 64 samples.
        If nowdiv < 6 Then Exit Sub

        nowdiv = 2 ^ (nowdiv + 1)

        FFTN = nowdiv

        NoOfSamples = NoOfDataOfOneWave * repeats

        ' Clearing first and then copying NoOfSamples values leaves the tail of FFT2x zero-padded
        ' up to FFTN, and the imaginary part FFT2y all zero.
        Array.Clear(FFT2y, 0, nowdiv)
        Array.Clear(FFT2x, 0, nowdiv)
        Select Case ListBox2.SelectedIndex
            Case 0  'source pulse   original 
                Array.Copy(XX, FFT2x, NoOfSamples)
            Case 1  'mematr intgr.  CR*ZCO
                Array.Copy(XCR, FFT2x, NoOfSamples)
            Case 2  'mem inside  
                Array.Copy(XIP, FFT2x, NoOfSamples)
            Case 3  'mem out delay  CR*ZC0
                Array.Copy(XOP, FFT2x, NoOfSamples)
            Case 4  'out xtal 
                Array.Copy(XDO, FFT2x, NoOfSamples)
            Case 5  'out couplant 
                Array.Copy(XCO, FFT2x, NoOfSamples)
            Case 6  'LOAD at crystal
                Array.Copy(XDI, FFT2x, NoOfSamples)
            Case 7  'current at crystal
                Array.Copy(XXI, FFT2x, NoOfSamples)
            Case 8  'charge
                Array.Copy(XII, FFT2x, NoOfSamples)
            Case 9  'amp in/out
                Array.Copy(XAI, FFT2x, NoOfSamples)
            Case Else
                Array.Copy(XX, FFT2x, NoOfSamples)
        End Select

        ' Any other FFTwinType leaves the samples unwindowed.
        If FFTwinType = "Hamming" Then
            windHamming(FFT2x, FFT2y, nowdiv)
        ElseIf FFTwinType = "Hanning" Then
            windHanning(FFT2x, FFT2y, nowdiv)
        End If

        ' The transform works in place on FFT2x/FFT2y. Only the first FFTN/2 magnitudes, up to
        ' Nyquist, go into FFT2sp.
        calcFFT(FFT2x, FFT2y, nowdiv, -1)

        '-1 : inv.Transform +1 : Transform , nyquist
        calcAbs(FFT2x, FFT2y, FFT2sp, nowdiv / 2)

        ' This flag lets DispFFT2 draw. It stays False, or keeps its old value, on every early
        ' exit above.
        bFFT2Calced = True

    End Sub

    'FFT1 -> PictureBox11 。FFT(CheckBox20) が Auto Gain に連動し Auto Gain が OFF の時は前の目盛りのまま
    Private Sub DispFFT1()
        If Not bFFT1Calced Then Exit Sub
        ' The max/min are recomputed unless CheckBox20 is on and CheckBox2 is off; in that case
        ' Old_Max_FFT1 keeps the previous scale. The count is range+1 because DrawFFT plots bins
        ' 0..range.
        If Not (CheckBox20.Checked And Not CheckBox2.Checked) Then Call mdFFT.calcMaxMin(FFT1sp, FFTrange * FFTN / NoOfDataOfOneWave + 1, Old_Max_FFT1, Old_Min_FFT1)
        If CheckBox14.Checked = False Then DrawDataCLEAR(PictureBox11, Pic11BackColor)
        ' FFTN/NoOfDataOfOneWave is the number of bins per multiple of the fundamental.
        ' Multiplying it by FFTrange gives how many bins are shown. The lower limit is always
        ' passed as 0.
        Call DrawFFT(PictureBox11, FFT1sp, FFTrange * FFTN / NoOfDataOfOneWave, FFTN / NoOfDataOfOneWave, cForeColor, "LINE", IIf(CheckBox9.Checked, "LOG", "LINEAR"), Old_Max_FFT1, 0, IIf(CheckBox5.Checked, "", "FFT:" & ListBox1.Text))
    End Sub

    'FFT2 -> PictureBox12
    Private Sub DispFFT2()
        If Not bFFT2Calced Then Exit Sub
        If Not (CheckBox20.Checked And Not CheckBox2.Checked) Then Call mdFFT.calcMaxMin(FFT2sp, FFTrange * FFTN / NoOfDataOfOneWave + 1, Old_Max_FFT2, Old_Min_FFT2)
        If CheckBox14.Checked = False Then DrawDataCLEAR(PictureBox12, Pic12BackColor)
        Call DrawFFT(PictureBox12, FFT2sp, FFTrange * FFTN / NoOfDataOfOneWave, FFTN / NoOfDataOfOneWave, cForeColor, "LINE", IIf(CheckBox9.Checked, "LOG", "LINEAR"), Old_Max_FFT2, 0, IIf(CheckBox5.Checked, "", "FFT:" & ListBox2.Text))
    End Sub

    ' 計算済みの配列から全グラフを今の大きさ・色で描き直す (再計算しない)
    Private Sub DisplayGraphs()
        ' The startup flag is saved and forced off for the redraw, then restored at the end, so
        ' callers see it unchanged.
        Dim bFlg As Boolean = bStartUpFlg
        Dim i As Integer
        Dim pics() As PictureBox = {PictureBox1, PictureBox2, PictureBox3, PictureBox4, PictureBox5, PictureBox6, PictureBox7, PictureBox8, PictureBox9, PictureBox10, PictureBox11, PictureBox12}
        Dim cls() As Color = {Pic1BackColor, Pic2BackColor, Pic3BackColor, Pic4BackColor, Pic5BackColor, Pic6BackColor, Pic7BackColor, Pic8BackColor, Pic9BackColor, Pic10BackColor, Pic11BackColor, Pic12BackColor}
        bStartUpFlg = False
        ' All twelve pictures are blanked first, so graphs with no calculated data are left as
        ' empty background at the new size.
        For i = 0 To 11
            DrawDataCLEAR(pics(i), cls(i))
        Next
        ' With transmit data, the whole transmit set is drawn. With only received data, just the
        ' couplant output XCO exists to draw.
        If bXmitDataCalclated Then
            Call DispTransmit()
        ElseIf bRcvDataAvalable Then    '受信のみ: 読み込んだ XCO (CalcAndDisp と同じ)
            Call DrawWave(PictureBox6, XCO, Pic6BackColor, Old_Max_CO, Old_Min_CO, TextBox23, "Out.Couplant")
        End If
        If bRcvDataCalclated Then
            Call DispDelayInput()
            Call DispXtalInput("")
            Call DispXtalInternal("")
            Call DispAmpInput()
        End If
        ' CalcAndDispReceive と同じ選び方
        If CheckBox4.Checked = True Then
            ' PictureBox11 shows the distribution or FFT1, and PictureBox12 shows peaks or FFT2.
            ' The first letter of sPeekType ("T" or "Z", set by PeekSweep) chooses which peak plot
            ' is drawn.
            If CheckBox21.Checked = True Then Call CalcAndDispDistribution() Else Call DispFFT1()
            If CheckBox12.Checked = True Then
                If Mid(sPeekType, 1, 1) = "T" Then Call DrawPeek1() : Call DrawPeek2()
                If Mid(sPeekType, 1, 1) = "Z" Then Call DrawZPeek1() : Call DrawZPeek2()
            Else
                Call DispFFT2()
            End If
        End If
        bStartUpFlg = bFlg
    End Sub

    ' CheckBox10 で選んだ層 (ON=Delay/Matching, OFF=Couplant) の厚み (0-1λ) または Z (今の値/10 - ×10) を掃引し、
    ' 各段の正負ピークを PP*/NP* に記録する (ThvsPeek, ZvsPeek, bestZ 共通)。掃引した TextBox を返す (使わない層は Nothing)
    Private Function PeekSweep(ByVal bZ As Boolean) As TextBox
        Dim tb As TextBox
        Dim s0 As String
        Dim i, n As Integer
        Dim z0 As Double
        ' Two exits leave sPeekType and the PP/NP arrays untouched, returning Nothing: CheckBox10
        ' on while the delay layer is off, or CheckBox10 off while the couplant is off.
        If CheckBox10.Checked Then
            If RadioButton9.Checked Then MsgBox("Delay/Maching Layer is not used", MsgBoxStyle.Exclamation, "caution") : Return Nothing
            tb = IIf(bZ, TextBox5, TextBox4)
            sPeekType = "Delay"
        Else
            If Not RadioButton7.Checked Then MsgBox("Couplant is not used", MsgBoxStyle.Exclamation, "caution") : Return Nothing
            tb = IIf(bZ, TextBox8, TextBox7)
            sPeekType = "Couplant"
        End If
        s0 = tb.Text
        z0 = Val(s0)
        If bZ Then
            ' For a Z sweep there are 41 points, z0*10^((i-20)/20): i=0 gives z0/10, i=20 gives z0
            ' and i=40 gives z0*10. The three axis labels are formatted here from those same
            ' values.
            iCurveOneLamda = 20                             ' Z : 1桁 (×10) あたりの点数
            iCurveDotNumber = 2 * iCurveOneLamda + 1
            sZstart = Format(z0 / 10, "0.0####")
            sZmiddle = Format(z0, "0.0####")
            sZstop = Format(z0 * 10, "0.0####")
        Else
            ' For a thickness sweep there is one point per sample of a wave. With 100 samples, 101
            ' points cover 0 to 1 wavelength.
            iCurveOneLamda = NoOfDataOfOneWave              ' 厚み : 1サンプルごと
            iCurveDotNumber = CInt(iCurveOneLamda) + 1
        End If
        n = iCurveDotNumber - 1
        ReDim PPXX(n), PPXCR(n), PPXIP(n), PPXOP(n), PPXDO(n), PPXCO(n), PPXCI(n), PPXDI(n), PPXXI(n), PPXII(n), PPXAI(n)
        ReDim NPXX(n), NPXCR(n), NPXIP(n), NPXOP(n), NPXDO(n), NPXCO(n), NPXCI(n), NPXDI(n), NPXXI(n), NPXII(n), NPXAI(n)
        bPeekCalced = False
        n = NoOfDataOfOneWave * Val(TextBox15.Text)
        Cursor = Cursors.WaitCursor
        For i = 0 To iCurveDotNumber - 1
            bStartUpFlg = True
            ' The flag is held True only while the text is written, so code that tests it skips
            ' its work. Then CalcAndDisp is run once, explicitly. Thickness is kept at least
            ' 4/NoOfDataOfOneWave, so with 100 samples points 0..4 all use 0.04.
            If bZ Then tb.Text = Str(CSng(z0 * 10 ^ ((i - iCurveOneLamda) / iCurveOneLamda))) Else tb.Text = Str(Max(4 / NoOfDataOfOneWave, i / iCurveOneLamda))
            bStartUpFlg = False
            Call CalcAndDisp()
            ' For each stage, PP* takes the largest value and NP* the smallest over the first n
            ' samples of this step's waveform.
            Call Functions1.calcMaxMin(XX, n, PPXX(i), NPXX(i))
            Call Functions1.calcMaxMin(XCR, n, PPXCR(i), NPXCR(i))
            Call Functions1.calcMaxMin(XIP, n, PPXIP(i), NPXIP(i))
            Call Functions1.calcMaxMin(XOP, n, PPXOP(i), NPXOP(i))
            Call Functions1.calcMaxMin(XDO, n, PPXDO(i), NPXDO(i))
            Call Functions1.calcMaxMin(XCO, n, PPXCO(i), NPXCO(i))
            Call Functions1.calcMaxMin(XCI, n, PPXCI(i), NPXCI(i))
            Call Functions1.calcMaxMin(XDI, n, PPXDI(i), NPXDI(i))
            Call Functions1.calcMaxMin(XXI, n, PPXXI(i), NPXXI(i))
            Call Functions1.calcMaxMin(XII, n, PPXII(i), NPXII(i))
            Call Functions1.calcMaxMin(XAI, n, PPXAI(i), NPXAI(i))
            If CheckBox15.Checked Then Me.Refresh() 'Show
        Next
        ' The original text is restored and recalculated, so the displayed waveforms match the
        ' value the user had before the sweep.
        bStartUpFlg = True
        tb.Text = s0
        bStartUpFlg = False
        Call CalcAndDisp()
        ' The "Z " or "Th " prefix is what DisplayGraphs and DrawPeeks test with their
        ' first-letter checks.
        sPeekType = IIf(bZ, "Z ", "Th ") & sPeekType
        bPeekCalced = True
        Cursor = Cursors.Default
        Return tb
    End Function

    Private Sub ThvsPeek()
        Dim bFlg As Boolean = bStartUpFlg
        If PeekSweep(False) IsNot Nothing Then Call DrawPeek1() : Call DrawPeek2()
        bStartUpFlg = bFlg
    End Sub

    Private Sub ZvsPeek()
        Dim bFlg As Boolean = bStartUpFlg
        If PeekSweep(True) IsNot Nothing Then Call DrawZPeek1() : Call DrawZPeek2()
        bStartUpFlg = bFlg
    End Sub

    ' Z を掃引し、アンプ入力の peak to peak が最大の Z を残す
    Private Sub bestZ()
        Dim bFlg As Boolean = bStartUpFlg
        Dim tb As TextBox
        Dim i, ib As Integer
        tb = PeekSweep(True)
        If tb IsNot Nothing Then
            ' ib starts at 0. The strict > keeps the first point with the largest peak-to-peak
            ' (PP−NP) at the amplifier input.
            For i = 1 To iCurveDotNumber - 1
                If PPXAI(i) - NPXAI(i) > PPXAI(ib) - NPXAI(ib) Then ib = i
            Next
            bStartUpFlg = True
            ' tb.Text already holds the restored z0 again, so the same formula as in the sweep
            ' turns index ib back into its Z value.
            tb.Text = Str(CSng(Val(tb.Text) * 10 ^ ((ib - iCurveOneLamda) / iCurveOneLamda)))
            bStartUpFlg = False
            Call CalcAndDisp()
            Call DrawZPeek1()
            Call DrawZPeek2()
        End If
        bStartUpFlg = bFlg
    End Sub

    ' 掃引したピーク (正 cForeColor, 負 Orange; ABS は両方の絶対値) を lb の段について描く。Z 掃引では Z を横軸に書く
    Private Sub DrawPeeks(ByVal pic As PictureBox, ByVal lb As ListBox, ByVal cl As Color)
        Dim pp(), np() As Double
        Dim mx, mn, mx2, mn2 As Double
        Dim gr As Graph
        If Not bPeekCalced Then Exit Sub
        ' The ListBox index selects a stage. Index 0, and any index not listed, uses the source
        ' XX.
        Select Case lb.SelectedIndex
            Case 1 : pp = PPXCR : np = NPXCR
            Case 2 : pp = PPXIP : np = NPXIP
            Case 3 : pp = PPXOP : np = NPXOP
            Case 4 : pp = PPXDO : np = NPXDO
            Case 5 : pp = PPXCO : np = NPXCO
            Case 6 : pp = PPXDI : np = NPXDI
            Case 7 : pp = PPXXI : np = NPXXI
            Case 8 : pp = PPXII : np = NPXII
            Case 9 : pp = PPXAI : np = NPXAI
            Case Else : pp = PPXX : np = NPXX
        End Select
        If CheckBox11.Checked Then  'ABS
            pp = Array.ConvertAll(pp, Function(v) Abs(v))
            np = Array.ConvertAll(np, Function(v) Abs(v))
        End If
        Call Functions1.calcMaxMin(pp, iCurveDotNumber, mx, mn)
        Call Functions1.calcMaxMin(np, iCurveDotNumber, mx2, mn2)
        ' The vertical range always includes 0 and reserves at least a fifth of the top below
        ' zero. For example, peaks between 0.2 and 1 give a range of -0.2..1.
        mx = Max(Max(mx, mx2), 0)
        mn = Min(Min(mn, mn2), -mx / 5)             '0 の下にラベルの余白
        If CheckBox14.Checked = False Then DrawDataCLEAR(pic, cl)
        Call DrawData(pic, pp, 0, iCurveDotNumber, Max(4, CInt(iCurveOneLamda)), cForeColor, mx, mn, IIf(CheckBox5.Checked, "", sPeekType & " vs Peak:" & lb.Text))
        Call DrawData(pic, np, 0, iCurveDotNumber, Max(4, CInt(iCurveOneLamda)), Color.Orange, mx, mn, IIf(CheckBox5.Checked, "", "Neg."))
        ' A Graph with the same X range (0..points−1) and Y range as the curves is used to place
        ' the start, middle and stop Z labels along the bottom edge.
        If Mid(sPeekType, 1, 1) = "Z" Then
            gr = New Graph(pic, 0.0#, iCurveDotNumber - 1, mn, mx, 20, 20)
            gr.Drawtext(sZstart, 0, mn, cForeColor, 8, "TL", 0, 2)
            gr.Drawtext(sZmiddle, (iCurveDotNumber - 1) / 2, mn, cForeColor, 8, "TC", 0, 2)
            gr.Drawtext(sZstop, iCurveDotNumber - 1, mn, cForeColor, 8, "TR", 0, 2)
        End If
    End Sub

    Private Sub DrawPeek1()
        Call DrawPeeks(PictureBox11, ListBox1, Pic11BackColor)
    End Sub

    Private Sub DrawPeek2()
        Call DrawPeeks(PictureBox12, ListBox2, Pic12BackColor)
    End Sub

    ' Z の横軸 (sZstart/sZmiddle/sZstop) は sPeekType が "Z" の時 DrawPeeks が書く
    Private Sub DrawZPeek1()
        Call DrawPeek1()
    End Sub

    Private Sub DrawZPeek2()
        Call DrawPeek2()
    End Sub

    ' 層数 n (TextBox52) と体積比 p (TextBox44) から GroupBox3 で選んだ分布を DSTRBTN(0..n) に求め、和を 1 にする
    ' (CalcAndDispDistribution の表示と受信側 CheckBox13 "ATT" の減衰が使う)
    Private Sub CalcDistribution()
        Dim n, k As Integer
        Dim p, m, s As Double
        n = Val(TextBox52.Text)
        p = Val(TextBox44.Text)
        m = 2 * 1.3806488E-23 / (n * p) ^ 2                    'Boltzmann : 最頻値が n*p になる質量 (T=1)
        ReDim DSTRBTN(n)
        For k = 0 To n
            ' The normal curve uses the binomial mean n*p and standard deviation sqrt(n*p*(1−p)),
            ' and Poisson uses mean n*p. For example, n=10 and p=0.3 give mean 3 and standard
            ' deviation ≈1.449.
            If RadioButton17.Checked Then DSTRBTN(k) = NormalDistribution(n * p, Sqrt(n * p * (1 - p)), k)
            If RadioButton18.Checked Then DSTRBTN(k) = PoisonDistribution(n * p, k)
            If RadioButton19.Checked Then DSTRBTN(k) = VelocityDistribution("AVE", k, m, 1)
            If RadioButton20.Checked Then DSTRBTN(k) = BinominalDistribution(n, k, p)
            If RadioButton21.Checked Then DSTRBTN(k) = VelocityDistribution("ONE", k, m, 1) 'Energy
            s = s + DSTRBTN(k)
        Next
        ' Dividing each value by the sum s makes DSTRBTN add up to 1, whichever distribution
        ' filled it.
        For k = 0 To n
            DSTRBTN(k) = DSTRBTN(k) / s
        Next
    End Sub

    '分布 -> PictureBox11
    Private Sub CalcAndDispDistribution()
        Dim mx, mn As Double
        Call CalcDistribution()
        ' The y-axis is scaled to the normalized maximum, with -mx/5 below zero left free as a
        ' label margin. The title takes the text of the checked radio button in GroupBox3.
        Call Functions1.calcMaxMin(DSTRBTN, DSTRBTN.Length, mx, mn)
        If CheckBox14.Checked = False Then DrawDataCLEAR(PictureBox11, Pic11BackColor)
        Call DrawData(PictureBox11, DSTRBTN, 0, DSTRBTN.Length, 4, cForeColor, mx, -mx / 5, IIf(CheckBox5.Checked, "", GroupBox3.Controls.OfType(Of RadioButton)().First(Function(r) r.Checked).Text & " n=" & TextBox52.Text & " Ratio=" & TextBox44.Text))
    End Sub

    ''' <summary>
    ''' Like the other button handlers here, this one ignores clicks while bStartUpFlg is set.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If bStartUpFlg Then Exit Sub
        Call ThvsPeek()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If bStartUpFlg Then Exit Sub
        Call ZvsPeek()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If bStartUpFlg Then Exit Sub
        Call bestZ()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If bStartUpFlg Then Exit Sub
        Call DisplayGraphs()
    End Sub

#End Region

End Class
