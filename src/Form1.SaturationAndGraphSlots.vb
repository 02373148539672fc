' Event handlers that let the user change numeric settings with the mouse wheel, arrow keys, menu
' dialogs and buttons, and then redraw through CalcAndDisp or DisplayGraphs. A new value always
' goes into a text box's Text first. The TextChanged handler then calls CalcAndDisp, often only
' when the matching check box is ticked. The shared flag bStartUpFlg suppresses the handlers that
' test it. The base-period menu raises this flag itself while it flips its own check mark, so no
' guarded handler reacts to the toggle. Two of the text boxes hold a saturation-level pair that
' can be typed as "a,b" in a dialog.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TextBox59_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox59.MouseWheel
        If bStartUpFlg Then Exit Sub
        '.. M LPF Band Width
        Dim d As Double, fh As Double, h As Double
        d = Val(TextBox59.Text)
        ' The step size grows with the current magnitude, so one notch (Delta 120) always changes
        ' about the same leading digit. Steps run from 0.00001 in the smallest band through
        ' 0.0001, 0.001, 0.01, 0.1, 1 and 10, up to 100 above 700. For example, 0.05 plus one
        ' notch gives 0.051, and 50 minus one notch gives 49.
        If Math.Abs(d) <= 0.0007 Then
            d = d + e.Delta / 12000000
        ElseIf Math.Abs(d) <= 0.007 Then
            d = d + e.Delta / 1200000
            ' The integer division converts to Long, which rounds to the nearest whole number.
            ' Scaling, dividing and scaling back snaps d to the grid of its band and removes
            ' Double drift such as 0.051000000001.
            fh = (d * 10000) \ 1
            d = fh * 0.0001
        ElseIf Math.Abs(d) <= 0.07 Then
            d = d + e.Delta / 120000
            fh = (d * 1000) \ 1
            d = fh * 0.001
        ElseIf Math.Abs(d) <= 0.7 Then
            d = d + e.Delta / 12000
            fh = (d * 100) \ 1
            d = fh * 0.01
        ElseIf Math.Abs(d) <= 7 Then
            d = d + e.Delta / 1200
            fh = (d * 10) \ 1
            d = fh * 0.1
        ElseIf Math.Abs(d) <= 70 Then
            d = d + e.Delta / 120
            h = d \ 1
            d = h \ 1
        ElseIf Math.Abs(d) <= 700 Then
            d = d + e.Delta / 12
            h = d \ 1
            ' In this band the value is truncated down to a multiple of 10, and in the next band
            ' to a multiple of 100. A step can therefore cancel out: 455 plus one notch gives 465,
            ' then 460.
            d = (h \ 10) * 10
        Else
            d = d + e.Delta / 1.2
            h = d \ 1
            d = (h \ 100) * 100
        End If

        ' The clamp runs after the band logic, so any result below 0.001, including everything in
        ' the smallest band, ends up at 0.001.
        If d < 0.001 Then d = 0.001
        If d > 999.999 Then d = 999.999
        ' Writing Text raises TextBox59_TextChanged, which recalculates only when CheckBox46 is
        ' ticked.
        TextBox59.Text = Format(d, "0.000#")
    End Sub

    Private Sub TextBox59_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox59.TextChanged
        If bStartUpFlg Then Exit Sub
        '.. M LPF Band Width
        If CheckBox46.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub ToolStripMenuItem42_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem42.Click
        DataSave("WAVEDOP")
    End Sub

    Private Sub TextBox83_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox83.KeyUp
        TextBox83.Text = KeyUpDownChangeTextData(TextBox83.Text, e.KeyCode, 0, 1, 0.1, 0.1)
    End Sub

    Private Sub TextBox83_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox83.MouseWheel
        TextBox83.Text = MouseWheelChangeTextData(TextBox83.Text, e.Delta, 0, 1)
    End Sub

    Private Sub TextBox83_TextChanged(sender As Object, e As EventArgs) Handles TextBox83.TextChanged
        If bStartUpFlg Then Exit Sub
        ' TextBox83 and TextBox82 share CheckBox47 as their enable switch, so editing either one
        ' recalculates only while saturation is on.
        If CheckBox47.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox82_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox82.KeyUp
        TextBox82.Text = KeyUpDownChangeTextData(TextBox82.Text, e.KeyCode, 0, 1, 0.1, 0.1)
    End Sub

    Private Sub TextBox82_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox82.MouseWheel
        TextBox82.Text = MouseWheelChangeTextData(TextBox82.Text, e.Delta, 0, 1)
    End Sub

    Private Sub TextBox82_TextChanged(sender As Object, e As EventArgs) Handles TextBox82.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox47.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub ToolStripMenuItem43_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem43.Click
        '.. set satulation level data 
        If bStartUpFlg Then Exit Sub
        ' The menu item acts as a toggle. Unticking also clears CheckBox47, and ticking sets
        ' CheckBox47 and then asks for both levels.
        If ToolStripMenuItem43.Checked Then
            ToolStripMenuItem43.Checked = False
            CheckBox47.Checked = False
        Else
            ToolStripMenuItem43.Checked = True
            CheckBox47.Checked = True
            Dim s As String, ss As String, sss As String
            ' The default answer shows the current pair, for example "0.8,0.9". Cancelling returns
            ' an empty string, which has no comma.
            s = InputBox("Please input csaturatuion Level", "Set Satulation Level", TextBox83.Text & "," & TextBox82.Text)
            ' Without a comma the sub exits before CalcAndDisp, but both check marks stay set.
            If InStr(s, ",") < 1 Then
                Exit Sub
            End If
            ss = Mid(s, 1, InStr(s, ",") - 1)
            sss = Mid(s, InStr(s, ",") + 1)
            ' Each half is applied only when it lies in (0.1, 1]; an out-of-range half leaves its
            ' box unchanged. Every accepted assignment raises TextChanged, so CalcAndDisp can run
            ' more than once before the final call.
            If IsNumeric(ss) And Val(ss) > 0.1 And Val(ss) <= 1 Then TextBox83.Text = ss
            If IsNumeric(sss) And Val(sss) > 0.1 And Val(sss) <= 1 Then TextBox82.Text = sss
        End If
        CalcAndDisp()
    End Sub

    Private Sub CheckBox47_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox47.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox47.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Form4 is told which text box the menu belongs to through its mode field before it is
        ' shown.
        Form4.mode = "TextBox13"
        Form4.Show()
    End Sub

    Private Sub ContextMenuStrip2_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        Form4.mode = "TextBox14"
        Form4.Show()
    End Sub

    Private Sub TextBox84_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox84.MouseWheel
        TextBox84.Text = MouseWheelChangeTextData(TextBox84.Text, e.Delta, 0.05, 9.99)
    End Sub

    Private Sub TextBox84_TextChanged(sender As Object, e As EventArgs) Handles TextBox84.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub ToolStripMenuItem44_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem44.Click
        '.. change X axis basic period 
        If bStartUpFlg Then Exit Sub
        Dim s As String
        s = InputBox("Please input Base Period" & vbLf & " 1 is normal:  0.05...9.99" & vbLf & "Power On => set to 1 !!", "Base Period", TextBox84.Text)
        ' An empty answer, including Cancel, changes nothing.
        If Len(s) = 0 Then
            Exit Sub
        End If
        If Val(s) < 0.05 Or Val(s) > 9.99 Then
            MsgBox("value should be 0.05....9.99 !", vbExclamation, "caution")
            Exit Sub
        End If
        ' Setting the text raises TextBox84_TextChanged, and because bStartUpFlg is still false
        ' there, CalcAndDisp runs here as well as at the end.
        TextBox84.Text = Trim(s)

        ' The flag is raised so that no handler testing bStartUpFlg reacts while the check mark
        ' flips. It is cleared again before the final recalculation.
        bStartUpFlg = True
        If ToolStripMenuItem44.Checked Then
            ToolStripMenuItem44.Checked = False
        Else
            ToolStripMenuItem44.Checked = True
        End If
        bStartUpFlg = False
        CalcAndDisp()

    End Sub

    Private Sub RadioButton33_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton33.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If RadioButton33.Checked Then
            CalcAndDisp()
        End If
    End Sub

    ''' <summary>
    ''' One wheel notch (120) moves the value by inc, and the result is clamped to [min, max]. For
    ''' example, "5" with Delta 240 and inc 1 gives 7. Text that is not numeric reads as 0 and is
    ''' raised to min.
    ''' </summary>
    Public Function ChangeText(s As String, e As Double, min As Double, max As Double, inc As Double) As String
        Dim d As Double
        d = Val(s)
        d = d + e / 120 * inc
        If d < min Then d = min
        If d > max Then d = max
        ' Str puts a leading space before non-negative numbers; Trim removes it.
        Return Trim(Str(d))
    End Function

    Private Sub TextBox85_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox85.MouseWheel
        TextBox85.Text = ChangeText(TextBox85.Text, e.Delta, 1, 12, 1)
    End Sub

    Private Sub TextBox85_TextChanged(sender As Object, e As EventArgs) Handles TextBox85.TextChanged
        If bStartUpFlg Then Exit Sub

    End Sub

    Private Sub TextBox86_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox86.MouseWheel
        TextBox86.Text = ChangeText(TextBox86.Text, e.Delta, 1, 12, 1)
    End Sub

    Private Sub TextBox86_TextChanged(sender As Object, e As EventArgs) Handles TextBox86.TextChanged
        If bStartUpFlg Then Exit Sub

    End Sub

    Private Sub TextBox87_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox87.MouseWheel
        TextBox87.Text = ChangeText(TextBox87.Text, e.Delta, 1, 12, 1)
    End Sub

    Private Sub TextBox87_TextChanged(sender As Object, e As EventArgs) Handles TextBox87.TextChanged
        If bStartUpFlg Then Exit Sub

    End Sub

    Private Sub TextBox88_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox88.MouseWheel
        TextBox88.Text = ChangeText(TextBox88.Text, e.Delta, 1, 12, 1)
    End Sub

    Private Sub TextBox88_TextChanged(sender As Object, e As EventArgs) Handles TextBox88.TextChanged
        If bStartUpFlg Then Exit Sub

    End Sub

    Private Sub TextBox89_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox89.MouseWheel
        TextBox89.Text = ChangeText(TextBox89.Text, e.Delta, 1, 12, 1)
    End Sub

    Private Sub TextBox89_TextChanged(sender As Object, e As EventArgs) Handles TextBox89.TextChanged
        If bStartUpFlg Then Exit Sub

    End Sub

    Private Sub TextBox90_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox90.MouseWheel
        TextBox90.Text = ChangeText(TextBox90.Text, e.Delta, 1, 12, 1)
    End Sub

    Private Sub TextBox90_TextChanged(sender As Object, e As EventArgs) Handles TextBox90.TextChanged
        If bStartUpFlg Then Exit Sub

    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If bStartUpFlg Then Exit Sub
        ' The layout must be set before DisplayGraphs runs, so the two calls keep this order; the
        ' three buttons differ only in the second argument.
        SetGraphArrange(2, 2)
        DisplayGraphs()
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        If bStartUpFlg Then Exit Sub
        SetGraphArrange(2, 3)
        DisplayGraphs()
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        If bStartUpFlg Then Exit Sub
        SetGraphArrange(2, 4)
        DisplayGraphs()
    End Sub

End Class
