Imports System.Reflection

' The jobs that the controls open, each reached through the control.
Public Class EventsTests

    ' Raises a mouse event of a control as a user's click would (OnMouseClick, OnMouseDoubleClick),
    ' or a wheel turn of delta (OnMouseWheel).
    Private Shared Sub Mouse(ByVal c As Control, ByVal name As String, Optional ByVal delta As Integer = 0)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, delta)})
    End Sub

    <Fact>
    Public Sub Button10RunsTheScriptInTextBox43()
        Dim f = ShownForm1()
        f.Button10.Enabled = True          ' the free licence disables the script row
        f.TextBox43.Text = "MatRatio:0.3," & vbCrLf & "Dfrt:ON," & vbCrLf & "Toff:ON,"
        f.Button10.PerformClick()
        Assert.Equal("0.3", f.TextBox44.Text)
        Assert.True(f.CheckBox17.Checked And f.CheckBox33.Checked)
        Assert.False(Field(Of Boolean)(f, "bStartUpFlg"))
        f.Close()
    End Sub

    <Fact>
    Public Sub AMaterialPickedFromListBox3LandsInTheBoxThatOpenedIt()
        Dim f = ShownForm1()
        Dim water = f.ListBox3.FindString("Water20")
        Mouse(f.TextBox11, "OnMouseDoubleClick")      ' object Z
        Assert.True(f.ListBox3.Visible)
        f.ListBox3.SelectedIndex = water
        Mouse(f.ListBox3, "OnMouseClick")
        Assert.Equal("1.48", f.TextBox11.Text)
        Mouse(f.TextBox12, "OnMouseDoubleClick")      ' object velocity
        Mouse(f.ListBox3, "OnMouseClick")
        Assert.Equal("1480", f.TextBox12.Text)
        Mouse(f.TextBox8, "OnMouseDoubleClick")       ' couplant Z: "Above" takes the delay's
        f.ListBox3.SelectedIndex = f.ListBox3.FindString("Above")
        Mouse(f.ListBox3, "OnMouseClick")
        Assert.Equal(f.TextBox5.Text, f.TextBox8.Text)
        Mouse(f.ListBox3, "OnMouseDoubleClick")
        Assert.False(f.ListBox3.Visible)
        f.Close()
    End Sub

    ' Typing leaves the text as typed; the arrow and page keys step it.
    <Fact>
    Public Sub TypedTextStaysAndArrowKeysStepTheValue()
        Dim f = ShownForm1()
        Dim keyUp = Sub(c As Control, k As Keys) GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
        For Each b In {f.TextBox35, f.TextBox14, f.TextBox74}
            b.Text = "0."
            keyUp(b, Keys.OemPeriod)
            Assert.Equal("0.", b.Text)
        Next
        f.TextBox35.Text = "0.5"
        keyUp(f.TextBox35, Keys.Up)
        Assert.Equal(1.0, Val(f.TextBox35.Text))
        f.TextBox14.Text = "0.5"
        keyUp(f.TextBox14, Keys.Up)
        Assert.Equal(0.501, Val(f.TextBox14.Text), 9)
        f.Close()
    End Sub

    ' One wheel notch adds the band's step and rounds to it: 50 steps to 60, a gain of 1.0 to 1.1.
    <Fact>
    Public Sub AWheelNotchStepsTheValueByItsBand()
        Assert.Equal("60", Module0.MouseWheelChangeTextData("50", 120, 0.01, 99.99))
        Dim f = ShownForm1()
        f.TextBox36.Text = "1.0"
        Mouse(f.TextBox36, "OnMouseWheel", 120)
        Assert.Equal("1.1e0", f.TextBox36.Text)
        f.Close()
    End Sub

    ' Save All Image captures the part of the form the screen shows (then asks for a file name).
    <Fact>
    Public Sub TheCaptureBehindSaveAllImageHoldsTheGraphs()
        Dim f = ShownForm1()
        f.Button2.PerformClick()
        Application.DoEvents()
        Dim r = Rectangle.Intersect(f.RectangleToScreen(f.ClientRectangle), Screen.FromControl(f).Bounds)
        f.AraCapturetoImage(r.X, r.Y, r.Width, r.Height)
        Dim cap As Bitmap = Field(Of Image)(f, "CapImage"), pic As Bitmap = f.PictureBox1.Image
        Dim p = f.PictureBox1.Location, traced = 0
        Assert.Equal(r.Size, cap.Size)
        For x = 0 To Math.Min(pic.Width, cap.Width - p.X) - 1 Step 7
            For y = 0 To Math.Min(pic.Height, cap.Height - p.Y) - 1
                Assert.Equal(pic.GetPixel(x, y).ToArgb(), cap.GetPixel(p.X + x, p.Y + y).ToArgb())
                If pic.GetPixel(x, y) <> pic.GetPixel(0, 0) Then traced += 1
            Next
        Next
        Assert.True(traced > 50)
        f.Close()
    End Sub
End Class
