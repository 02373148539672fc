' Handles editing of the numeric input boxes and the layout of the twelve chart picture boxes.
' Arrow keys and the mouse wheel rewrite a box's text within per-box limits, mostly through the
' shared helpers KeyUpDownChangeTextData and MouseWheelChangeTextData. Each rewrite raises
' TextChanged, and that handler calls CalcAndDisp unless bStartUpFlg is True, so one keystroke or
' wheel notch leads to one recalculation. Double-clicking some of the boxes opens ListBox3 next to
' a related box, stores a countdown in TimerOflistbox3 and the source box's name in
' CurrentItemforList3, and starts Timer1. Resizing the window calls FormSizePosAdjust, which
' arranges PictureBox1 to PictureBox12 according to ChartAssMode, and then calls DisplayGraphs.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '////////////////////////////////////////////////
    '//テキストボックス系
    '////////////////////////////////////////////////

    'fs Result Font Width
    Private Sub TextBox14_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox14.KeyUp
        ' The key code goes to the shared helper with lower and upper limits 0.001 and 999.999,
        ' the same range the wheel handler below uses, plus two further values. Assigning the
        ' result to Text fires TextChanged, which then recalculates.
        TextBox14.Text = KeyUpDownChangeTextData(TextBox14.Text, e.KeyCode, 0.001, 999.999, 0.001, 1)
    End Sub
    Private Sub TextBox14_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox14.MouseWheel
        ' A wheel turn is converted by the shared helper and kept within 0.001 to 999.999. No
        ' startup check is made here, because the TextChanged handler already skips CalcAndDisp
        ' while bStartUpFlg is True.
        TextBox14.Text = MouseWheelChangeTextData(TextBox14.Text, e.Delta, 0.001, 999.999)
    End Sub
    Private Sub TextBox14_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox14.TextChanged
        ' While bStartUpFlg is True, changes to this box are accepted but do not start a
        ' recalculation. Every TextChanged handler in this file uses the same guard.
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub
    'fs Result Font Width
    Private Sub TextBox13_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyUp
        TextBox13.Text = KeyUpDownChangeTextData(TextBox13.Text, e.KeyCode, 0.001, 999.999, 0.001, 1)
    End Sub
    Private Sub TextBox13_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox13.MouseClick
        If e.Button = MouseButtons.Right Then
        End If
    End Sub
    ''' <summary>
    ''' Unlike the TextBox14 wheel handler, this one does nothing at all while bStartUpFlg is True,
    ''' so the text is left unchanged.
    ''' </summary>
    Private Sub TextBox13_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox13.MouseWheel
        Dim value As Double

        If bStartUpFlg = True Then Exit Sub
        value = Val(TextBox13.Text)
        ' With RadioButton32 checked, each wheel notch doubles or halves the value instead of
        ' stepping it. For example, 1.250 becomes 2.500 on an upward turn (positive Delta) and
        ' 0.625 on a downward turn. Text that Val cannot read counts as 0, which stays 0 either
        ' way.
        If RadioButton32.Checked = True Then
            If e.Delta > 0 Then
                value = value * 2
            Else
                value = value / 2
            End If
            ' The doubled or halved value is written back with three decimals, which fires
            ' TextChanged and so CalcAndDisp. This branch does not pass through the shared
            ' helper's 0.001 to 999.999 limits.
            TextBox13.Text = Format(value, "0.000")
        Else
            TextBox13.Text = MouseWheelChangeTextData(TextBox13.Text, e.Delta, 0.001, 999.999)
        End If
    End Sub
    Private Sub TextBox13_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.TextChanged
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub

    ''' <summary>
    ''' The layout must be rebuilt before DisplayGraphs runs, so that the graphs are drawn at the
    ''' new picture box sizes. The whole handler is skipped while bStartUpFlg is True.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If bStartUpFlg = True Then Exit Sub
        FormSizePosAdjust(Form1Space)
        DisplayGraphs()
    End Sub
    ''' <summary>
    ''' The method places all twelve picture boxes for the current ChartAssMode. Each mode computes
    ''' a top edge just below Button2 and a row height, then sets Left, Width, Top and Height for
    ''' every box. Boxes a mode does not show are moved above the visible area instead of being
    ''' hidden. The TopPos argument is not read here.
    ''' </summary>
    Sub FormSizePosAdjust(ByVal TopPos As Single)
        Dim pboxheight, Countertop As Single


        ' When the window is minimized or maximized, nothing is laid out and the boxes keep their
        ' last positions.
        If Me.WindowState <> FormWindowState.Normal Then Exit Sub

        ' In this mode only four boxes show, in two columns and two rows: PictureBox2 and
        ' PictureBox11 in the first row, and PictureBox10 and PictureBox12 in the second.
        ' Countertop starts at 0, so it ends up 8 pixels below Button2. For example, with
        ' Button2.Top 10, Button2.Height 30 and Me.Height 800, Countertop is 48 and pboxheight is
        ' (800 - 48 - 36) / 2 - 2 = 356.
        If ChartAssMode = "OUT ONLY" Or ChartAssMode = "OUT ONLY0" Then
            Countertop = Countertop + Button2.Top + Button2.Height + 8
            pboxheight = (Me.Height - Countertop - 28 - 8) / 2 - 2
            PictureBox1.Left = 2
            PictureBox2.Left = 2
            PictureBox3.Left = 2
            PictureBox4.Left = 2
            PictureBox5.Left = 2
            ' The second column starts at half the width left after subtracting 16. For example,
            ' with Me.Width 1016 it starts at 1000 / 2 + 2 = 502, and each box is 1000 / 2 - 2 =
            ' 498 wide.
            PictureBox6.Left = (Me.Width - 16) / 2 + 2
            PictureBox7.Left = PictureBox6.Left
            PictureBox8.Left = PictureBox6.Left
            PictureBox9.Left = PictureBox6.Left
            PictureBox10.Left = 2
            PictureBox11.Left = PictureBox6.Left
            PictureBox12.Left = PictureBox6.Left

            PictureBox1.Width = (Me.Width - 16) / 2 - 2
            PictureBox2.Width = PictureBox1.Width
            PictureBox3.Width = PictureBox1.Width
            PictureBox4.Width = PictureBox1.Width
            PictureBox5.Width = PictureBox1.Width
            PictureBox6.Width = PictureBox1.Width
            PictureBox7.Width = PictureBox1.Width
            PictureBox8.Width = PictureBox1.Width
            PictureBox9.Width = PictureBox1.Width
            PictureBox10.Width = PictureBox1.Width
            PictureBox11.Width = PictureBox1.Width
            PictureBox12.Width = PictureBox1.Width

            ' Top = -2 * pboxheight puts a box's bottom edge at -pboxheight, which is above the
            ' client area (for example, -712 to -356). This is how the eight unused boxes are
            ' taken out of view while keeping their size.
            PictureBox1.Top = -2 * pboxheight
            PictureBox6.Top = PictureBox1.Top
            PictureBox3.Top = PictureBox1.Top
            PictureBox7.Top = PictureBox1.Top

            PictureBox4.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox5.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top

            PictureBox2.Top = Countertop
            PictureBox11.Top = Countertop
            ' The second row starts pboxheight + 10 below Countertop, which leaves a 10-pixel gap
            ' between the rows.
            PictureBox10.Top = pboxheight + Countertop + 10
            PictureBox12.Top = PictureBox10.Top

            PictureBox1.Height = pboxheight
            PictureBox3.Height = pboxheight
            PictureBox2.Height = pboxheight
            PictureBox4.Height = pboxheight
            PictureBox5.Height = pboxheight
            PictureBox6.Height = pboxheight
            PictureBox7.Height = pboxheight
            PictureBox8.Height = pboxheight
            PictureBox9.Height = pboxheight
            PictureBox10.Height = pboxheight
            PictureBox11.Height = pboxheight
            PictureBox12.Height = pboxheight

            '１列拡大モード
        ElseIf ChartAssMode = "OUT ONLY1" Then
            ' This mode uses the same two-by-two sizes as the previous one but shows a different
            ' set of boxes. PictureBox5 and PictureBox10 form the top row, and PictureBox11 and
            ' PictureBox12 form the bottom row. All the other boxes are moved above the visible
            ' area.
            Countertop = Countertop + Button2.Top + Button2.Height + 8
            pboxheight = (Me.Height - Countertop - 28 - 8) / 2 - 2
            PictureBox1.Left = 2
            PictureBox2.Left = 2
            PictureBox3.Left = 2
            PictureBox4.Left = 2
            PictureBox5.Left = 2
            PictureBox6.Left = (Me.Width - 16) / 2 + 2
            PictureBox7.Left = PictureBox6.Left
            PictureBox8.Left = PictureBox6.Left
            PictureBox9.Left = PictureBox6.Left
            ' PictureBox10 moves to the right column and PictureBox11 to the left column here,
            ' which is the reverse of the previous mode. This keeps the shown pairs side by side.
            PictureBox10.Left = PictureBox6.Left
            PictureBox11.Left = 2
            PictureBox12.Left = PictureBox6.Left

            PictureBox1.Width = (Me.Width - 16) / 2 - 2
            PictureBox2.Width = PictureBox1.Width
            PictureBox3.Width = PictureBox1.Width
            PictureBox4.Width = PictureBox1.Width
            PictureBox5.Width = PictureBox1.Width
            PictureBox6.Width = PictureBox1.Width
            PictureBox7.Width = PictureBox1.Width
            PictureBox8.Width = PictureBox1.Width
            PictureBox9.Width = PictureBox1.Width
            PictureBox10.Width = PictureBox1.Width
            PictureBox11.Width = PictureBox1.Width
            PictureBox12.Width = PictureBox1.Width

            PictureBox1.Top = -2 * pboxheight
            PictureBox6.Top = PictureBox1.Top
            PictureBox2.Top = PictureBox1.Top
            PictureBox7.Top = PictureBox1.Top

            PictureBox3.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox4.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top

            PictureBox5.Top = Countertop
            PictureBox10.Top = Countertop
            PictureBox11.Top = pboxheight + Countertop + 10
            PictureBox12.Top = PictureBox11.Top

            PictureBox1.Height = pboxheight
            PictureBox3.Height = pboxheight
            PictureBox2.Height = pboxheight
            PictureBox4.Height = pboxheight
            PictureBox5.Height = pboxheight
            PictureBox6.Height = pboxheight
            PictureBox7.Height = pboxheight
            PictureBox8.Height = pboxheight
            PictureBox9.Height = pboxheight
            PictureBox10.Height = pboxheight
            PictureBox11.Height = pboxheight
            PictureBox12.Height = pboxheight

            '2列拡大モード
        ElseIf ChartAssMode = "OUT ONLY2" Then
            ' In this mode the visible set is PictureBox7 and PictureBox11 on top, and
            ' PictureBox10 and PictureBox12 below. Only PictureBox11 and PictureBox12 are given
            ' the right-hand column. Every other box stays at Left 2.
            Countertop = Countertop + Button2.Top + Button2.Height + 8
            pboxheight = (Me.Height - Countertop - 28 - 8) / 2 - 2
            PictureBox1.Left = 2
            PictureBox2.Left = 2
            PictureBox3.Left = 2
            PictureBox4.Left = 2
            PictureBox5.Left = 2
            PictureBox6.Left = 2
            PictureBox7.Left = 2
            PictureBox8.Left = 2
            PictureBox9.Left = 2
            PictureBox10.Left = 2
            PictureBox11.Left = (Me.Width - 16) / 2 + 2
            PictureBox12.Left = PictureBox11.Left
            PictureBox1.Width = (Me.Width - 16) / 2 - 2
            PictureBox2.Width = PictureBox1.Width
            PictureBox3.Width = PictureBox1.Width
            PictureBox4.Width = PictureBox1.Width
            PictureBox5.Width = PictureBox1.Width
            PictureBox6.Width = PictureBox1.Width
            PictureBox7.Width = PictureBox1.Width
            PictureBox8.Width = PictureBox1.Width
            PictureBox9.Width = PictureBox1.Width
            PictureBox10.Width = PictureBox1.Width
            PictureBox11.Width = PictureBox1.Width
            PictureBox12.Width = PictureBox1.Width

            ' PictureBox5 is moved off screen in this mode, while PictureBox7 becomes a visible
            ' top-row box.
            PictureBox1.Top = -2 * pboxheight
            PictureBox6.Top = PictureBox1.Top
            PictureBox2.Top = PictureBox1.Top
            PictureBox5.Top = PictureBox1.Top

            PictureBox3.Top = PictureBox1.Top
            PictureBox8.Top = PictureBox1.Top
            PictureBox4.Top = PictureBox1.Top
            PictureBox9.Top = PictureBox1.Top

            PictureBox7.Top = Countertop
            PictureBox11.Top = Countertop
            PictureBox10.Top = pboxheight + Countertop + 10
            PictureBox12.Top = pboxheight + Countertop + 10

            PictureBox1.Height = pboxheight
            PictureBox3.Height = pboxheight
            PictureBox2.Height = pboxheight
            PictureBox4.Height = pboxheight
            PictureBox5.Height = pboxheight
            PictureBox6.Height = pboxheight
            PictureBox7.Height = pboxheight
            PictureBox8.Height = pboxheight
            PictureBox9.Height = pboxheight
            PictureBox10.Height = pboxheight
            PictureBox11.Height = pboxheight
            PictureBox12.Height = pboxheight
            '4X3
        ElseIf ChartAssMode = "4X3" Then
            ' This mode is a grid of four columns and three rows, filled column by column: boxes 1
            ' to 3 go in the first column, 4 to 6 in the second, and so on. Each row is a third of
            ' the free height minus 2. For example, with Countertop 48 and Me.Height 800, the row
            ' height is (800 - 84) / 3 - 2 = 236.67.
            Countertop = Countertop + Button2.Top + Button2.Height + 8
            pboxheight = (Me.Height - Countertop - 28 - 8) / 3 - 2
            PictureBox1.Left = 2
            PictureBox2.Left = 2
            PictureBox3.Left = 2
            PictureBox4.Left = (Me.Width - 16) / 4 + 2
            PictureBox5.Left = PictureBox4.Left
            PictureBox6.Left = PictureBox4.Left
            PictureBox7.Left = (Me.Width - 16) * 2 / 4 + 2
            PictureBox8.Left = PictureBox7.Left
            PictureBox9.Left = PictureBox7.Left
            PictureBox10.Left = (Me.Width - 16) * 3 / 4 + 2
            PictureBox11.Left = PictureBox10.Left
            PictureBox12.Left = PictureBox10.Left

            ' Each column is a quarter of (Me.Width - 16), minus 1. With Me.Width 1016, that is
            ' 249 pixels wide, and the columns start at 2, 252, 502 and 752.
            PictureBox1.Width = (Me.Width - 16) / 4 - 1
            PictureBox2.Width = PictureBox1.Width
            PictureBox3.Width = PictureBox1.Width
            PictureBox4.Width = PictureBox1.Width
            PictureBox5.Width = PictureBox1.Width
            PictureBox6.Width = PictureBox1.Width
            PictureBox7.Width = PictureBox1.Width
            PictureBox8.Width = PictureBox1.Width
            PictureBox9.Width = PictureBox1.Width
            PictureBox10.Width = PictureBox1.Width
            PictureBox11.Width = PictureBox1.Width
            PictureBox12.Width = PictureBox1.Width

            PictureBox1.Top = Countertop
            PictureBox4.Top = Countertop
            PictureBox7.Top = Countertop
            PictureBox10.Top = Countertop

            ' Rows are stacked with 2-pixel gaps, so row n (counting from 0) starts at n *
            ' pboxheight + Countertop + 2n.
            PictureBox2.Top = pboxheight + Countertop + 2
            PictureBox5.Top = pboxheight + Countertop + 2
            PictureBox8.Top = pboxheight + Countertop + 2
            PictureBox11.Top = pboxheight + Countertop + 2

            PictureBox3.Top = 2 * pboxheight + Countertop + 4
            PictureBox6.Top = 2 * pboxheight + Countertop + 4
            PictureBox9.Top = 2 * pboxheight + Countertop + 4
            PictureBox12.Top = 2 * pboxheight + Countertop + 4

            PictureBox1.Height = pboxheight
            PictureBox3.Height = pboxheight
            PictureBox2.Height = pboxheight
            PictureBox4.Height = pboxheight
            PictureBox5.Height = pboxheight
            PictureBox6.Height = pboxheight
            PictureBox7.Height = pboxheight
            PictureBox8.Height = pboxheight
            PictureBox9.Height = pboxheight
            PictureBox10.Height = pboxheight
            PictureBox11.Height = pboxheight
            PictureBox12.Height = pboxheight
            '3X4 
        ElseIf ChartAssMode = "3X4" Then
            ' This mode is a grid of three columns and four rows, again filled column by column:
            ' boxes 1 to 4, 5 to 8 and 9 to 12. The row height is a quarter of the free height
            ' minus 2.
            Countertop = Countertop + Button2.Top + Button2.Height + 8
            pboxheight = (Me.Height - Countertop - 28 - 8) / 4 - 2
            PictureBox1.Left = 2
            PictureBox2.Left = 2
            PictureBox3.Left = 2
            PictureBox4.Left = 2
            ' The column offsets are based on Me.Width - 24 divided by 3. The widths set below are
            ' based on Me.Width - 16.
            PictureBox5.Left = (Me.Width - 24) / 3 + 2
            PictureBox6.Left = PictureBox5.Left
            PictureBox7.Left = PictureBox5.Left
            PictureBox8.Left = PictureBox5.Left
            PictureBox9.Left = (Me.Width - 24) * 2 / 3 + 2
            PictureBox10.Left = PictureBox9.Left
            PictureBox11.Left = PictureBox9.Left
            PictureBox12.Left = PictureBox9.Left

            PictureBox1.Width = (Me.Width - 16) / 3 - 1
            PictureBox2.Width = PictureBox1.Width
            PictureBox3.Width = PictureBox1.Width
            PictureBox4.Width = PictureBox1.Width
            PictureBox5.Width = PictureBox1.Width
            PictureBox6.Width = PictureBox1.Width
            PictureBox7.Width = PictureBox1.Width
            PictureBox8.Width = PictureBox1.Width
            PictureBox9.Width = PictureBox1.Width
            PictureBox10.Width = PictureBox1.Width
            PictureBox11.Width = PictureBox1.Width
            PictureBox12.Width = PictureBox1.Width

            PictureBox1.Top = Countertop
            PictureBox5.Top = Countertop
            PictureBox9.Top = Countertop

            PictureBox2.Top = pboxheight + Countertop + 2
            PictureBox6.Top = pboxheight + Countertop + 2
            PictureBox10.Top = pboxheight + Countertop + 2

            PictureBox3.Top = 2 * pboxheight + Countertop + 4
            PictureBox7.Top = 2 * pboxheight + Countertop + 4
            PictureBox11.Top = 2 * pboxheight + Countertop + 4

            ' The fourth row starts three row heights plus three 2-pixel gaps below Countertop.
            PictureBox4.Top = 3 * pboxheight + Countertop + 6
            PictureBox8.Top = 3 * pboxheight + Countertop + 6
            PictureBox12.Top = 3 * pboxheight + Countertop + 6

            PictureBox1.Height = pboxheight
            PictureBox3.Height = pboxheight
            PictureBox2.Height = pboxheight
            PictureBox4.Height = pboxheight
            PictureBox5.Height = pboxheight
            PictureBox6.Height = pboxheight
            PictureBox7.Height = pboxheight
            PictureBox8.Height = pboxheight
            PictureBox9.Height = pboxheight
            PictureBox10.Height = pboxheight
            PictureBox11.Height = pboxheight
            PictureBox12.Height = pboxheight

        Else '2 column 6 rows 
            Countertop = Countertop + Button2.Top + Button2.Height + 8
            ' With six rows the height is a sixth of the free height minus 2. For example, (800 -
            ' 48 - 36) / 6 - 2 = 117.33.
            pboxheight = (Me.Height - Countertop - 28 - 8) / 6 - 2
            PictureBox1.Left = 2
            PictureBox2.Left = 2
            PictureBox3.Left = 2
            PictureBox4.Left = 2
            PictureBox5.Left = 2
            PictureBox6.Left = (Me.Width - 16) / 2 + 2
            PictureBox7.Left = PictureBox6.Left
            PictureBox8.Left = PictureBox6.Left
            PictureBox9.Left = PictureBox6.Left
            PictureBox10.Left = PictureBox6.Left
            ' PictureBox11 is placed in the left column and PictureBox12 in the right, so the
            ' sixth row holds 11 and 12. Rows 1 to 5 pair box n on the left with box n + 5 on the
            ' right.
            PictureBox11.Left = 2
            PictureBox12.Left = PictureBox6.Left

            PictureBox1.Width = (Me.Width - 16) / 2 - 2
            PictureBox2.Width = PictureBox1.Width
            PictureBox3.Width = PictureBox1.Width
            PictureBox4.Width = PictureBox1.Width
            PictureBox5.Width = PictureBox1.Width
            PictureBox6.Width = PictureBox1.Width
            PictureBox7.Width = PictureBox1.Width
            PictureBox8.Width = PictureBox1.Width
            PictureBox9.Width = PictureBox1.Width
            PictureBox10.Width = PictureBox1.Width
            PictureBox11.Width = PictureBox1.Width
            PictureBox12.Width = PictureBox1.Width

            PictureBox1.Top = Countertop
            PictureBox6.Top = PictureBox1.Top
            PictureBox2.Top = pboxheight + Countertop + 2
            PictureBox7.Top = PictureBox2.Top
            PictureBox3.Top = 2 * pboxheight + Countertop + 4
            PictureBox8.Top = PictureBox3.Top
            PictureBox4.Top = 3 * pboxheight + Countertop + 6
            PictureBox9.Top = PictureBox4.Top
            PictureBox5.Top = 4 * pboxheight + Countertop + 8
            PictureBox10.Top = PictureBox5.Top
            ' The sixth row's top is 5 * pboxheight + Countertop + 10. This follows the same
            ' 2-pixel-gap pattern as the rows above it.
            PictureBox11.Top = 5 * pboxheight + Countertop + 10
            PictureBox12.Top = PictureBox11.Top

            PictureBox1.Height = pboxheight
            PictureBox3.Height = pboxheight
            PictureBox2.Height = pboxheight
            PictureBox4.Height = pboxheight
            PictureBox5.Height = pboxheight
            PictureBox6.Height = pboxheight
            PictureBox7.Height = pboxheight
            PictureBox8.Height = pboxheight
            PictureBox9.Height = pboxheight
            PictureBox10.Height = pboxheight
            PictureBox11.Height = pboxheight
            PictureBox12.Height = pboxheight
        End If

    End Sub

    ''' <summary>
    ''' Checking CheckBox1 disables TextBox18, TextBox19 and TextBox20, and unchecking enables them
    ''' again. CalcAndDisp then runs so the results match the new state. While bStartUpFlg is True,
    ''' the enabled state is not changed either.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If bStartUpFlg = True Then Exit Sub
        If CheckBox1.Checked = True Then
            TextBox18.Enabled = False
            TextBox19.Enabled = False
            TextBox20.Enabled = False
        Else
            TextBox18.Enabled = True
            TextBox19.Enabled = True
            TextBox20.Enabled = True
        End If

        CalcAndDisp()
    End Sub

    Private Sub TextBox16_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox16.KeyUp
        ' For this box, the limits passed to the helper are 0.01 and 100, the same range the wheel
        ' handler below uses.
        TextBox16.Text = KeyUpDownChangeTextData(TextBox16.Text, e.KeyCode, 0.01, 100, 0.01, 1)
    End Sub
    Private Sub TextBox16_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox16.MouseWheel
        TextBox16.Text = MouseWheelChangeTextData(TextBox16.Text, e.Delta, 0.01, 100)
    End Sub
    Private Sub TextBox16_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox16.TextChanged
        If bStartUpFlg = True Then Exit Sub
        ' A change to this box is recalculated only when one of RadioButton1, 10, 11, 12 or 13 is
        ' checked. With any other selection, the new text is kept but no recalculation happens.
        If RadioButton1.Checked = True Or RadioButton10.Checked = True Or RadioButton11.Checked = True Or RadioButton12.Checked = True Or RadioButton13.Checked = True Then
            CalcAndDisp()
        End If
    End Sub
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' The limits here are 0.1 and 19000. TextBox6, TextBox9 and TextBox12 use the same
        ' arguments.
        TextBox1.Text = KeyUpDownChangeTextData(TextBox1.Text, e.KeyCode, 0.1, 19000, 0.1, 10)
    End Sub
    Private Sub TextBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDoubleClick
        ' A left double-click opens ListBox3 next to TextBox2, not next to this box. Its Left adds
        ' GroupBox2.Left, but its Top does not. The countdown is set to 20 and Timer1 ticks every
        ' 500 ms. The string "TextBox1" is stored so that code handling the list knows which box
        ' asked for it.
        If e.Button = MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox2.Left + TextBox2.Width + 2
            ListBox3.Top = TextBox2.Top + TextBox2.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 500
            CurrentItemforList3 = "TextBox1"
        End If
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub
    Private Sub TextBox6_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyUp
        TextBox6.Text = KeyUpDownChangeTextData(TextBox6.Text, e.KeyCode, 0.1, 19000, 0.1, 10)
    End Sub
    Private Sub TextBox6_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox6.MouseDoubleClick
        ' This follows the same pattern as the TextBox1 double-click, but ListBox3 is anchored
        ' beside TextBox5, and "TextBox6" is recorded as the source.
        If e.Button = MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox5.Left + TextBox5.Width + 2
            ListBox3.Top = TextBox5.Top + TextBox5.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 500
            CurrentItemforList3 = "TextBox6"
        End If
    End Sub
    Private Sub TextBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub
    Private Sub TextBox9_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyUp
        TextBox9.Text = KeyUpDownChangeTextData(TextBox9.Text, e.KeyCode, 0.1, 19000, 0.1, 10)
    End Sub
    Private Sub TextBox9_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox9.MouseDoubleClick
        ' Here ListBox3 is anchored beside TextBox8, with the same 20-count and 500 ms timer
        ' settings.
        If e.Button = MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox8.Left + TextBox8.Width + 2
            ListBox3.Top = TextBox8.Top + TextBox8.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 500
            CurrentItemforList3 = "TextBox9"
        End If
    End Sub
    Private Sub TextBox9_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub
    Private Sub TextBox12_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyUp
        TextBox12.Text = KeyUpDownChangeTextData(TextBox12.Text, e.KeyCode, 0.1, 19000, 0.1, 10)
    End Sub
    Private Sub TextBox12_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox12.MouseDoubleClick
        ' Here ListBox3 is anchored beside TextBox11. The source name is stored as the literal
        ' "Textbox12".
        If e.Button = MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox11.Left + TextBox11.Width + 2
            ListBox3.Top = TextBox11.Top + TextBox11.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 500
            CurrentItemforList3 = "Textbox12"
        End If
    End Sub
    Private Sub TextBox12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.TextChanged
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyUp
        ' The range for this box is 0.00001 to 200, the same bounds its wheel handler enforces by
        ' hand, with 0.001 and 0.1 as the last two arguments.
        TextBox2.Text = KeyUpDownChangeTextData(TextBox2.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub
    Private Sub TextBox2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseDoubleClick
        ' Unlike the TextBox1 double-click, the list is anchored to this box itself, and Timer1 is
        ' set to a 1500 ms interval instead of 500 ms.
        If e.Button = MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox2.Left + TextBox2.Width + 2
            ListBox3.Top = TextBox2.Top + TextBox2.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox2"
        End If
    End Sub

    Private Sub TextBox2_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseWheel
        ' The wheel step is computed inline as Delta / 1200. A standard notch of 120 therefore
        ' adds or subtracts 0.1, so 0.35 becomes 0.45 or 0.25. Text that Val cannot read counts as
        ' 0.
        TextBox2.Text = Val(TextBox2.Text) + e.Delta / 1200
        ' The value is clamped after the step, so 0.05 turned down one notch gives -0.05 and is
        ' replaced by "0.00001". Each assignment fires TextChanged again, so a clamped notch can
        ' recalculate twice.
        If Val(TextBox2.Text) < 0.00001 Then TextBox2.Text = "0.00001"
        If Val(TextBox2.Text) > 200 Then TextBox2.Text = "200"
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub
    Private Sub TextBox5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyUp
        ' The upper limit for this box is 500 rather than the 200 used for TextBox2 and TextBox8.
        ' The lower limit and the two step arguments are the same.
        TextBox5.Text = KeyUpDownChangeTextData(TextBox5.Text, e.KeyCode, 0.00001, 500, 0.001, 0.1)
    End Sub
    Private Sub TextBox5_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseDoubleClick
        If e.Button = MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox5.Left + TextBox5.Width + 2
            ListBox3.Top = TextBox5.Top + TextBox5.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox5"
        End If
    End Sub
    Private Sub TextBox5_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseWheel
        ' The wheel handling is the same as for TextBox2: 0.1 per 120 of Delta, then clamped to
        ' 0.00001 at the bottom and to 500 at the top.
        TextBox5.Text = Val(TextBox5.Text) + e.Delta / 1200
        If Val(TextBox5.Text) < 0.00001 Then TextBox5.Text = "0.00001"
        If Val(TextBox5.Text) > 500 Then TextBox5.Text = "500"
    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        If bStartUpFlg = True Then Exit Sub
        CalcAndDisp()
    End Sub
    Private Sub TextBox8_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyUp
        ' TextBox8 uses the same range and step arguments as TextBox2: 0.00001 to 200.
        TextBox8.Text = KeyUpDownChangeTextData(TextBox8.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub
    Private Sub TextBox8_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox8.MouseDoubleClick
        ' The list is anchored beside this box itself, with a 20-count and a 1500 ms Timer1
        ' interval. "TextBox8" is recorded as the box that requested it.
        If e.Button = MouseButtons.Left Then
            ListBox3.Left = GroupBox2.Left + TextBox8.Left + TextBox8.Width + 2
            ListBox3.Top = TextBox8.Top + TextBox8.Height + 10
            TimerOflistbox3 = 20
            ListBox3.Show()
            Timer1.Enabled = True
            Timer1.Interval = 1500
            CurrentItemforList3 = "TextBox8"
        End If
    End Sub
End Class
