Imports System.Reflection

' What the program saves loads back (status, pulser wave), the Q answer and the script keys.
Public Class SaveLoadTests

    ' Modal dialogs block the test thread: a timer answers each one with Yes or OK, typing reply
    ' into its text box. A slip that shows a message then fails instead of hanging.
    Private Shared Function Answering(ByVal reply As String) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   If TypeOf d Is Form1 Then Continue For
                                   For Each c As Control In d.Controls
                                       If TypeOf c Is TextBox Then c.Text = reply
                                   Next
                                   For Each c As Control In d.Controls
                                       If TypeOf c Is Button AndAlso (c.Text.Replace("&", "") = "Yes" OrElse c.Text = "OK") Then CType(c, Button).PerformClick() : Exit For
                                   Next
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub SaveStatusOnClosingLoadsBackOnTheNextStart()
        Dim f = ShownForm1()
        f.TextBox15.Text = "12"                    ' record 4, the first control
        f.TextBox63.Text = "9.5"                   ' record 99, DamperZ2
        f.ToolStripMenuItem32.Checked = True       ' record 117, Asymm.Pulser
        f.CheckBox47.Checked = True                ' record 139, Use Amp. Saturation (CheckBox46 stays off)
        f.RadioButton33.Checked = True             ' record 142, Triangle
        f.CheckBox41.Checked = True                ' record 144, the last: Velocity Disp. in X'tal
        f.Close()                                  ' Form1_FormClosing saves Last.ini
        Dim g As New Form1()                       ' Form1_Load loads it
        g.Show()
        Assert.Equal("12", g.TextBox15.Text)
        Assert.Equal(9.5, Val(g.TextBox63.Text))
        Assert.Equal("1.5", Trim(g.TextBox62.Text))
        Assert.True(g.ToolStripMenuItem32.Checked)
        Assert.False(g.ToolStripMenuItem31.Checked)
        Assert.True(g.CheckBox47.Checked)
        Assert.False(g.CheckBox46.Checked)
        Assert.True(g.RadioButton33.Checked)
        Assert.True(g.CheckBox41.Checked)
        g.Dispose()
    End Sub

    ' Save X'ducer Wave and P2R standard take their file names from dialogs, so the private
    ' DataSave/DataOpen are called with a path.
    <Fact>
    Public Sub SavedPulserWaveLoadsBackIntoXEXT()
        Dim f = ShownForm1()
        Dim t = Answering("")
        f.Button2.PerformClick()
        Dim xx = Wave(f, "XX")
        Dim n = xx.Length
        Dim path = IO.Path.GetFullPath("pulser.wtf")
        CallFileRoutine(f, "DataSave", "PULSER", path)
        f.Dispose()
        Dim g = ShownForm1()                       ' a fresh start, nothing calculated yet
        CallFileRoutine(g, "DataOpen", "PULSER", path)
        t.Dispose()
        Assert.True(Field(Of Boolean)(g, "ExtFileLoaded"))
        Assert.True(g.RadioButton6.Checked)
        Dim xext = Field(Of Double())(g, "XEXT")
        Assert.True(xx.Any(Function(v) v <> 0))
        Assert.InRange(Enumerable.Range(0, n).Max(Function(i) Math.Abs(xext(i) - (xx(i) - xx(0)))), 0.0, 0.000000001)
        g.Dispose()

        Dim h = ShownForm1()                       ' 50 points a wave saved, 100 on screen
        SetField(h, "NoOfDataOfOneWave", 50.0)
        h.RadioButton33.Checked = True             ' Triangle: the whole width varies
        xx = Wave(h, "XX")
        CallFileRoutine(h, "DataSave", "PULSER", path)
        h.Dispose()
        g = ShownForm1()
        CallFileRoutine(g, "DataOpen", "PULSER", path)
        xext = Field(Of Double())(g, "XEXT")
        Assert.InRange(Enumerable.Range(0, xx.Length).Max(Function(i) Math.Abs(xext(2 * i) - (xx(i) - xx(0)))), 0.0, 0.000000001)
        g.Dispose()
    End Sub

    ' Load Wave (x-axis) reads waves × resolution samples after the hold and repeats the last one.
    <Fact>
    Public Sub PulserAFilePadsWithItsLastSample()
        Dim path = IO.Path.GetFullPath("pulsera.csv")
        IO.File.WriteAllText(path, "x-axis,ch1" & vbLf & "s.0,v" & vbLf & String.Join("", Enumerable.Range(1, 400).Select(Function(k) k & "," & k & vbLf)))
        Dim f = ShownForm1()
        Dim t = Answering("0,100,4")               ' start, resolution, waves
        CallFileRoutine(f, "DataOpen", "PULSERA", path)
        t.Dispose()
        Dim hold = CInt(100 * Val(f.TextBox25.Text))
        Dim xext = Field(Of Double())(f, "XEXT")
        Assert.Equal(1.0, xext(0))
        Assert.Equal(400.0, xext(hold + 399))
        Assert.Equal(400.0, xext(hold + 500))
        f.Dispose()
    End Sub

    ' Cancel in the save dialog saves nothing, though the dialog still holds the last name.
    <Fact>
    Public Sub CancelledSaveDialogLeavesTheLastFileAsItWas()
        Dim f = ShownForm1()
        Dim path = IO.Path.GetFullPath("last.sta")
        IO.File.WriteAllText(path, "saved before")
        f.SaveFileDialog1.FileName = path
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(o) Not TypeOf o Is Form1).ToArray()
                                   d.DialogResult = DialogResult.Cancel
                               Next
                           End Sub
        t.Start()
        f.ToolStripMenuItem1.PerformClick()       ' File ► Save Status
        t.Dispose()
        Assert.Equal("saved before", IO.File.ReadAllText(path))
        f.Dispose()
    End Sub

    ' A reply without the colons the cable and filter dialogs ask for changes nothing.
    <Fact>
    Public Sub CableAndFilterDialogsIgnoreAReplyWithoutColons()
        Dim f = ShownForm1()
        Dim before = {f.TextBox46.Text, f.TextBox51.Text, f.TextBox54.Text}
        Dim t = Answering("4.7")
        For Each m In {f.ToolStripMenuItem19, f.ToolStripMenuItem20, f.ToolStripMenuItem22}
            m.Enabled = True                       ' the free licence disables X'mit Cable
            m.PerformClick()
        Next
        t.Dispose()
        Assert.Equal(before, {f.TextBox46.Text, f.TextBox51.Text, f.TextBox54.Text})
        f.Dispose()
    End Sub

    <Fact>
    Public Sub QualityFactorAnswerReachesTextBox56()
        Dim f = ShownForm1()
        Dim t = Answering("20")                    ' Yes, Q = 20, Yes
        f.ToolStripMenuItem39.Enabled = True       ' the designer leaves it disabled
        f.ToolStripMenuItem39.PerformClick()
        t.Dispose()
        Assert.Equal("0.0500", f.TextBox56.Text)
        Assert.True(f.CheckBox30.Checked)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ScriptKeysSetTheBoxesListBox5Names()
        Dim f = ShownForm1()
        Dim tf = f.TextBox32.Text
        f.DoControlScript("Zoff:ON,Zofft:0.3,CableTI:0.2,CableTO:0.3,CableTL:7,CableRI:0.4,CableRO:0.5,CableRL:5,Qfactor:5,")
        Assert.True(f.CheckBox33.Checked)          ' Zoff
        Assert.Equal("0.3", f.TextBox24.Text)      ' Zoff time
        Assert.Equal(tf, f.TextBox32.Text)         ' tf untouched
        Assert.Equal({"7", "0.2", "0.3"}, {f.TextBox46.Text, f.TextBox47.Text, f.TextBox48.Text})
        Assert.Equal({"5", "0.4", "0.5"}, {f.TextBox51.Text, f.TextBox49.Text, f.TextBox50.Text})
        Assert.Equal("0.2000", f.TextBox56.Text)  ' D = 1/Q
        f.DoControlScript("Zofft:0.4,junk,")       ' a last item without a value ends the script
        Assert.Equal("0.4", f.TextBox24.Text)
        Assert.False(Field(Of Boolean)(f, "bStartUpFlg"))
        f.Dispose()
    End Sub

    ' Load Amp.Input reads back what Save Amp.Input wrote.
    <Fact>
    Public Sub SavedAmpInputLoadsBackIntoXAI()
        Dim f = ShownForm1()
        f.Button2.PerformClick()
        Dim xai = Wave(f, "XAI")
        Dim path = IO.Path.GetFullPath("amp.csv")
        CallFileRoutine(f, "DataSave", "AMP", path)
        Array.Clear(Field(Of Double())(f, "XAI"), 0, xai.Length)
        CallFileRoutine(f, "DataOpen", "AMP", path)
        Dim loaded = Wave(f, "XAI")
        Assert.True(xai.Any(Function(v) v <> 0))
        Assert.InRange(Enumerable.Range(0, xai.Length).Max(Function(i) Math.Abs(loaded(i) - xai(i))), 0.0, 0.000000001)
        Assert.True(Drawn(f.PictureBox10))
        f.Dispose()
    End Sub

    ' A file of another type is refused and XAI stays as it was.
    <Fact>
    Public Sub LoadAmpInputRefusesAnotherFileType()
        Dim f = ShownForm1()
        f.Button2.PerformClick()
        Dim path = IO.Path.GetFullPath("status.sta")
        CallFileRoutine(f, "DataSave", "STATUS", path)
        Field(Of Double())(f, "XAI")(0) = 123      ' no calculation gives this
        Dim xai = Wave(f, "XAI")
        Dim t = Answering("")
        CallFileRoutine(f, "DataOpen", "AMP", path)
        t.Dispose()
        Assert.Equal(xai, Wave(f, "XAI"))
        f.Dispose()
    End Sub
End Class
