' Spectra, peaks, distribution and the redraw, each through Form1's controls.
Public Class GraphsTests

    ''' <summary>
    ''' Returns the index of the largest of a(1) to a(n); the search starts at 1, so index 0 is
    ''' never chosen, and because the comparison is strict a tie keeps the earlier index. Example: a
    ''' = {9, 1, 5, 5} with n = 3 gives 2.
    ''' </summary>
    Private Shared Function ArgMax(ByVal a() As Double, ByVal n As Integer) As Integer
        Dim m = 1
        For i = 1 To n
            If a(i) > a(m) Then m = i
        Next
        Return m
    End Function

    <Fact>
    Public Sub CalcAndDispDrawsSpectraPeakingAtTheSourceFrequencyAndListBox2ChangesChart12()
        Dim f = ShownForm1()
        f.RadioButton14.Checked = True     ' Sin at the base frequency
        f.CheckBox4.Checked = True
        f.ListBox1.SelectedIndex = 0
        f.ListBox2.SelectedIndex = 9
        f.Button2.PerformClick()
        ' The spectrum bins per base frequency, as a Double. Example: an FFTN of 1024 with 100
        ' samples a wave gives 10.24, so the peak must fall on bin 10 or 11.
        Dim bins = Field(Of Integer)(f, "FFTN") / Field(Of Double)(f, "NoOfDataOfOneWave")   ' bins per base frequency
        ' The search covers four base frequencies of bins. A base frequency that falls between two
        ' bins may peak on either of them.
        Assert.InRange(ArgMax(Field(Of Double())(f, "FFT1sp"), CInt(4 * bins)), Int(bins), Int(bins) + 1)
        Assert.True(Drawn(f.PictureBox11))
        Assert.True(Drawn(f.PictureBox12))
        ' Field returns the form's own array, so a clone is needed to keep the values from before
        ' the ListBox2 change.
        Dim amp = CType(Field(Of Double())(f, "FFT2sp").Clone(), Double())
        ' Only the selection changes here, with no Calc.and Dsp. click, so FFT2sp must be
        ' recalculated by the ListBox2 change itself.
        f.ListBox2.SelectedIndex = 0
        Assert.NotEqual(amp(CInt(bins)), Field(Of Double())(f, "FFT2sp")(CInt(bins)))
        ' After the change, chart 12 holds the same value at the base bin as chart 11.
        Assert.Equal(Field(Of Double())(f, "FFT1sp")(CInt(bins)), Field(Of Double())(f, "FFT2sp")(CInt(bins)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ZvsPeekRestoresTheCouplantZAndBestZKeepsTheLargestAmpPeakToPeak()
        Dim f = ShownForm1()
        f.RadioButton7.Checked = True
        f.CheckBox10.Checked = False       ' couplant
        f.Button7.Enabled = True           ' the free licence disables the sweeps
        f.Button9.Enabled = True
        f.Button2.PerformClick()
        ' Button7 sweeps Z, and it must leave TextBox8 at this value when it finishes.
        Dim z0 = f.TextBox8.Text
        f.Button7.PerformClick()
        Assert.Equal(z0, f.TextBox8.Text)
        Assert.True(Field(Of Boolean)(f, "bPeekCalced"))
        Assert.StartsWith("Z", Field(Of String)(f, "sPeekType"))
        Dim pp = Field(Of Double())(f, "PPXAI"), np = Field(Of Double())(f, "NPXAI")
        ' There are 41 sweep steps, and step 20 is the starting Z.
        Assert.Equal(41, pp.Length)
        Assert.True(pp.Max() > pp.Min())
        Assert.True(Drawn(f.PictureBox11) And Drawn(f.PictureBox12))

        f.Button9.PerformClick()
        pp = Field(Of Double())(f, "PPXAI") : np = Field(Of Double())(f, "NPXAI")
        ' The peak-to-peak value of each step is its positive peak minus its negative peak.
        Dim p2p = pp.Zip(np, Function(a, b) a - b).ToArray()
        ' IndexOf gives the first maximum, so a tie picks the lower Z.
        Dim best = Array.IndexOf(p2p, p2p.Max())
        ' Each step is 1 dB in amplitude. Example: best = 30 gives z0 × 10^0.5 ≈ 3.16 × z0, and
        ' best = 0 gives z0 / 10.
        Assert.Equal(Val(z0) * 10 ^ ((best - 20) / 20), Val(f.TextBox8.Text), 6)
        ' After Button9, XAI is the wave at the chosen Z, so its range over the used length must
        ' equal the best peak-to-peak.
        Dim xai = Field(Of Double())(f, "XAI").Take(CInt(Field(Of Double)(f, "NoOfDataOfOneWave") * Val(f.TextBox15.Text)))
        Assert.Equal(p2p.Max(), xai.Max() - xai.Min(), 9)
        f.Close()
    End Sub

    <Fact>
    Public Sub BinomAndPoissonFillTheDistributionFromTheirFunctions()
        Dim f = ShownForm1()
        f.CheckBox4.Checked = True
        f.CheckBox21.Checked = True        ' Fix: chart 11 shows the distribution
        ' n and p are read before any run; the binomial has n + 1 outcomes, k = 0 to n.
        Dim n = Val(f.TextBox52.Text), p = Val(f.TextBox44.Text)
        f.RadioButton20.Checked = True
        f.Button2.PerformClick()
        Dim binom = Field(Of Double())(f, "DSTRBTN")
        f.RadioButton18.Checked = True
        f.Button2.PerformClick()
        Dim poisson = Field(Of Double())(f, "DSTRBTN")
        Assert.Equal(n + 1, binom.Length)
        For k = 0 To n
            Assert.Equal(Functions1.BinominalDistribution(n, k, p), binom(k), 9)
            ' The Poisson array sums to 1 over k = 0 to n, but the untruncated function does not,
            ' so only ratios to k = 0 are compared.
            Assert.Equal(Functions1.PoisonDistribution(n * p, k) / Functions1.PoisonDistribution(n * p, 0), poisson(k) / poisson(0), 6)
        Next
        Assert.Equal(1.0, poisson.Sum(), 9)
        ' At the mean, k = n·p rounded, the two distributions must differ.
        Assert.NotEqual(binom(CInt(n * p)), poisson(CInt(n * p)))
        Assert.True(Drawn(f.PictureBox11))
        f.Close()
    End Sub

    <Fact>
    Public Sub DisplayGraphsAfterSetGraphArrangeRedrawsAtTheNewSizesWithoutRecalculating()
        Dim f = ShownForm1()
        f.CheckBox4.Checked = True
        f.Button2.PerformClick()
        ' This is the height before the 2×3 arrangement, to prove the bitmaps were resized.
        Dim h = f.PictureBox1.Image.Height
        Dim xx = CType(Field(Of Double())(f, "XX").Clone(), Double())
        Dim sp = CType(Field(Of Double())(f, "FFT1sp").Clone(), Double())
        f.Button23.PerformClick()          ' Arr. 2x3
        Assert.NotEqual(h, f.PictureBox1.Image.Height)
        For Each pic In {f.PictureBox1, f.PictureBox6, f.PictureBox7, f.PictureBox10, f.PictureBox11, f.PictureBox12}
            ' Each bitmap is rebuilt at the box's new client size.
            Assert.Equal(pic.ClientSize, pic.Image.Size)
            Assert.True(Drawn(pic))
        Next
        ' Equal values show that the redraw reused the calculated arrays.
        Assert.Equal(xx, Field(Of Double())(f, "XX"))
        Assert.Equal(sp, Field(Of Double())(f, "FFT1sp"))
        f.Close()
    End Sub

    ' Out Only: four panes, one in each corner of the two rows and two columns.
    <Fact>
    Public Sub OutOnlyLayoutFillsTheFourCorners()
        Dim f = ShownForm1()
        ' The mode is set directly, and FormSizePosAdjust then lays out the boxes for it.
        SetField(f, "ChartAssMode", "OUT ONLY")
        f.FormSizePosAdjust(150)
        Dim corners = {f.PictureBox2, f.PictureBox11, f.PictureBox10, f.PictureBox12}.Select(Function(p) p.Location).Distinct()
        Assert.Equal(4, corners.Count())
        ' Two distinct X and two distinct Y among four distinct locations means a 2×2 grid.
        Assert.Equal(2, corners.Select(Function(p) p.X).Distinct().Count())
        Assert.Equal(2, corners.Select(Function(p) p.Y).Distinct().Count())
        f.Close()
    End Sub

    ' Frq.Resp. reads the response up to TextBox17 waves; no bin of an earlier run stays in it.
    <Fact>
    Public Sub FrequencyResponseBeyondFourWavesHoldsNoEarlierValues()
        Dim f = ShownForm1()
        f.Button2.PerformClick()
        f.TextBox17.Text = "6"
        ' The planted 99 must be overwritten by CalcFreqRespon.
        Field(Of Double())(f, "FFT2x")(500) = 99
        f.CalcFreqRespon()
        Assert.Equal(0.0, Field(Of Double())(f, "FFT2x")(500))
        ' Bin 300 lies inside the response and must hold a positive value.
        Assert.True(Field(Of Double())(f, "FFT2x")(300) > 0)
        f.Close()
    End Sub

    ' A redraw keeps the received wave in Out.Couplant.
    <Fact>
    Public Sub DisplayRedrawsAReceivedWaveInOutCouplant()
        Dim f = ShownForm1()
        ReceivedSine(f)
        ' Receive only, so Calc.and Dsp. keeps the loaded XCO instead of computing it.
        f.ReceveOnlyToolStripMenuItem.Checked = True
        f.Button2.PerformClick()
        f.Button8.PerformClick()           ' Display
        Assert.True(Drawn(f.PictureBox6))
        f.Close()
    End Sub

    ' The first Calc.and Dsp. already gives the spectrum of a receive stage.
    <Fact>
    Public Sub OneCalcAndDispGivesTheAmpInputSpectrum()
        Dim f = ShownForm1()
        f.CheckBox4.Checked = True
        f.ListBox2.SelectedIndex = 9       ' Amp.In/Out
        f.Button2.PerformClick()
        ' One click is enough for FFT2sp to hold a nonzero spectrum.
        Assert.True(Field(Of Double())(f, "FFT2sp").Max() > 0)
        Assert.True(Drawn(f.PictureBox12))
        f.Close()
    End Sub
End Class
