''' <summary>
''' Checks the numerical helpers in Functions1, Module0 and mdFFT against results worked by hand: a
''' drawn sine trace and its margins, FFT peak and round trip, probability distributions, inverse
''' trigonometric angles, source generators, smoothing and differencing filters, FFT windows, and
''' RC/CR step responses. Each test fills a small array, calls one routine and compares the output
''' with a closed-form value, mostly to 9 or 12 decimal places.
''' </summary>
Public Class FunctionsTests

    <Fact>
    Public Sub DrawDataMarksTheTraceAndLeavesTheMarginsClear()
        Dim pic As New PictureBox With {.Size = New Size(200, 120), .BackColor = Color.White}
        Dim x(400) As Double
        ' Two sine cycles of 100 samples each, starting at sample 0, which fill 200 of the 300
        ' drawn samples.
        Functions1.FuncGenerate("SIN", 300, 0, 2, 1, 0, 0, 0, x, 100, 0, 0, 0.5, 0, False)
        Functions1.DrawData(pic, x, 0, 300, 100, Color.Blue, 1.0, -1.0, "Source")
        Dim bmp As Bitmap = pic.Image
        Dim traced As Integer = 0
        ' The inner area must hold more than 100 blue pixels; afterwards, the left and right
        ' columns and the top rows must hold none, while the bottom strip is not checked.
        For px = 20 To 179
            For py = 20 To 99
                If bmp.GetPixel(px, py).ToArgb() = Color.Blue.ToArgb() Then traced += 1
            Next
        Next
        Assert.True(traced > 100)
        For px = 0 To 199
            For py = 0 To 119
                If px < 19 OrElse px > 180 OrElse py < 19 Then
                    Assert.NotEqual(Color.Blue.ToArgb(), bmp.GetPixel(px, py).ToArgb())
                End If
            Next
        Next
    End Sub

    <Fact>
    Public Sub CalcFFTFindsTheSineBinAndInvertsBack()
        Const N As Integer = 64
        Dim x(N) As Double, y(N) As Double, orig(N) As Double
        For i = 0 To N - 1
            ' The 5-cycle sine has amplitude 1 and dominates the 0.3 cosine at bin 9.
            x(i) = Math.Sin(2 * Math.PI * 5 * i / N) + 0.3 * Math.Cos(2 * Math.PI * 9 * i / N)
            orig(i) = x(i)
        Next
        mdFFT.calcFFT(x, y, N, 1)
        Dim best As Integer = 1
        For k = 1 To N \ 2
            If Math.Sqrt(x(k) ^ 2 + y(k) ^ 2) > Math.Sqrt(x(best) ^ 2 + y(best) ^ 2) Then best = k
        Next
        Assert.Equal(5, best)
        ' The forward transform is unscaled: a unit sine over 64 samples has magnitude 32 at its
        ' bin.
        Assert.Equal(N / 2, Math.Sqrt(x(5) ^ 2 + y(5) ^ 2), 6)
        ' Direction -1 must return the original samples and a zero imaginary part.
        mdFFT.calcFFT(x, y, N, -1)
        For i = 0 To N - 1
            Assert.Equal(orig(i), x(i), 9)
            Assert.Equal(0.0, y(i), 9)
        Next
    End Sub

    <Fact>
    Public Sub DistributionsMatchValuesWorkedByHand()
        ' C(4,2)·0.5^4 = 6/16 = 0.375.
        Assert.Equal(0.375, Functions1.BinominalDistribution(4, 2, 0.5), 12)
        Assert.Equal(2 * Math.Exp(-2), Functions1.PoisonDistribution(2, 1), 12)
        Assert.Equal(0.5 * Math.Exp(-0.5), Functions1.PoisonDistribution(0.5, 1), 12)
        ' C(4,1)·C(6,2)/C(10,3) = 4·15/120 = 0.5; asking for 5 successes in 3 draws gives 0.
        Assert.Equal(0.5, Functions1.HypergeometricDistribution(10, 4, 3, 1), 12)
        Assert.Equal(0.0, Functions1.HypergeometricDistribution(10, 4, 3, 5))
        ' The expected value is the peak height of a normal density with variance 4.
        Assert.Equal(1 / Math.Sqrt(2 * Math.PI * 4), Functions1.GaussDistribution(1, 1, 4), 12)
    End Sub

    <Fact>
    Public Sub InverseTrigFunctionsGiveThePrincipalAngle()
        Assert.Equal(Math.PI / 3, Module0.Arcsec(2), 12)
        ' A negative argument gives an angle in the second quadrant: arcsec(-2) = 2π/3.
        Assert.Equal(2 * Math.PI / 3, Module0.Arcsec(-2), 12)
        Assert.Equal(Math.PI / 3, CDbl(Module0.sArcsec(2)), 5)
        Assert.Equal(Math.PI / 6, Module0.Arccosec(2), 12)
        Assert.Equal(Math.PI / 4, Module0.Arccotan(1), 12)
    End Sub

    <Fact>
    Public Sub ExpSourceRunsForItsCyclesAfterTheDelay()
        Dim x(1000) As Double
        Functions1.FuncGenerate("EXP", 1000, 10, 3, 1, 0, 0, 0, x, 100, 0, 0, 0.5, 0, False)
        ' With a delay of 10 and 3 cycles of 100, the last generated sample 309 is e^-2.99, and
        ' sample 310 stays zero.
        Assert.Equal(Math.Exp(-299 / 100.0), x(10 + 299), 12)
        Assert.Equal(0.0, x(10 + 300))
    End Sub

    ' An ON part longer than x stops at maxdata−1, as STEP and SPIKE do.
    <Fact>
    Public Sub SquareSourceWithALongOnPartStopsAtTheEndOfX()
        Dim x(1000) As Double
        Functions1.FuncGenerate("SQUARE", 1000, 10, 3, 1, 0, 0, 0, x, 100, 0, 0, 20, 0, False)
        Assert.Equal(-1.0, x(999))
    End Sub

    ' A constant input keeps its level through the smoothing filters, away from the ends.
    <Fact>
    Public Sub SmoothingFiltersKeepAConstantLevel()
        Dim one(99) As Double, y(99) As Double
        For i = 0 To 99 : one(i) = 1 : Next
        For Each type In {"RECT", "SAVGO"}
            ' On a constant 1, both RECT and SAVGO must return 1 at the middle sample.
            Functions1.CalcMovingAverageFilter(type, 100, 1, 2, one, y)
            Assert.Equal(1.0, y(50), 12)
        Next
        Dim d = CType(one.Clone(), Double())
        ' With four equal taps summing to 4, the expected level is still 1.
        Module0.CalcFIRfilter(4, 99, 10, d, {1.0, 1.0, 1.0, 1.0})
        Assert.Equal(1.0, d(50), 12)
        Dim ramp(99) As Double
        For i = 0 To 99 : ramp(i) = i : Next
        Module0.CalcDIFFfilter(4, 100, 10, ramp)                 ' slope 1, averaged over 4 samples
        Assert.Equal(1.0, ramp(50), 6)
    End Sub

    <Fact>
    Public Sub FftWindowsHaveTheirCoefficients()
        Const N As Integer = 64
        Dim x(N) As Double, y(N) As Double
        For i = 0 To N - 1 : x(i) = 1 : Next
        mdFFT.selWind(x, y, N, 2)                                ' Hanning
        ' The coefficient expected at x(17) is computed with 16, one less than the index.
        Assert.Equal(0.5 - 0.5 * Math.Cos(2 * Math.PI * 16 / N), x(17), 12)
        For i = 0 To N - 1 : x(i) = 1 : Next
        mdFFT.selWind(x, y, N, 5)                                ' Blackman-Harris
        ' The smallest of the first N coefficients must lie between 0 and 1e-4.
        Assert.InRange(x.Take(N).Min(), 0.0, 0.0001)
    End Sub

    <Fact>
    Public Sub RCfilterStepRisesAndCRfilterStepFallsWithTheTimeConstant()
        Dim x(300) As Double, y(300) As Double
        ' The step starts at index 1, so y(0) must stay 0.
        For i = 1 To 300 : x(i) = 1 : Next
        Module0.CalcRCfilter(Math.Exp(-1 / 50.0), 301, x, y)
        Assert.Equal(0.0, y(0))
        ' A factor of exp(-1/50) is a time constant of 50 samples, so sample 50 reaches 1-e^-1.
        Assert.Equal(1 - Math.Exp(-50 / 50.0), y(50), 9)
        Assert.Equal(1 - Math.Exp(-300 / 50.0), y(300), 9)
        Module0.CalcCRfilter(Math.Exp(-1 / 50.0), 301, x, y)       ' the high-pass falls back
        ' On the same step, the high-pass filter has fallen to e^-1 at sample 50.
        Assert.Equal(Math.Exp(-50 / 50.0), y(50), 9)
    End Sub
End Class
