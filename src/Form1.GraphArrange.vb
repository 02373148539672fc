' Lays out up to twelve picture boxes in a grid of two columns and two to six rows, filling the
' form below Button2. SetGraphArrange first works out one row height and the top of each row from
' the form's size. It then parks all twelve boxes at Top -500 and gives them that height. After
' that, twelve text boxes act as grid slots: each holds a box number from "1" to "12", and the box
' it names is moved to that slot's column and row. Slots are read in a fixed order and a later
' slot overwrites an earlier one, slots in rows past h are not read, and any box no slot places
' stays parked out of view.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "グラフの配置をアレンジした時の位置の復元"
    ''' <summary>
    ''' Reads the form's Height and Width, Button2's Top and Height, and the Text of twelve slot
    ''' text boxes. It writes only the Left, Top and Height of PictureBox1 to PictureBox12, and
    ''' leaves their Width as it is. h is the number of rows to lay out.
    ''' </summary>
    Public Sub SetGraphArrange(ByVal w As Integer, ByVal h As Integer)

        ' Returns before any box is touched while bStartUpFlg is True, so every box keeps the
        ' position and height it already has.
        If bStartUpFlg Then Exit Sub

        ' h is clamped to the range 2 to 6, because only the six row tops p0 to p5 exist and the
        ' first two rows are placed without any test on h. For example, h = 1 is treated as 2 and
        ' h = 9 as 6, and gh below is computed from the clamped value, so the rows always fill the
        ' same space.
        If h < 2 Then
            h = 2
        End If
        If h > 6 Then
            h = 6
        End If

        If w < 2 Then
            w = 2
        End If
        If w > 2 Then
            w = 2
        End If

        'グラフの高さを求める
        Dim gh As Single
        Dim p0 As Single
        p0 = 0
        ' p0 is the top of the first row, 8 pixels below the bottom of Button2.
        p0 = p0 + (Button2.Top + Button2.Height + 8.0F)      '次のグラフの位置
        ' Each row takes gh plus a 2 pixel gap, so the rows are spaced (Me.Height - p0 - 36) / h
        ' apart and the last one ends 36 above Me.Height. For example, Me.Height 600 with
        ' Button2.Top 10 and Button2.Height 30 gives p0 48, and with h = 3, gh = 516 / 3 - 2 =
        ' 170.
        gh = (Me.Height - p0 - 28 - 8) / h - 2      'グラフの高さ - 余白
        Dim p1 As Single
        Dim p2 As Single
        Dim p3 As Single
        Dim p4 As Single
        Dim p5 As Single
        ' Each following row top is the previous top plus gh plus the 2 pixel gap. With the
        ' figures above (p0 48, gh 170) p1 is 220 and p2 is 392. With h = 6 on the same form gh is
        ' 84 and the tops run 48, 134, 220, 306, 392, 478. All six tops are computed whatever h
        ' is, but only the first h are used below.
        p1 = gh + p0 + 2                '2個目のグラフの位置
        p2 = gh + p1 + 2                 '3個目のグラフの位置
        p3 = gh + p2 + 2                 '4個目のグラフの位置
        p4 = gh + p3 + 2
        p5 = gh + p4 + 2

        'ボタンナビがグラフに重なるから、後に表示するグラフの位置を一箇所に固定
        PictureBox1.Top = -500
        ' Every box is parked at Top -500, above the form's client area, and this has to happen
        ' before the slot blocks. Those blocks only move boxes that a slot names, so without this
        ' step a box dropped from the grid would stay where an earlier call put it, overlapping
        ' the new layout.
        PictureBox2.Top = -500
        PictureBox3.Top = -500
        PictureBox4.Top = -500
        PictureBox5.Top = -500
        PictureBox6.Top = -500
        PictureBox7.Top = -500
        PictureBox8.Top = -500
        PictureBox9.Top = -500
        PictureBox10.Top = -500
        PictureBox11.Top = -500
        PictureBox12.Top = -500


        'グラフの大きさを設定
        PictureBox1.Height = gh
        ' All twelve boxes get the same height gh, whether they are placed or parked, so a box
        ' that a later call moves into a slot already fits its row. gh is a Single and Height an
        ' Integer; with Option Strict Off the value is converted implicitly and rounded to a whole
        ' number, so 101.2 becomes 101.
        PictureBox2.Height = gh
        PictureBox3.Height = gh
        PictureBox4.Height = gh
        PictureBox5.Height = gh
        PictureBox6.Height = gh
        PictureBox7.Height = gh
        PictureBox8.Height = gh
        PictureBox9.Height = gh
        PictureBox10.Height = gh
        PictureBox11.Height = gh
        PictureBox12.Height = gh

        'グラフの配置
        '1段目
        If TextBox85.Text = "1" Then
            ' TextBox85 is the left slot of the top row, at p0. Each slot is matched as an exact
            ' string against "1" to "12". Empty text, spaces, leading zeros or any other value
            ' leave the slot empty.
            PictureBox1.Left = 2
            ' Left 2 puts the left column 2 pixels in from the left edge. Top takes the Single p0
            ' through the same implicit rounding as Height.
            PictureBox1.Top = p0
        ElseIf TextBox85.Text = "2" Then
            ' The ElseIf chain stops at the first match, so each slot moves at most one box.
            ' Because the blocks are separate If statements, every slot is still read, whatever
            ' the slots before it held.
            PictureBox2.Left = 2
            PictureBox2.Top = p0
        ElseIf TextBox85.Text = "3" Then
            PictureBox3.Left = 2
            PictureBox3.Top = p0
        ElseIf TextBox85.Text = "4" Then
            PictureBox4.Left = 2
            PictureBox4.Top = p0
        ElseIf TextBox85.Text = "5" Then
            PictureBox5.Left = 2
            PictureBox5.Top = p0
        ElseIf TextBox85.Text = "6" Then
            PictureBox6.Left = 2
            PictureBox6.Top = p0
        ElseIf TextBox85.Text = "7" Then
            PictureBox7.Left = 2
            PictureBox7.Top = p0
        ElseIf TextBox85.Text = "8" Then
            PictureBox8.Left = 2
            PictureBox8.Top = p0
        ElseIf TextBox85.Text = "9" Then
            PictureBox9.Left = 2
            PictureBox9.Top = p0
        ElseIf TextBox85.Text = "10" Then
            PictureBox10.Left = 2
            PictureBox10.Top = p0
        ElseIf TextBox85.Text = "11" Then
            PictureBox11.Left = 2
            PictureBox11.Top = p0
        ElseIf TextBox85.Text = "12" Then
            PictureBox12.Left = 2
            PictureBox12.Top = p0
        End If





        ' TextBox86 is the left slot of the second row, at p1. Rows one and two are placed for
        ' every h, since h is never below 2 here. The blocks run in the order 85, 86, 88, 89, 87,
        ' 90, 92, 91, 94, 93, 96, 95, and each block overwrites both Left and Top. When two slots
        ' name the same box, the later block wins: TextBox85 "3" and TextBox89 "3" leave
        ' PictureBox3 in the right column at p1, and the top left slot shows nothing.
        If TextBox86.Text = "1" Then
            PictureBox1.Left = 2
            PictureBox1.Top = p1
        ElseIf TextBox86.Text = "2" Then
            PictureBox2.Left = 2
            PictureBox2.Top = p1
        ElseIf TextBox86.Text = "3" Then
            PictureBox3.Left = 2
            PictureBox3.Top = p1
        ElseIf TextBox86.Text = "4" Then
            PictureBox4.Left = 2
            PictureBox4.Top = p1
        ElseIf TextBox86.Text = "5" Then
            PictureBox5.Left = 2
            PictureBox5.Top = p1
        ElseIf TextBox86.Text = "6" Then
            PictureBox6.Left = 2
            PictureBox6.Top = p1
        ElseIf TextBox86.Text = "7" Then
            PictureBox7.Left = 2
            PictureBox7.Top = p1
        ElseIf TextBox86.Text = "8" Then
            PictureBox8.Left = 2
            PictureBox8.Top = p1
        ElseIf TextBox86.Text = "9" Then
            PictureBox9.Left = 2
            PictureBox9.Top = p1
        ElseIf TextBox86.Text = "10" Then
            PictureBox10.Left = 2
            PictureBox10.Top = p1
        ElseIf TextBox86.Text = "11" Then
            PictureBox11.Left = 2
            PictureBox11.Top = p1
        ElseIf TextBox86.Text = "12" Then
            PictureBox12.Left = 2
            PictureBox12.Top = p1
        End If

        '2段目
        If TextBox88.Text = "1" Then
            ' TextBox88 is the right slot of the top row, at p0. The right column starts at
            ' (Me.Width - 16) / 2 + 2, while the left column is always at 2. For example, Me.Width
            ' 816 gives 402. The division yields a Double, which is rounded when it is stored in
            ' Left.
            PictureBox1.Left = (Me.Width - 16) / 2 + 2
            ' Top is the same p0 used by TextBox85, so the two slots of a row share one top edge
            ' and differ only in Left.
            PictureBox1.Top = p0
        ElseIf TextBox88.Text = "2" Then
            PictureBox2.Left = (Me.Width - 16) / 2 + 2
            PictureBox2.Top = p0
        ElseIf TextBox88.Text = "3" Then
            PictureBox3.Left = (Me.Width - 16) / 2 + 2
            PictureBox3.Top = p0
        ElseIf TextBox88.Text = "4" Then
            PictureBox4.Left = (Me.Width - 16) / 2 + 2
            PictureBox4.Top = p0
        ElseIf TextBox88.Text = "5" Then
            PictureBox5.Left = (Me.Width - 16) / 2 + 2
            PictureBox5.Top = p0
        ElseIf TextBox88.Text = "6" Then
            PictureBox6.Left = (Me.Width - 16) / 2 + 2
            PictureBox6.Top = p0
        ElseIf TextBox88.Text = "7" Then
            PictureBox7.Left = (Me.Width - 16) / 2 + 2
            PictureBox7.Top = p0
        ElseIf TextBox88.Text = "8" Then
            PictureBox8.Left = (Me.Width - 16) / 2 + 2
            PictureBox8.Top = p0
        ElseIf TextBox88.Text = "9" Then
            PictureBox9.Left = (Me.Width - 16) / 2 + 2
            PictureBox9.Top = p0
        ElseIf TextBox88.Text = "10" Then
            PictureBox10.Left = (Me.Width - 16) / 2 + 2
            PictureBox10.Top = p0
        ElseIf TextBox88.Text = "11" Then
            PictureBox11.Left = (Me.Width - 16) / 2 + 2
            PictureBox11.Top = p0
        ElseIf TextBox88.Text = "12" Then
            PictureBox12.Left = (Me.Width - 16) / 2 + 2
            PictureBox12.Top = p0
        End If


        ' TextBox89 is the right slot of the second row, at p1, and uses the same column offset as
        ' TextBox88.
        If TextBox89.Text = "1" Then
            PictureBox1.Left = (Me.Width - 16) / 2 + 2
            PictureBox1.Top = p1
        ElseIf TextBox89.Text = "2" Then
            PictureBox2.Left = (Me.Width - 16) / 2 + 2
            PictureBox2.Top = p1
        ElseIf TextBox89.Text = "3" Then
            PictureBox3.Left = (Me.Width - 16) / 2 + 2
            PictureBox3.Top = p1
        ElseIf TextBox89.Text = "4" Then
            PictureBox4.Left = (Me.Width - 16) / 2 + 2
            PictureBox4.Top = p1
        ElseIf TextBox89.Text = "5" Then
            PictureBox5.Left = (Me.Width - 16) / 2 + 2
            PictureBox5.Top = p1
        ElseIf TextBox89.Text = "6" Then
            PictureBox6.Left = (Me.Width - 16) / 2 + 2
            PictureBox6.Top = p1
        ElseIf TextBox89.Text = "7" Then
            PictureBox7.Left = (Me.Width - 16) / 2 + 2
            PictureBox7.Top = p1
        ElseIf TextBox89.Text = "8" Then
            PictureBox8.Left = (Me.Width - 16) / 2 + 2
            PictureBox8.Top = p1
        ElseIf TextBox89.Text = "9" Then
            PictureBox9.Left = (Me.Width - 16) / 2 + 2
            PictureBox9.Top = p1
        ElseIf TextBox89.Text = "10" Then
            PictureBox10.Left = (Me.Width - 16) / 2 + 2
            PictureBox10.Top = p1
        ElseIf TextBox89.Text = "11" Then
            PictureBox11.Left = (Me.Width - 16) / 2 + 2
            PictureBox11.Top = p1
        ElseIf TextBox89.Text = "12" Then
            PictureBox12.Left = (Me.Width - 16) / 2 + 2
            PictureBox12.Top = p1
        End If


        ' ''''''''''''''''''''''''''''''''''''''''''3段・4段・5段目グラフ処理''

        If h >= 3 Then
            ' TextBox87 is the left slot of the third row, at p2, and is read only when h is 3 or
            ' more. With h = 2, a box named only here, or only in a lower slot, stays parked at
            ' -500 even when the text box holds a valid number.
            If TextBox87.Text = "1" Then
                PictureBox1.Left = 2
                PictureBox1.Top = p2
            ElseIf TextBox87.Text = "2" Then
                PictureBox2.Left = 2
                PictureBox2.Top = p2
            ElseIf TextBox87.Text = "3" Then
                PictureBox3.Left = 2
                PictureBox3.Top = p2
            ElseIf TextBox87.Text = "4" Then
                PictureBox4.Left = 2
                PictureBox4.Top = p2
            ElseIf TextBox87.Text = "5" Then
                PictureBox5.Left = 2
                PictureBox5.Top = p2
            ElseIf TextBox87.Text = "6" Then
                PictureBox6.Left = 2
                PictureBox6.Top = p2
            ElseIf TextBox87.Text = "7" Then
                PictureBox7.Left = 2
                PictureBox7.Top = p2
            ElseIf TextBox87.Text = "8" Then
                PictureBox8.Left = 2
                PictureBox8.Top = p2
            ElseIf TextBox87.Text = "9" Then
                PictureBox9.Left = 2
                PictureBox9.Top = p2
            ElseIf TextBox87.Text = "10" Then
                PictureBox10.Left = 2
                PictureBox10.Top = p2
            ElseIf TextBox87.Text = "11" Then
                PictureBox11.Left = 2
                PictureBox11.Top = p2
            ElseIf TextBox87.Text = "12" Then
                PictureBox12.Left = 2
                PictureBox12.Top = p2
            End If

            ' TextBox90 is the right slot of the third row, at p2. From row three on, the left
            ' slot is read before the right, but the text box numbers do not follow the rows: 87
            ' and 90, then 92 and 91, 94 and 93, and 96 and 95.
            If TextBox90.Text = "1" Then
                PictureBox1.Left = (Me.Width - 16) / 2 + 2
                PictureBox1.Top = p2
            ElseIf TextBox90.Text = "2" Then
                PictureBox2.Left = (Me.Width - 16) / 2 + 2
                PictureBox2.Top = p2
            ElseIf TextBox90.Text = "3" Then
                PictureBox3.Left = (Me.Width - 16) / 2 + 2
                PictureBox3.Top = p2
            ElseIf TextBox90.Text = "4" Then
                PictureBox4.Left = (Me.Width - 16) / 2 + 2
                PictureBox4.Top = p2
            ElseIf TextBox90.Text = "5" Then
                PictureBox5.Left = (Me.Width - 16) / 2 + 2
                PictureBox5.Top = p2
            ElseIf TextBox90.Text = "6" Then
                PictureBox6.Left = (Me.Width - 16) / 2 + 2
                PictureBox6.Top = p2
            ElseIf TextBox90.Text = "7" Then
                PictureBox7.Left = (Me.Width - 16) / 2 + 2
                PictureBox7.Top = p2
            ElseIf TextBox90.Text = "8" Then
                PictureBox8.Left = (Me.Width - 16) / 2 + 2
                PictureBox8.Top = p2
            ElseIf TextBox90.Text = "9" Then
                PictureBox9.Left = (Me.Width - 16) / 2 + 2
                PictureBox9.Top = p2
            ElseIf TextBox90.Text = "10" Then
                PictureBox10.Left = (Me.Width - 16) / 2 + 2
                PictureBox10.Top = p2
            ElseIf TextBox90.Text = "11" Then
                PictureBox11.Left = (Me.Width - 16) / 2 + 2
                PictureBox11.Top = p2
            ElseIf TextBox90.Text = "12" Then
                PictureBox12.Left = (Me.Width - 16) / 2 + 2
                PictureBox12.Top = p2
            End If
        End If

        ' Row four is laid out only when h is 4 or more. At h = 4 on the 600 pixel example form gh
        ' is 516 / 4 - 2 = 127, and p3 is 48 + 3 * 129 = 435, so the row ends at 562.
        If h >= 4 Then
            ' TextBox92 is the left slot of the fourth row, at p3.
            If TextBox92.Text = "1" Then
                PictureBox1.Left = 2
                PictureBox1.Top = p3
            ElseIf TextBox92.Text = "2" Then
                PictureBox2.Left = 2
                PictureBox2.Top = p3
            ElseIf TextBox92.Text = "3" Then
                PictureBox3.Left = 2
                PictureBox3.Top = p3
            ElseIf TextBox92.Text = "4" Then
                PictureBox4.Left = 2
                PictureBox4.Top = p3
            ElseIf TextBox92.Text = "5" Then
                PictureBox5.Left = 2
                PictureBox5.Top = p3
            ElseIf TextBox92.Text = "6" Then
                PictureBox6.Left = 2
                PictureBox6.Top = p3
            ElseIf TextBox92.Text = "7" Then
                PictureBox7.Left = 2
                PictureBox7.Top = p3
            ElseIf TextBox92.Text = "8" Then
                PictureBox8.Left = 2
                PictureBox8.Top = p3
            ElseIf TextBox92.Text = "9" Then
                PictureBox9.Left = 2
                PictureBox9.Top = p3
            ElseIf TextBox92.Text = "10" Then
                PictureBox10.Left = 2
                PictureBox10.Top = p3
            ElseIf TextBox92.Text = "11" Then
                PictureBox11.Left = 2
                PictureBox11.Top = p3
            ElseIf TextBox92.Text = "12" Then
                PictureBox12.Left = 2
                PictureBox12.Top = p3
            End If

            ' TextBox91 is the right slot of the fourth row, at p3. Here the right-hand text box
            ' has the lower number, so changing the slot order means checking each row's pair by
            ' name.
            If TextBox91.Text = "1" Then
                PictureBox1.Left = (Me.Width - 16) / 2 + 2
                PictureBox1.Top = p3
            ElseIf TextBox91.Text = "2" Then
                PictureBox2.Left = (Me.Width - 16) / 2 + 2
                PictureBox2.Top = p3
            ElseIf TextBox91.Text = "3" Then
                PictureBox3.Left = (Me.Width - 16) / 2 + 2
                PictureBox3.Top = p3
            ElseIf TextBox91.Text = "4" Then
                PictureBox4.Left = (Me.Width - 16) / 2 + 2
                PictureBox4.Top = p3
            ElseIf TextBox91.Text = "5" Then
                PictureBox5.Left = (Me.Width - 16) / 2 + 2
                PictureBox5.Top = p3
            ElseIf TextBox91.Text = "6" Then
                PictureBox6.Left = (Me.Width - 16) / 2 + 2
                PictureBox6.Top = p3
            ElseIf TextBox91.Text = "7" Then
                PictureBox7.Left = (Me.Width - 16) / 2 + 2
                PictureBox7.Top = p3
            ElseIf TextBox91.Text = "8" Then
                PictureBox8.Left = (Me.Width - 16) / 2 + 2
                PictureBox8.Top = p3
            ElseIf TextBox91.Text = "9" Then
                PictureBox9.Left = (Me.Width - 16) / 2 + 2
                PictureBox9.Top = p3
            ElseIf TextBox91.Text = "10" Then
                PictureBox10.Left = (Me.Width - 16) / 2 + 2
                PictureBox10.Top = p3
            ElseIf TextBox91.Text = "11" Then
                PictureBox11.Left = (Me.Width - 16) / 2 + 2
                PictureBox11.Top = p3
            ElseIf TextBox91.Text = "12" Then
                PictureBox12.Left = (Me.Width - 16) / 2 + 2
                PictureBox12.Top = p3
            End If
        End If

        ' Row five needs h of 5 or more. At h = 5 on the same example form gh is 516 / 5 - 2 =
        ' 101.2, which is stored in Height as 101. p4 keeps the fraction, 48 + 4 * 103.2 = 460.8,
        ' and is stored in Top as 461, so the rounded row still ends at 562.
        If h >= 5 Then
            ' TextBox94 is the left slot of the fifth row, at p4.
            If TextBox94.Text = "1" Then
                PictureBox1.Left = 2
                PictureBox1.Top = p4
            ElseIf TextBox94.Text = "2" Then
                PictureBox2.Left = 2
                PictureBox2.Top = p4
            ElseIf TextBox94.Text = "3" Then
                PictureBox3.Left = 2
                PictureBox3.Top = p4
            ElseIf TextBox94.Text = "4" Then
                PictureBox4.Left = 2
                PictureBox4.Top = p4
            ElseIf TextBox94.Text = "5" Then
                PictureBox5.Left = 2
                PictureBox5.Top = p4
            ElseIf TextBox94.Text = "6" Then
                PictureBox6.Left = 2
                PictureBox6.Top = p4
            ElseIf TextBox94.Text = "7" Then
                PictureBox7.Left = 2
                PictureBox7.Top = p4
            ElseIf TextBox94.Text = "8" Then
                PictureBox8.Left = 2
                PictureBox8.Top = p4
            ElseIf TextBox94.Text = "9" Then
                PictureBox9.Left = 2
                PictureBox9.Top = p4
            ElseIf TextBox94.Text = "10" Then
                PictureBox10.Left = 2
                PictureBox10.Top = p4
            ElseIf TextBox94.Text = "11" Then
                PictureBox11.Left = 2
                PictureBox11.Top = p4
            ElseIf TextBox94.Text = "12" Then
                PictureBox12.Left = 2
                PictureBox12.Top = p4
            End If

            ' TextBox93 is the right slot of the fifth row, at p4.
            If TextBox93.Text = "1" Then
                PictureBox1.Left = (Me.Width - 16) / 2 + 2
                PictureBox1.Top = p4
            ElseIf TextBox93.Text = "2" Then
                PictureBox2.Left = (Me.Width - 16) / 2 + 2
                PictureBox2.Top = p4
            ElseIf TextBox93.Text = "3" Then
                PictureBox3.Left = (Me.Width - 16) / 2 + 2
                PictureBox3.Top = p4
            ElseIf TextBox93.Text = "4" Then
                PictureBox4.Left = (Me.Width - 16) / 2 + 2
                PictureBox4.Top = p4
            ElseIf TextBox93.Text = "5" Then
                PictureBox5.Left = (Me.Width - 16) / 2 + 2
                PictureBox5.Top = p4
            ElseIf TextBox93.Text = "6" Then
                PictureBox6.Left = (Me.Width - 16) / 2 + 2
                PictureBox6.Top = p4
            ElseIf TextBox93.Text = "7" Then
                PictureBox7.Left = (Me.Width - 16) / 2 + 2
                PictureBox7.Top = p4
            ElseIf TextBox93.Text = "8" Then
                PictureBox8.Left = (Me.Width - 16) / 2 + 2
                PictureBox8.Top = p4
            ElseIf TextBox93.Text = "9" Then
                PictureBox9.Left = (Me.Width - 16) / 2 + 2
                PictureBox9.Top = p4
            ElseIf TextBox93.Text = "10" Then
                PictureBox10.Left = (Me.Width - 16) / 2 + 2
                PictureBox10.Top = p4
            ElseIf TextBox93.Text = "11" Then
                PictureBox11.Left = (Me.Width - 16) / 2 + 2
                PictureBox11.Top = p4
            ElseIf TextBox93.Text = "12" Then
                PictureBox12.Left = (Me.Width - 16) / 2 + 2
                PictureBox12.Top = p4
            End If
        End If

        '6段目
        If h = 6 Then
            ' Row six is read only when h equals 6. That is the largest value the clamp allows, so
            ' the test matches h >= 6. TextBox96 is the left slot of this row, at p5.
            If TextBox96.Text = "1" Then
                PictureBox1.Left = 2
                PictureBox1.Top = p5
            ElseIf TextBox96.Text = "2" Then
                PictureBox2.Left = 2
                PictureBox2.Top = p5
            ElseIf TextBox96.Text = "3" Then
                PictureBox3.Left = 2
                PictureBox3.Top = p5
            ElseIf TextBox96.Text = "4" Then
                PictureBox4.Left = 2
                PictureBox4.Top = p5
            ElseIf TextBox96.Text = "5" Then
                PictureBox5.Left = 2
                PictureBox5.Top = p5
            ElseIf TextBox96.Text = "6" Then
                PictureBox6.Left = 2
                PictureBox6.Top = p5
            ElseIf TextBox96.Text = "7" Then
                PictureBox7.Left = 2
                PictureBox7.Top = p5
            ElseIf TextBox96.Text = "8" Then
                PictureBox8.Left = 2
                PictureBox8.Top = p5
            ElseIf TextBox96.Text = "9" Then
                PictureBox9.Left = 2
                PictureBox9.Top = p5
            ElseIf TextBox96.Text = "10" Then
                PictureBox10.Left = 2
                PictureBox10.Top = p5
            ElseIf TextBox96.Text = "11" Then
                PictureBox11.Left = 2
                PictureBox11.Top = p5
            ElseIf TextBox96.Text = "12" Then
                PictureBox12.Left = 2
                PictureBox12.Top = p5
            End If

            ' TextBox95 is the right slot of the sixth row, at p5. It is the last block in the
            ' method, so when h is 6 it wins over any earlier slot that names the same box.
            If TextBox95.Text = "1" Then
                PictureBox1.Left = (Me.Width - 16) / 2 + 2
                PictureBox1.Top = p5
            ElseIf TextBox95.Text = "2" Then
                PictureBox2.Left = (Me.Width - 16) / 2 + 2
                PictureBox2.Top = p5
            ElseIf TextBox95.Text = "3" Then
                PictureBox3.Left = (Me.Width - 16) / 2 + 2
                PictureBox3.Top = p5
            ElseIf TextBox95.Text = "4" Then
                PictureBox4.Left = (Me.Width - 16) / 2 + 2
                PictureBox4.Top = p5
            ElseIf TextBox95.Text = "5" Then
                PictureBox5.Left = (Me.Width - 16) / 2 + 2
                PictureBox5.Top = p5
            ElseIf TextBox95.Text = "6" Then
                PictureBox6.Left = (Me.Width - 16) / 2 + 2
                PictureBox6.Top = p5
            ElseIf TextBox95.Text = "7" Then
                PictureBox7.Left = (Me.Width - 16) / 2 + 2
                PictureBox7.Top = p5
            ElseIf TextBox95.Text = "8" Then
                PictureBox8.Left = (Me.Width - 16) / 2 + 2
                PictureBox8.Top = p5
            ElseIf TextBox95.Text = "9" Then
                PictureBox9.Left = (Me.Width - 16) / 2 + 2
                PictureBox9.Top = p5
            ElseIf TextBox95.Text = "10" Then
                PictureBox10.Left = (Me.Width - 16) / 2 + 2
                PictureBox10.Top = p5
            ElseIf TextBox95.Text = "11" Then
                PictureBox11.Left = (Me.Width - 16) / 2 + 2
                PictureBox11.Top = p5
            ElseIf TextBox95.Text = "12" Then
                PictureBox12.Left = (Me.Width - 16) / 2 + 2
                PictureBox12.Top = p5
            End If
        End If

    End Sub
#End Region

End Class
