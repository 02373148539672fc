' Turns mouse-wheel, arrow-key and page-key actions on the form's numeric text boxes into new
' values, and starts recalculation from radio-button and check-box changes. Each edit path writes
' a new Text value, which raises that box's TextChanged event. The TextChanged handlers are where
' recalculation starts: they call CalcAndDisp unless bStartUpFlg is True. bStartUpFlg is the
' shared gate, and AutoGain raises it while it writes eight boxes in a row so that only one
' recalculation runs. Some handlers clamp their box inside TextChanged, which raises TextChanged
' again before the outer call has finished.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "115200水"

#Region "変数宣言"
    '---------------------------

#End Region

#Region "アイテムパラメーター"

    Private Sub TextBox8_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox8.MouseWheel
        ' A standard wheel notch reports Delta 120, so each notch moves the value by 0.1; for
        ' example "0.5" becomes 0.6. The Double is turned into text on assignment, and that raises
        ' TextChanged and a recalculation.
        TextBox8.Text = Val(TextBox8.Text) + e.Delta / 1200
        ' Clamps the result to 0.00001..200 after the step. A notch down from 0.05 gives -0.05,
        ' which is replaced by "0.00001", and each replacement raises TextChanged once more.
        If Val(TextBox8.Text) < 0.00001 Then TextBox8.Text = "0.00001"
        If Val(TextBox8.Text) > 200 Then TextBox8.Text = 200
    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        ' Skips recalculation while bStartUpFlg is set, as AutoGain does while it writes several
        ' boxes at once.
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox11_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox11.KeyUp
        ' Passes the current text and key, with the numbers 0.00001, 500, 0.001 and 0.1, to
        ' KeyUpDownChangeTextData and shows whatever text comes back. Every key release goes
        ' through this call, typed characters included.
        TextBox11.Text = KeyUpDownChangeTextData(TextBox11.Text, e.KeyCode, 0.00001, 500, 0.001, 0.1)
    End Sub

    Private Sub TextBox11_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox11.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Places ListBox3 2 pixels to the right of this box's right edge, offset by
            ' GroupBox2.Left, and 10 pixels below the box's bottom edge.
            ListBox3.Left = GroupBox2.Left + TextBox11.Left + TextBox11.Width + 2
            ListBox3.Top = TextBox11.Top + TextBox11.Height + 10
            ' Sets the list state that Timer1 works with: the counter at 20, a 1500 ms interval,
            ' and the name of the box the list was opened from.
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox11"
        End If
    End Sub

    Private Sub TextBox11_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox11.MouseWheel
        ' Same wheel rule as TextBox8: 0.1 per notch, then clamped to 0.00001..200.
        TextBox11.Text = Val(TextBox11.Text) + e.Delta / 1200
        If Val(TextBox11.Text) < 0.00001 Then TextBox11.Text = "0.00001"
        If Val(TextBox11.Text) > 200 Then TextBox11.Text = 200
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox15_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox15.KeyUp

        If e.KeyCode = Keys.Up Then
            ' Up and Down step by 1, and PageUp and PageDown by 10. Str puts a leading space
            ' before non-negative numbers (Str(7) is " 7"), and Val ignores that space when the
            ' text is read back. No clamp is applied here, because TextChanged applies it.
            TextBox15.Text = Str(1 + Val(TextBox15.Text))
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox15.Text = Str(10 + Val(TextBox15.Text))
        ElseIf e.KeyCode = Keys.Down Then
            TextBox15.Text = Str(-1 + Val(TextBox15.Text))
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox15.Text = Str(-10 + Val(TextBox15.Text))
        End If
    End Sub

    Private Sub TextBox15_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox15.MouseWheel
        ' Ignores the wheel while bStartUpFlg is set.
        If (bStartUpFlg = True) Then Exit Sub
        Dim a As Double
        a = Val(TextBox15.Text)
        ' Up to 30 in magnitude, a notch moves the value by 1 and CType rounds it to a whole
        ' number; for example 12 becomes 13.
        If Math.Abs(a) <= 30 Then
            a = a + e.Delta / 120
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 300 Then
            a = a + e.Delta / 12
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        ' Writes a whole number. TextChanged then clamps it, so a notch up from 30 gives 31, which
        ' is then set back to 30.
        TextBox15.Text = Format(a, "0")
    End Sub


    Private Sub TextBox15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' The lower bound is 3 when isDebug is True and 6 otherwise; the upper bound is 30 in both
        ' cases. Writing a bound raises TextChanged again, so the nested call recalculates with
        ' the clamped value and this call then recalculates once more.
        If isDebug = True Then
            If Val(TextBox15.Text) < 3 Then TextBox15.Text = 3
        Else
            If Val(TextBox15.Text) < 6 Then TextBox15.Text = 6
        End If

        If Val(TextBox15.Text) > 30 Then TextBox15.Text = 30

        ' Repaints the form so the new value is visible before CalcAndDisp runs.
        Me.Refresh()
        CalcAndDisp()
    End Sub

    Private Sub TextBox3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyUp
        ' TextBox3, 4, 7, 10 and 20 all pass the same numbers: 0.001, 99.999, 0.001 and 1 to
        ' KeyUpDownChangeTextData, and 0.01 and 99.99 to MouseWheelChangeTextData. Changing the
        ' numbers for one box leaves the others unchanged.
        TextBox3.Text = KeyUpDownChangeTextData(TextBox3.Text, e.KeyCode, 0.001, 99.999, 0.001, 1)
    End Sub

    Private Sub TextBox3_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseWheel
        ' Whatever text MouseWheelChangeTextData returns goes straight into the box, and that
        ' starts the recalculation through TextChanged.
        TextBox3.Text = MouseWheelChangeTextData(TextBox3.Text, e.Delta, 0.01, 99.99)

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyUp
        TextBox4.Text = KeyUpDownChangeTextData(TextBox4.Text, e.KeyCode, 0.001, 99.999, 0.001, 1)
    End Sub

    Private Sub TextBox4_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox4.MouseWheel
        TextBox4.Text = MouseWheelChangeTextData(TextBox4.Text, e.Delta, 0.01, 99.99)

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox7_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyUp
        TextBox7.Text = KeyUpDownChangeTextData(TextBox7.Text, e.KeyCode, 0.001, 99.999, 0.001, 1)
    End Sub

    Private Sub TextBox7_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.LocationChanged

    End Sub

    Private Sub TextBox7_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox7.MouseWheel
        TextBox7.Text = MouseWheelChangeTextData(TextBox7.Text, e.Delta, 0.01, 99.99)

    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub


    Private Sub TextBox10_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyUp
        TextBox10.Text = KeyUpDownChangeTextData(TextBox10.Text, e.KeyCode, 0.001, 99.999, 0.001, 1)
    End Sub

    Private Sub TextBox10_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox10.MouseWheel
        TextBox10.Text = MouseWheelChangeTextData(TextBox10.Text, e.Delta, 0.01, 99.99)

    End Sub


    Private Sub TextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox18_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox18.KeyUp
        ' TextBox18 uses a wider set of numbers: 0.1, 19000, 0.1 and 10.
        TextBox18.Text = KeyUpDownChangeTextData(TextBox18.Text, e.KeyCode, 0.1, 19000, 0.1, 10)
    End Sub

    Private Sub TextBox18_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox18.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox19.Left + TextBox19.Width + 2
            ListBox3.Top = TextBox19.Top + TextBox19.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            ' Uses a 500 ms timer interval and records "Textbox18" as the source of the list.
            Timer1.Interval = 500
            CurrentItemforList3 = "Textbox18"
        End If
    End Sub

    Private Sub TextBox18_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox18.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub


    Private Sub TextBox19_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox19.KeyUp
        ' Passes 0.00001, 200.0, 0.001 and 0.1, with the same bounds that the wheel handler below
        ' applies.
        TextBox19.Text = KeyUpDownChangeTextData(TextBox19.Text, e.KeyCode, 0.00001, 200.0, 0.001, 0.1)
    End Sub


    Private Sub TextBox19_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox19.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox19.Left + TextBox19.Width + 2
            ListBox3.Top = TextBox19.Top + TextBox19.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox19"
        End If
    End Sub

    Private Sub TextBox19_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox19.MouseWheel
        ' 0.1 per wheel notch, clamped to 0.00001..200, the same as TextBox8 and TextBox11.
        TextBox19.Text = Val(TextBox19.Text) + e.Delta / 1200
        If Val(TextBox19.Text) < 0.00001 Then TextBox19.Text = "0.00001"
        If Val(TextBox19.Text) > 200 Then TextBox19.Text = 200
    End Sub

    Private Sub TextBox19_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox19.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub


    Private Sub TextBox20_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox20.KeyUp
        TextBox20.Text = KeyUpDownChangeTextData(TextBox20.Text, e.KeyCode, 0.001, 99.999, 0.001, 1)
    End Sub

    Private Sub TextBox20_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox20.MouseWheel
        TextBox20.Text = MouseWheelChangeTextData(TextBox20.Text, e.Delta, 0.01, 99.99)

    End Sub

    Private Sub TextBox20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox20.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox21_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox22_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox22.KeyUp
        If e.KeyCode = Keys.Up Then
            ' The keys scale the value rather than step it: Up doubles it, Down halves it, and
            ' PageUp and PageDown multiply or divide it by 10. So 0.3 goes to 0.6 with Up and then
            ' to 6 with PageUp.
            TextBox22.Text = Str(Val(TextBox22.Text) * 2)
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox22.Text = Str(Val(TextBox22.Text) * 10)
        ElseIf e.KeyCode = Keys.Down Then
            TextBox22.Text = Str(Val(TextBox22.Text) / 2)
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox22.Text = Str(Val(TextBox22.Text) / 10)
        Else
            ' Other keys are typing: the text stays as typed.
            Exit Sub
        End If
        ' This clamp runs only after a step key, because other keys leave the handler first.
        ' Otherwise a half-typed "0." would read as 0 and be replaced by "1e-16" in the middle of
        ' typing. Halving 0 also falls below the floor and gives "1e-16". The upper text carries a
        ' leading space, the same form Str gives positive numbers.
        If Val(TextBox22.Text) < 0.0000000000000001 Then TextBox22.Text = "1e-16"
        If Val(TextBox22.Text) > 10000000000000000.0 Then TextBox22.Text = " 1e16"

    End Sub

    Private Sub TextBox22_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox22.MouseWheel
        ' Ignores the wheel while bStartUpFlg is set.
        If (bStartUpFlg = True) Then Exit Sub
        Dim a As Double
        a = Val(TextBox22.Text)
        ' Each lower band shrinks the step by ten, so a notch always moves a value near the top of
        ' its band by about one hundredth of that band. In (0.07, 0.7] a notch is 0.01 and the
        ' result is rounded to hundredths (0.25 becomes 0.26); in (0.7, 7] a notch is 0.1 (5
        ' becomes 5.1).
        If Math.Abs(a) <= 0.0007 Then
            ' At 0.0007 or below, a notch adds 0.00001 with no rounding. A notch down from 0.00001
            ' gives 0, which the floor below turns into "1e-16".
            a = a + e.Delta / 12000000
        ElseIf Math.Abs(a) <= 0.007 Then
            a = a + e.Delta / 1200000
            a = CType(10000 * a, Long) * 0.0001
        ElseIf Math.Abs(a) <= 0.07 Then
            a = a + e.Delta / 120000
            a = CType(1000 * a, Long) * 0.001
        ElseIf Math.Abs(a) <= 0.7 Then
            a = a + e.Delta / 12000
            a = CType(100 * a, Long) * 0.01
        ElseIf Math.Abs(a) <= 7 Then
            a = a + e.Delta / 1200
            a = CType(10 * a, Long) * 0.1
        ElseIf Math.Abs(a) <= 70 Then
            ' In (7, 70] a notch is 1 and the result is rounded to a whole number. The next two
            ' bands cut the result to tens and hundreds, as in TextBox15.
            a = a + e.Delta / 120
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 700 Then
            a = a + e.Delta / 12
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        ' Format "0.0e0" writes two significant digits in scientific form, so 5.1 shows as "5.1e0"
        ' and 0.26 as "2.6e-1". The next wheel event reads back this rounded text, not the
        ' unrounded Double.
        TextBox22.Text = Format(a, "0.0e0")
        If Val(TextBox22.Text) < 0.0000000000000001 Then TextBox22.Text = "1e-16"
        If Val(TextBox22.Text) > 10000000000000000.0 Then TextBox22.Text = " 1e16"
    End Sub


    Private Sub TextBox22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox22.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' While CheckBox2 is checked, AutoGain has disabled this box, and a change to its text
        ' does not start a recalculation.
        If CheckBox2.Checked = True Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox23_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox23.KeyUp
        If e.KeyCode = Keys.Up Then
            ' Same doubling, halving and tenfold steps as TextBox22.
            TextBox23.Text = Str(Val(TextBox23.Text) * 2)
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox23.Text = Str(Val(TextBox23.Text) * 10)
        ElseIf e.KeyCode = Keys.Down Then
            TextBox23.Text = Str(Val(TextBox23.Text) / 2)
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox23.Text = Str(Val(TextBox23.Text) / 10)
        Else
            ' Other keys are typing: the text stays as typed.
            Exit Sub
        End If
        ' Clamps to 1e-13..1e13, a narrower range than the 1e-16..1e16 used by TextBox22.
        If Val(TextBox23.Text) < 0.0000000000001 Then TextBox23.Text = "1e-13"
        If Val(TextBox23.Text) > 10000000000000.0 Then TextBox23.Text = " 1e13"
    End Sub

    Private Sub TextBox23_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox23.MouseWheel
        ' Same banded wheel stepping as TextBox22, clamped to 1e-13..1e13 at the end.
        If (bStartUpFlg = True) Then Exit Sub
        Dim a As Double
        a = Val(TextBox23.Text)
        If Math.Abs(a) <= 0.0007 Then
            a = a + e.Delta / 12000000
        ElseIf Math.Abs(a) <= 0.007 Then
            a = a + e.Delta / 1200000
            a = CType(10000 * a, Long) * 0.0001
        ElseIf Math.Abs(a) <= 0.07 Then
            a = a + e.Delta / 120000
            a = CType(1000 * a, Long) * 0.001
        ElseIf Math.Abs(a) <= 0.7 Then
            a = a + e.Delta / 12000
            a = CType(100 * a, Long) * 0.01
        ElseIf Math.Abs(a) <= 7 Then
            a = a + e.Delta / 1200
            a = CType(10 * a, Long) * 0.1
        ElseIf Math.Abs(a) <= 70 Then
            a = a + e.Delta / 120
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 700 Then
            a = a + e.Delta / 12
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        TextBox23.Text = Format(a, "0.0e0")
        If Val(TextBox23.Text) < 0.0000000000001 Then TextBox23.Text = "1e-13"
        If Val(TextBox23.Text) > 10000000000000.0 Then TextBox23.Text = " 1e13"
    End Sub

    Private Sub TextBox23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox23.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' Skipped while CheckBox2 is checked, as for TextBox21 and TextBox22.
        If CheckBox2.Checked = True Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox17_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox17.KeyUp
        ' Passes 0.1, 100.0, 0.1 and 1. The wheel handler below uses the same 0.1..100.0 pair.
        TextBox17.Text = KeyUpDownChangeTextData(TextBox17.Text, e.KeyCode, 0.1, 100.0, 0.1, 1)
    End Sub


    Private Sub TextBox17_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox17.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' Recalculates only when one of these eight radio buttons is checked. With any other
        ' selection, an edit here only changes the text, and the value takes effect at the next
        ' recalculation started elsewhere.
        If (RadioButton2.Checked = True) _
            Or (RadioButton5.Checked = True) _
            Or (RadioButton10.Checked = True) _
            Or (RadioButton11.Checked = True) _
            Or (RadioButton12.Checked = True) _
            Or (RadioButton13.Checked = True) _
            Or (RadioButton14.Checked = True) _
            Or (RadioButton22.Checked = True) Then

            CalcAndDisp()
        End If

    End Sub

    Private Sub TextBox17_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox17.MouseWheel
        TextBox17.Text = MouseWheelChangeTextData(TextBox17.Text, e.Delta, 0.1, 100.0)
    End Sub

    Private Sub TextBox21_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox21.KeyUp
        If e.KeyCode = Keys.Up Then
            ' Same doubling, halving and tenfold steps as TextBox22, then the 1e-13..1e13 clamp.
            TextBox21.Text = Str(Val(TextBox21.Text) * 2)
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox21.Text = Str(Val(TextBox21.Text) * 10)
        ElseIf e.KeyCode = Keys.Down Then
            TextBox21.Text = Str(Val(TextBox21.Text) / 2)
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox21.Text = Str(Val(TextBox21.Text) / 10)
        Else
            ' Other keys are typing: the text stays as typed.
            Exit Sub
        End If
        If Val(TextBox21.Text) < 0.0000000000001 Then TextBox21.Text = "1e-13"
        If Val(TextBox21.Text) > 10000000000000.0 Then TextBox21.Text = " 1e13"
    End Sub

    Private Sub TextBox21_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox21.MouseWheel
        ' Same banded wheel stepping as TextBox22 and TextBox23, with the 1e-13..1e13 range.
        If (bStartUpFlg = True) Then Exit Sub
        Dim a As Double
        a = Val(TextBox21.Text)
        If Math.Abs(a) <= 0.0007 Then
            a = a + e.Delta / 12000000
        ElseIf Math.Abs(a) <= 0.007 Then
            a = a + e.Delta / 1200000
            a = CType(10000 * a, Long) * 0.0001
        ElseIf Math.Abs(a) <= 0.07 Then
            a = a + e.Delta / 120000
            a = CType(1000 * a, Long) * 0.001
        ElseIf Math.Abs(a) <= 0.7 Then
            a = a + e.Delta / 12000
            a = CType(100 * a, Long) * 0.01
        ElseIf Math.Abs(a) <= 7 Then
            a = a + e.Delta / 1200
            a = CType(10 * a, Long) * 0.1
        ElseIf Math.Abs(a) <= 70 Then
            a = a + e.Delta / 120
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 700 Then
            a = a + e.Delta / 12
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        TextBox21.Text = Format(a, "0.0e0")
        If Val(TextBox21.Text) < 0.0000000000001 Then TextBox21.Text = "1e-13"
        If Val(TextBox21.Text) > 10000000000000.0 Then TextBox21.Text = " 1e13"

    End Sub

    Private Sub TextBox21_TextChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox21.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        If CheckBox2.Checked = True Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' Passes an empty answer, so unchecking the box always shows the Yes/No prompt.
        AutoGain("")
    End Sub

    ''' <summary>
    ''' sYesNo selects what happens when the box is unchecked: "" shows a Yes/No prompt, "Y" acts as
    ''' Yes, and "N" acts as No. Any other text leaves sel at 0, which is not vbNo, so the code
    ''' takes the Yes path without asking.
    ''' </summary>
    Private Sub AutoGain(ByVal sYesNo As String)
        If (bStartUpFlg = True) Then Exit Sub
        ' When checked, the eight boxes are disabled and keep the values they already hold.
        If CheckBox2.Checked = True Then
            TextBox22.Enabled = False
            TextBox21.Enabled = False
            TextBox23.Enabled = False
            TextBox33.Enabled = False
            TextBox34.Enabled = False
            TextBox35.Enabled = False
            TextBox36.Enabled = False
            TextBox40.Enabled = False

        Else
            Dim sel As Integer ' Absolute or Relative
            If sYesNo = "" Then
                sel = MsgBox("Use Relatve(Y) or Absolute(N)?", MsgBoxStyle.YesNo, "Select")
            End If
            If sYesNo = "Y" Then
                sel = vbYes
            ElseIf sYesNo = "N" Then
                sel = vbNo
            End If

            ' No calls ResetGroughGain. Yes, or any answer other than vbNo, writes "1" into each
            ' of the eight boxes.
            If sel = vbNo Then
                ResetGroughGain()
            Else
                ' Raising bStartUpFlg makes each of the eight TextChanged handlers exit early, so
                ' the eight writes start no recalculation, and the single CalcAndDisp at the end
                ' covers all of them. The flag was False on entry, since the method exits
                ' otherwise, so setting it back to False restores that state.
                bStartUpFlg = True
                TextBox22.Text = "1"
                TextBox21.Text = "1"
                TextBox23.Text = "1"
                TextBox33.Text = "1"
                TextBox34.Text = "1"
                TextBox35.Text = "1"
                TextBox36.Text = "1"
                TextBox40.Text = "1"
                bStartUpFlg = False
            End If
            ' In both branches, the boxes are enabled only after their values have been set.
            TextBox21.Enabled = True
            TextBox22.Enabled = True
            TextBox23.Enabled = True
            TextBox33.Enabled = True
            TextBox34.Enabled = True
            TextBox35.Enabled = True
            TextBox36.Enabled = True
            TextBox40.Enabled = True

        End If
        ' Runs on every path past the guard, whether the box is checked or not.
        CalcAndDisp()
    End Sub

    Private Sub TextBox24_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox24.KeyUp
        ' Passes 0 as the first number, not the 0.001 used by TextBox3 and the boxes like it. The
        ' wheel handler below does the same with 0 and 99.99.
        TextBox24.Text = KeyUpDownChangeTextData(TextBox24.Text, e.KeyCode, 0, 99.99, 0.01, 1)
    End Sub


    Private Sub TextBox24_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox24.MouseWheel
        TextBox24.Text = MouseWheelChangeTextData(TextBox24.Text, e.Delta, 0, 99.99)
    End Sub

    Private Sub TextBox24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox24.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' CheckedChanged fires for both the button that loses the check and the one that gains it.
        ' Testing Checked makes a switch between two buttons recalculate once, not twice.
        If RadioButton4.Checked = True Then CalcAndDisp()

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If (bStartUpFlg = True) Then Exit Sub
        If RadioButton3.Checked = True Then CalcAndDisp()

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If (bStartUpFlg = True) Then Exit Sub
        If RadioButton2.Checked = True Then CalcAndDisp()
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If (bStartUpFlg = True) Then Exit Sub
        If RadioButton5.Checked = True Then CalcAndDisp()

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If (bStartUpFlg = True) Then Exit Sub
        If RadioButton1.Checked = True Then CalcAndDisp()

    End Sub


#End Region

#Region "送信データ作成"

    Private Sub TextBox25_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox25.KeyUp
        If e.KeyCode = Keys.Up Then
            ' Up and Down step by 0.1, and PageUp and PageDown by 10. Limits are left to
            ' TextChanged.
            TextBox25.Text = Str(0.1 + Val(TextBox25.Text))
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox25.Text = Str(10 + Val(TextBox25.Text))
        ElseIf e.KeyCode = Keys.Down Then
            TextBox25.Text = Str(-0.1 + Val(TextBox25.Text))
        ElseIf e.KeyCode = Keys.PageDown Then
            TextBox25.Text = Str(-10 + Val(TextBox25.Text))
        End If
    End Sub

    Private Sub TextBox25_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox25.MouseWheel
        If (bStartUpFlg = True) Then Exit Sub
        Dim a As Double
        a = Val(TextBox25.Text)
        ' Up to 3 in magnitude, a notch adds 0.1 with no rounding. Beyond that, the steps of 1, 10
        ' and 100 and their rounding follow the same bands as TextBox15.
        If Math.Abs(a) <= 3 Then
            a = a + e.Delta / 1200
        ElseIf Math.Abs(a) <= 30 Then
            a = a + e.Delta / 120
            a = CType(a, Long)
        ElseIf Math.Abs(a) <= 300 Then
            a = a + e.Delta / 12
            a = (CType(a, Long) \ 10) * 10
        Else
            a = a + e.Delta / 1.2
            a = (CType(a, Long) \ 100) * 100
        End If
        ' Writes one decimal place, so 2.3 plus one notch becomes "2.4".
        TextBox25.Text = Format(a, "0.0")
    End Sub

    Private Sub TextBox25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox25.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' Clamps to 0..50 and then to 0.9 times TextBox15's value. With TextBox15 at 20, entering
        ' 19 is replaced by Str(18), which is " 18". Each replacement raises TextChanged again,
        ' and the nested call recalculates before this one does.
        If Val(TextBox25.Text) < 0.0 Then TextBox25.Text = "0.0"
        If Val(TextBox25.Text) > 50.0 Then TextBox25.Text = "50"
        ' While TextBox15 stays within its 3..30 range, this cap is at most 27, so it is tighter
        ' than the 50 limit just above.
        If Val(TextBox25.Text) > (0.9 * Val(TextBox15.Text)) Then
            TextBox25.Text = Str(0.9 * Val(TextBox15.Text))
        End If

        Me.Refresh()
        CalcAndDisp()
    End Sub


#End Region

#End Region


#Region "MenuBar"

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click

    End Sub

    Private Sub VersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionToolStripMenuItem.Click

        Dim s As String
        ' Builds the message from lines joined with vbCr and shows it in an OK-only message box.
        s = "V.1.00 2009/12/25"
        s = s & vbCr & "V1.01 2009/12/28 speed up"
        s = s & vbCr & "V2.01 2012/03/08 add several funciotns, speed up"
        s = s & vbCr & "V2.02 2012/03/13 add FFT range, Differential at input of Amp."
        s = s & vbCr & "V2.10 2012/03/19 add Drop File"
        s = s & vbCr & "V2.11 2012/04/03 add Cable refrection"
        s = s & vbCr & "V2.20 2013/07/15 add backing refrection,add overshoot.."
        s = s & vbCr & "V2.21 2013/08/25 modify Drive Duty"
        s = s & vbCr & "V2.22 2017/05/25 modify Receive Only"
        s = s & vbCr & "CopyRight : Example Sonics Co.,Ltd."
        s = s & vbCr & "　1-1 Example-machi Example-shi Japan"
        MsgBox(s, MsgBoxStyle.OkOnly, "Version")

    End Sub

#End Region

    Private Sub DataSave(ByVal Index As String)
        ' Forwards to the two-argument overload, with "" as the second argument.
        DataSave(Index, "")
    End Sub

    Private Sub DataOpen(ByVal Index As String)
        ' Forwards to the two-argument overload, with "" as the second argument.
        DataOpen(Index, "")
    End Sub

End Class
