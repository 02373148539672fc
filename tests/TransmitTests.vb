' The transmit chain (CalcAndDisp, SetFuncType, ResetGroughGain) through Form1's controls.
Public Class TransmitTests

    ' True when the box's bitmap holds pixels of the trace colour.
    Private Shared Function Traced(ByVal pic As PictureBox) As Boolean
        Dim b As Bitmap = pic.Image
        For x = 0 To b.Width - 1
            For y = 0 To b.Height - 1
                If b.GetPixel(x, y).ToArgb() = Color.Blue.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub CalcAndDspDrawsTheSixTransmitGraphsFromTheInputs()
        Dim f = ShownForm1()
        f.CheckBox5.Checked = True         ' No Comment: only the traces are blue
        f.Button2.PerformClick()
        For Each p In {f.PictureBox1, f.PictureBox2, f.PictureBox3, f.PictureBox4, f.PictureBox5, f.PictureBox6}
            Assert.True(Traced(p), p.Name)
        Next
        Assert.True(Field(Of Boolean)(f, "bXmitDataCalclated"))
        Assert.Equal(Wave(f, "XX").Min(), Field(Of Double)(f, "Old_Min_XX"))
        Assert.Equal(Wave(f, "XOP").Max(), Field(Of Double)(f, "Old_Max_OP"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SourceTypeShapesXXAndTheSavedTypeRestoresItsButton()
        Dim f = ShownForm1()
        f.RadioButton1.Checked = True
        Dim spike = Wave(f, "XX")
        f.RadioButton5.Checked = True
        Assert.Equal("BURST", Field(Of String)(f, "sFuncType"))
        Assert.NotEqual(spike, Wave(f, "XX"))
        Assert.Equal(5 * 50, Wave(f, "XX").Count(Function(v) v = -1))     ' 5 cycles (TextBox17), half of each at -1
        f.Close()                          ' saves Last.ini with "Pulser Type:,BURST"
        Dim g As New Form1()               ' loads that Last.ini
        g.Show()
        Assert.True(g.RadioButton5.Checked)
        Assert.False(g.RadioButton3.Checked)
        g.Dispose()
    End Sub

    <Fact>
    Public Sub XtalThicknessBackingAndLayersShapeTheOutputs()
        Dim f = ShownForm1()
        f.TextBox16.Text = "5"             ' short spike
        f.RadioButton1.Checked = True
        Dim thin = Array.IndexOf(Wave(f, "XOP"), Wave(f, "XOP").Max())
        f.TextBox3.Text = "1.00"           ' X'tal 0.5 -> 1.0 wave: 50 samples more transit
        Dim thick = Array.IndexOf(Wave(f, "XOP"), Wave(f, "XOP").Max())
        Assert.Equal(50, thick - thin)

        ' energy after the trigger delay (200) and three transits (3 x 100): the ringing
        Dim tail = Function() Wave(f, "XOP").Skip(200 + 3 * 100).Sum(Function(v) v * v)
        Dim ringing = tail()
        f.CheckBox1.Checked = True         ' Ideal Damper: no reflection at the back face
        Assert.True(tail() < ringing / 100)

        f.RadioButton9.Checked = True      ' Not Use: no delay, no couplant
        Assert.Equal(Wave(f, "XOP"), Wave(f, "XDO"))
        Assert.Equal(Wave(f, "XOP"), Wave(f, "XCO"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ReceveOnlyKeepsLoadedDataAndAbsoluteGainIsRelativeToTheSource()
        Dim f = ShownForm1()
        f.Button2.PerformClick()
        Dim r = Field(Of Double)(f, "Old_Max_XX") - Field(Of Double)(f, "Old_Min_XX")
        f.DoControlScript("AutoGainN:OFF,")    ' Auto Gain off, "Absolute"
        Assert.False(f.CheckBox2.Checked)
        Assert.Equal(Format((Field(Of Double)(f, "Old_Max_IP") - Field(Of Double)(f, "Old_Min_IP")) / r, "0.0e0"), f.TextBox40.Text)
        Assert.Equal(Format((Field(Of Double)(f, "Old_Max_CO") - Field(Of Double)(f, "Old_Min_CO")) / r, "0.0e0"), f.TextBox23.Text)
        Assert.NotEqual("1", f.TextBox21.Text)

        Dim xco = Field(Of Double())(f, "XCO")
        For i = 0 To 1600 : xco(i) = Math.Sin(i / 10) : Next
        f.ReceveOnlyToolStripMenuItem.Checked = True
        SetField(f, "bRcvDataAvalable", True)
        f.RadioButton5.Checked = True
        Assert.Equal(Math.Sin(0.5), Field(Of Double())(f, "XCO")(5))
        Assert.Equal(Math.Sin(160), Field(Of Double())(f, "XCO")(1600))
        f.Dispose()
    End Sub
End Class
