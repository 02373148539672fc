''' <summary>
''' Utility routines for analysing a signal in the frequency domain, stored as separate real (x) and
''' imaginary (y) Double arrays. calcFFT transforms these arrays in place; a negative id also
''' divides by N. The window routines scale the arrays in place, and selWind picks one of them by
''' number. CalcFilter reads one spectrum and writes a weighted copy into separate output arrays.
''' calcAbs, calcMaxMin and genSinWave produce magnitudes, extremes and test tones. The module keeps
''' no shared state: every routine works only on the arrays passed to it.
''' </summary>
Module mdFFT
    ''' <summary>
    ''' Parameters are untyped, so every operation here is late-bound. x2 and y2 must already hold
    ''' at least N elements.
    ''' </summary>
    Public Sub CalcFilter(ByVal s, ByRef x, ByRef y, ByRef x2, ByRef y2, ByVal HPf, ByVal LPf, ByVal N, ByVal M, ByVal delay)

        Dim phi0 As Double, HPf2 As Integer, LPf2 As Integer, phi As Double, amp As Double
        Dim a As Integer

        ' One phase offset is added to every bin alike. The steeper modes multiply it by 2, 3 or
        ' 4.
        phi0 = -delay * (-HPf * 3.1415 / CDbl(M) + 1 / LPf / CDbl(M))


        ' Assigning to Integer rounds the cutoff to a bin index. For example, HPf=100, N=1024 and
        ' M=8000 give 12.8, which becomes bin 13.
        HPf2 = HPf * CDbl(N) / CDbl(M)
        LPf2 = LPf * CDbl(N) / CDbl(M)

        ' If s matches no case, x2 and y2 are left untouched.
        Select Case s

            Case "RECTANG"

                For a = 0 To N - 1
                    ' Both cutoff bins are kept, so the passband is HPf2..LPf2 inclusive.
                    If a < HPf2 Or a > LPf2 Then
                        x2(a) = 0
                        y2(a) = 0
                    Else
                        x2(a) = x(a)
                        y2(a) = y(a)
                    End If
                Next

            Case "NON"


                For a = 0 To N - 1

                    x2(a) = x(a)
                    y2(a) = y(a)

                Next

            Case "-3dB"

                ' With no high-pass cutoff, only the low-pass roll-off applies. LPf2 must be
                ' nonzero, since it divides a.
                If HPf2 = 0 Then

                    For a = 0 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        ' At a=LPf2 the gain is 10^-0.15 ≈ 0.708, which is -3 dB. At a=2*LPf2 it
                        ' is about 0.50.
                        amp = (amp * (10 ^ ((-0.15 * a) / LPf2)))
                        phi = phi + phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                Else

                    ' The loop starts at 1 because the high-pass term divides by a. Bin 0 is
                    ' cleared after the loop.
                    For a = 1 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        ' The high-pass factor is 10^-0.15 at a=HPf2 and falls toward 0 as a
                        ' shrinks. The attenuation is therefore -3 dB at each cutoff.
                        amp = (amp * (10 ^ ((-0.15 * a) / LPf2)) * (10 ^ ((-0.15 * HPf2) / a)))
                        phi = phi + phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                    x2(0) = 0
                    y2(0) = 0

                End If

            Case "-6dB"

                If HPf2 = 0 Then

                    For a = 0 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        ' The exponent is doubled, so the gain at a=LPf2 is 10^-0.3 ≈ 0.501, which
                        ' is -6 dB.
                        amp = (amp * (10 ^ ((-0.3 * a) / LPf2)))
                        phi = phi + 2 * phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                Else


                    For a = 1 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        amp = (amp * (10 ^ ((-0.3 * a) / LPf2)) * (10 ^ ((-0.3 * HPf2) / a)))
                        phi = phi + 2 * phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                    x2(0) = 0
                    y2(0) = 0


                End If


            Case "-12dB"

                If HPf2 = 0 Then

                    For a = 0 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        ' At the cutoff the gain is 10^-0.6 ≈ 0.251, which is -12 dB.
                        amp = (amp * (10 ^ ((-0.6 * a) / LPf2)))
                        phi = phi + 3 * phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                Else

                    For a = 1 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        amp = (amp * (10 ^ ((-0.6 * a) / LPf2)) * (10 ^ ((-0.6 * HPf2) / a)))
                        phi = phi + 3 * phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                    x2(0) = 0
                    y2(0) = 0

                End If

            Case "-24dB"

                If HPf2 = 0 Then

                    For a = 0 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        ' At the cutoff the gain is 10^-1.2 ≈ 0.063, which is -24 dB.
                        amp = (amp * (10 ^ ((-1.2 * a) / LPf2)))
                        phi = phi + 4 * phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                Else

                    For a = 1 To N - 1

                        amp = Math.Sqrt(x(a) ^ 2 + y(a) ^ 2)
                        phi = Math.Atan2(y(a), x(a))

                        amp = (amp * (10 ^ ((-1.2 * a) / LPf2)) * (10 ^ ((-1.2 * HPf2) / a)))
                        phi = phi + 4 * phi0

                        x2(a) = (amp * Math.Cos(phi))
                        y2(a) = (amp * Math.Sin(phi))

                    Next

                    x2(0) = 0
                    y2(0) = 0

                End If

            Case "GAUSS"

                If HPf2 = 0 Then

                    For a = 0 To N - 1

                        ' The magnitude is not recomputed and no phase offset is added; both parts
                        ' are scaled directly. At a=LPf2 the weight is 0.399*exp(-0.5) ≈ 0.242.
                        x2(a) = x(a) * 0.399 * Math.Exp(-((a / LPf2) ^ 2) / 2)
                        y2(a) = y(a) * 0.399 * Math.Exp(-((a / LPf2) ^ 2) / 2)

                    Next

                Else


                    For a = 1 To N - 1

                        ' The constant appears once per Gaussian factor, so the band-pass peak is
                        ' lower than the low-pass-only peak.
                        x2(a) = x(a) * 0.399 * 0.399 * Math.Exp(-((a / LPf2) ^ 2) / 2) * Math.Exp(-((HPf2 / a) ^ 2) / 2)
                        y2(a) = y(a) * 0.399 * 0.399 * Math.Exp(-((a / LPf2) ^ 2) / 2) * Math.Exp(-((HPf2 / a) ^ 2) / 2)

                    Next

                    x2(0) = 0
                    y2(0) = 0


                End If


        End Select


    End Sub

    ''' <summary>
    ''' In-place radix-2 transform; N must be a power of two. dest records where each slot's result
    ''' belongs so the bit-reversal pass can reorder afterwards. id must be +1 or -1: only the sine
    ''' uses id, so its sign picks the twiddle direction, and any other magnitude breaks the unit
    ''' twiddle.
    ''' </summary>
    Public Sub calcFFT(ByRef x() As Double, ByRef y() As Double, ByVal N As Integer, ByVal id As Integer)

        Dim k As Integer
        Dim v As Integer
        Dim theta As Double, wr As Double, wi As Double
        Dim modr As Double, modi As Double
        Dim i As Integer, HalfSpan As Integer
        Dim j As Integer, LoopCounter As Integer
        Dim dest() As Double
        ' dest has N+1 slots and is zeroed, so every block in the first stage uses v=0, which
        ' gives a unit twiddle.
        ReDim dest(N)


        For i = 0 To N - 1
            dest(i) = 0
        Next

        HalfSpan = N / 2
        theta = 2 * Math.PI / N
        ' HalfSpan halves each stage, for example N=8 gives 4, 2, 1, so there are log2(N) butterfly
        ' stages.
        Do Until HalfSpan < 1
            For LoopCounter = 0 To N - 1 Step 2 * HalfSpan
                ' Each block halves the index its first slot got in the previous stage. For
                ' power-of-two N those values are always even here, so the result is an exact
                ' Integer.
                v = dest(LoopCounter) / 2
                wr = Math.Cos(theta * v)
                wi = Math.Sin(id * theta * v)
                For i = LoopCounter To LoopCounter + HalfSpan - 1
                    k = i + HalfSpan
                    modr = x(k) * wr - y(k) * wi
                    modi = y(k) * wr + x(k) * wi
                    x(k) = x(i) - modr
                    y(k) = y(i) - modi
                    x(i) = x(i) + modr
                    y(i) = y(i) + modi
                    dest(i) = v
                    ' The lower half of a block keeps v and the upper half gets v+N/2, which
                    ' builds the bit-reversed position. For N=4, dest ends as 0, 2, 1, 3.
                    dest(k) = v + N / 2
                Next
            Next
            ' Integer assignment rounds half to even, so 1/2 becomes 0 and ends the loop.
            HalfSpan = HalfSpan / 2
        Loop
        ' Only a negative id divides by N. Positive id returns unscaled sums.
        If id < 0 Then
            For i = 0 To N - 1
                x(i) = x(i) / N
                y(i) = y(i) / N
            Next
        End If
        For i = 0 To N - 1
            j = dest(i)
            ' dest pairs each index with its mirror, so testing i<j swaps each pair exactly once.
            ' Swapping a second time would undo the reorder.
            If i < j Then
                modr = x(i)
                x(i) = x(j)
                x(j) = modr
                modi = y(i)
                y(i) = y(j)
                y(j) = modi
            End If
        Next
    End Sub
    Public Sub selWind(ByRef x() As Double, ByRef y() As Double, ByVal N As Integer, ByVal win As Integer)

        ' Any other value, such as 0, leaves the data unwindowed.
        Select Case win
            Case 1 : windHamming(x, y, N)
            Case 2 : windHanning(x, y, N)
            Case 3 : windHann(x, y, N)
            Case 4 : windBlackman(x, y, N)
            Case 5 : windBlackmanHarris(x, y, N)

        End Select

    End Sub
    Public Sub windBlackmanHarris(ByRef x() As Double, ByRef y() As Double, ByVal N As Integer)

        Dim win As Double
        Dim i As Integer
        Dim alpha As Double

        alpha = 2 * Math.PI / N
        For i = 0 To N - 1
            ' The cosines use i-1, so the window minimum falls at i=1, with weight 0.00006, rather
            ' than at i=0.
            win = 0.35875 - 0.48829 * Math.Cos(alpha * (i - 1)) + 0.14128 * Math.Cos(2 * alpha * (i - 1)) - 0.01168 * Math.Cos(3 * alpha * (i - 1))
            y(i) = win * y(i)
            x(i) = win * x(i)
        Next


    End Sub
    Public Sub windBlackman(ByRef x() As Double, ByRef y() As Double, ByVal N As Integer)

        Dim win As Double
        Dim i As Integer
        Dim alpha As Double

        alpha = 2 * Math.PI / N
        For i = 0 To N - 1
            win = 0.42 - 0.5 * Math.Cos(alpha * (i - 1)) + 0.08 * Math.Cos(2 * alpha * (i - 1))
            y(i) = win * y(i)
            x(i) = win * x(i)
        Next

    End Sub
    ''' <summary>
    ''' This gives the same weights as windHanning: zero at i=1 and 1 at i=1+N/2.
    ''' </summary>
    Public Sub windHann(ByRef x() As Double, ByRef y() As Double, ByVal N As Integer)
        Dim i As Integer
        Dim alpha As Double

        alpha = 2 * Math.PI / N

        For i = 0 To N - 1

            x(i) = 0.5 * x(i) * (1 - Math.Cos(alpha * (i - 1)))
            y(i) = 0.5 * y(i) * (1 - Math.Cos(alpha * (i - 1)))

        Next


    End Sub
    Public Sub windHanning(ByRef x() As Double, ByRef y() As Double, ByVal N As Integer)

        Dim i As Integer
        Dim alpha As Double

        alpha = 2 * Math.PI / N

        For i = 0 To N - 1

            x(i) = x(i) * (0.5 - 0.5 * Math.Cos(alpha * (i - 1)))
            y(i) = y(i) * (0.5 - 0.5 * Math.Cos(alpha * (i - 1)))

        Next


    End Sub
    Public Sub windHamming(ByRef x() As Double, ByRef y() As Double, ByVal N As Integer)
        Dim i As Integer
        Dim alpha As Double


        alpha = 2 * Math.PI / N

        For i = 0 To N - 1

            ' Weights run from 0.08 at i=1 to 1.0 at i=1+N/2. For N=8, i=5 gives 0.54+0.46.
            x(i) = x(i) * (0.54 - 0.46 * Math.Cos(alpha * (i - 1)))
            y(i) = y(i) * (0.54 - 0.46 * Math.Cos(alpha * (i - 1)))

        Next

    End Sub
    Public Sub calcAbs(ByRef x() As Double, ByRef y() As Double, ByRef z() As Double, ByVal N As Integer)

        Dim i As Integer

        ' The loop runs to N inclusive, so x, y and z need an element at index N.
        For i = 0 To N
            z(i) = Math.Sqrt(x(i) ^ 2 + y(i) ^ 2)
        Next


    End Sub
    Public Sub calcMaxMin(ByRef x() As Double, ByVal N As Integer, ByRef max As Double, ByRef min As Double)
        Dim i As Integer

        ' Starts from element 0, so N must be at least 1. With N=1, both max and min are x(0).
        max = x(0)
        min = x(0)

        For i = 1 To N - 1
            If max < x(i) Then max = x(i)
            If min > x(i) Then min = x(i)
        Next

    End Sub

    Public Sub genSinWave(ByVal f As Double, ByVal k As Double, ByVal phi As Double, ByRef x() As Double, ByVal N As Short)

        Dim i As Short
        Dim alpha As Double

        alpha = 2 * Math.PI * f

        For i = 0 To N - 1

            ' Adds to existing contents, so the caller must clear x for a single tone; repeated
            ' calls mix tones. f counts cycles per N samples, so f=2 and N=8 repeat every 4
            ' samples.
            x(i) += k * Math.Sin(alpha * (i - 1) / N + phi)

        Next

    End Sub
End Module
