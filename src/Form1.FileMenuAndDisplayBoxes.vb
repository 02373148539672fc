' Handlers for a measurement or simulation form's File menu, radio buttons, check boxes, list
' boxes and numeric text boxes, nearly all of which end by calling CalcAndDisp or the FFT and peak
' drawing routines. Typing, arrow keys and the mouse wheel change a text box's text, and that
' change raises TextChanged, which runs the recalculation. The shared flag bStartUpFlg mutes these
' handlers. Code that changes several controls at once sets the flag, makes its changes, clears
' it, and then recalculates once, so one user action does not start a chain of recalculations.
Imports System.Math
Imports System.IO



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub LoadWaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadWaveToolStripMenuItem.Click

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' DataSave is called with the "PULSER" selector here and with "ALL" from
        ' ToolStripMenuItem3.
        DataSave("PULSER")

    End Sub


    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        DataSave("ALL")
        Exit Sub

    End Sub


    ''' <summary>
    ''' The VB End statement stops the process at once, so FormClosing and other shutdown handlers
    ''' do not run.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub


    ''' <summary>
    ''' CheckedChanged fires both when RadioButton8 becomes checked and when it becomes unchecked,
    ''' so these enable settings are applied either way. Only the newly checked button recalculates,
    ''' so switching options runs CalcAndDisp once.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        If bStartUpFlg Then Exit Sub
        TextBox4.Enabled = True
        TextBox4.BackColor = Color.White
        TextBox5.Enabled = True
        TextBox6.Enabled = True
        TextBox7.Enabled = False
        TextBox7.BackColor = DefaultBackColor
        TextBox8.Enabled = False
        TextBox9.Enabled = False
        ' In this mode TextBox29 follows CheckBox7, matching the rule in CheckBox7_CheckedChanged.
        If CheckBox7.Checked Then
            TextBox29.Enabled = True
        Else
            TextBox29.Enabled = False
        End If
        TextBox61.Enabled = True
        TextBox62.Enabled = False
        If Me.RadioButton8.Checked = True Then
            CalcAndDisp()
        End If
    End Sub


    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        ' This mode disables every parameter box that the other two modes switch on, including
        ' TextBox29 and TextBox30 whatever the check boxes say.
        If bStartUpFlg Then Exit Sub
        TextBox4.Enabled = False
        TextBox4.BackColor = DefaultBackColor
        TextBox5.Enabled = False
        TextBox6.Enabled = False
        TextBox7.Enabled = False
        TextBox7.BackColor = DefaultBackColor
        TextBox8.Enabled = False
        TextBox9.Enabled = False
        TextBox29.Enabled = False
        TextBox30.Enabled = False
        TextBox61.Enabled = False
        TextBox62.Enabled = False
        If Me.RadioButton9.Checked = True Then
            CalcAndDisp()
        End If
    End Sub


    ''' <summary>
    ''' This is the only mode that enables the TextBox7 to TextBox9 group and TextBox62. It also
    ''' lets TextBox30 follow CheckBox8, the same rule CheckBox8_CheckedChanged applies.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        If bStartUpFlg Then Exit Sub
        TextBox4.Enabled = True
        TextBox4.BackColor = Color.White
        TextBox5.Enabled = True
        TextBox6.Enabled = True
        TextBox7.Enabled = True
        TextBox7.BackColor = Color.White
        TextBox8.Enabled = True
        TextBox9.Enabled = True
        If CheckBox7.Checked Then
            TextBox29.Enabled = True
        Else
            TextBox29.Enabled = False
        End If
        If CheckBox8.Checked Then
            TextBox30.Enabled = True
        Else
            TextBox30.Enabled = False
        End If
        TextBox61.Enabled = True
        TextBox62.Enabled = True
        If Me.RadioButton7.Checked = True Then
            CalcAndDisp()
        End If

    End Sub

    Private Sub TextBox26_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox26.KeyUp
        ' Up and Down step by 1 and PageUp and PageDown by 10. Str gives a leading space for
        ' positives, and Val still reads it. The new text goes through TextChanged, which clamps
        ' it and recalculates.
        If e.KeyCode = Keys.Up Then
            TextBox26.Text = Str(1.0 + Val(TextBox26.Text))
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox26.Text = Str(10.0 + Val(TextBox26.Text))
        ElseIf e.KeyCode = Keys.Down Then
            TextBox26.Text = Str(-1.0 + Val(TextBox26.Text))
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox26.Text = Str(-10.0 + Val(TextBox26.Text))
        End If
    End Sub
    Private Sub TextBox26_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox26.TextChanged
        If bStartUpFlg Then Exit Sub
        ' Assigning TextBox26.Text below raises TextChanged again before this call goes on. The
        ' nested call reads the clamped text back into NoOfReflections and runs CalcAndDisp. An out-of-range
        ' entry therefore gets calculated twice, and NoOfReflections ends up matching the text shown, 5 to 16.
        NoOfReflections = CInt(Val(TextBox26.Text))
        If NoOfReflections > 16 Then
            NoOfReflections = 30
            TextBox26.Text = "16"
        End If
        If NoOfReflections < 5 Then
            NoOfReflections = 5
            TextBox26.Text = "5"
        End If
        Me.Refresh()
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' RadioButton10 to RadioButton14 only trigger a recalculation, and only for the button that
    ''' becomes checked.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If Me.RadioButton10.Checked = True Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If Me.RadioButton11.Checked = True Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If Me.RadioButton12.Checked = True Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If Me.RadioButton13.Checked = True Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged

        If bStartUpFlg Then Exit Sub
        ' With no external file loaded, the button stays checked but nothing is recalculated until
        ' a file is loaded and the option is chosen again.
        If RadioButton6.Checked = True And ExtFileLoaded = False Then
            MsgBox("Please Load Wave File at first", MsgBoxStyle.OkOnly, "Caution")
            Exit Sub
        End If
        If Me.RadioButton6.Checked = True Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub TextBox27_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox27.KeyUp
        ' PageUp and PageDown step by 1 here, the same as the arrow keys.
        If e.KeyCode = Keys.Up Then
            TextBox27.Text = Str(1.0 + Val(TextBox27.Text))
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox27.Text = Str(1.0 + Val(TextBox27.Text))
        ElseIf e.KeyCode = Keys.Down Then
            TextBox27.Text = Str(-1.0 + Val(TextBox27.Text))
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox27.Text = Str(-1.0 + Val(TextBox27.Text))
        End If
    End Sub

    ''' <summary>
    ''' A standard wheel notch reports a Delta of 120, so each notch moves the value by 1 and CType
    ''' rounds it to a whole number. For example, 2 with one notch up becomes 3, and 1 with two
    ''' notches down becomes -1, which TextChanged then raises to 1. Values above 30 in size are
    ''' only reformatted, not stepped.
    ''' </summary>
    Private Sub TextBox27_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox27.MouseWheel
        If bStartUpFlg Then Exit Sub
        Dim a As Double
        a = Val(TextBox27.Text)
        If Math.Abs(a) <= 30 Then
            a = a + e.Delta / 120.0
            a = CType(a, Long)
        End If
        TextBox27.Text = Format(a, "0")
    End Sub
    Private Sub TextBox27_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox27.TextChanged
        If bStartUpFlg Then Exit Sub
        ' Each clamp assignment raises TextChanged again, and that nested call recalculates with
        ' the clamped value before this call recalculates a second time. For example, typing 7
        ' shows 4 and runs CalcAndDisp twice.
        If Val(TextBox27.Text) < 1 Then TextBox27.Text = "1"
        If Val(TextBox27.Text) > 4 Then TextBox27.Text = "4"
        Me.Refresh()
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Holding the guard while the two boxes change enabled state, then clearing it before
    ''' CalcAndDisp, gives exactly one recalculation per toggle.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If bStartUpFlg Then Exit Sub
        bStartUpFlg = True
        If CheckBox6.Checked = True Then
            TextBox28.Enabled = True
            TextBox60.Enabled = True
        Else
            TextBox28.Enabled = False
            TextBox60.Enabled = False
        End If
        bStartUpFlg = False
        CalcAndDisp()
    End Sub

    Private Sub TextBox28_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox28.KeyUp
        ' The helper's return value replaces the text, so any change flows through
        ' TextBox28_TextChanged. The key and wheel handlers here do not check the guard, but
        ' TextChanged does.
        TextBox28.Text = KeyUpDownChangeTextData(TextBox28.Text, e.KeyCode, 0.001, 99.999, 0.001, 1.0)

    End Sub

    Private Sub TextBox28_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox28.MouseWheel
        TextBox28.Text = MouseWheelChangeTextData(TextBox28.Text, e.Delta, 0.01, 99.99)
    End Sub
    Private Sub TextBox28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox28.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox29_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox29.KeyUp
        TextBox29.Text = KeyUpDownChangeTextData(TextBox29.Text, e.KeyCode, 0.001, 99.999, 0.001, 1.0)

    End Sub

    Private Sub TextBox29_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox29.MouseWheel
        TextBox29.Text = MouseWheelChangeTextData(TextBox29.Text, e.Delta, 0.01, 99.99)
    End Sub
    Private Sub TextBox29_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox29.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox30_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox30.KeyUp
        TextBox30.Text = KeyUpDownChangeTextData(TextBox30.Text, e.KeyCode, 0.001, 99.999, 0.001, 1.0)

    End Sub

    Private Sub TextBox30_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox30.MouseWheel
        TextBox30.Text = MouseWheelChangeTextData(TextBox30.Text, e.Delta, 0.01, 99.99)
    End Sub
    Private Sub TextBox30_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox30.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' TextBox29 and TextBox61 are usable only when CheckBox7 is checked and RadioButton7 or
    ''' RadioButton8 is selected. The radio button handlers apply the same condition.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        If bStartUpFlg Then Exit Sub
        bStartUpFlg = True
        If (RadioButton7.Checked Or RadioButton8.Checked) And CheckBox7.Checked = True Then
            TextBox29.Enabled = True
            TextBox61.Enabled = True
        Else
            TextBox29.Enabled = False
            TextBox61.Enabled = False
        End If
        bStartUpFlg = False
        CalcAndDisp()
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If bStartUpFlg Then Exit Sub
        bStartUpFlg = True
        ' TextBox30 and TextBox62 follow CheckBox8 only in the RadioButton7 mode.
        If RadioButton7.Checked And CheckBox8.Checked = True Then
            TextBox30.Enabled = True
            TextBox62.Enabled = True
        Else
            TextBox30.Enabled = False
            TextBox62.Enabled = False
        End If
        bStartUpFlg = False
        CalcAndDisp()
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If bStartUpFlg Then Exit Sub
        ' The guard keeps TextBox25's own TextChanged from reacting to this value. For example,
        ' TextBox15 holding 200 puts " 50" in TextBox25. Unchecking the box changes nothing and
        ' draws nothing.
        If CheckBox4.Checked = True Then
            bStartUpFlg = True
            TextBox25.Text = Str(Val(TextBox15.Text) * 0.25)
            bStartUpFlg = False
        End If
        ' Both FFT channels are computed and drawn in order, each Calc before its Disp.
        If CheckBox4.Checked = True Then
            CalcFFT1()
            DispFFT1()
            CalcFFT2()
            DispFFT2()
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()

    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If bStartUpFlg Then Exit Sub
        ' CheckBox9 only affects the FFT view, so it redraws only while CheckBox4 is checked.
        If CheckBox4.Checked = True Then
            CalcFFT1()
            DispFFT1()
            CalcFFT2()
            DispFFT2()
        End If
    End Sub

    ''' <summary>
    ''' A selection in ListBox1 affects only the first FFT channel, so only that channel is redrawn.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If bStartUpFlg Then Exit Sub
        CalcFFT1()
        DispFFT1()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        If bStartUpFlg Then Exit Sub
        ' The order of checks sets the precedence. CheckBox12 forces the standard peak view even
        ' when FFT is on. Next comes the FFT view, then the Z peak view when sPeekType starts with
        ' "Z", and otherwise the standard peak view.
        If CheckBox12.Checked = True Then
            DrawPeek2()
        ElseIf CheckBox4.Checked = True Then
            CalcFFT2()
            DispFFT2()
        ElseIf Mid$(sPeekType, 1, 1) = "Z" Then
            DrawZPeek2()
        Else
            DrawPeek2()
        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

    End Sub

    Private Sub TextBox31_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox31.KeyUp
        ' The lower bound here is 0, unlike the 0.001 used for TextBox28 to TextBox30, so zero is
        ' a valid entry.
        TextBox31.Text = KeyUpDownChangeTextData(TextBox31.Text, e.KeyCode, 0, 99.99, 0.01, 1.0)


    End Sub

    Private Sub TextBox31_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox31.MouseWheel
        TextBox31.Text = MouseWheelChangeTextData(TextBox31.Text, e.Delta, 0, 99.99)
    End Sub
    Private Sub TextBox31_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox31.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox32_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox32.KeyUp
        TextBox32.Text = KeyUpDownChangeTextData(TextBox32.Text, e.KeyCode, 0, 99.99, 0.01, 0.1)


    End Sub

    Private Sub TextBox32_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox32.MouseWheel
        TextBox32.Text = MouseWheelChangeTextData(TextBox32.Text, e.Delta, 0, 99.99)
    End Sub
    Private Sub TextBox32_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox32.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Up and Down double and halve the value, and PageUp and PageDown multiply and divide by 10. A
    ''' result of zero or below becomes 1e-13 and one above 1e13 becomes " 1e13", so the value stays
    ''' positive and the recalculation only sees values in that range.
    ''' </summary>
    Private Sub TextBox35_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox35.KeyUp
        If e.KeyCode = Keys.Up Then
            TextBox35.Text = Str(Val(TextBox35.Text) * 2.0)
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox35.Text = Str(Val(TextBox35.Text) * 10.0)
        ElseIf e.KeyCode = Keys.Down Then
            TextBox35.Text = Str(Val(TextBox35.Text) / 2.0)
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox35.Text = Str(Val(TextBox35.Text) / 10.0)
        Else
            ' Other keys are typing: the text stays as typed.
            Exit Sub
        End If
        If Val(TextBox35.Text) < 0.0000000000001 Then TextBox35.Text = "1e-13"
        If Val(TextBox35.Text) > 10000000000000.0 Then TextBox35.Text = " 1e13"
    End Sub

    ''' <summary>
    ''' The step per notch, with Delta at 120, grows with the value's size: 1e-5 up to 0.0007, 1e-4
    ''' up to 0.007, and so on, up to 100 above 700. Each step is then rounded to that step's
    ''' decade, which keeps about two significant digits. For example, 3.0 plus one notch gives 3.1,
    ''' shown as "3.1e0", and 250 gives 260, shown as "2.6e2".
    ''' </summary>
    Private Sub TextBox35_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox35.MouseWheel
        If bStartUpFlg Then Exit Sub
        Dim a As Double
        a = Val(TextBox35.Text)
        If Math.Abs(a) <= 0.0007 Then
            a = a + e.Delta / 12000000.0
        ElseIf Math.Abs(a) <= 0.007 Then
            a = a + e.Delta / 1200000.0
            a = CType(10000.0 * a, Long) * 0.0001
        ElseIf Math.Abs(a) <= 0.07 Then
            a = a + e.Delta / 120000.0
            a = CType(1000.0 * a, Long) * 0.001
        ElseIf Math.Abs(a) <= 0.7 Then
            a = a + e.Delta / 12000.0
            a = CType(100.0 * a, Long) * 0.01
        ElseIf Math.Abs(a) <= 7 Then
            a = a + e.Delta / 1200.0
            a = CType(10.0 * a, Long) * 0.1
        ElseIf Math.Abs(a) <= 70 Then
            a = a + e.Delta / 120.0
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 700 Then
            a = a + e.Delta / 12.0
            ' The integer division rounds toward zero to a multiple of 10. For example, 255 plus
            ' one notch is 265, which becomes 260.
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        ' The "0.0e0" format keeps two significant digits, so the next wheel step starts from the
        ' rounded text and not from the unrounded value.
        TextBox35.Text = Format(a, "0.0e0")
        If Val(TextBox35.Text) < 0.0000000000001 Then TextBox35.Text = "1e-13"
        If Val(TextBox35.Text) > 10000000000000.0 Then TextBox35.Text = " 1e13"
    End Sub
    Private Sub TextBox35_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox35.TextChanged
        If bStartUpFlg Then Exit Sub
        ' While CheckBox2 is checked, edits to TextBox33 to TextBox36 are kept in the text but
        ' trigger no recalculation.
        If CheckBox2.Checked Then Exit Sub
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Works the same as TextBox35's keys, including the clamp to 1e-13 through 1e13.
    ''' </summary>
    Private Sub TextBox34_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox34.KeyUp
        If e.KeyCode = Keys.Up Then
            TextBox34.Text = Str(Val(TextBox34.Text) * 2.0)
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox34.Text = Str(Val(TextBox34.Text) * 10.0)
        ElseIf e.KeyCode = Keys.Down Then
            TextBox34.Text = Str(Val(TextBox34.Text) / 2.0)
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox34.Text = Str(Val(TextBox34.Text) / 10.0)
        Else
            ' Other keys are typing: the text stays as typed.
            Exit Sub
        End If
        If Val(TextBox34.Text) < 0.0000000000001 Then TextBox34.Text = "1e-13"
        If Val(TextBox34.Text) > 10000000000000.0 Then TextBox34.Text = " 1e13"
    End Sub

    ''' <summary>
    ''' Uses the same per-decade stepping as TextBox35's wheel handler. For example, 0.05 plus one
    ''' notch adds 0.001, giving "5.1e-2".
    ''' </summary>
    Private Sub TextBox34_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox34.MouseWheel
        If bStartUpFlg Then Exit Sub
        Dim a As Double
        a = Val(TextBox34.Text)
        If Math.Abs(a) <= 0.0007 Then
            a = a + e.Delta / 12000000.0
        ElseIf Math.Abs(a) <= 0.007 Then
            a = a + e.Delta / 1200000.0
            a = CType(10000.0 * a, Long) * 0.0001
        ElseIf Math.Abs(a) <= 0.07 Then
            a = a + e.Delta / 120000.0
            a = CType(1000.0 * a, Long) * 0.001
        ElseIf Math.Abs(a) <= 0.7 Then
            a = a + e.Delta / 12000.0
            a = CType(100.0 * a, Long) * 0.01
        ElseIf Math.Abs(a) <= 7 Then
            a = a + e.Delta / 1200.0
            a = CType(10.0 * a, Long) * 0.1
        ElseIf Math.Abs(a) <= 70 Then
            a = a + e.Delta / 120.0
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 700 Then
            a = a + e.Delta / 12.0
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        TextBox34.Text = Format(a, "0.0e0")
        If Val(TextBox34.Text) < 0.0000000000001 Then TextBox34.Text = "1e-13"
        If Val(TextBox34.Text) > 10000000000000.0 Then TextBox34.Text = " 1e13"
    End Sub
    Private Sub TextBox34_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox34.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox2.Checked Then Exit Sub
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Works the same as TextBox35's keys, including the clamp to 1e-13 through 1e13.
    ''' </summary>
    Private Sub TextBox33_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox33.KeyUp
        If e.KeyCode = Keys.Up Then
            TextBox33.Text = Str(Val(TextBox33.Text) * 2.0)
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox33.Text = Str(Val(TextBox33.Text) * 10.0)
        ElseIf e.KeyCode = Keys.Down Then
            TextBox33.Text = Str(Val(TextBox33.Text) / 2.0)
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox33.Text = Str(Val(TextBox33.Text) / 10.0)
        Else
            ' Other keys are typing: the text stays as typed.
            Exit Sub
        End If
        If Val(TextBox33.Text) < 0.0000000000001 Then TextBox33.Text = "1e-13"
        If Val(TextBox33.Text) > 10000000000000.0 Then TextBox33.Text = " 1e13"
    End Sub

    ''' <summary>
    ''' Uses the same per-decade stepping as TextBox35's wheel handler. For example, 5000 plus one
    ''' notch adds 100, giving "5.1e3".
    ''' </summary>
    Private Sub TextBox33_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox33.MouseWheel
        If bStartUpFlg Then Exit Sub
        Dim a As Double
        a = Val(TextBox33.Text)
        If Math.Abs(a) <= 0.0007 Then
            a = a + e.Delta / 12000000.0
        ElseIf Math.Abs(a) <= 0.007 Then
            a = a + e.Delta / 1200000.0
            a = CType(10000.0 * a, Long) * 0.0001
        ElseIf Math.Abs(a) <= 0.07 Then
            a = a + e.Delta / 120000.0
            a = CType(1000.0 * a, Long) * 0.001
        ElseIf Math.Abs(a) <= 0.7 Then
            a = a + e.Delta / 12000.0
            a = CType(100.0 * a, Long) * 0.01
        ElseIf Math.Abs(a) <= 7 Then
            a = a + e.Delta / 1200.0
            a = CType(10.0 * a, Long) * 0.1
        ElseIf Math.Abs(a) <= 70 Then
            a = a + e.Delta / 120.0
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 700 Then
            a = a + e.Delta / 12.0
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        TextBox33.Text = Format(a, "0.0e0")
        If Val(TextBox33.Text) < 0.0000000000001 Then TextBox33.Text = "1e-13"
        If Val(TextBox33.Text) > 10000000000000.0 Then TextBox33.Text = " 1e13"
    End Sub
    Private Sub TextBox33_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox33.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox2.Checked Then Exit Sub
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Works the same as TextBox35's keys, including the clamp to 1e-13 through 1e13.
    ''' </summary>
    Private Sub TextBox36_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox36.KeyUp
        If e.KeyCode = Keys.Up Then
            TextBox36.Text = Str(Val(TextBox36.Text) * 2.0)
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox36.Text = Str(Val(TextBox36.Text) * 10.0)
        ElseIf e.KeyCode = Keys.Down Then
            TextBox36.Text = Str(Val(TextBox36.Text) / 2.0)
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox36.Text = Str(Val(TextBox36.Text) / 10.0)
        Else
            ' Other keys are typing: the text stays as typed.
            Exit Sub
        End If
        If Val(TextBox36.Text) < 0.0000000000001 Then TextBox36.Text = "1e-13"
        If Val(TextBox36.Text) > 10000000000000.0 Then TextBox36.Text = " 1e13"
    End Sub

    ''' <summary>
    ''' Uses the same per-decade stepping as TextBox35's wheel handler. For example, 0.0005 plus one
    ''' notch adds 1e-5 with no rounding.
    ''' </summary>
    Private Sub TextBox36_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox36.MouseWheel
        If bStartUpFlg Then Exit Sub
        Dim a As Double
        a = Val(TextBox36.Text)
        If Math.Abs(a) <= 0.0007 Then
            a = a + e.Delta / 12000000.0
        ElseIf Math.Abs(a) <= 0.007 Then
            a = a + e.Delta / 1200000.0
            a = CType(10000.0 * a, Long) * 0.0001
        ElseIf Math.Abs(a) <= 0.07 Then
            a = a + e.Delta / 120000.0
            a = CType(1000.0 * a, Long) * 0.001
        ElseIf Math.Abs(a) <= 0.7 Then
            a = a + e.Delta / 12000.0
            a = CType(100.0 * a, Long) * 0.01
        ElseIf Math.Abs(a) <= 7 Then
            a = a + e.Delta / 1200.0
            a = CType(10.0 * a, Long) * 0.1
        ElseIf Math.Abs(a) <= 70 Then
            a = a + e.Delta / 120.0
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 700 Then
            a = a + e.Delta / 12.0
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        TextBox36.Text = Format(a, "0.0e0")
        If Val(TextBox36.Text) < 0.0000000000001 Then TextBox36.Text = "1e-13"
        If Val(TextBox36.Text) > 10000000000000.0 Then TextBox36.Text = " 1e13"
    End Sub

    Private Sub TextBox36_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox36.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox2.Checked Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If Me.RadioButton14.Checked = True Then
            CalcAndDisp()
        End If

    End Sub

    ''' <summary>
    ''' Toggles between the user's values and a fixed set for TextBox31, TextBox32, TextBox24,
    ''' TextBox13 and TextBox14. Button5's caption records which state is active. The first click
    ''' saves the five texts into sTrr, sTf, sToff, sZoCo and sCoZi, and the next click writes them
    ''' back. The guard stops all five assignments from each recalculating, and one CalcAndDisp runs
    ''' after it is cleared.
    ''' </summary>
    Sub IdealConndition()
        bStartUpFlg = True
        ' Only the first five characters are compared, so the caption must read exactly "Ideal"
        ' for the save branch to run. Any other caption restores the saved strings.
        If Mid$(Button5.Text, 1, 5) = "Ideal" Then
            Button5.Text = "Ret."
            Button5.BackColor = Color.Yellow
            sTrr = TextBox31.Text
            sTf = TextBox32.Text
            sToff = TextBox24.Text
            sZoCo = TextBox13.Text
            sCoZi = TextBox14.Text
            TextBox31.Text = "0"
            TextBox32.Text = "0"
            TextBox24.Text = "0"
            TextBox13.Text = "0.01"
            TextBox14.Text = "100"
        Else
            Button5.Text = "Ideal"
            Button5.BackColor = DefaultBackColor
            TextBox31.Text = sTrr
            TextBox32.Text = sTf
            TextBox24.Text = sToff
            TextBox13.Text = sZoCo
            TextBox14.Text = sCoZi
        End If
        bStartUpFlg = False
        CalcAndDisp()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The guard stops clicks while other code is changing the controls, because
        ' IdealConndition sets and clears the flag itself.
        If bStartUpFlg Then Exit Sub
        IdealConndition()
    End Sub

    Private Sub TextBox37_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox37.KeyUp
        ' The range runs from 0.01 to 100. The wheel handler checks the guard, but the key handler
        ' relies on TextChanged to do so.
        TextBox37.Text = KeyUpDownChangeTextData(TextBox37.Text, e.KeyCode, 0.01, 100, 0.01, 1.0)

    End Sub

    Private Sub TextBox37_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox37.MouseWheel
        If bStartUpFlg Then Exit Sub
        TextBox37.Text = MouseWheelChangeTextData(TextBox37.Text, e.Delta, 0.01, 100)
    End Sub
    Private Sub TextBox37_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox37.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Redraws both peak channels in the style named by the first letter of sPeekType: "T" for the
    ''' standard peaks and "Z" for the Z peaks. Any other letter draws nothing.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Mid$(sPeekType, 1, 1) = "T" Then
            DrawPeek1()
            DrawPeek2()
        End If
        If Mid$(sPeekType, 1, 1) = "Z" Then
            DrawZPeek1()
            DrawZPeek2()
        End If


    End Sub

End Class
