' Event handlers for the pulser and crystal simulation options. Most options are a check box
' paired with a menu item, and many have numeric text boxes that change by typing, by arrow or
' page keys, or by the mouse wheel. A menu click asks a Yes/No question and sets the menu item and
' its check box together. Where its handler is shown, the check box's CheckedChanged mirrors its
' state back onto the menu item and calls CalcAndDisp, so the recalculation runs through the check
' box and not the menu. Each handler that calls CalcAndDisp first returns while bStartUpFlg is
' True, so code can set controls without starting a recalculation. The ListBox5 pop-up opens
' beside TextBox43 and hides itself after a Timer2 countdown, and ListBox3 is opened the same way
' from TextBox77.
Imports System.Drawing.Drawing2D

Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "イベント処理"

    ''' <summary>
    ''' A left double-click opens ListBox5 so that it overlaps TextBox43's bottom-right corner by 10
    ''' pixels. It also starts the auto-hide countdown of 20 Timer2 ticks at 1500 ms, so the list
    ''' closes after about 30 seconds unless the wheel or a selection change restarts the count.
    ''' </summary>
    Private Sub TextBox43_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox43.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ListBox5.Left = TextBox43.Left + TextBox43.Width - 10
            ListBox5.Top = TextBox43.Top + TextBox43.Height - 10
            TimerOflistbox5 = 20

            ListBox5.Show()
            Timer2.Enabled = True
            Timer2.Interval = 1500
            ' Records which text box opened the list. SetTextBox43 writes to TextBox43 whatever
            ' this value holds.
            CurrentItemforList5 = "TextBox43"
        End If
    End Sub

    Private Sub TextBox43_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox43.TextChanged


    End Sub

    ''' <summary>
    ''' A single click inserts the selected entry into TextBox43. A double-click closes the list and
    ''' stops the countdown.
    ''' </summary>
    Private Sub ListBox5_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox5.MouseClick
        SetTextBox43()
    End Sub

    Private Sub ListBox5_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox5.MouseDoubleClick
        ListBox5.Hide()
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Scrolling restarts the 20-tick countdown, so the list stays open while it is in use.
    ''' </summary>
    Private Sub ListBox5_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox5.MouseWheel
        TimerOflistbox5 = 20
    End Sub

    Private Sub ListBox5_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListBox5.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Each 1500 ms tick takes one from the countdown. When it reaches zero the list hides and
    ''' Timer2 stops until the next double-click on TextBox43.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        TimerOflistbox5 = TimerOflistbox5 - 1
        If TimerOflistbox5 = 0 Then
            ListBox5.Hide()
            Timer2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Moving the selection also restarts the countdown from 20.
    ''' </summary>
    Private Sub ListBox5_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles ListBox5.SelectedValueChanged
        TimerOflistbox5 = 20
    End Sub
    ''' <summary>
    ''' Appends the selected entry's text, up to and including its first comma, followed by a line
    ''' break. For "abc,def" it appends "abc," and a new line. An entry with no comma makes InStr
    ''' return 0, so Mid returns an empty string and only the line break is added. Entries whose
    ''' text starts with "-" are not inserted.
    ''' </summary>
    Private Sub SetTextBox43()

        Dim selectitem As String

        If ListBox5.SelectedItem <> Nothing And Mid(ListBox5.SelectedItem, 1, 1) <> "-" Then

            selectitem = ListBox5.SelectedItem

            If (Mid(selectitem, 1, 1) = "-") Then Exit Sub

            TextBox43.Text += Mid(selectitem, 1, InStr(selectitem, ",")) + vbCrLf
        End If

    End Sub

    ''' <summary>
    ''' The relabel runs before the startup check, so the captions of CheckBox25 and CheckBox26
    ''' follow CheckBox35 even while bStartUpFlg is set.
    ''' </summary>
    Private Sub CheckBox35_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBox35.CheckedChanged

        CheckBox35Changed()

        If bStartUpFlg = True Then Exit Sub

        ' ToolStripMenuItem22 is checked when either filter box (CheckBox25 or CheckBox26) is on,
        ' and unchecked only when both are off.
        If CheckBox25.Checked = True Or CheckBox26.Checked = True Then
            ToolStripMenuItem22.Checked = True
        Else
            ToolStripMenuItem22.Checked = False
        End If

        CalcAndDisp()

    End Sub

    Private Sub CheckBox35Changed()
        ' Checked selects the FFT filter captions; unchecked selects the RC low-pass and CR
        ' high-pass captions.
        If CheckBox35.Checked = True Then
            CheckBox25.Text = "FFT LP Fil."
            CheckBox26.Text = "FFT HP Fil."
        Else
            CheckBox25.Text = "RC LP Fil."
            CheckBox26.Text = "CR HP Fil."
        End If
    End Sub

    ''' <summary>
    ''' Same menu sync and recalculation as CheckBox35, but with no caption change.
    ''' </summary>
    Private Sub CheckBox36_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBox36.CheckedChanged

        If bStartUpFlg = True Then Exit Sub

        If CheckBox25.Checked = True Or CheckBox26.Checked = True Then
            ToolStripMenuItem22.Checked = True
        Else
            ToolStripMenuItem22.Checked = False
        End If

        CalcAndDisp()

    End Sub

    ''' <summary>
    ''' Cancel or an empty entry returns an empty string and exits. Non-numeric input exits with no
    ''' message. Only a numeric value outside -0.5...0.5 gets a warning.
    ''' </summary>
    Private Sub ToolStripMenuItem32_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem32.Click
        Dim result As String
        If bStartUpFlg = True Then Exit Sub

        result = InputBox("Please input Asymetric value of wave shape form Pulser" + vbLf + "value=-0.5...0.5", "Pulser Asymetric", TextBox71.Text)
        If Len(result) = 0 Then Exit Sub

        If IsNumeric(result) = False Then Exit Sub

        If Val(result) < -0.5 Or Val(result) > 0.5 Then
            MsgBox("value should be -0.5....+0.5 !", MsgBoxStyle.Exclamation, "caution")
            Exit Sub
        End If

        ' For example, "0.237" becomes "0.24". This assignment comes before bStartUpFlg is raised.
        ' If the text actually changes, TextBox71_TextChanged runs CalcAndDisp here as well as at
        ' the end.
        TextBox71.Text = Format(Val(result), "0.00")

        ' The flag stays True while the Yes/No question sets the menu check, so any handler that
        ' tests it does nothing. CalcAndDisp then runs once with the final state.
        bStartUpFlg = True
        ' No unchecks a checked item and Yes checks an unchecked one. The other two answers leave
        ' the state as it was.
        If ToolStripMenuItem32.Checked = True Then
            If MsgBox("Use asymmetric?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem32.Checked = False
            End If
        Else
            If MsgBox("Use  asymmetric?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem32.Checked = True
            End If
        End If
        bStartUpFlg = False


        CalcAndDisp()
    End Sub

    Private Sub TextBox71_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox71.KeyUp
        ' Passes the same -0.5...0.5 limits that the asymmetry dialog enforces.
        TextBox71.Text = KeyUpDownChangeTextData(TextBox71.Text, e.KeyCode, -0.5, 0.5, 0.01, 1.0)
    End Sub

    Private Sub TextBox71_MouseWheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox71.MouseWheel
        TextBox71.Text = MouseWheelChangeTextData(TextBox71.Text, e.Delta, -0.5, 0.5)

    End Sub

    ''' <summary>
    ''' Every text change, typed or stepped, recalculates. No check box gates this one.
    ''' </summary>
    Private Sub TextBox71_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox71.TextChanged

        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()

    End Sub

    ''' <summary>
    ''' Keeps ToolStripMenuItem33 in step with the box, then recalculates.
    ''' </summary>
    Private Sub CheckBox37_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox37.CheckedChanged

        If bStartUpFlg = True Then Exit Sub

        If CheckBox37.Checked = True Then
            ToolStripMenuItem33.Checked = True
        Else
            ToolStripMenuItem33.Checked = False
        End If

        CalcAndDisp()

    End Sub

    ''' <summary>
    ''' Setting CheckBox37 raises CheckBox37_CheckedChanged, which does the recalculation. If the
    ''' answer keeps the current state, Checked does not change, so no event fires and nothing is
    ''' recalculated.
    ''' </summary>
    Private Sub ToolStripMenuItem33_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem33.Click

        If ToolStripMenuItem33.Checked = True Then
            If MsgBox("Integrate Sound Source?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem33.Checked = False
                CheckBox37.Checked = False
            End If
        Else
            If MsgBox("Integrate Sound Source?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem33.Checked = True
                CheckBox37.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for under/over shoot. Changing CheckBox38 recalculates through
    ''' CheckBox38_CheckedChanged.
    ''' </summary>
    Private Sub ToolStripMenuItem34_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem34.Click

        If ToolStripMenuItem34.Checked = True Then
            If MsgBox("Add Under/Over shoot?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem34.Checked = False
                CheckBox38.Checked = False
            End If
        Else
            If MsgBox("Add Under/Over shoot?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem34.Checked = True
                CheckBox38.Checked = True
            End If
        End If


    End Sub

    Private Sub CheckBox38_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox38.CheckedChanged

        If bStartUpFlg = True Then Exit Sub

        If CheckBox38.Checked = True Then
            ToolStripMenuItem34.Checked = True
        Else
            ToolStripMenuItem34.Checked = False
        End If

        CalcAndDisp()

    End Sub

    ''' <summary>
    ''' Sets ToolStripMenuItem35 and CheckBox39 together. There is no CalcAndDisp call in this
    ''' handler.
    ''' </summary>
    Private Sub ToolStripMenuItem35_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem35.Click

        If ToolStripMenuItem35.Checked = True Then
            If MsgBox("Use Absorb Kick Back ?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem35.Checked = False
                CheckBox39.Checked = False
            End If
        Else
            If MsgBox("Use Absorb Kick Back ?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem35.Checked = True
                CheckBox39.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arrow and page keys step the value, clamped to 0.01...0.49 and shown with two decimals.
    ''' Other keys leave the typed text as it is.
    ''' </summary>
    Private Sub TextBox74_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox74.KeyUp
        Dim result As Double
        ' Other keys are typing: the text stays as typed.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down And e.KeyCode <> Keys.PageUp And e.KeyCode <> Keys.PageDown Then Exit Sub

        result = Val(TextBox74.Text)
        If e.KeyCode = Windows.Forms.Keys.Up Then result = result + 0.01
        If e.KeyCode = Windows.Forms.Keys.Down Then result = result - 0.01
        If e.KeyCode = Windows.Forms.Keys.PageUp Then result = result + 0.1
        If e.KeyCode = Windows.Forms.Keys.PageDown Then result = result - 0.1
        ' For example, "0.45" with PageUp gives 0.55, which is clamped to 0.49. Non-numeric text
        ' reads as 0 through Val, so Down gives -0.01, which is raised to 0.01.
        If result < 0.01 Then result = 0.01
        If result > 0.49 Then result = 0.49

        TextBox74.Text = Format(result, "0.00")

    End Sub

    Private Sub TextBox74_MouseWheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox74.MouseWheel
        Dim dValue As Double

        dValue = Val(TextBox74.Text)
        ' A standard wheel notch has a Delta of 120, which moves the value by 0.01. For example,
        ' 0.20 becomes 0.21. The result is then clamped to 0.01...0.49.
        dValue = dValue + e.Delta / 12000
        If dValue < 0.01 Then dValue = 0.01
        If dValue > 0.49 Then dValue = 0.49
        TextBox74.Text = Format(dValue, "0.00")

    End Sub

    ''' <summary>
    ''' The duty text triggers a recalculation only while CheckBox40 is on.
    ''' </summary>
    Private Sub TextBox74_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox74.TextChanged

        If bStartUpFlg = True Then Exit Sub
        If CheckBox40.Checked = True Then CalcAndDisp()

    End Sub

    Private Sub CheckBox40_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox40.CheckedChanged

        If bStartUpFlg = True Then Exit Sub

        CalcAndDisp()

    End Sub

    Private Sub ToolStripMenuItem36_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem36.Click
        Dim result As String, result1 As String

        If bStartUpFlg = True Then Exit Sub

        ' The default text joins the current duty and time constant with a comma, so the user
        ' edits both values at once.
        result = InputBox("Input Duty of Drive Period and Time constant of off state" + vbCr + "[Drive Duty],[Time Constant]" + vbCr + "0.01...0.49 and 0.1...99", "", TextBox74.Text + "," + TextBox81.Text)
        If result = "" Then Exit Sub

        If InStr(result, ",") = 0 Then
            MsgBox("not good values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The entry is split at the first comma. For example, "0.25, 10" gives "0.25" and " 10".
        ' Both parts must pass IsNumeric, and Trim later removes the space.
        result1 = Mid(result, (InStr(result, ",") + 1))
        result = Mid(result, 1, (InStr(result, ",") - 1))


        If IsNumeric(result) = False Or IsNumeric(result1) = False Then
            MsgBox("not good values", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Duty must lie in 0.01...0.49 and the time constant in 0.1...99. Each out-of-range value
        ' is rejected with its own warning before any text box changes.
        If Val(result) < 0.01 Or Val(result) > 0.49 Then
            MsgBox("0.01 < [Duty] < 0.49  !", MsgBoxStyle.Exclamation, "caution")
            Exit Sub
        End If
        If Val(result1) < 0.1 Or Val(result1) > 99.0 Then
            MsgBox("0.1 < [Duty] < 99  !", MsgBoxStyle.Exclamation, "caution")
            Exit Sub
        End If

        ' These assignments raise TextChanged. If CheckBox40 is already on, each one that changes
        ' its text recalculates.
        TextBox74.Text = Trim(result)
        TextBox81.Text = Trim(result1)

        ' Setting CheckBox40 recalculates through its handler, which does not touch the menu item
        ' itself.
        If ToolStripMenuItem36.Checked = True Then
            If MsgBox("Use Drive Duty setting?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem36.Checked = False
                CheckBox40.Checked = False
            End If
        Else
            If MsgBox("Use Drive Duty setting ?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem36.Checked = True
                CheckBox40.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets ToolStripMenuItem37 and CheckBox22 together from the Yes/No answer.
    ''' </summary>
    Private Sub ToolStripMenuItem37_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem37.Click
        If bStartUpFlg = True Then Exit Sub

        If ToolStripMenuItem37.Checked = True Then
            If MsgBox("Use Source Wave from Object?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem37.Checked = False
                CheckBox22.Checked = False
            End If
        Else
            If MsgBox("Use Source Wave from Object?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem37.Checked = True
                CheckBox22.Checked = True
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem38_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem38.Click

        If bStartUpFlg = True Then Exit Sub

        ' Only Yes continues. Any other answer unchecks both the menu item and CheckBox41, even if
        ' they were on, and exits.
        If MsgBox("This function need longer time to caliculate" + vbCr + "This function similar Velocity Distribution in X'tal" + vbCr + " Continue?", MsgBoxStyle.YesNo, "caution") <> vbYes Then
            ToolStripMenuItem38.Checked = False
            CheckBox41.Checked = False
            Exit Sub
        End If


        If ToolStripMenuItem38.Checked = True Then
            If MsgBox("Use Velocity Distribution in X'tal?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem38.Checked = False
                CheckBox41.Checked = False
            End If
        Else
            If MsgBox("Use Velocity Distribution in X'tal?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem38.Checked = True
                CheckBox41.Checked = True
            End If
        End If

    End Sub


    Private Sub TextBox75_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox75.KeyUp
        ' TextBox75 is limited to 0.001...0.2. Its changes recalculate only while CheckBox41 is
        ' on.
        TextBox75.Text = KeyUpDownChangeTextData(TextBox75.Text, e.KeyCode, 0.001, 0.2, 0.001, 0.1)
    End Sub

    Private Sub TextBox75_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox75.MouseWheel
        TextBox75.Text = MouseWheelChangeTextData(TextBox75.Text, e.Delta, 0.001, 0.2)
    End Sub

    Private Sub TextBox75_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox75.TextChanged
        If bStartUpFlg = True Then Exit Sub
        If CheckBox41.Checked = True Then CalcAndDisp()
    End Sub

    Private Sub ToolStripMenuItem39_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem39.Click
        Dim result As String

        If bStartUpFlg = True Then Exit Sub

        ' As with the velocity option, declining this caution turns the feature off before any
        ' value is asked for.
        If MsgBox("This function need longer time" + vbCr + "This function simulate Quality Factor" + vbCr + ", Continue?", MsgBoxStyle.YesNo, "caution") <> vbYes Then
            ToolStripMenuItem39.Checked = False
            CheckBox30.Checked = False
            Exit Sub
        End If
        ' TextBox56 holds the reciprocal of the quality factor, so the dialog shows 1/value as its
        ' default.
        result = InputBox("Quality factor?" + vbCr + "1.1...100", "", Str(1 / Val(TextBox56.Text)))

        If IsNumeric(result) = False Then Exit Sub

        ' Out-of-range and non-numeric entries, including Cancel, exit silently with TextBox56
        ' unchanged.
        If Val(result) > 100 Or Val(result) < 1.1 Then Exit Sub
        ' For example, Q = 20 stores "0.0500", Q = 1.1 stores "0.9091" and Q = 100 stores
        ' "0.0100".
        TextBox56.Text = Format(1 / Val(result), "0.0000")

        If ToolStripMenuItem39.Checked = True Then
            If MsgBox("Use Quality Factor of X'tal?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem39.Checked = False
                CheckBox30.Checked = False
            End If
        Else
            If MsgBox("Use Quality Factor of X'tal?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem39.Checked = True
                CheckBox30.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recalculates but does not mirror the box onto ToolStripMenuItem38.
    ''' </summary>
    Private Sub CheckBox41_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox41.CheckedChanged
        If bStartUpFlg = True Then Exit Sub

        CalcAndDisp()
    End Sub

    Private Sub ToolStripMenuItem40_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem40.Click
        If bStartUpFlg = True Then Exit Sub

        ' Same caution-then-question pattern, applied to ToolStripMenuItem40 and CheckBox42.
        If MsgBox("This function need longer time to caliculate" + vbCr + "This function similar as Quality Factor" + vbCr + " Continue?", MsgBoxStyle.YesNo, "caution") <> vbYes Then
            ToolStripMenuItem40.Checked = False
            CheckBox42.Checked = False
            Exit Sub
        End If

        If ToolStripMenuItem40.Checked = True Then
            If MsgBox("Use Velocity Distribution in X'tal?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem40.Checked = False
                CheckBox42.Checked = False
            End If
        Else
            If MsgBox("Use Velocity Distribution in X'tal?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem40.Checked = True
                CheckBox42.Checked = True
            End If
        End If
    End Sub

    Private Sub TextBox76_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox76.KeyUp
        ' TextBox76 is limited to 0.1...99.9. Its changes recalculate only while CheckBox42 is on.
        TextBox76.Text = KeyUpDownChangeTextData(TextBox76.Text, e.KeyCode, 0.1, 99.9, 0.1, 1.0)
    End Sub

    Private Sub TextBox76_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox76.MouseWheel
        TextBox76.Text = MouseWheelChangeTextData(TextBox76.Text, e.Delta, 0.1, 99.9)
    End Sub

    Private Sub TextBox76_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox76.TextChanged
        If bStartUpFlg = True Then Exit Sub
        If CheckBox42.Checked = True Then CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. TextBox77's TextChanged is handled by TextBox77_TextChanged_1, which
    ''' tests CheckBox45.
    ''' </summary>
    Private Sub TextBox77_TextChanged(sender As System.Object, e As System.EventArgs)

        If bStartUpFlg = True Then Exit Sub

        If CheckBox42.Checked = True Then CalcAndDisp()
    End Sub


    Private Sub TextBox78_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox78.KeyUp
        Dim result As Double
        ' Other keys are typing: the text stays as typed.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down And e.KeyCode <> Keys.PageUp And e.KeyCode <> Keys.PageDown Then Exit Sub

        result = Val(TextBox78.Text)
        If e.KeyCode = Windows.Forms.Keys.Up Then result = result + 0.1
        If e.KeyCode = Windows.Forms.Keys.Down Then result = result - 0.1
        If e.KeyCode = Windows.Forms.Keys.PageUp Then result = result + 1
        If e.KeyCode = Windows.Forms.Keys.PageDown Then result = result - 1
        ' For example, 99.5 with PageUp gives 100.5, which is clamped to 99.9 and shown as "99.9".
        If result < 0.1 Then result = 0.1
        If result > 99.9 Then result = 99.9

        TextBox78.Text = Format(result, "0.0")

    End Sub

    Private Sub TextBox78_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox78.MouseWheel
        Dim dValue As Double

        dValue = Val(TextBox78.Text)
        ' One 120-unit notch moves the value by 0.1. For example, 12.3 plus 240/1200 gives 12.5.
        dValue = dValue + e.Delta / 1200
        If dValue < 0.1 Then dValue = 0.1
        If dValue > 99.9 Then dValue = 99.9
        TextBox78.Text = Format(dValue, "0.0")

    End Sub

    ''' <summary>
    ''' Recalculates only while CheckBox42 is on, like TextBox76.
    ''' </summary>
    Private Sub TextBox78_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox78.TextChanged
        If bStartUpFlg = True Then Exit Sub
        If CheckBox42.Checked = True Then CalcAndDisp()
    End Sub

    ''' <summary>
    ''' Mirrors CheckBox42 onto ToolStripMenuItem40 before recalculating.
    ''' </summary>
    Private Sub CheckBox42_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox42.CheckedChanged

        If bStartUpFlg = True Then Exit Sub

        If CheckBox42.Checked = True Then
            ToolStripMenuItem40.Checked = True
        Else
            ToolStripMenuItem40.Checked = False
        End If

        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' CheckBox43 affects the result only while CheckBox42 is on, so it recalculates only in that
    ''' case.
    ''' </summary>
    Private Sub CheckBox43_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox43.CheckedChanged
        If bStartUpFlg = True Then Exit Sub

        If CheckBox42.Checked = True Then CalcAndDisp()
    End Sub

    Private Sub ToolStripMenuItem41_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Mirrors CheckBox45 onto ToolStripMenuItem26, then recalculates.
    ''' </summary>
    Private Sub CheckBox45_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox45.CheckedChanged

        If bStartUpFlg = True Then Exit Sub

        If CheckBox45.Checked = True Then
            ToolStripMenuItem26.Checked = True
        Else
            ToolStripMenuItem26.Checked = False
        End If

        CalcAndDisp()

    End Sub

    Private Sub TextBox77_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox77.KeyUp
        ' TextBox77 is limited to 0.00001...200. Its changes recalculate only while CheckBox45 is
        ' on.
        TextBox77.Text = KeyUpDownChangeTextData(TextBox77.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub

    Private Sub TextBox77_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox77.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' ListBox3 is placed so that its right edge is 2 pixels left of GroupBox5.Left +
            ' TextBox77.Left, and its top is 10 pixels below TextBox77. Its countdown uses the
            ' same figures as ListBox5: 20 ticks of Timer1 at 1500 ms.
            ListBox3.Left = GroupBox5.Left + TextBox77.Left - ListBox3.Width - 2
            ListBox3.Top = TextBox77.Top + TextBox77.Height + 10
            TimerOflistbox3 = 20

            ListBox3.Show()

            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox77"
        End If
    End Sub
    Private Sub TextBox77_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox77.MouseWheel
        TextBox77.Text = MouseWheelChangeTextData(TextBox77.Text, e.Delta, 0.00001, 200)
    End Sub

    Private Sub TextBox77_TextChanged_1(sender As Object, e As System.EventArgs) Handles TextBox77.TextChanged
        If bStartUpFlg = True Then Exit Sub
        If CheckBox45.Checked = True Then CalcAndDisp()
    End Sub

    Private Sub TextBox79_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox79.KeyUp
        TextBox79.Text = KeyUpDownChangeTextData(TextBox79.Text, e.KeyCode, 0.001, 99.999, 0.001, 1.0)
    End Sub

    Private Sub TextBox79_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox79.MouseWheel
        TextBox79.Text = MouseWheelChangeTextData(TextBox79.Text, e.Delta, 0.001, 99.99)
    End Sub

    Private Sub TextBox79_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox79.TextChanged
        If bStartUpFlg = True Then Exit Sub
        ' Recalculates only while CheckBox45 is on, the same as TextBox77.
        If CheckBox45.Checked = True Then CalcAndDisp()
    End Sub

    Private Sub CheckBox18_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox18.CheckedChanged

    End Sub

    Private Sub Button21_Click(sender As System.Object, e As System.EventArgs) Handles Button21.Click
        ' Shows ListBox5 without resetting TimerOflistbox5 or enabling Timer2.
        ListBox5.Show()
    End Sub


    Private Sub TextBox80_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox80.KeyUp
        TextBox80.Text = KeyUpDownChangeTextData(TextBox80.Text, e.KeyCode, 0.05, 0.9, 0.01, 0.1)
    End Sub
    Private Sub TextBox80_MouseWheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox80.MouseWheel
        TextBox80.Text = MouseWheelChangeTextData(TextBox80.Text, e.Delta, 0.05, 0.9)
    End Sub
    Private Sub TextBox80_TextChanged(sender As Object, e As EventArgs) Handles TextBox80.TextChanged
        If bStartUpFlg = True Then Exit Sub
        ' TextBox80 recalculates only while the under/over shoot box, CheckBox38, is on.
        If CheckBox38.Checked = True Then CalcAndDisp()
    End Sub

    Private Sub TextBox81_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox81.KeyUp
        Dim result As Double
        ' Other keys are typing: the text stays as typed.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down And e.KeyCode <> Keys.PageUp And e.KeyCode <> Keys.PageDown Then Exit Sub

        result = Val(TextBox81.Text)
        If e.KeyCode = Windows.Forms.Keys.Up Then result = result + 0.1
        If e.KeyCode = Windows.Forms.Keys.Down Then result = result - 0.1
        If e.KeyCode = Windows.Forms.Keys.PageUp Then result = result + 1
        If e.KeyCode = Windows.Forms.Keys.PageDown Then result = result - 1
        ' The upper clamp here is 100. For example, 99.5 with PageUp becomes "100.0".
        If result < 0.1 Then result = 0.1
        If result > 100 Then result = 100

        TextBox81.Text = Format(result, "0.0")

    End Sub

    Private Sub TextBox81_MouseWheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox81.MouseWheel
        Dim dValue As Double

        dValue = Val(TextBox81.Text)
        ' One 120-unit notch moves the value by 0.1, clamped to 0.1...100.
        dValue = dValue + e.Delta / 1200
        If dValue < 0.1 Then dValue = 0.1
        If dValue > 100 Then dValue = 100
        TextBox81.Text = Format(dValue, "0.0")

    End Sub

    ''' <summary>
    ''' The time constant recalculates under CheckBox40, the same as the drive duty.
    ''' </summary>
    Private Sub TextBox81_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox81.TextChanged
        If bStartUpFlg = True Then Exit Sub
        If CheckBox40.Checked = True Then CalcAndDisp()
    End Sub


    Private Sub ToolStripMenuItem41_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem41.Click
        Dim result As String

        If bStartUpFlg = True Then Exit Sub

        ' There is no empty-input check. Cancel returns an empty string, which fails IsNumeric and
        ' shows "not good value".
        result = InputBox("When source and sink impedance is different, set source Zo*Co" + vbCr + "0.01...99", "", TextBox59.Text)

        If IsNumeric(result) = False Then
            MsgBox("not good value", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Accepted values lie in 0.01...99.9. The value is stored trimmed but not reformatted.
        If Val(result) < 0.01 Or Val(result) > 99.9 Then
            MsgBox("0.01 < [Source] < 99.9  !", MsgBoxStyle.Exclamation, "caution")
            Exit Sub
        End If
        TextBox59.Text = Trim(result)

        ' Setting CheckBox46 recalculates through CheckBox46_CheckedChanged.
        If ToolStripMenuItem41.Checked = True Then
            If MsgBox("Use different value for Source Zo*Co?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem41.Checked = False
                CheckBox46.Checked = False
            End If
        Else
            If MsgBox("Use different value for Source Zo*Co?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem41.Checked = True
                CheckBox46.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CheckBox46 onto ToolStripMenuItem41, then recalculates.
    ''' </summary>
    Private Sub CheckBox46_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox46.CheckedChanged

        If bStartUpFlg = True Then Exit Sub

        If CheckBox46.Checked = True Then
            ToolStripMenuItem41.Checked = True
        Else
            ToolStripMenuItem41.Checked = False
        End If
        CalcAndDisp()
    End Sub


    ''' <summary>
    ''' Only one of the four keys applies per release, and the stepped value is clamped to
    ''' 0.001...999.999 and shown with three decimals.
    ''' </summary>
    Private Sub TextBox59_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox59.KeyUp
        Dim result As Double
        ' Other keys are typing: the text stays as typed.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down And e.KeyCode <> Keys.PageUp And e.KeyCode <> Keys.PageDown Then Exit Sub

        ' For example, "1.5" with PageDown gives 0.5 and is shown as "0.500". "0.5" with PageDown
        ' gives -0.5, which is raised to 0.001.
        result = Val(TextBox59.Text)
        If e.KeyCode = Windows.Forms.Keys.Up Then
            result = result + 0.01
        ElseIf e.KeyCode = Windows.Forms.Keys.PageUp Then
            result = result + 1
        ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
            result = result - 0.01
        ElseIf e.KeyCode = Windows.Forms.Keys.PageDown Then
            result = result - 1
        End If
        If result < 0.001 Then result = 0.001
        If result > 999.999 Then result = 999.999

        TextBox59.Text = Format(result, "0.000")

    End Sub

#End Region

End Class
