Imports 音送信から受信.My

Public Class StartTests

    <Fact>
    Public Sub Form1LoadsTheShippedLastIni()
        Dim f = ShownForm1()
        ' The shipped Last.ini sets 100 samples a wave.
        Assert.Equal(100.0, Field(Of Double)(f, "NoOfDataOfOneWave"))
        ' The startup flag is cleared once Load finishes.
        Assert.False(Field(Of Boolean)(f, "bStartUpFlg"))
        Assert.True(f.RadioButton3.Checked)
        f.Close()
    End Sub

    ' Form4 hands its answer to the program's Form1, the default instance that main runs.
    <Fact>
    Public Sub Form4HandsRCf0BackOnlyToTheBoxThatOpenedIt()
        ' The default instance bypasses ShownForm1, so the shipped file is copied here.
        UseShippedLastIni()
        Dim f = MyProject.Forms.Form1
        f.Show()
        Dim zoco As String = f.TextBox13.Text
        f.ContextMenuStrip2.Show(f, 0, 0)
        Dim calc = MyProject.Forms.Form4
        calc.TextBox1.Text = "50" : calc.TextBox2.Text = "1000" : calc.TextBox3.Text = "5"
        calc.Button1.PerformClick()
        ' The product 50 × 1000 × 5 is shown as 0.250, and 100 gives 0.500.
        Assert.Equal("0.250", f.TextBox14.Text)
        ' Form4 is reopened from another menu. Its new answer must reach neither TextBox14 nor
        ' TextBox13.
        f.ToolStripMenuItem25.PerformClick()
        calc.TextBox1.Text = "100"
        calc.Button1.PerformClick()
        Assert.Equal("R*C*f0 = 0.500", calc.Label4.Text)
        Assert.Equal("0.250", f.TextBox14.Text)
        Assert.Equal(zoco, f.TextBox13.Text)
        calc.Close()
        f.Close()
    End Sub
End Class
