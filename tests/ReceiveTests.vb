' The receive chain XCO → XCI → XDI → XXI → XII → XAI and its reverse, through Form1's controls.
Public Class ReceiveTests

    ' ‖a − b‖ / ‖b‖
    Private Shared Function RelErr(ByVal a() As Double, ByVal b() As Double) As Double
        ' Zip stops at the shorter array, and only b's energy forms the denominator, so an
        ' all-zero b divides by zero. Example: a = {1.1, 0} and b = {1, 0} give √(0.01 / 1) = 0.1.
        Return Math.Sqrt(a.Zip(b, Function(p, q) (p - q) ^ 2).Sum() / b.Sum(Function(q) q * q))
    End Function

    <Fact>
    Public Sub ReceiveAfterCalcAndDispDrawsPictureBox7To10FromXCO()
        Dim f = ShownForm1()
        f.Button2.PerformClick()
        ' Wave copies the used length, so xai stays as it was when XCO is doubled.
        Dim xai = Wave(f, "XAI")
        Dim xco = Field(Of Double())(f, "XCO")
        For i = 0 To xco.Length - 1
            ' This writes through the form's own array.
            xco(i) = 2 * xco(i)
        Next
        Dim pics = {f.PictureBox7, f.PictureBox8, f.PictureBox9, f.PictureBox10}
        For Each p In pics
            ' Drawn reads pic.Image, so every box must receive a new bitmap from Button17.
            p.Image = Nothing
        Next
        f.Button17.PerformClick()
        Assert.True(xai.Max() > 0)
        ' The chain from XCO to XAI is expected to scale linearly: twice the input gives twice the
        ' peak.
        Assert.Equal(2 * xai.Max(), Wave(f, "XAI").Max(), 12)
        Assert.True(pics.All(Function(p) Drawn(p)))
        f.Close()
    End Sub

    <Fact>
    Public Sub NotUsePassesTheObjectWaveToTheXtalAndAThickerXtalWidensTheCharge()
        Dim f = ShownForm1()
        f.RadioButton1.Checked = True              ' a short spike through ideal backings gives short pulses
        f.TextBox16.Text = "20"
        f.CheckBox1.Checked = True
        f.CheckBox19.Checked = True
        f.RadioButton9.Checked = True
        f.Button2.PerformClick()
        ' With Not Use, the X'tal input is the couplant input unchanged.
        Assert.Equal(Wave(f, "XCI"), Wave(f, "XXI"))
        Dim width = Function() As Integer
                        Dim x = Wave(f, "XII"), m = x.Max(Function(v) Math.Abs(v))
                        ' The width is the count of samples above 5% of XII's largest absolute
                        ' value.
                        Return x.Count(Function(v) Math.Abs(v) > 0.05 * m)
                    End Function
        f.CheckBox6.Checked = True
        f.TextBox28.Text = "0.1"
        Dim thin = width()
        ' The text change alone recalculates, with no button click; the charge must widen by more
        ' than 30 samples.
        f.TextBox28.Text = "0.4"
        Assert.True(width() > thin + 30, thin & " vs " & width())
        f.Close()
    End Sub

    <Fact>
    Public Sub CoZinPassesLowFrequenciesAndSaturationClipsTheAmpInput()
        Dim f = ShownForm1()
        Dim n = Field(Of Double)(f, "NoOfDataOfOneWave")
        ' amplitude of XAI at a quarter of the base frequency
        Dim low = Function() As Double
                      ' w is the angular step of a wave 4·n samples long, and the return value is
                      ' the magnitude of XAI's single-frequency DFT at w.
                      Dim x = Wave(f, "XAI"), w = 2 * Math.PI / (4 * n)
                      Return Math.Sqrt(Enumerable.Range(0, x.Length).Sum(Function(i) x(i) * Math.Cos(w * i)) ^ 2 + Enumerable.Range(0, x.Length).Sum(Function(i) x(i) * Math.Sin(w * i)) ^ 2)
                  End Function
        f.TextBox14.Text = "0.05"
        f.Button2.PerformClick()
        Dim small = low()
        f.TextBox14.Text = "1"
        ' No button is clicked; changing TextBox14 recalculates, and its larger value must more
        ' than double the low-frequency amplitude.
        Assert.True(low() > 2 * small)

        ' a is the unclipped peak; the saturation limits are fractions of it.
        Dim x0 = Wave(f, "XAI"), a = x0.Max(Function(v) Math.Abs(v))
        f.TextBox83.Text = "0.5"
        f.TextBox82.Text = "0.3"
        f.CheckBox47.Checked = True
        Dim x1 = Wave(f, "XAI")
        Assert.Equal(0.5 * a, x1.Max(), 12)
        Assert.Equal(-0.3 * a, x1.Min(), 12)
        ' Each sample is the original clamped to [−0.3a, 0.5a]. Example: with a = 2, 1.4 becomes
        ' 1.0, −0.9 becomes −0.6, and 0.2 stays.
        Assert.True(Enumerable.Range(0, x0.Length).All(Function(i) x1(i) = Math.Min(Math.Max(x0(i), -0.3 * a), 0.5 * a)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReverseCalculationGivesBackTheChargeAndTheXtalInput()
        Dim f = ShownForm1()
        f.GroupBox4.Enabled = True                 ' as in the debug build
        f.Button2.PerformClick()
        Dim xii = Wave(f, "XII"), xxi = Wave(f, "XXI")
        ' Each tuple holds a method's button, the largest relative error allowed for XII, and the
        ' largest for XXI.
        For Each m In {Tuple.Create(f.RadioButton25, 0.000001, 0.000001), Tuple.Create(f.RadioButton23, 0.2, 0.3), Tuple.Create(f.RadioButton24, 0.1, 0.15)}
            ' Button18 rewrites XII and XXI, so each method starts from a fresh forward run.
            f.Button2.PerformClick()
            m.Item1.Checked = True
            f.Button18.PerformClick()
            Assert.InRange(RelErr(Wave(f, "XII"), xii), 0, m.Item2)
            Assert.InRange(RelErr(Wave(f, "XXI"), xxi), 0, m.Item3)
        Next
        Assert.True(Drawn(f.PictureBox8) And Drawn(f.PictureBox9))
        f.Close()
    End Sub

    <Fact>
    Public Sub ALoadedReceivedWaveRunsTheChainWithoutATransmitRun()
        Dim f = ShownForm1()
        Dim xco = ReceivedSine(f)
        ' No transmit run has set the source maximum.
        SetField(f, "Old_Max_XX", 1.0)
        f.Button17.PerformClick()
        ' The transmission coefficient 2·Z2 / (Z1 + Z2) = 3 / 47.5 ≈ 0.0632.
        Dim t = 2 * 1.5 / (46.0 + 1.5)              ' object (TextBox11) into the receive couplant (TextBox8)
        Assert.Equal(xco.Take(1600).Select(Function(v) t * v), Wave(f, "XCI"))
        Assert.True(Wave(f, "XAI").Max() > 0)
        Assert.True(Drawn(f.PictureBox10))
        f.Close()
    End Sub

    ' The image of a box, to see whether a redraw changed it.
    Private Shared Function Png(ByVal pic As PictureBox) As Byte()
        Using ms As New IO.MemoryStream()
            pic.Image.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    ' Absolute writes each receive box from its own graph's range, and each box scales only its graph.
    <Fact>
    Public Sub EachReceiveGraphTakesItsOwnGainBox()
        Dim f = ShownForm1()
        f.Button2.PerformClick()
        ' Absolute gains are computed on switching.
        f.DoControlScript("AutoGainN:OFF,")        ' Auto Gain off, Absolute
        ' r is the source's range; each box is a stage range over it.
        Dim r = Field(Of Double)(f, "Old_Max_XX") - Field(Of Double)(f, "Old_Min_XX")
        Dim boxes = {f.TextBox33, f.TextBox34, f.TextBox35, f.TextBox36}
        Dim pics = {f.PictureBox7, f.PictureBox8, f.PictureBox9, f.PictureBox10}
        Dim stages = {"DI", "XI", "II", "AI"}
        For i = 0 To 3
            ' Example: a stage range of 0.6 over r = 2 gives 0.3, shown as "3.0e-1".
            Assert.Equal(Format((Field(Of Double)(f, "Old_Max_" & stages(i)) - Field(Of Double)(f, "Old_Min_" & stages(i))) / r, "0.0e0"), boxes(i).Text)
            Dim before = pics.Select(Function(p) Png(p)).ToArray()
            ' Str puts a leading space before a positive number. The new text redraws the graph.
            boxes(i).Text = Str(10 * Val(boxes(i).Text))
            For j = 0 To 3
                ' Only picture i may change.
                Assert.Equal(i <> j, before(j).SequenceEqual(Png(pics(j))))
            Next
        Next
        f.Close()
    End Sub

    ' Absolute in a fresh window calculates first instead of dividing by an empty range.
    <Fact>
    Public Sub AbsoluteBeforeAnyCalculationGivesNoNaN()
        Dim f = ShownForm1()
        f.DoControlScript("AutoGainN:OFF,")
        For Each b In {f.TextBox40, f.TextBox21, f.TextBox22, f.TextBox23, f.TextBox33, f.TextBox34, f.TextBox35, f.TextBox36}
            ' A NaN or infinite gain falls outside this range.
            Assert.InRange(Val(b.Text), 0.0000000000001, 10000000000000.0)
        Next
        Assert.False(f.CheckBox2.Checked)
        Assert.True(Drawn(f.PictureBox10))
        f.Close()
    End Sub
End Class
