Imports System.Math

Partial Public Class Form1

#Region "Receive chain"

    '受信側: XCO (物体へ入った波) → 物体 → XCI (カプラントへ) → XDI (遅延材へ) → XXI (X'tal へ) → XII (X'tal の電荷) → XAI (アンプ入力)
    '単位と層の規則は送信側と同じ: 厚さは波長 (×NoOfDataOfOneWave 点)、Z は MRayl、反射 (Z2-Z1)/(Z2+Z1)、透過 1+r、TextBox26 回反射
    '受信振動子の値: 厚さ TextBox28/29/30 (CheckBox6/7/8)、Z TextBox60-63 (CheckBox31 "Use 2nd")、でなければ送信側の値
    '各段は自分のコントロールを読む (CalcFreqRespon は XCI から始める)

    '物体を通った波 XCO → XCI。Source as Rcv. (CheckBox22) なら XX を入力に。読み込んだ受信波形は物体を通った後なので境界の透過だけ
    Sub CalcCouplantInput()
        Dim N As Double = NoOfDataOfOneWave
        Dim L, d, k, nL As Integer
        Dim Zp, Zo, Zn, b As Double
        Dim src(), tmp() As Double
        Call AllocateArrays()
        L = CInt(N * Val(TextBox15.Text))
        src = IIf(CheckBox22.Checked, XX, XCO)
        d = CInt(Val(TextBox10.Text) * N)
        Zo = Val(TextBox11.Text)
        Zp = Val(IIf(RadioButton7.Checked, TextBox8, IIf(RadioButton8.Checked, TextBox5, IIf(CheckBox45.Checked, TextBox68, TextBox2))).Text)  '送信側で物体に接する媒質
        Zn = RcvZ(1)
        If Not bXmitDataCalclated Then
            Array.Clear(XCI, 0, XCI.Length)
            Call AddDelayedWave(src, XCI, 2 * Zn / (Zo + Zn), 0, 0, False, L)
        ElseIf CheckBox13.Checked Then
            'ATT: 物体の分布減衰。TextBox52 層のうち速い材料 (体積比 TextBox44) の層数 k の分布 DSTRBTN (GroupBox3) で物体の遅れを分布させる
            '材料#1 は音速分布 TextBox38、材料#2 は TextBox39 で割合 TextBox41、TextBox45 λ ずらす。Add (CheckBox23) で分布しない波を加える
            Call CalcDistribution()
            ReDim tmp(L)
            nL = UBound(DSTRBTN)
            b = Val(TextBox41.Text)
            For k = 0 To nL
                Call AddDelayedWave(src, tmp, (1 - b) * DSTRBTN(k), CInt(d * (1 + Val(TextBox38.Text) * (1 - 2 * k / Max(nL, 1)))), 0, False, L)
                Call AddDelayedWave(src, tmp, b * DSTRBTN(k), CInt(d * (1 + Val(TextBox39.Text) * (1 - 2 * k / Max(nL, 1))) + Val(TextBox45.Text) * N), 0, False, L)
            Next k
            If CheckBox23.Checked Then Call AddDelayedWave(src, tmp, 1, d, 0, False, L)
            Call RcvLayer(tmp, XCI, 0, d, Zp, Zo, Zn)
        Else
            Call RcvLayer(src, XCI, d, d, Zp, Zo, Zn)
        End If
    End Sub

    '受信カプラント XCI → XDI (Use All の時だけ、でなければそのまま)
    Sub CalcDelayInput()
        Dim d As Integer
        If RadioButton7.Checked Then
            d = CInt(Val(IIf(CheckBox8.Checked, TextBox30, TextBox7).Text) * NoOfDataOfOneWave)
            Call RcvLayer(XCI, XDI, d, d, Val(TextBox11.Text), RcvZ(1), RcvZ(2))
        Else
            Array.Copy(XCI, XDI, XCI.Length)
        End If
    End Sub

    '受信遅延材/整合層 XDI → XXI (Use All / UseDelay)、電極 (CheckBox45: Z TextBox77, 厚さ TextBox79)
    Sub CalcXtalInput()
        Dim d As Integer
        Dim tmp() As Double
        If RadioButton9.Checked Then
            Array.Copy(XDI, XXI, XDI.Length)
        Else
            d = CInt(Val(IIf(CheckBox7.Checked, TextBox29, TextBox4).Text) * NoOfDataOfOneWave)
            Call RcvLayer(XDI, XXI, d, d, IIf(RadioButton7.Checked, RcvZ(1), Val(TextBox11.Text)), RcvZ(2), RcvZ(3))
        End If
        If CheckBox45.Checked Then
            tmp = XXI.Clone()
            d = CInt(Val(TextBox79.Text) * NoOfDataOfOneWave)
            Call RcvLayer(tmp, XXI, d, d, IIf(RadioButton9.Checked, Val(TextBox11.Text), RcvZ(2)), Val(TextBox77.Text), RcvZ(4))
        End If
    End Sub

    'X'tal の電荷 XXI → XII: 厚さを通る間の圧力の積分 (基本周期単位)。背面 (rb) と前面 (rf) の間を TextBox26 回往復
    '1st バッキングエコー (CheckBox42): 背面から出て厚さ TextBox78 を往復、自由端で反転、音速分布 TextBox76 (CheckBox43 でポアソン) で広がって戻る。X'tal に戻る波を BTX に
    Sub CalcXtalInternal()
        Dim N As Double = NoOfDataOfOneWave
        Dim L, dx, m, i, D As Integer
        Dim Zx, Zb, Zf, rb, rf, w, wp As Double
        Dim S(), E() As Double
        L = CInt(N * Val(TextBox15.Text))
        dx = CInt(Val(IIf(CheckBox6.Checked, TextBox28, TextBox3).Text) * N)
        Zx = RcvZ(4)
        Zb = IIf(CheckBox19.Checked, Zx, Val(IIf(CheckBox31.Checked, TextBox63, TextBox19).Text))
        Zf = IIf(CheckBox45.Checked, Val(TextBox77.Text), IIf(RadioButton9.Checked, Val(TextBox11.Text), RcvZ(2)))
        rb = (Zb - Zx) / (Zb + Zx)
        rf = (Zf - Zx) / (Zf + Zx)
        ReDim S(UBound(XXI))
        ReDim E(UBound(XXI))
        ReDim BTX(UBound(XXI))
        S(0) = XXI(0)
        For i = 1 To L - 1
            S(i) = S(i - 1) + XXI(i)
        Next i
        If CheckBox42.Checked And Not CheckBox19.Checked Then
            D = CInt(2 * Val(TextBox78.Text) * N)
            Call AddDelayedWave(XXI, BTX, -(1 + rb) * (1 - rb), dx + D, Val(TextBox76.Text) * D, CheckBox43.Checked, L)
            E(0) = BTX(0)
            For i = 1 To L - 1
                E(i) = E(i - 1) + BTX(i)
            Next i
        End If
        'XII(i) = Σm wm (S(i-m dx) - S(i-(m+1)dx)) / N、w0=1 で背面・前面の反射を交互に掛ける
        Array.Clear(XII, 0, XII.Length)
        w = 1
        For m = 0 To CInt(Val(TextBox26.Text)) + 1
            If m > CInt(Val(TextBox26.Text)) Then w = 0
            Call AddDelayedWave(S, XII, (w - wp) / N, m * dx, 0, False, L)
            wp = w
            w = w * IIf(m Mod 2 = 0, rb, rf)
        Next m
        Call AddDelayedWave(E, XII, 1 / N, 0, 0, False, L)
        Call AddDelayedWave(E, XII, -1 / N, dx, 0, False, L)
    End Sub

    'アンプ入力 XII → XAI: 線形な段 (AmpStages) の後、飽和 (CheckBox47): 振幅の最大値に対して 正 TextBox83、負 TextBox82 の割合で切る
    Sub CalcAmpInput()
        Dim L As Integer = CInt(NoOfDataOfOneWave * Val(TextBox15.Text))
        Dim i As Integer
        Dim mx, mn, a As Double
        Call AmpStages(XII, XAI, L)
        If CheckBox47.Checked Then
            Call Functions1.calcMaxMin(XAI, L, mx, mn)
            a = Max(mx, -mn)
            For i = 0 To L - 1
                XAI(i) = Min(Max(XAI(i), -Val(TextBox82.Text) * a), Val(TextBox83.Text) * a)
            Next i
        End If
    End Sub

    'アンプ入力の線形な段 x → y (逆計算も使う): 受信ケーブル → Co*Zin の CR → 微分 → アンプフィルタ → 畳み込みフィルタ
    Private Sub AmpStages(ByRef x() As Double, ByRef y() As Double, ByVal L As Integer)
        Dim N As Double = NoOfDataOfOneWave
        Dim i, k, nf As Integer
        Dim t(), fx(), fy(), gx(), gy() As Double
        ReDim t(L)
        Array.Clear(y, 0, y.Length)
        '受信ケーブル (CheckBox29): 遅れ TextBox51、アンプ側反射 ra=TextBox50、振動子側反射 rt=TextBox49
        If CheckBox29.Checked Then
            For k = 0 To CInt(Val(TextBox26.Text))
                Call AddDelayedWave(x, y, (1 + Val(TextBox50.Text)) * (Val(TextBox50.Text) * Val(TextBox49.Text)) ^ k, CInt(Val(TextBox51.Text) * N) * (2 * k + 1), 0, False, L)
            Next k
        Else
            Array.Copy(x, y, L)
        End If
        'Co*Zin (TextBox14, 基本周期単位の時定数) の CR 微分 = 入力 - RC 積分
        Call CalcRCfilter(Exp(-1 / (Val(TextBox14.Text) * N)), L, y, t)
        For i = 0 To L - 1
            y(i) = y(i) - t(i)
        Next i
        If CheckBox17.Checked Then Call CalcDIFFfilter(0, L, CInt(N), y)      'Dfrt.
        'アンプフィルタ: LPF CheckBox25 (TextBox53)、HPF CheckBox26 (TextBox54) は基本周波数を 1 とした周波数。FFT (CheckBox35) か RC、12dB (CheckBox36) / 6dB
        If (CheckBox25.Checked Or CheckBox26.Checked) And CheckBox35.Checked Then
            nf = 2 ^ Ceiling(Log(L) / Log(2))
            ReDim fx(nf), fy(nf), gx(nf), gy(nf)
            Array.Copy(y, fx, L)
            Call calcFFT(fx, fy, nf, -1)
            Call CalcFilter(IIf(CheckBox36.Checked, "-12dB", "-6dB"), fx, fy, gx, gy, IIf(CheckBox26.Checked, Val(TextBox54.Text), 0), IIf(CheckBox25.Checked, Val(TextBox53.Text), 1000000.0), nf, N, 0)
            For i = nf / 2 + 1 To nf - 1       'CalcFilter は全ビンに同じ重みを掛けるので負の周波数は正の側の共役にする
                gx(i) = gx(nf - i)
                gy(i) = -gy(nf - i)
            Next i
            Call calcFFT(gx, gy, nf, 1)
            Array.Copy(gx, y, L)
        ElseIf CheckBox25.Checked Or CheckBox26.Checked Then
            For k = 1 To IIf(CheckBox36.Checked, 2, 1)
                If CheckBox25.Checked Then
                    Call CalcRCfilter(Exp(-2 * PI * Val(TextBox53.Text) / N), L, y, t)
                    Array.Copy(t, y, L)
                End If
                If CheckBox26.Checked Then
                    Call CalcRCfilter(Exp(-2 * PI * Val(TextBox54.Text) / N), L, y, t)
                    For i = 0 To L - 1
                        y(i) = y(i) - t(i)
                    Next i
                End If
            Next k
        End If
        '畳み込みフィルタ (CheckBox27): 幅 TextBox55 λ、AVE / RC / Savitzky / DIFF.
        If CheckBox27.Checked Then
            nf = Max(1, CInt(Val(TextBox55.Text) * N))
            If RadioButton29.Checked Then
                Call CalcDIFFfilter(nf, L, CInt(N), y)
            Else
                Call CalcMovingAverageFilter(IIf(RadioButton26.Checked, "RECT", IIf(RadioButton27.Checked, "RC", "SAVGO")), L, 1, nf, y, t)
                Array.Copy(t, y, L)
            End If
        End If
    End Sub

    'src → dst: 層 (片道 d 点, Z=Zl) を通って次の媒質 Zn に入った波。前の媒質 Zp との間で TextBox26 回反射。最初の通過は d0 点遅れ
    Private Sub RcvLayer(ByRef src() As Double, ByRef dst() As Double, ByVal d0 As Integer, ByVal d As Integer, ByVal Zp As Double, ByVal Zl As Double, ByVal Zn As Double)
        Dim k As Integer
        Dim rp As Double = (Zp - Zl) / (Zp + Zl)
        Dim rn As Double = (Zn - Zl) / (Zn + Zl)
        Array.Clear(dst, 0, dst.Length)
        For k = 0 To CInt(Val(TextBox26.Text))
            Call AddDelayedWave(src, dst, (1 + rn) * (rp * rn) ^ k, d0 + 2 * k * d, 0, False, CInt(NoOfDataOfOneWave * Val(TextBox15.Text)))
        Next k
    End Sub

    '受信側で m (1 カプラント, 2 遅延材, 3 電極, 4 X'tal) から先の最初に使う媒質の Z
    Private Function RcvZ(ByVal m As Integer) As Double
        If m <= 1 And RadioButton7.Checked Then Return Val(IIf(CheckBox31.Checked, TextBox62, TextBox8).Text)
        If m <= 2 And Not RadioButton9.Checked Then Return Val(IIf(CheckBox31.Checked, TextBox61, TextBox5).Text)
        If m <= 3 And CheckBox45.Checked Then Return Val(TextBox77.Text)
        Return Val(IIf(CheckBox31.Checked, TextBox60, TextBox2).Text)
    End Function

    '受信側のグラフ PictureBox7-10 (再計算しない)。ラベルが "" なら段の名前。ラベル付き (逆計算) は消さずに重ねる
    Sub DispDelayInput()
        Call DrawWave(PictureBox7, XDI, Pic7BackColor, Old_Max_DI, Old_Min_DI, TextBox33, "Input to Delay")
    End Sub

    Sub DispXtalInput(ByVal label As String)
        Call DrawWave(PictureBox8, XXI, IIf(label = "", Pic8BackColor, Color.Empty), Old_Max_XI, Old_Min_XI, TextBox34, IIf(label = "", "Input to X'tal", label))
    End Sub

    Sub DispXtalInternal(ByVal label As String)
        Call DrawWave(PictureBox9, XII, IIf(label = "", Pic9BackColor, Color.Empty), Old_Max_II, Old_Min_II, TextBox35, IIf(label = "", "Charge", label))
        If CheckBox42.Checked Then Call DrawEcho(PictureBox9, BTX, OLD_Max_BT, OLD_Min_BT, TextBox35)
    End Sub

    'CheckBox16 "X": 表示だけ反転 (XAI は変えない)
    Sub DispAmpInput()
        Dim i As Integer
        Dim x() As Double = XAI
        If CheckBox16.Checked Then
            x = XAI.Clone()
            For i = 0 To UBound(x)
                x(i) = -x(i)
            Next i
        End If
        Call DrawWave(PictureBox10, x, Pic10BackColor, Old_Max_AI, Old_Min_AI, TextBox36, "Amp.In/Out")
    End Sub

    '逆計算 XAI → XII: アンプの線形な段 (飽和は戻せない) のインパルス応答で逆畳み込み
    Sub RevCalcAmpInput()
        Dim L As Integer = CInt(NoOfDataOfOneWave * Val(TextBox15.Text))
        Dim d(), h() As Double
        ReDim d(UBound(XAI)), h(UBound(XAI))
        d(1) = 1                        'CalcRCfilter は y(0)=x(0) から始めるので 1 点目のインパルスで応答を取る
        Call AmpStages(d, h, L + 1)
        Array.Copy(h, 1, h, 0, L)
        Call RevConvolve(XAI, XII, h, L)
    End Sub

    '逆計算 XII → XXI: CalcXtalInternal のインパルス応答で逆畳み込み
    Sub RevCalcXtalInternal()
        Dim L As Integer = CInt(NoOfDataOfOneWave * Val(TextBox15.Text))
        Dim sXXI() As Double = XXI
        Dim sXII() As Double = XII
        Dim sBTX() As Double = BTX
        Dim h() As Double
        ReDim XXI(UBound(sXXI)), XII(UBound(sXII))
        XXI(0) = 1
        Call CalcXtalInternal()
        h = XII
        XXI = sXXI
        XII = sXII
        BTX = sBTX
        Call RevConvolve(XII, XXI, h, L)
    End Sub

    'y = h * x (因果的な畳み込み, 0..L-1) を x について解く。収束係数 TextBox66 (c)
    '*FFT (RadioButton23): 割り算 (|H| の小さい所は 1-c で抑える)、*Jacobi (RadioButton24): 正規方程式の Jacobi 反復 100 回 (緩和 2c/(Σ|h|)^2)、
    '*Substruct (RadioButton25): 前から順に引き算する漸化式 (厳密)
    Private Sub RevConvolve(ByRef y() As Double, ByRef x() As Double, ByRef h() As Double, ByVal L As Integer)
        Dim i, j, k, nf, d0 As Integer
        Dim s, c, hm As Double
        Dim fx(), fy(), hx(), hy(), r() As Double
        Array.Clear(x, 0, x.Length)
        If RadioButton23.Checked Then
            nf = 2 ^ Ceiling(Log(2 * L) / Log(2))
            ReDim fx(nf), fy(nf), hx(nf), hy(nf)
            Array.Copy(y, fx, L)
            Array.Copy(h, hx, L)
            Call calcFFT(fx, fy, nf, -1)
            Call calcFFT(hx, hy, nf, -1)
            For i = 0 To nf - 1
                hm = Max(hm, hx(i) ^ 2 + hy(i) ^ 2)
            Next i
            For i = 0 To nf - 1                 'X = Y H* / (|H|^2 + (1-TextBox66) max|H|^2)、calcFFT(-1) は 1/nf 倍なので nf で割る
                s = (hx(i) ^ 2 + hy(i) ^ 2 + (1 - Val(TextBox66.Text)) * hm) * nf
                c = fx(i)
                fx(i) = (c * hx(i) + fy(i) * hy(i)) / s
                fy(i) = (fy(i) * hx(i) - c * hy(i)) / s
            Next i
            Call calcFFT(fx, fy, nf, 1)
            Array.Copy(fx, x, L)
        ElseIf RadioButton24.Checked Then
            For j = 0 To L - 1
                s = s + Abs(h(j))
            Next j
            c = 2 * Val(TextBox66.Text) / s ^ 2  '収束係数 1 未満で必ず収束する緩和係数
            ReDim r(L)
            For k = 1 To 100
                For i = 0 To L - 1              'r = y - h * x
                    s = y(i)
                    For j = 0 To i
                        s = s - h(j) * x(i - j)
                    Next j
                    r(i) = s
                Next i
                For i = 0 To L - 1              'x += c hT r
                    s = 0
                    For j = 0 To L - 1 - i
                        s = s + h(j) * r(i + j)
                    Next j
                    x(i) = x(i) + c * s
                Next i
            Next k
        Else
            Do While h(d0) = 0 And d0 < L - 1   '最初に応答が出る点から
                d0 = d0 + 1
            Loop
            For i = 0 To L - 1 - d0
                s = y(i + d0)
                For j = 1 To i
                    s = s - h(d0 + j) * x(i - j)
                Next j
                x(i) = s / h(d0)
            Next i
        End If
    End Sub

#End Region

End Class
