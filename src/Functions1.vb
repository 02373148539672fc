' Provides probability densities and counting functions, synthetic test waveforms, line plots of
' sample arrays and a smoothing filter, all as module-level routines that share no state. Most
' numeric functions reject invalid arguments by returning -1 instead of throwing, so callers must
' test for that value. FuncGenerate and genSinWave add into a caller-owned array passed ByRef, so
' several waveforms can be layered into one buffer. calcMaxMin can then supply the vertical limits
' that DrawData needs, and CalcMovingAverageFilter writes a smoothed copy into a second array.
Imports System.Math

Module Functions1

    ''' <summary>
    ''' Type is compared case-insensitively. "ONE" gives the Gaussian for a single velocity
    ''' component, and "AVE" gives the speed distribution, which adds the 4πv² shell factor. Any
    ''' other Type leaves f at 0.
    ''' </summary>
    Public Function VelocityDistribution(ByVal Type As String, ByVal v As Double, ByVal m As Double, ByVal T As Double) As Double
        Dim f As Double = 0.0#
        If StrConv(Type, VbStrConv.Uppercase) = "ONE" Then 'ひとつだけの速度分布関数
            f = ((m / (2 * PI * 1.3806488E-23 * T)) ^ 0.5) * Exp(-m * (v ^ 2) / (2 * 1.3806488E-23 * T))
        ElseIf StrConv(Type, VbStrConv.Uppercase) = "AVE" Then 'すべての速度の平均的な速度分布関数
            f = 4 * PI * (v ^ 2) * ((m / (2 * PI * 1.3806488E-23 * T)) ^ 1.5) * Exp(-m * (v ^ 2) / (2 * 1.3806488E-23 * T))
        End If
        VelocityDistribution = f
    End Function

    ''' <summary>
    ''' Standard normal density with mean 0 and deviation 1; for x = 0 it gives 1/√(2π) ≈ 0.3989.
    ''' </summary>
    Public Function StandardDistribution(ByVal x As Double) As Double
        Return NormalDistribution(0.0#, 1.0#, x)
    End Function

    ''' <summary>
    ''' Probability of exactly j marked items when m items are drawn without replacement from N
    ''' items, K of which are marked; -1 flags N, K or m below 1 or a negative j.
    ''' </summary>
    Public Function HypergeometricDistribution(ByVal N As Integer, ByVal K As Integer, ByVal m As Integer, ByVal j As Integer) As Double
        If N < 1 Or K < 1 Or m < 1 Or j < 0 Then
            HypergeometricDistribution = -1.0
            Exit Function
        End If
        ' More successes than marked items or than draws cannot happen: probability 0.
        If j > K Or j > m Then
            HypergeometricDistribution = 0.0
            Exit Function
        End If
        ' Example: N=10, K=4, m=3, j=2 gives C(4,2)·C(6,1)/C(10,3) = 6·6/120 = 0.3.
        HypergeometricDistribution = Combination(K, j) * Combination(N - K, m - j) / Combination(N, m)
    End Function

    ''' <summary>
    ''' Density of x when Log(x) is normal with mean u and deviation s; a negative x or a
    ''' non-positive s returns -1.
    ''' </summary>
    Public Function LogNormalDistribution(ByVal u As Double, ByVal x As Double, ByVal s As Double) As Double
        If x < 0.0# Or s <= 0.0# Then
            LogNormalDistribution = -1.0
            Exit Function
        End If
        ' The density tends to 0 at x = 0, where Log(0) would give NaN.
        If x = 0.0# Then Return 0.0#
        LogNormalDistribution = 1 / (Sqrt(2 * PI) * s * x) * Exp(-1 * ((Log(x) - u) ^ 2) / (2.0 * s * s))
    End Function

    ''' <summary>
    ''' Normal density with mean U and deviation s, argument order (U, s, x); a non-positive s
    ''' returns -1.
    ''' </summary>
    Public Function NormalDistribution(ByVal U As Double, ByVal s As Double, ByVal x As Double) As Double
        If s <= 0.0# Then
            NormalDistribution = -1.0
            Exit Function
        End If
        NormalDistribution = 1 / Sqrt(2 * PI) / s * Exp(-1 * ((x - U) ^ 2) / 2 / s / s)
    End Function

    ''' <summary>
    ''' Probability of x successes in N trials with success chance p; -1 flags N &lt; 1, x outside
    ''' 0..N or p outside 0..1.
    ''' </summary>
    Public Function BinominalDistribution(ByVal N As Double, ByVal x As Double, ByVal p As Double) As Double
        If N < 1.0# Or N < x Or x < 0.0# Or p > 1.0# Or p < 0.0# Then
            BinominalDistribution = -1.0
            Exit Function
        End If
        ' Example: N=4, x=2, p=0.5 gives 6·0.25·0.25 = 0.375.
        BinominalDistribution = Combination(N, x) * p ^ x * (1 - p) ^ (N - x)
    End Function

    ''' <summary>
    ''' Probability of x events when R are expected; negative R or x returns -1.
    ''' </summary>
    Public Function PoisonDistribution(ByVal R As Double, ByVal x As Double) As Double
        If R < 0.0# Or x < 0.0# Then
            PoisonDistribution = -1.0
            Exit Function
        End If
        ' Example: R=2, x=1 gives 2·e⁻²/1 ≈ 0.2707. The factorial is the plain product loop.
        PoisonDistribution = R ^ x * Exp(-R) / LoopFactorial(x)
    End Function

    ''' <summary>
    ''' Uses the Stirling approximation √(2πN)·(N/e)^N, so it also accepts non-integer N; N=10 gives
    ''' about 3598696 against the exact 3628800.
    ''' </summary>
    Public Function StirlingFactorial(ByVal N As Double) As Double
        Dim fact As Double = 1.0#
        If N < 0.0# Then
            fact = -1.0#
        Else
            fact = Sqrt(2 * PI * N) * (N / E) ^ N
        End If
        StirlingFactorial = fact
    End Function

    ''' <summary>
    ''' Product 1·2·…·N. A zero or negative N skips the loop and returns 1.
    ''' </summary>
    Public Function LoopFactorial(ByVal N As Double) As Double
        Dim fact As Double = 1.0#
        Dim i As Integer

        For i = 1 To N
            fact = fact * i
        Next i

        LoopFactorial = fact
    End Function

    ''' <summary>
    ''' Counts unordered choices of r from N, or returns -1 when r exceeds N or either is negative.
    ''' </summary>
    Public Function Combination(ByVal N As Double, ByVal r As Double) As Double
        '組み合わせ
        Dim ncr As Double

        If N < r Or N < 0.0# Or r < 0.0# Then
            Combination = -1.0#
            Exit Function
        End If

        ncr = 1.0#
        Dim j As Integer
        ' Builds the falling product N·(N−1)·…·(N−r+1), then divides by r!. Example: N=5, r=2
        ' gives 5·4 = 20 and then 20/1/2 = 10. N is ByVal, so decrementing it here does not affect
        ' the caller.
        For j = 0 To r - 1#
            ncr = ncr * N
            N = N - 1

        Next

        For j = 1 To r
            ncr = ncr / j
        Next

        Combination = ncr
    End Function

    ''' <summary>
    ''' Ordered choices of r from N, computed as N!/(N−r)! through the Double Factorial overload.
    ''' Example: 5 and 2 give 120/6 = 20.
    ''' </summary>
    Public Function Permutation(ByVal N As Double, ByVal r As Double) As Double
        If N < r Or N < 0.0# Or r < 0.0# Then
            Permutation = -1.0#
            Exit Function
        End If
        Permutation = Factorial(N) / Factorial(N - r)
    End Function

    ''' <summary>
    ''' Double overload. The argument is floored first, so 3.7 yields 3! = 6, and a negative value
    ''' returns -1.
    ''' </summary>
    Public Function Factorial(ByVal aNumber As Double) As Double
        Dim factor As Double
        aNumber = Floor(aNumber)
        If aNumber < 0 Then
            Factorial = -1
        ElseIf aNumber = 0 Then
            Factorial = 1
        Else
            factor = 1
            Do While aNumber > 0
                factor = factor * aNumber
                aNumber = aNumber - 1
            Loop
            Factorial = factor
        End If
    End Function


    ''' <summary>
    ''' Integer overload, limited to 0..12 because 12! = 479001600 fits a 32-bit Integer and 13!
    ''' does not; outside that range it returns -1.
    ''' </summary>
    Public Function Factorial(ByVal aNumber As Integer) As Integer
        Dim factor As Integer
        aNumber = Math.Floor(aNumber)
        If aNumber < 0 Or aNumber > 12 Then
            Factorial = -1
        ElseIf aNumber = 0 Then
            Factorial = 1
        Else
            factor = 1
            Do While aNumber > 0
                factor = factor * aNumber
                aNumber = aNumber - 1
            Loop
            Factorial = factor
        End If
    End Function
    ''' <summary>
    ''' Same speed distribution as VelocityDistribution "AVE", written with a slightly different
    ''' value for the constant in the mT terms.
    ''' </summary>
    Public Function MaxwellDistribution(ByVal v As Double, ByVal m As Double, ByVal T As Double) As Double
        MaxwellDistribution = 4 * PI * (v ^ 2) * ((m / 2 / PI / 1.3806503999999998E-23 / T) ^ 1.5) * Exp(-m * (v ^ 2) / 2 / 1.3806503999999998E-23 / T)
    End Function

    ''' <summary>
    ''' Normal density in which t2 is the variance rather than the deviation; no argument check is
    ''' made.
    ''' </summary>
    Public Function GaussDistribution(ByVal x As Double, ByVal m As Double, ByVal t2 As Double) As Double
        GaussDistribution = 1 / Sqrt(2 * PI * t2) * Exp(-((x - m) ^ 2) / 2 / t2)
    End Function
    '**********************************************************************************************************

    Public Sub calcMaxMin(ByRef x() As Double, ByVal N As Integer, ByRef max As Double, ByRef min As Double)
        ' Scans the first N elements, so x must hold at least max(N,1) entries. With N of 0 or 1
        ' the loop is skipped and both max and min equal x(0).
        Dim n2 As Integer
        max = x(0)
        min = x(0)
        For n2 = 1 To N - 1
            If x(n2) > max Then max = x(n2)
            If x(n2) < min Then min = x(n2)
        Next n2
    End Sub
    ''' <summary>
    ''' Adds, rather than assigns, k·sin of the phase into the first N elements, giving f cycles
    ''' across the N samples with phase offset phi. N is Short, so it is capped at 32767 samples.
    ''' </summary>
    Public Sub genSinWave(ByVal f As Double, ByVal k As Double, ByVal phi As Double, ByRef x() As Double, ByVal N As Short)
        Dim n2 As Short
        Dim Cef As Double
        Cef = 2 * PI * f
        For n2 = 0 To N - 1
            x(n2) = x(n2) + k * Sin(Cef * (n2 - 1) / N + phi)
        Next n2

    End Sub
    '**********************************************************************************************************

    Sub DrawData(ByRef pic As PictureBox, ByRef x() As Double, ByVal S As Integer, ByVal N As Integer, ByVal M As Integer, ByVal cl As Color, ByVal max As Double, ByVal min As Double, ByVal GraphLabel As String)
        ' Plots N samples of x starting at index S against sample number 0..N−1, with the vertical
        ' range min..max. x must therefore hold at least S+N entries.
        Dim idx, i As Integer
        Dim gr As Graph
        gr = New Graph(pic, 0.0#, N - 1, min, max, 20, 20)
        ' M is an Integer, so M/4 is rounded back on assignment; M=100 gives a tick spacing of 25.
        M = M / 4
        gr.Axis(0.0#, N - 1, min, max, Color.DarkGray, 1, "T")
        '目盛り
        For i = 0 To N / M - 1
            ' Short red ticks span 1/80 of the value range around zero. With N=300 and spacing 25
            ' the loop runs i=0..11, marking samples 0 to 275.
            gr.Line(i * M, -(max - min) / 80, i * M, (max - min) / 80, Color.Red, 1)
        Next i
        gr.PutAPoint(0.0#, x(0 + S), cl, 1)

        For idx = 0 To N - 1
            gr.LineTo(idx, x(idx + S), cl, 1)
        Next idx
        ' Orange traces get a vertical offset of 30 instead of 15, which places their labels apart
        ' from those of other colours.
        If cl = Color.Orange Then
            gr.Drawtext(GraphLabel, N - 1, 0, cl, 8, "TR", 0, 30)
        Else
            gr.Drawtext(GraphLabel, N - 1, 0, cl, 8, "TR", 0, 15)

        End If


    End Sub
    ''' <summary>
    ''' Same plot, but ticks start at i=1. A tick is drawn twice as tall (range/20 instead of
    ''' range/40) when its sample index minus NS is a multiple of NN. Example: spacing 25, NS=0,
    ''' NN=100 gives a tall tick at i=4, that is at sample 100.
    ''' </summary>
    Sub DrawData(ByRef pic As PictureBox, ByRef x() As Double, ByVal S As Integer, ByVal N As Integer, ByVal M As Integer, ByVal cl As Color, ByVal max As Double, ByVal min As Double, ByVal GraphLabel As String, ByVal NS As Integer, ByVal NN As Integer, ByVal TickColor As Color)
        Dim idx, i As Integer
        Dim gr As Graph
        gr = New Graph(pic, 0.0#, N - 1, min, max, 20, 20)
        M = M / 4
        gr.Axis(0.0#, N - 1, min, max, Color.DarkGray, 1, "T")
        '目盛り
        For i = 1 To N / M - 1
            If (i * M - NS) Mod NN = 0 Then
                gr.Line(i * M, -(max - min) / 20, i * M, (max - min) / 20, TickColor, 1)

            Else
                gr.Line(i * M, -(max - min) / 40, i * M, (max - min) / 40, TickColor, 1)
            End If

        Next i
        gr.PutAPoint(0.0#, x(0 + S), cl, 1)

        For idx = 0 To N - 1
            gr.LineTo(idx, x(idx + S), cl, 1)
        Next idx
        If cl = Color.Orange Then
            gr.Drawtext(GraphLabel, N - 1, 0, cl, 8, "TR", 0, 30)
        Else
            gr.Drawtext(GraphLabel, N - 1, 0, cl, 8, "TR", 0, 15)

        End If


    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Sub FuncGenerate(ByVal sType As String, ByVal maxdata As Double, ByVal Delay As Double, ByVal NumberOfLamda As Double, ByVal A As Double, ByVal B As Double, ByVal C As Double, ByVal D As Double, ByRef x() As Double, ByVal M As Double, ByVal tr As Double, ByVal tf As Double, ByVal Duty As Double, ByVal Asymm As Double, ByVal bUOShoot As Boolean)
        ' Writes a waveform into x starting at index tc = CInt(Delay). Samples 0..tc are cleared
        ' first, and later samples are added to whatever x already holds. x must hold at least tc
        ' plus the larger of nTotal2 and the span used by STEP/SPIKE/SQUARE, which run up to
        ' maxdata−1.
        Dim tc As Integer
        Dim n, nTotal2, te, N_base, N_under, dr As Integer
        Dim L() As Double
        Dim rndi As Double
        Dim i As Integer
        Dim y As Double

        ' The overshoot plateau and the undershoot span each last 5% of one period; M=100 gives 5
        ' samples.
        N_base = Int(M * 0.05)
        N_under = Int(M * 0.05)
        ReDim L(16)
        Dim x2(16) As Double

        ' Rise and fall times tr and tf are fractions of a period, turned here into sample counts
        ' dr and te.
        dr = Int(tr * M)
        te = Int(tf * M)
        tc = CInt(Delay)
        ' NumberOfLamda=3 and M=100 give nTotal2=300.
        nTotal2 = CInt(NumberOfLamda * M)

        '0にしておく  データ発生前
        For n = 0 To tc
            ' Includes x(tc) itself, so the first generated sample starts from zero.
            x(n) = 0
        Next n
        Select Case sType
            ' No values are written for "EXT", so x keeps the caller's data beyond index tc.
            Case "EXT" 'マニュアルでデータ作成

                For n = 0 To CInt(NumberOfLamda) * CInt(M) - 1
                Next n

            Case "PINK" 'ピンクノイズ生成

                For i = 0 To 15
                    x2(i) = 0.0
                Next i
                ' Sixteen one-pole stages whose coefficients fall by a factor of 4 from 0.5 at
                ' stage 15, so each stage smooths over a longer span than the one above it.
                L(15) = 1.0 / 2.0
                For i = 15 To 1 Step -1
                    L(i - 1) = L(i) / 4
                Next i
                y = 0.0
                Randomize()
                For n = 0 To nTotal2 - 1
                    rndi = 2 * Rnd() - 1
                    For i = 0 To 15
                        ' Each stage low-passes the running value, and the value is then averaged
                        ' with that stage's output before entering the next stage.
                        x2(i) = rndi * L(i) + x2(i) * (1 - L(i))
                        rndi = (rndi + x2(i)) / 2
                    Next i
                    ' A final one-pole smoothing weights the new value at 0.75 and the previous
                    ' output at 0.25.
                    y = 0.75 * rndi + 0.25 * y
                    x(n + tc) = x(n + tc) + y
                Next n
            Case "WHITE" 'ホワイトシグナル生成

                Randomize()
                For n = 0 To nTotal2 - 1
                    ' Rnd returns values in [0,1), so this adds uniform noise in [−0.5, 0.5).
                    x(n + tc) = x(n + tc) + (Rnd() - 0.5)
                Next n
            Case "COS" 'コサイン
                For n = 0 To nTotal2 - 1
                    ' Gives a cosine in the range [−1, 0] with a period of M samples; B shifts the
                    ' phase by B samples.
                    x(n + tc) = x(n + tc) - 0.5 + 0.5 * (Cos((n + B) * 2 * PI / M))
                Next n
            Case "SINS" 'サインのたし
                For n = 0 To nTotal2 - 1
                    ' Sums components with periods M, M/3 and M/4 and amplitudes 1, 0.7 and 0.3;
                    ' Delay also offsets the phase of the first and third terms.
                    x(n + tc) = x(n + tc) + (Sin((n + B + Delay / 6) * 2 * PI / M) + 0.7 * Sin((n + B) * 6 * PI / M) + 0.3 * Sin((n + B + Delay / 12) * 8 * PI / M))
                Next n
            Case "SIN" 'サイン
                For n = 0 To nTotal2 - 1
                    x(n + tc) = x(n + tc) - 0.5 * (Sin((n + B) * 2 * PI / M))
                Next n
            Case "STEP"  'ステップ ON OFF変化
                ' Runs to maxdata−1−tc rather than nTotal2, so the level holds to the end of the
                ' buffer.
                For n = 0 To maxdata - 1 - tc
                    If bUOShoot = True Then
                        If dr = 0 Then
                            If n <= N_base Then
                                x(n + tc) = x(n + tc) - 1 - 0.35
                            Else
                                x(n + tc) = x(n + tc) - 1
                            End If

                        Else
                            ' With overshoot, the ramp continues past −1 for a third of N_base,
                            ' holds the previous sample for the next third, and then moves back
                            ' toward −1.
                            If n <= dr + N_base / 3 Then
                                x(n + tc) = x(n + tc) - 1.0 * n / dr
                            ElseIf n <= dr + N_base * 2 / 3 Then
                                x(n + tc) = x(n + tc - 1)
                            ElseIf n <= dr + N_base Then
                                x(n + tc) = x(n + tc) - (dr + N_base / 2 - (n - dr - N_base / 2)) / dr
                            Else
                                x(n + tc) = x(n + tc) - 1
                            End If
                            ' Caps the overshoot at −1.35, matching the plateau depth used when dr
                            ' is 0.
                            If x(n + tc) < -1.35 Then x(n + tc) = -1.35
                        End If

                    Else
                        ' Without overshoot, the level ramps linearly from 0 toward −1 over dr
                        ' samples and stays at −1 from sample dr on; a dr of 0 makes it an instant
                        ' step.
                        If dr <> 0 And n < dr Then
                            x(n + tc) = x(n + tc) - 1 * n / dr
                        End If
                        If n >= dr Then
                            x(n + tc) = x(n + tc) - 1
                        End If
                    End If
                Next n
            Case "SPIKE" 'スパイク ON OFF つみのある変化
                For n = 0 To maxdata - 1 - tc
                    If bUOShoot = True Then
                        If dr = 0 Then
                            If n <= N_base Then
                                x(n + tc) = x(n + tc) - 1 - 0.35
                            Else
                                ' After the edge, the level relaxes from −1 toward 0 as
                                ' Exp(−A·(n−dr)/M), so A sets the decay per period.
                                x(n + tc) = x(n + tc) - Exp(-A * (n - dr) / M)
                            End If
                        Else
                            If n <= dr + N_base / 3 Then
                                x(n + tc) = x(n + tc) - 1.0 * n / dr
                            ElseIf n <= dr + N_base * 2 / 3 Then
                                x(n + tc) = x(n + tc - 1)
                            ElseIf n <= dr + N_base Then
                                x(n + tc) = x(n + tc) - 1 - (dr + N_base - n) / dr
                            Else
                                x(n + tc) = x(n + tc) - Exp(-A * (n - dr) / M)
                            End If
                        End If
                    Else
                        If dr <> 0 And n < dr Then
                            x(n + tc) = x(n + tc) - 1 * n / dr
                        End If
                        If n >= dr Then
                            x(n + tc) = x(n + tc) - Exp(-A * (n - dr) / M)
                        End If
                    End If

                    If x(n + tc) < -1.35 Then x(n + tc) = -1.35
                Next n
            Case "SQUARE" 'スクウェア

                ' The loop stops after the low time Duty·M, the fall time te and one overshoot
                ' span, or at the end of the buffer if that comes sooner.
                For n = 0 To Min(Int(Duty * M) - 1 + te + N_base, maxdata - 1 - tc)

                    If bUOShoot = True Then
                        If dr = 0 Then
                            If n < N_base Then x(n + tc) = x(n + tc) - 1 - 0.35
                            If n >= N_base And n < Int(Duty * M) Then x(n + tc) = x(n + tc) - 1
                        Else
                            If n < dr + N_base / 3 Then
                                x(n + tc) = x(n + tc) - 1.0 * n / dr
                            ElseIf n <= dr + N_base * 2 / 3 Then
                                x(n + tc) = x(n + tc - 1)
                            ElseIf n < dr + N_base Then
                                x(n + tc) = x(n + tc) - (1 + (dr + N_base - n) / dr)
                            ElseIf n < Int(Duty * M) Then
                                x(n + tc) = x(n + tc) - 1
                            End If
                        End If

                        ' On the rising return edge, the overshoot goes above zero by up to 0.35
                        ' for N_under samples.
                        If te = 0 Then
                            If n >= Int(Duty * M) And n < Int(Duty * M) + N_under Then
                                x(n + tc) = x(n + tc) + 0.35
                            End If
                        Else
                            If n >= Int(Duty * M) Then

                                If n < Int(Duty * M) + te + N_under / 3 Then
                                    x(n + tc) = x(n + tc) + 1 * (n - Int(Duty * M) - te) / te
                                ElseIf n < Int(Duty * M) + te + N_under * 2 / 3 Then
                                    x(n + tc) = x(n + tc - 1)
                                ElseIf n < Int(Duty * M) + te + N_under Then
                                    x(n + tc) = x(n + tc) + (Int(Duty * M) + te + N_under - n) / te
                                End If


                            End If
                        End If

                        ' Keeps the square wave within [−1.35, 0.35] in overshoot mode.
                        If x(n + tc) > 0.35 Then x(n + tc) = 0.35
                        If x(n + tc) < -1.35 Then x(n + tc) = -1.35
                    Else


                        If dr <> 0 And n <= dr Then
                            x(n + tc) = x(n + tc) - 1.0 * n / dr
                        End If

                        If n > dr And n < Int(Duty * M) Then
                            x(n + tc) = x(n + tc) - 1
                        End If
                        If te <> 0 And n >= Int(Duty * M) And n < Int(Duty * M) - 1 + te Then
                            x(n + tc) = x(n + tc) - 1 + (n - Duty * M) / te
                        End If

                    End If
                Next n
            Case "BURST" 'バースト
                For n = 0 To nTotal2 - 1
                    ' Sets −1 for the first half of each M-sample period and leaves the second
                    ' half unchanged.
                    If n Mod M < M / 2 Then
                        x(n + tc) = x(n + tc) - 1
                    End If
                Next n
            Case "TRIANGLE" '三角波
                For n = 0 To nTotal2 - 1
                    ' Falls from 0 to −1 over Duty·M samples, then climbs back to 0 over the rest
                    ' of the period. Example: M=100, Duty=0.25 and phase 50 gives −1 + 25/75 ≈
                    ' −0.667.
                    If (n + B) Mod M < M * Duty Then
                        x(n + tc) = x(n + tc) - ((n + B) Mod M) / (M * Duty)
                    Else
                        x(n + tc) = x(n + tc) - 1 + ((n + B) Mod M - M * Duty) / (M * (1 - Duty))
                    End If
                Next n
            Case "BURSTPM"
                For n = 0 To nTotal2 - 1
                    ' A square wave of ±0.5 with period M, shifted by B samples.
                    If (n + B) Mod M < M / 2 Then
                        x(n + tc) = x(n + tc) - 0.5
                    Else

                        x(n + tc) = x(n + tc) + 0.5
                    End If
                Next n
            Case "EXP"
                For n = 0 To nTotal2 - 1
                    ' Decays from 1 by a factor of e^−A in each period of M samples.
                    x(n + tc) = x(n + tc) + Exp(-A * n / M)
                Next n
            Case "EXPSIN"
                For n = 0 To nTotal2 - 1
                    ' Sine wave of period M under the same exponential envelope.
                    x(n + tc) = x(n + tc) - 0.635 * Exp(-A * n / M) * (Sin(2 * PI * (n + B) / M))
                Next n
            Case "CHIRPSIN"
                For n = 0 To nTotal2 - 1
                    ' The phase is scaled by Exp(A/100·(n − ¾·nTotal2)), so the frequency grows
                    ' with n. The exponential factor passes 1 at three quarters of the record.
                    x(n + tc) = x(n + tc) - 0.5 * (Sin(2 * PI * ((n + B) / M * Exp(A / 100 * (n - nTotal2 * 3 / 4)))))
                Next n
            Case "CHIRPSQR"
                For n = 0 To nTotal2 - 1
                    ' Assigns −1 where the chirp sine is positive and leaves other samples
                    ' unchanged, rather than adding to them.
                    y = (Sin(2 * PI * ((n + B) / M * Exp(A / 100 * (n - nTotal2 * 3 / 4)))))
                    If y > 0 Then
                        x(n + tc) = -1
                    End If
                Next n

            Case "GAUSIANSIN"
                For n = 0 To nTotal2 - 1
                    ' Sine wave under a Gaussian envelope centred on nTotal2/2; a larger A makes
                    ' the burst narrower.
                    x(n + tc) = x(n + tc) - 0.505 * Exp(-(A / M * (n - nTotal2 / 2)) ^ 2) * Sin(2 * PI * (n + B) / M)

                Next n

        End Select


        ' Applied to every shape but only over nTotal2 samples. Positive values grow and negative
        ' ones shrink by the factor Asymm; for example, with Asymm 0.1, 0.5 becomes 0.55 and −1
        ' becomes −0.9.
        For n = 0 To nTotal2 - 1
            If x(n + tc) > 0 Then
                x(n + tc) = x(n + tc) * (1 + Asymm)
            Else
                x(n + tc) = x(n + tc) * (1 - Asymm)
            End If
        Next n
    End Sub
    'データを滑らかにする移動平均フィルタ***************************************************************************
    Sub CalcMovingAverageFilter(ByVal s As String, ByVal M As Integer, ByVal N As Integer, ByVal DW As Integer, ByRef x() As Double, ByRef y() As Double)
        ' Convolves the first M·N samples of x with a 2·DW+1 tap kernel chosen by s and writes the
        ' result to y, which must hold M·N entries. An unrecognised s leaves all weights at 0, so
        ' y becomes all zeros.
        Dim w(2 * DW + 1) As Double
        Dim i, l, ll As Integer
        Dim yy As Double
        Dim g As Double
        Dim i2 As Integer

        If s = "RECT" Then
            For i = -DW To DW
                ' 2·DW+1 equal weights that sum to 1.
                w(DW + i) = 1.0 / (2 * DW + 1)
            Next i
        ElseIf s = "SAVGO" Then
            ' For DW=2, g = 35, giving the weights 17/35 at the centre, 12/35 at ±1 and −3/35 at
            ' ±2, which sum to 1.
            g = (4 * DW ^ 2 - 1.0) * (2.0 * DW + 3.0) / 3.0
            For i = -DW To DW
                ' Quadratic Savitzky–Golay smoothing weights.
                w(DW + i) = (3.0 * DW * (DW + 1.0) - 1 - 5 * i ^ 2) / g
            Next i
        ElseIf s = "RC" Then
            For i = -DW To 0

                ' One-sided kernel: past and current samples get Exp(0.0159·i), which is 1 at the
                ' current sample and smaller further back. Later samples get 0.
                w(DW + i) = Exp(0.0159 * i)
            Next i
            For i = 1 To DW

                w(DW + i) = 0
            Next i
        ElseIf s = "INTEG" Then
            ' Antisymmetric weights from −1 to +1, so the output is later samples minus earlier
            ' ones, and a constant input gives 0.
            For i = -DW To DW
                w(DW + i) = i / DW
            Next i
        End If


        l = M * N
        For i = 0 To l - 1
            yy = 0.0
            For i2 = -DW To DW
                ll = i2 + i
                ' Neighbours outside 0..l−1 are skipped, so near both ends the window sums fewer
                ' taps and the output loses gain there.
                If ll >= 0 And ll < l Then
                    yy = yy + x(ll) * w(i2 + DW)

                End If
            Next i2
            y(i) = yy
        Next i


    End Sub

    '*****************************************************************************************************

End Module
