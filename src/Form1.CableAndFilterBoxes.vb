' Handles the form's controls for receiver-cable delay and reflection values, amplifier/cable
' filter limits, and several other numeric settings, plus menu items that load or save data
' through DataOpen and DataSave. Each numeric box can be stepped with the keyboard or mouse wheel
' and is held within a range, and its TextChanged handler calls CalcAndDisp only when the check
' box for its group is checked. bStartUpFlg is the shared guard: handlers return at once while it
' is True. The two input dialogs set it while they rewrite several controls, then clear it and
' call CalcAndDisp once. Paired check boxes and menu items mirror each other's checked state.
Imports System.Net.Sockets

Imports System.Runtime.InteropServices

Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks for "delay : ra : rt", prefilled from TextBox51, TextBox50 and TextBox49. Input without
    ''' at least two colons is ignored entirely. Otherwise the three pieces are validated, and the
    ''' boxes and check state change only if all checks pass.
    ''' </summary>
    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click

        Dim sDelay As String
        Dim value As String = ""
        Dim retVal As String = ""


        Dim sAmpRef As String

        value = TextBox51.Text + " : " + TextBox50.Text + " : " + TextBox49.Text
        retVal = InputBox("Please input Receiver Cable Data as" + vbLf + _
                           " delay: ra : rt" + vbLf + _
                           "ra= refrection at Amprefire" + vbLf + _
                           "rt=refrection at Transducer" + vbLf + _
                          "50ohm1m==4.7nS", "Rcv. Cable", value)
        ' A cancelled or emptied box, or one without two colons, changes nothing.
        If Len(retVal) = 0 Or UBound(Split(retVal, ":")) < 2 Then


        Else

            ' The text is cut at each colon in turn. For "4.7 : 0.2 : -0.1", sDelay is "4.7 ",
            ' sAmpRef is " 0.2 " and retVal ends as " -0.1". With a third colon, retVal keeps that
            ' colon and the numeric check below fails.
            sDelay = Mid(retVal, 1, InStr(retVal, ":") - 1)
            retVal = Mid(retVal, InStr(retVal, ":") + 1)
            sAmpRef = Mid(retVal, 1, InStr(retVal, ":") - 1)
            retVal = Mid(retVal, InStr(retVal, ":") + 1)


            If IsNumeric(sDelay) And IsNumeric(sAmpRef) And IsNumeric(retVal) Then
                ' Both reflection values must be strictly between -1 and 1. For example, 1 or -1.2
                ' brings up the warning and leaves the boxes unchanged. The delay has no range
                ' check here.
                If Math.Abs(Val(sAmpRef)) >= 1 Or Math.Abs(Val(retVal)) >= 1 Then
                    MsgBox("-1 < [Refrect values] <1  !", MsgBoxStyle.Exclamation, "caution")
                Else


                    ' Trim strips the spaces that sit around the colons in the entered text.
                    TextBox51.Text = Trim(sDelay)
                    TextBox50.Text = Trim(sAmpRef)
                    TextBox49.Text = Trim(retVal)

                    ' While set, the TextChanged handlers of these three boxes and
                    ' CheckBox29_CheckedChanged return at once. Without it, each assignment would
                    ' call CalcAndDisp, and CheckBox29's handler would rewrite the menu check.
                    bStartUpFlg = True


                    ' The same Yes/No question is asked whether or not the item is checked. After
                    ' it, the answer alone decides the menu check: Yes leaves or makes it checked,
                    ' and No leaves or makes it unchecked.
                    If ToolStripMenuItem20.Checked = True Then
                        If MsgBox("UseRcv. Cable?", MsgBoxStyle.YesNo, "select") = MsgBoxResult.No Then

                            ToolStripMenuItem20.Checked = False

                        End If

                    Else

                        If MsgBox("UseRcv. Cable?", MsgBoxStyle.YesNo, "select") = MsgBoxResult.Yes Then
                            ToolStripMenuItem20.Checked = True

                        End If
                    End If

                    ' CheckBox29 is set to match the menu item. Because the flag is still set, its
                    ' handler does not echo the change back.
                    If ToolStripMenuItem20.Checked = True Then
                        CheckBox29.Checked = True
                    Else
                        CheckBox29.Checked = False
                    End If
                End If
            End If

            ' Runs for any input that had two colons, including non-numeric or out-of-range
            ' values. In those cases the display is recomputed from unchanged values.
            bStartUpFlg = False
            CalcAndDisp()

        End If
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        DataOpen("STATUS")
    End Sub

    ''' <summary>
    ''' Toggles the menu check. Either way bRcvDataAvalable is cleared. Ignored while bStartUpFlg is
    ''' set.
    ''' </summary>
    Private Sub ReceveOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReceveOnlyToolStripMenuItem.Click
        If bStartUpFlg Then Exit Sub
        If ReceveOnlyToolStripMenuItem.Checked = True Then

            ReceveOnlyToolStripMenuItem.Checked = False
            bRcvDataAvalable = False
        Else
            ReceveOnlyToolStripMenuItem.Checked = True
            bRcvDataAvalable = False
        End If


    End Sub

    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click
        DataSave("AMP")

    End Sub

    ''' <summary>
    ''' The helper gets the current text, the key code and the bounds 0.01 and 99.99 with two step
    ''' values. Its returned string replaces the text, which raises TextChanged.
    ''' </summary>
    Private Sub TextBox46_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox46.KeyUp


        TextBox46.Text = KeyUpDownChangeTextData(TextBox46.Text, e.KeyCode, 0.01, 99.99, 0.01, 1)

    End Sub

    Private Sub TextBox46_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox46.MouseWheel
        TextBox46.Text = MouseWheelChangeTextData(TextBox46.Text, e.Delta, 0.01, 99.99)

    End Sub

    ''' <summary>
    ''' TextBox46, TextBox47 and TextBox48 recompute only while CheckBox28 is checked. TextBox51,
    ''' TextBox50 and TextBox49 depend on CheckBox29 instead.
    ''' </summary>
    Private Sub TextBox46_TextChanged(sender As Object, e As EventArgs) Handles TextBox46.TextChanged
        If bStartUpFlg Then Exit Sub

        If CheckBox28.Checked Then
            CalcAndDisp()
        End If
    End Sub

    ''' <summary>
    ''' TextBox51 holds the cable delay written by the receiver-cable dialog and uses the same 0.01
    ''' to 99.99 bounds as TextBox46.
    ''' </summary>
    Private Sub TextBox51_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox51.KeyUp

        TextBox51.Text = KeyUpDownChangeTextData(TextBox51.Text, e.KeyCode, 0.01, 99.99, 0.01, 1)
    End Sub

    Private Sub TextBox51_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox51.MouseWheel
        TextBox51.Text = MouseWheelChangeTextData(TextBox51.Text, e.Delta, 0.01, 99.99)
    End Sub

    Private Sub TextBox51_TextChanged(sender As Object, e As EventArgs) Handles TextBox51.TextChanged
        If bStartUpFlg Then Exit Sub

        If CheckBox29.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox47_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox47.KeyUp

        ' The -0.99 to 0.99 bounds used here and for TextBox48, TextBox49 and TextBox50 stay
        ' inside the strictly-below-1 magnitude that the cable dialog requires.
        TextBox47.Text = KeyUpDownChangeTextData(TextBox47.Text, e.KeyCode, -0.99, 0.99, 0.01, 0.1)
    End Sub

    Private Sub TextBox47_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox47.MouseWheel
        TextBox47.Text = MouseWheelChangeTextData(TextBox47.Text, e.Delta, -0.99, 0.99)
    End Sub

    Private Sub TextBox47_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox47.TextChanged

        If bStartUpFlg Then Exit Sub

        If CheckBox28.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox48_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox48_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox48.KeyUp

        TextBox48.Text = KeyUpDownChangeTextData(TextBox48.Text, e.KeyCode, -0.99, 0.99, 0.01, 0.1)
    End Sub

    Private Sub TextBox48_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox48.MouseWheel
        TextBox48.Text = MouseWheelChangeTextData(TextBox48.Text, e.Delta, -0.99, 0.99)
    End Sub

    Private Sub TextBox48_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox48.TextChanged
        If bStartUpFlg Then Exit Sub

        If CheckBox28.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox49_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox49_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox49.KeyUp

        TextBox49.Text = KeyUpDownChangeTextData(TextBox49.Text, e.KeyCode, -0.99, 0.99, 0.01, 0.1)
    End Sub

    Private Sub TextBox49_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox49.MouseWheel
        TextBox49.Text = MouseWheelChangeTextData(TextBox49.Text, e.Delta, -0.99, 0.99)
    End Sub

    Private Sub TextBox49_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox49.TextChanged
        If bStartUpFlg Then Exit Sub

        If CheckBox29.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox50_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox50_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox50.KeyUp

        TextBox50.Text = KeyUpDownChangeTextData(TextBox50.Text, e.KeyCode, -0.99, 0.99, 0.01, 0.1)

    End Sub

    Private Sub TextBox50_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox50.MouseWheel
        TextBox50.Text = MouseWheelChangeTextData(TextBox50.Text, e.Delta, -0.99, 0.99)

    End Sub

    Private Sub TextBox50_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox50.TextChanged
        If bStartUpFlg Then Exit Sub

        If CheckBox29.Checked Then
            CalcAndDisp()
        End If
    End Sub

    ''' <summary>
    ''' Up and Down step by 1, and PageUp and Keys.Next (Page Down) step by 10, with no bounds. Str
    ''' puts a leading space before non-negative results, which Val reads back without trouble.
    ''' </summary>
    Private Sub TextBox52_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox52.KeyUp
        If e.KeyCode = Keys.Up Then
            TextBox52.Text = Str(1 + Val(TextBox52.Text))
        ElseIf e.KeyCode = Keys.PageUp Then
            TextBox52.Text = Str(10 + Val(TextBox52.Text))

        ElseIf e.KeyCode = Keys.Down Then
            TextBox52.Text = Str(-1 + Val(TextBox52.Text))
        ElseIf e.KeyCode = Keys.Next Then
            TextBox52.Text = Str(-10 + Val(TextBox52.Text))
        End If
    End Sub

    Private Sub TextBox26_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox26.MouseWheel
        ' A wheel notch reports a Delta of 120, so each notch changes the value by exactly 1. For
        ' example, a Delta of -240 lowers 7 to 5.
        TextBox26.Text = Str(Val(TextBox26.Text) + e.Delta / 120)
    End Sub


    Private Sub TextBox52_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox52.MouseWheel
        TextBox52.Text = Str(Val(TextBox52.Text) + e.Delta / 120)
    End Sub

    Private Sub TextBox52_TextChanged(sender As Object, e As EventArgs) Handles TextBox52.TextChanged
        If bStartUpFlg Then Exit Sub
        ' Unlike most boxes here, TextBox52 recomputes on every change, with no enabling check
        ' box.
        CalcAndDisp()

    End Sub

    ''' <summary>
    ''' ToolStripMenuItem37 follows CheckBox22, then the display is recomputed.
    ''' </summary>
    Private Sub CheckBox22_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox22.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox22.Checked Then
            ToolStripMenuItem37.Checked = True
        Else
            ToolStripMenuItem37.Checked = False
        End If
        CalcAndDisp()
    End Sub

    Private Sub CheckBox23_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox23.CheckedChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub CheckBox24_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox24.CheckedChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox53_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox53.KeyUp
        ' Other keys are typing: the text stays as typed.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down And e.KeyCode <> Keys.PageUp And e.KeyCode <> Keys.PageDown Then Exit Sub
        ' Up and Down step by 0.01; PageUp and PageDown step by 0.1.
        If e.KeyCode = Keys.Up Then
            TextBox53.Text = Str(Val(TextBox53.Text) + 0.01)
        End If
        If e.KeyCode = Keys.Down Then
            TextBox53.Text = Str(Val(TextBox53.Text) - 0.01)
        End If
        If e.KeyCode = Keys.PageUp Then
            TextBox53.Text = Str(Val(TextBox53.Text) + 0.1)
        End If
        If e.KeyCode = Keys.PageDown Then
            TextBox53.Text = Str(Val(TextBox53.Text) - 0.1)
        End If

        ' Clamps the value to 0.01..99.99 after a step key. The lower limit keeps this value
        ' above zero.
        If Val(TextBox53.Text) < 0.01 Then
            TextBox53.Text = "0.01"
        End If
        If Val(TextBox53.Text) > 99.99 Then
            TextBox53.Text = "99.99"
        End If
    End Sub

    Private Sub TextBox53_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox53.MouseWheel
        ' Delta/12000 gives 0.01 per 120-unit notch. For example, 0.05 with two notches down
        ' (Delta -240) becomes 0.03 and stays above the 0.01 floor. The Double is assigned to Text
        ' directly, so it carries no leading space.
        TextBox53.Text = Val(TextBox53.Text) + e.Delta / 12000
        If Val(TextBox53.Text) < 0.01 Then
            TextBox53.Text = "0.01"
        End If
        If Val(TextBox53.Text) > 99.99 Then
            TextBox53.Text = "99.99"
        End If
    End Sub

    Private Sub TextBox53_TextChanged(sender As Object, e As EventArgs) Handles TextBox53.TextChanged
        If bStartUpFlg Then Exit Sub
        ' CheckBox25 gates TextBox53, CheckBox26 gates TextBox54, and CheckBox27 gates TextBox55
        ' and RadioButton26 through RadioButton29.
        If CheckBox25.Checked Then
            CalcAndDisp()
        End If

    End Sub

    Private Sub GroupBox5_Enter(sender As Object, e As EventArgs) Handles GroupBox5.Enter

    End Sub

    Private Sub CheckBox25_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox25.CheckedChanged
        If bStartUpFlg Then Exit Sub
        ' ToolStripMenuItem22 stays checked while either filter check box is checked, so it is
        ' cleared only when both are off.
        If CheckBox25.Checked Or CheckBox26.Checked Then
            ToolStripMenuItem22.Checked = True
        Else
            ToolStripMenuItem22.Checked = False
        End If
        CalcAndDisp()
    End Sub

    Private Sub TextBox54_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox54.KeyUp
        If e.KeyCode = Keys.Up Then
            TextBox54.Text = Str(Val(TextBox54.Text) + 0.01)
        End If
        If e.KeyCode = Keys.Down Then
            TextBox54.Text = Str(Val(TextBox54.Text) - 0.01)
        End If
        If e.KeyCode = Keys.PageUp Then
            TextBox54.Text = Str(Val(TextBox54.Text) + 0.1)
        End If
        If e.KeyCode = Keys.PageDown Then
            TextBox54.Text = Str(Val(TextBox54.Text) - 0.1)
        End If

        ' The floor here is 0.00, not the 0.01 used for TextBox53, so this value can reach zero.
        ' The upper limit is 99.99 on this path.
        If Val(TextBox54.Text) < 0.0 Then
            TextBox54.Text = "0.00"
        End If
        If Val(TextBox54.Text) > 99.99 Then
            TextBox54.Text = "99.99"
        End If
    End Sub

    Private Sub TextBox54_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox54.MouseWheel
        TextBox54.Text = Val(TextBox54.Text) + e.Delta / 12000
        If Val(TextBox54.Text) < 0.0 Then
            TextBox54.Text = "0.00"
        End If
        If Val(TextBox54.Text) > 99.99 Then
            TextBox54.Text = "99.99"
        End If
    End Sub

    Private Sub TextBox54_TextChanged(sender As Object, e As EventArgs) Handles TextBox54.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox26.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox55_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox55.KeyUp
        If e.KeyCode = Keys.Up Then
            TextBox55.Text = Str(Val(TextBox55.Text) + 0.01)
        End If
        If e.KeyCode = Keys.Down Then
            TextBox55.Text = Str(Val(TextBox55.Text) - 0.01)
        End If
        If e.KeyCode = Keys.PageUp Then
            TextBox55.Text = Str(Val(TextBox55.Text) + 0.1)
        End If
        If e.KeyCode = Keys.PageDown Then
            TextBox55.Text = Str(Val(TextBox55.Text) - 0.1)
        End If

        ' TextBox55 is held to 0 through 9.99 on both the key and wheel paths.
        If Val(TextBox55.Text) < 0 Then
            TextBox55.Text = "0"
        End If
        If Val(TextBox55.Text) > 9.99 Then
            TextBox55.Text = "9.99"
        End If
    End Sub

    Private Sub TextBox55_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox55.MouseWheel
        TextBox55.Text = Val(TextBox55.Text) + e.Delta / 12000
        If Val(TextBox55.Text) < 0 Then
            TextBox55.Text = "0"
        End If
        If Val(TextBox55.Text) > 9.99 Then
            TextBox55.Text = "9.99"
        End If

    End Sub

    Private Sub TextBox55_TextChanged(sender As Object, e As EventArgs) Handles TextBox55.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox27.Checked Then
            CalcAndDisp()
        End If
    End Sub

    ''' <summary>
    ''' Each of these radio buttons triggers a recompute only while CheckBox27 is checked.
    ''' </summary>
    Private Sub RadioButton29_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton29.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox27.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub RadioButton28_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton28.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox27.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub RadioButton27_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton27.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox27.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub RadioButton26_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton26.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox27.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub CheckBox27_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox27.CheckedChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub CheckBox26_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox26.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox25.Checked Or CheckBox26.Checked Then
            ToolStripMenuItem22.Checked = True
        Else
            ToolStripMenuItem22.Checked = False
        End If
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Asks for "low : high" prefilled from TextBox54 and TextBox53. Unlike the cable dialog, this
    ''' handler does nothing while bStartUpFlg is set, and it recomputes only when the input passes
    ''' every check.
    ''' </summary>
    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click
        If bStartUpFlg Then Exit Sub
        Dim value As String = ""
        Dim retVal As String = ""
        Dim str1 As String


        value = TextBox54.Text + " : " + TextBox53.Text
        retVal = InputBox("Please input Band Width of Amplifire/Cable" + vbLf + _
                           " Low Limit: High Limit" + vbLf + _
                             "in CR constant" + vbLf + _
                            "value= 0.00...9.99" + vbLf + _
                           "50ohm1m==95pF" + vbLf + _
                          "0.159 = Base Frequency", "Amp Filter", value)
        ' A cancelled or emptied box, or one without a colon, changes nothing.
        If Len(retVal) = 0 Or InStr(retVal, ":") = 0 Then


        Else

            ' Only the first colon splits the text. For "0.02 : 0.5", str1 is "0.02 " and retVal
            ' is " 0.5". Any further colon stays in retVal, so the numeric check fails and nothing
            ' changes.
            str1 = Mid(retVal, 1, InStr(retVal, ":") - 1)
            retVal = Mid(retVal, InStr(retVal, ":") + 1)

            If IsNumeric(str1) And IsNumeric(retVal) Then
                ' Both limits must lie in 0 through 9.99, a narrower top than the 99.99 the key
                ' and wheel handlers allow.
                If Val(str1) < 0.0 Or Val(retVal) < 0.0 Or Val(str1) > 9.99 Or Val(retVal) > 9.99 Then
                    MsgBox("value should be 0.00....9.99 !", MsgBoxStyle.Exclamation, "caution")
                    Exit Sub
                End If

                ' Low must be strictly below high. For example, "0.5 : 0.5" or "0.6 : 0.5" is
                ' refused and the boxes keep their old text.
                If Val(str1) >= Val(retVal) Then
                    MsgBox("Low < High limit!! !", MsgBoxStyle.Exclamation, "caution")
                    Exit Sub
                End If

                TextBox54.Text = Trim(str1)
                TextBox53.Text = Trim(retVal)

                ' Suppresses CheckBox25 and CheckBox26 handlers, which would otherwise each
                ' recompute the menu check and call CalcAndDisp.
                bStartUpFlg = True
                ' Both branches end with the two filter check boxes and the menu item all matching
                ' the Yes/No answer. Yes turns all three on, and No turns all three off.
                If ToolStripMenuItem22.Checked = True Then
                    CheckBox25.Checked = True
                    CheckBox26.Checked = True
                    If MsgBox("Use Filter?", MsgBoxStyle.YesNo, "select") = MsgBoxResult.No Then
                        ToolStripMenuItem22.Checked = False
                        CheckBox25.Checked = False
                        CheckBox26.Checked = False

                    End If

                Else
                    CheckBox25.Checked = False
                    CheckBox26.Checked = False
                    If MsgBox("Use Filter?", MsgBoxStyle.YesNo, "select") = MsgBoxResult.Yes Then
                        CheckBox25.Checked = True
                        CheckBox26.Checked = True
                        ToolStripMenuItem22.Checked = True


                    End If

                End If
                bStartUpFlg = False
                CalcAndDisp()
            End If
        End If
    End Sub

    Private Sub RadioButton24_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton24.CheckedChanged

    End Sub

    Private Sub RadioButton25_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton25.CheckedChanged

    End Sub

    Private Sub CheckBox28_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox28.CheckedChanged
        If bStartUpFlg Then Exit Sub
        ' CheckBox28 drives ToolStripMenuItem19, and CheckBox29 below drives ToolStripMenuItem20.
        ' The cable dialog sets CheckBox29 under bStartUpFlg, so the two updates do not chase each
        ' other.
        If CheckBox28.Checked Then
            ToolStripMenuItem19.Checked = True

        Else
            ToolStripMenuItem19.Checked = False
        End If
        CalcAndDisp()
    End Sub

    Private Sub CheckBox29_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox29.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox29.Checked Then
            ToolStripMenuItem20.Checked = True

        Else
            ToolStripMenuItem20.Checked = False
        End If
        CalcAndDisp()
    End Sub

    Private Sub CheckBox30_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox30.CheckedChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox56_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox56.KeyUp

        ' TextBox56 is bounded 0 to 0.99 and recomputes only while CheckBox30 is checked.
        TextBox56.Text = KeyUpDownChangeTextData(TextBox56.Text, e.KeyCode, 0, 0.99, 0.01, 0.1)
    End Sub

    Private Sub TextBox56_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox56.MouseWheel

        TextBox56.Text = MouseWheelChangeTextData(TextBox56.Text, e.Delta, 0, 0.99)
    End Sub

    Private Sub TextBox56_TextChanged(sender As Object, e As EventArgs) Handles TextBox56.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox30.Checked Then
            CalcAndDisp()
        End If
    End Sub

    ''' <summary>
    ''' Works in a Double, clamps to 0 through 0.99, then formats with two decimals. For example,
    ''' 0.985 plus one notch is 0.995, which is clamped to 0.99 and shown as "0.99". The string
    ''' ".99" converts to the Double 0.99.
    ''' </summary>
    Private Sub TextBox57_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox57.MouseWheel
        Dim dValue As Double
        dValue = Val(TextBox57.Text)
        dValue = dValue + (e.Delta / 12000)
        If dValue < 0.0 Then
            dValue = 0.0
        End If
        If dValue > 0.99 Then
            dValue = ".99"
        End If
        TextBox57.Text = Format(dValue, "0.00")
    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        ' The flag is set before DataOpen runs, so it is already True during the "REC2K" load.
        bLoaded2Kdata = True
        DataOpen("REC2K")

    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click

        DataOpen("CnvREC2K")
    End Sub


    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        DataOpen("AMP")
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        ' mode is assigned before Show so the form has it when it opens.
        Form4.mode = "Window"
        Form4.Show()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
    End Sub

    Private Sub PwRStandardSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PwRStandardSToolStripMenuItem.Click
        DataOpen("PULSER")
        ' After the "PULSER" load, RadioButton6 is selected only if ExtFileLoaded was set and the
        ' button is not already checked.
        If ExtFileLoaded = True And RadioButton6.Checked = False Then
            RadioButton6.Checked = True
        End If

    End Sub

    Private Sub AgilentAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgilentAToolStripMenuItem.Click
        'PULSERA.CSV読み込み
        DataOpen("PULSERA")
        If ExtFileLoaded = True And RadioButton6.Checked = False Then
            RadioButton6.Checked = True
        End If

    End Sub

    Private Sub CheckDataKToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckDataKToolStripMenuItem.Click

        ' The message box shows the string that CheckDataA returns.
        MsgBox(CheckDataA(), MsgBoxStyle.Information, "Check Data Result")
    End Sub


    Private Sub TextBox60_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox60.KeyUp
        ' TextBox60 through TextBox63 share the bounds 0.00001 to 200 and recompute only while
        ' CheckBox31 is checked.
        TextBox60.Text = KeyUpDownChangeTextData(TextBox60.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub

    Private Sub TextBox60_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox60.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' TextBox60's Left is added to GroupBox5's Left, placing the list's right edge 2
            ' pixels left of the box. The top is 10 pixels below the box's bottom, using the box's
            ' Top alone.
            ListBox3.Left = GroupBox5.Left + TextBox60.Left - ListBox3.Width - 2
            ListBox3.Top = TextBox60.Top + TextBox60.Height + 10
            ' Each double-click resets TimerOflistbox3 to 20 and runs Timer1 at 1500 ms.
            ' CurrentItemforList3 records which box opened the list.
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox60"

        End If
    End Sub

    Private Sub TextBox60_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox60.MouseWheel
        TextBox60.Text = MouseWheelChangeTextData(TextBox60.Text, e.Delta, 0.00001, 200)
    End Sub

    Private Sub TextBox60_TextChanged(sender As Object, e As EventArgs) Handles TextBox60.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox31.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox61_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox61.KeyUp
        TextBox61.Text = KeyUpDownChangeTextData(TextBox61.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub

    Private Sub TextBox61_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox61.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Same placement as for TextBox60: right edge 2 pixels left of TextBox61, top 10
            ' pixels below it.
            ListBox3.Left = GroupBox5.Left + TextBox61.Left - ListBox3.Width - 2
            ListBox3.Top = TextBox61.Top + TextBox61.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox61"

        End If
    End Sub

    Private Sub TextBox61_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox61.MouseWheel
        TextBox61.Text = MouseWheelChangeTextData(TextBox61.Text, e.Delta, 0.00001, 200)
    End Sub

    Private Sub TextBox61_TextChanged(sender As Object, e As EventArgs) Handles TextBox61.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox31.Checked Then
            CalcAndDisp()
        End If
    End Sub

    Private Sub TextBox62_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyUp
        TextBox62.Text = KeyUpDownChangeTextData(TextBox62.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub

    Private Sub TextBox62_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox62.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Same placement as for TextBox60, relative to TextBox62.
            ListBox3.Left = GroupBox5.Left + TextBox62.Left - ListBox3.Width - 2
            ListBox3.Top = TextBox62.Top + TextBox62.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox62"

        End If
    End Sub

    Private Sub TextBox62_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox62.MouseWheel
        TextBox62.Text = MouseWheelChangeTextData(TextBox62.Text, e.Delta, 0.00001, 200)
    End Sub

    Private Sub TextBox62_TextChanged(sender As Object, e As EventArgs) Handles TextBox62.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox31.Checked Then
            CalcAndDisp()
        End If
    End Sub

    ''' <summary>
    ''' CheckBox31 enables or disables all four boxes together, so they cannot be edited while their
    ''' group is off.
    ''' </summary>
    Private Sub CheckBox31_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox31.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox31.Checked Then
            TextBox60.Enabled = True
            TextBox61.Enabled = True
            TextBox62.Enabled = True
            TextBox63.Enabled = True
        Else
            TextBox60.Enabled = False
            TextBox61.Enabled = False
            TextBox62.Enabled = False
            TextBox63.Enabled = False

        End If
        CalcAndDisp()
    End Sub

    Private Sub TextBox42_TextChanged(sender As Object, e As EventArgs) Handles TextBox42.TextChanged

    End Sub


    Private Sub TextBox63_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox63.KeyUp
        TextBox63.Text = KeyUpDownChangeTextData(TextBox63.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub

    Private Sub TextBox63_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox63.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Same placement as for TextBox60, with CurrentItemforList3 set to "TextBox63".
            ListBox3.Left = GroupBox5.Left + TextBox63.Left - ListBox3.Width - 2
            ListBox3.Top = TextBox63.Top + TextBox63.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox63"

        End If
    End Sub


End Class
