Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "ボタン"

    'スクリプト実行
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Like every recalculating handler here, the click is ignored while bStartUpFlg is set.
        ' Otherwise the whole text of TextBox43 is handed to DoControlScript as one script.
        If bStartUpFlg Then Exit Sub
        DoControlScript(TextBox43.Text)
    End Sub

    'コメントボックスを動かす
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' Buttons 11, 12, 14 and 15 each nudge TextBox42 by 20 pixels: left, right, up and down.
        ' ToolStripMenuItem14 is what enables all four.
        TextBox42.Left = TextBox42.Left - 20
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        TextBox42.Left = TextBox42.Left + 20
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        TextBox42.Top = TextBox42.Top - 20
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        TextBox42.Top = TextBox42.Top + 20
    End Sub

    ' Hides the comment box at Top -600 as Form1_Load does, or shows it at Top 200 as DataOpen does.
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' Only Top decides the state. If the box is nudged up from 200 by ten clicks of Button14,
        ' Top reaches 0, which counts as hidden, so the next click brings it back to 200 instead
        ' of hiding it.
        If TextBox42.Top > 0 Then
            TextBox42.Top = -600
            Button13.Text = "!"
        Else
            TextBox42.Top = 200
            Button13.Text = "X"
        End If
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Only the distribution is recomputed here, not the full CalcAndDisp pass.
        If bStartUpFlg Then Exit Sub
        CalcAndDispDistribution()
    End Sub

#End Region

#Region "チェック、ラジオボタン"

    Private Sub CheckBox17_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox17.CheckedChanged
        ' Each of these check boxes triggers a full recalculation whichever way it is turned.
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    ' Receive twin of CheckBox1: the ideal backing takes the X'tal Z, so the receive damper Z is locked.
    Private Sub CheckBox19_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox19.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox19.Checked Then
            ' When CheckBox19 is cleared, TextBox63 becomes editable only if CheckBox31 is
            ' checked. This matches TextBox63_TextChanged, which recalculates only under
            ' CheckBox31.
            TextBox63.Enabled = False
        Else
            TextBox63.Enabled = CheckBox31.Checked
        End If
        CalcAndDisp()
    End Sub

    Private Sub CheckBox21_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox21.CheckedChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub CheckBox33_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox33.CheckedChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub CheckBox34_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox34.CheckedChanged
        If bStartUpFlg Then Exit Sub
        ' Keeps the Option menu check in step with the box. Setting Checked does not raise the
        ' menu item's Click, so no confirmation dialog appears from here.
        ' ToolStripMenuItem31_Click does the reverse by setting this box.
        ToolStripMenuItem31.Checked = CheckBox34.Checked
        CalcAndDisp()
    End Sub

    Private Sub RadioButton17_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton17.CheckedChanged
        If bStartUpFlg Then Exit Sub
        ' Both the cleared and the newly set radio button raise CheckedChanged. The Checked test
        ' makes only the newly set one recalculate, so one switch gives one CalcAndDisp.
        If RadioButton17.Checked Then CalcAndDisp()
    End Sub

    Private Sub RadioButton18_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton18.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If RadioButton18.Checked Then CalcAndDisp()
    End Sub

    Private Sub RadioButton19_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton19.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If RadioButton19.Checked Then CalcAndDisp()
    End Sub

    Private Sub RadioButton20_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton20.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If RadioButton20.Checked Then CalcAndDisp()
    End Sub

    Private Sub RadioButton21_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton21.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If RadioButton21.Checked Then CalcAndDisp()
    End Sub

    Private Sub RadioButton22_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton22.CheckedChanged
        If bStartUpFlg Then Exit Sub
        If RadioButton22.Checked Then CalcAndDisp()
    End Sub

#End Region

#Region "材料表 ListBox3, ListBox4"

    Private Sub ListBox3_MouseClick(sender As Object, e As MouseEventArgs) Handles ListBox3.MouseClick
        ' A single click applies the highlighted row at once, to whichever box CurrentItemforList3
        ' names.
        SetFromListBox3()
    End Sub

    Private Sub ListBox3_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListBox3.MouseDoubleClick
        ' A double-click closes the picker immediately and stops the auto-hide countdown.
        ListBox3.Hide()
        Timer1.Enabled = False
    End Sub

    Private Sub ListBox3_MouseWheel(sender As Object, e As MouseEventArgs) Handles ListBox3.MouseWheel
        ' Scrolling or changing the selection restarts the countdown at 20 ticks. At the 1500 ms
        ' interval set when the list is opened, the list stays up until 30 seconds pass without
        ' use.
        TimerOflistbox3 = 20
    End Sub

    Private Sub ListBox3_SelectedValueChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedValueChanged
        TimerOflistbox3 = 20
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The list hides only when the count reaches exactly 0 on a tick, and the timer is stopped
        ' so it does not keep counting below zero.
        TimerOflistbox3 = TimerOflistbox3 - 1
        If TimerOflistbox3 = 0 Then
            ListBox3.Hide()
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the velocity (m/S) or Z (MRayls) of the picked row into the box named by
    ''' CurrentItemforList3. "Above"/"Bellow" copy the value of the layer above/below it on screen.
    ''' </summary>
    Private Sub SetFromListBox3()
        ' In sLayers the empty entries sit at indices 0, 6, 12 and 18 and end each column.
        ' Velocity boxes are at 1–5, Z boxes at 7–11 and receive-Z boxes at 13–17. TextBox11
        ' appears twice, and IndexOf returns its first place, 11.
        Dim w As String, n As String, i As Integer
        '層の並び (上から): 速度の列、Zの列、受信Zの列。空欄は列の端
        Dim sLayers() As String = Split(",Textbox18,TextBox1,TextBox6,TextBox9,Textbox12,,TextBox19,TextBox2,TextBox5,TextBox8,TextBox11,,TextBox63,TextBox60,TextBox61,TextBox62,TextBox11,", ",")

        ' There is nothing to apply without both a picked row and a target box.
        If ListBox3.SelectedItem = Nothing Or CurrentItemforList3 = "" Then Exit Sub
        w = ListBox3.SelectedItem
        ' Rows beginning with "-" are never written to a box.
        If Mid(w, 1, 1) = "-" Then Exit Sub
        ' i is -1 for a target that is not in sLayers, for example "TextBox68". Such a target can
        ' only take a Z value from the Else branch.
        i = Array.IndexOf(sLayers, CurrentItemforList3)

        If Mid(w, 1, 5) = "Above" Or Mid(w, 1, 6) = "Bellow" Then
            If i < 0 Then Exit Sub
            ' "Above" steps to i-1 and "Bellow" to i+1. Because i is never 0 or 18 here (an empty
            ' target has already exited), the neighbour index stays inside the array. For example,
            ' Textbox18 at 1 with "Above" reaches the empty entry at 0 and exits.
            n = sLayers(i + IIf(Mid(w, 1, 5) = "Above", -1, 1))
            If n = "" Then Exit Sub
            ' The neighbour's current text is copied, searching nested containers by name. The
            ' first match is used.
            w = Me.Controls.Find(n, True)(0).Text
        ElseIf i > 0 And i < 6 Then
            w = Split(Mid(w, InStr(w, ":") + 1), "m/S")(0)
        Else
            ' Every other target takes the text between "m/S" and "MRayls". The same example row
            ' gives " 45", and the Trim below turns it into "45".
            w = Replace(Split(w, "m/S")(1), "MRayls", "")
        End If
        ' Assigning Text raises the target's TextChanged. For TextBox68 that means a recalculation
        ' follows when CheckBox45 is checked.
        Me.Controls.Find(CurrentItemforList3, True)(0).Text = Trim(w)
    End Sub

    'デバッグ: ListBox4 の配列の TextBox65 番目を Label44 に表示
    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged
        ShowListBox4Data()
    End Sub

    ''' <summary>
    ''' Reads by reflection the private instance field named by the selected item, with "DSTR"
    ''' replaced by "DSTRBTN". For example, "DSTR1" reads DSTRBTN1, which must hold a Double array.
    ''' TextBox65 gives the element index.
    ''' </summary>
    Private Sub ShowListBox4Data()
        Dim a() As Double
        ' The readout is left unchanged when no item is selected.
        If ListBox4.SelectedItem = Nothing Then Exit Sub
        a = Me.GetType().GetField(Replace(ListBox4.SelectedItem, "DSTR", "DSTRBTN"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Me)
        ' OrElse stops UBound from being evaluated on Nothing. The range test uses the raw Val, so
        ' with UBound 3 the value 3.6 shows "---", while 3.4 passes and is rounded to index 3
        ' below.
        If a Is Nothing OrElse Val(TextBox65.Text) < 0 OrElse Val(TextBox65.Text) > UBound(a) Then
            Label44.Text = "---"
        Else
            ' CInt rounds to the nearest index. The value is shown in scientific form with three
            ' decimals, for example 0.00123 becomes "1.230E-03".
            Label44.Text = Format(a(CInt(Val(TextBox65.Text))), "0.000E+00")
        End If
    End Sub

#End Region

#Region "テキストボックス"

    Private Sub TextBox42_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox42.MouseDoubleClick
        ' Double-clicking the comment box hides it the same way Button13 does, and sets the button
        ' to "!" so its next click shows the box again.
        TextBox42.Top = -600
        Button13.Text = "!"
    End Sub

    Private Sub TextBox44_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox44.KeyUp
        ' Key and wheel handlers only rewrite the text. The recalculation comes from the matching
        ' TextChanged handler, which does nothing while bStartUpFlg is set.
        TextBox44.Text = KeyUpDownChangeTextData(TextBox44.Text, e.KeyCode, 0.01, 0.99, 0.01, 0.1)
    End Sub

    Private Sub TextBox44_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox44.MouseWheel
        TextBox44.Text = MouseWheelChangeTextData(TextBox44.Text, e.Delta, 0.01, 0.99)
    End Sub

    Private Sub TextBox44_TextChanged(sender As Object, e As EventArgs) Handles TextBox44.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox45_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox45.KeyUp
        TextBox45.Text = KeyUpDownChangeTextData(TextBox45.Text, e.KeyCode, 0, 99, 1, 10)
    End Sub

    Private Sub TextBox45_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox45.MouseWheel
        ' The wheel for this box, like TextBox65 and TextBox66, goes through ChangeText with an
        ' extra step argument rather than MouseWheelChangeTextData.
        TextBox45.Text = ChangeText(TextBox45.Text, e.Delta, 0, 99, 1)
    End Sub

    Private Sub TextBox45_TextChanged(sender As Object, e As EventArgs) Handles TextBox45.TextChanged
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub TextBox63_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox63.MouseWheel
        TextBox63.Text = MouseWheelChangeTextData(TextBox63.Text, e.Delta, 0.00001, 200)
    End Sub

    Private Sub TextBox63_TextChanged(sender As Object, e As EventArgs) Handles TextBox63.TextChanged
        If bStartUpFlg Then Exit Sub
        ' TextBox63 recalculates only while CheckBox31 is checked. This is the same condition
        ' under which CheckBox19_CheckedChanged leaves it editable.
        If CheckBox31.Checked Then CalcAndDisp()
    End Sub

    Private Sub TextBox64_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox64.KeyUp
        TextBox64.Text = KeyUpDownChangeTextData(TextBox64.Text, e.KeyCode, 0.001, 0.2, 0.001, 0.1)
    End Sub

    Private Sub TextBox64_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox64.MouseWheel
        TextBox64.Text = MouseWheelChangeTextData(TextBox64.Text, e.Delta, 0.001, 0.2)
    End Sub

    Private Sub TextBox64_TextChanged(sender As Object, e As EventArgs) Handles TextBox64.TextChanged
        If bStartUpFlg Then Exit Sub
        ' Edits to TextBox64 take effect only while CheckBox32 is checked.
        If CheckBox32.Checked Then CalcAndDisp()
    End Sub

    Private Sub TextBox65_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox65.KeyUp
        ' TextBox65 is the element index for the ListBox4 readout, so its limits are whole numbers
        ' from 0 to 32767.
        TextBox65.Text = KeyUpDownChangeTextData(TextBox65.Text, e.KeyCode, 0, 32767, 1, 100)
    End Sub

    Private Sub TextBox65_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox65.MouseWheel
        TextBox65.Text = ChangeText(TextBox65.Text, e.Delta, 0, 32767, 1)
    End Sub

    Private Sub TextBox65_TextChanged(sender As Object, e As EventArgs) Handles TextBox65.TextChanged
        If bStartUpFlg Then Exit Sub
        ' Only the debug readout is refreshed; no recalculation runs.
        ShowListBox4Data()
    End Sub

    ' Convergence factor, read by the Rev.Calc routines when Button18 runs them.
    Private Sub TextBox66_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox66.KeyUp
        TextBox66.Text = KeyUpDownChangeTextData(TextBox66.Text, e.KeyCode, 0.01, 0.99, 0.01, 0.1)
    End Sub

    Private Sub TextBox66_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox66.MouseWheel
        TextBox66.Text = ChangeText(TextBox66.Text, e.Delta, 0.01, 0.99, 0.01)
    End Sub

    Private Sub TextBox67_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox67.KeyUp
        TextBox67.Text = KeyUpDownChangeTextData(TextBox67.Text, e.KeyCode, 0.001, 99.999, 0.001, 1.0)
    End Sub

    Private Sub TextBox67_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox67.MouseWheel
        TextBox67.Text = MouseWheelChangeTextData(TextBox67.Text, e.Delta, 0.001, 99.99)
    End Sub

    Private Sub TextBox67_TextChanged(sender As Object, e As EventArgs) Handles TextBox67.TextChanged
        If bStartUpFlg Then Exit Sub
        ' CheckBox45 gates both TextBox67 and TextBox68. The Adhensive/Electrode menu item
        ' (ToolStripMenuItem26) sets that check box.
        If CheckBox45.Checked Then CalcAndDisp()
    End Sub

    Private Sub TextBox68_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox68.KeyUp
        TextBox68.Text = KeyUpDownChangeTextData(TextBox68.Text, e.KeyCode, 0.00001, 200, 0.001, 0.1)
    End Sub

    Private Sub TextBox68_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox68.MouseDoubleClick
        ' Only a left-button double-click opens the material picker for this box.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The list's right edge sits 2 pixels left of the box, with GroupBox5.Left added to
            ' TextBox68.Left. For example, a group at 400, box at 100 and list width 200 give Left
            ' 298. The top is placed 10 pixels below the box.
            ListBox3.Left = GroupBox5.Left + TextBox68.Left - ListBox3.Width - 2
            ListBox3.Top = TextBox68.Top + TextBox68.Height + 10
            ' The countdown is primed before the timer starts, so the first tick counts down from
            ' 20.
            TimerOflistbox3 = 20

            ListBox3.Show()

            Timer1.Enabled = True
            Timer1.Interval = 1500
            ' This tells SetFromListBox3 where a picked row goes. TextBox68 is not in its sLayers
            ' array, so only the Z part of a row is applied.
            CurrentItemforList3 = "TextBox68"
        End If
    End Sub

    Private Sub TextBox68_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox68.MouseWheel
        TextBox68.Text = MouseWheelChangeTextData(TextBox68.Text, e.Delta, 0.00001, 200)
    End Sub

    Private Sub TextBox68_TextChanged(sender As Object, e As EventArgs) Handles TextBox68.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox45.Checked Then CalcAndDisp()
    End Sub

    ' CheckDataA 41/42: -0.99 < neg < 0 and 0 < pos < 0.99
    Private Sub TextBox69_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox69.KeyUp
        ' TextBox69 holds a negative limit and TextBox70 a positive one. Both recalculate only
        ' while CheckBox34 is checked, which the menu item ToolStripMenuItem31 keeps in step.
        TextBox69.Text = KeyUpDownChangeTextData(TextBox69.Text, e.KeyCode, -0.98, -0.01, 0.01, 0.1)
    End Sub

    Private Sub TextBox69_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox69.MouseWheel
        TextBox69.Text = MouseWheelChangeTextData(TextBox69.Text, e.Delta, -0.98, -0.01)
    End Sub

    Private Sub TextBox69_TextChanged(sender As Object, e As EventArgs) Handles TextBox69.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox34.Checked Then CalcAndDisp()
    End Sub

    Private Sub TextBox70_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox70.KeyUp
        TextBox70.Text = KeyUpDownChangeTextData(TextBox70.Text, e.KeyCode, 0.01, 0.98, 0.01, 0.1)
    End Sub

    Private Sub TextBox70_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox70.MouseWheel
        TextBox70.Text = MouseWheelChangeTextData(TextBox70.Text, e.Delta, 0.01, 0.98)
    End Sub

    Private Sub TextBox70_TextChanged(sender As Object, e As EventArgs) Handles TextBox70.TextChanged
        If bStartUpFlg Then Exit Sub
        If CheckBox34.Checked Then CalcAndDisp()
    End Sub

#End Region

#Region "メニュー File"

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ' Each File item passes a mode string that selects what DataOpen reads or DataSave writes.
        DataOpen("STATUS")
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        DataSave("STATUS")
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        DataSave("PEEKS")
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        DataSave("FFTS")
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        DataOpen("RECEIVE")
    End Sub

    ' Save Wave out for 2K/3K: 7th letter "P" = the pressure samples, any other = their running sum.
    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        DataSave("WAVECOI")
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        DataSave("WAVEOPI")
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        DataSave("WAVEDOI")
    End Sub

    Private Sub CouplantOutCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CouplantOutCToolStripMenuItem.Click
        DataSave("WAVECOP")
    End Sub

    Private Sub AMPInputAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AMPInputAToolStripMenuItem.Click
        DataSave("WAVEAIP")
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        DataOpen("SCRIPT")
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        DataSave("SCRIPT")
    End Sub

    '画面に見えているクライアント領域を画像保存 (画面外は X11 で取り込めない)。先にメニューを閉じて描き直す
    Private Sub ToolStripMenuItem27_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem27.Click
        ' The client area is converted to screen coordinates and clipped to the monitor showing
        ' the form, so only visible pixels are captured. The menu is closed and the form repainted
        ' first; otherwise the open dropdown would appear in the image.
        Dim r As Rectangle = Rectangle.Intersect(Me.RectangleToScreen(Me.ClientRectangle), Screen.FromControl(Me).Bounds)
        ＦｉｌｅToolStripMenuItem.HideDropDown()
        Application.DoEvents()
        Me.Refresh()
        AraCapturetoImage(r.X, r.Y, r.Width, r.Height)
        SaveImage()
    End Sub

    'グラフ1枚を画像保存
    Private Sub ToolStripMenuItem29_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem29.Click
        Dim s As String, pb As Control, r As Rectangle
        ' A cancelled prompt returns "", and Val gives 0, so it exits. A non-whole entry such as
        ' 2.6 is rounded by CInt to 3 and selects PictureBox3.
        s = InputBox("Graph No. ?" & vbLf & "1...12", "Save Single Image", "1")
        If Val(s) < 1 Or Val(s) > 12 Then Exit Sub
        ' The search covers nested containers, and the first control named PictureBoxN is taken.
        pb = Me.Controls.Find("PictureBox" & CInt(Val(s)), True)(0)
        r = Rectangle.Intersect(pb.RectangleToScreen(pb.ClientRectangle), Screen.FromControl(Me).Bounds)
        ＦｉｌｅToolStripMenuItem.HideDropDown()
        Application.DoEvents()
        Me.Refresh()
        AraCapturetoImage(r.X, r.Y, r.Width, r.Height)
        SaveImage()
    End Sub

    Private Sub ToolStripMenuItem28_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem28.Click
        Dim r As Rectangle = Rectangle.Intersect(Me.RectangleToScreen(Me.ClientRectangle), Screen.FromControl(Me).Bounds)
        ＦｉｌｅToolStripMenuItem.HideDropDown()
        Application.DoEvents()
        Me.Refresh()
        ' The capture is made before the print dialog opens, so the dialog itself is not in the
        ' image. PrintPage then draws CapImage when Print is called.
        ImagePrint(r.X, r.Y, r.Width, r.Height)
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.Print()
    End Sub

    '縦横比を保って余白内に印刷
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The scale is the smaller of the two ratios. For example, 650×900 margins and a 1300×900
        ' image give k = min(0.5, 1) = 0.5, so 650×450 is drawn at the top-left of the margins.
        Dim k As Double = Math.Min(e.MarginBounds.Width / CapImage.Width, e.MarginBounds.Height / CapImage.Height)
        e.Graphics.DrawImage(CapImage, e.MarginBounds.X, e.MarginBounds.Y, CInt(CapImage.Width * k), CInt(CapImage.Height * k))
    End Sub

#End Region

#Region "メニュー Window"

    'コメントボックスを移動ボタンの下に出す
    Private Sub ShowCommentCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowCommentCToolStripMenuItem.Click
        ' Top 200 is the same place Button13 uses for its shown state. Setting the text to "X"
        ' makes the next Button13 click hide the box.
        TextBox42.Location = New Point(Button13.Left, 200)
        Button13.Text = "X"
    End Sub

    'コメント移動ボタン (< > U D) を使えるようにする
    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        Button11.Enabled = True
        Button12.Enabled = True
        Button14.Enabled = True
        Button15.Enabled = True
    End Sub

    Private Sub ShowControlTextTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowControlTextTToolStripMenuItem.Click
        ' Toggles the script box, and the menu check mirrors its visibility.
        TextBox43.Visible = Not TextBox43.Visible
        ShowControlTextTToolStripMenuItem.Checked = TextBox43.Visible
    End Sub

    ' Shows GroupBox7 at the right edge of what the screen shows of the form; again hides it.
    Private Sub GraphPlacementGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphPlacementGToolStripMenuItem.Click
        ' Visibility is taken from the check before it is updated, so a checked item hides the
        ' group. Left uses the smaller of the client width and the work area's right edge in
        ' client coordinates. For example, with a client width of 1600 and a work area ending at
        ' client X 1200, the group's right edge lands at 1200.
        GroupBox7.Visible = Not GraphPlacementGToolStripMenuItem.Checked
        GroupBox7.Left = Math.Min(Me.ClientSize.Width, Me.PointToClient(New Point(Screen.FromControl(Me).WorkingArea.Right, 0)).X) - GroupBox7.Width
        GraphPlacementGToolStripMenuItem.Checked = GroupBox7.Visible
    End Sub

#End Region

#Region "メニュー Option"

    Private Sub ResolutionRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResolutionRToolStripMenuItem.Click
        If bStartUpFlg Then Exit Sub
        Dim s As String
        ' 1000 samples x 30 cycles (TextBox15 max) stays within maxdata.
        s = InputBox("Please input data number for one wave" & vbLf & "10...1000", "Resolution", Trim(Str(NoOfDataOfOneWave)))
        ' A cancelled prompt gives "" and exits. Non-numeric text has a Val of 0 and is rejected
        ' by the range check. A value such as 12.7 is accepted and stored as 13.
        If Len(s) = 0 Then Exit Sub
        If Val(s) < 10 Or Val(s) > 1000 Then
            MsgBox("value should be 10....1000 !", vbExclamation, "caution")
            Exit Sub
        End If
        NoOfDataOfOneWave = CInt(Val(s))
        CalcAndDisp()
    End Sub

    ' FFTrange = base frequency multiples shown; the spectrum has NoOfDataOfOneWave/2 of them.
    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        If bStartUpFlg Then Exit Sub
        Dim s As String
        ' The limit is half the samples per wave. For example, 200 samples allow 1 to 100. With an
        ' odd count such as 101, the limit is 50.5, and an entry of 50.5 passes but CInt rounds it
        ' to even, giving 50.
        s = InputBox("Please input FFT display range" & vbLf & "x Base Frequency: 1..." & NoOfDataOfOneWave / 2, "FFT Range", FFTrange)
        If Len(s) = 0 Then Exit Sub
        If Val(s) < 1 Or Val(s) > NoOfDataOfOneWave / 2 Then
            MsgBox("value should be 1...." & NoOfDataOfOneWave / 2 & " !", vbExclamation, "caution")
            Exit Sub
        End If
        FFTrange = CInt(Val(s))
        ' The new range is drawn now only when the spectrum view is on.
        If CheckBox4.Checked = True Then
            CalcFFT1()
            DispFFT1()
            CalcFFT2()
            DispFFT2()
        End If
    End Sub

    ' CheckOnClick turns the check before Click.
    Private Sub RefrectionInBackingBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefrectionInBackingBToolStripMenuItem.Click
        If bStartUpFlg Then Exit Sub
        CalcAndDisp()
    End Sub

    Private Sub ToolStripMenuItem26_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem26.Click
        ' The answer decides the final state: No leaves it unchecked and Yes leaves it checked.
        ' CheckBox45 is written only when the answer reverses the item's current check; when the
        ' answer agrees, CheckBox45 keeps whatever value it had.
        If ToolStripMenuItem26.Checked = True Then
            If MsgBox("Use Adhensive/Electrode?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem26.Checked = False
                CheckBox45.Checked = False
            End If
        Else
            If MsgBox("Use Adhensive/Electrode?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem26.Checked = True
                CheckBox45.Checked = True
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem30_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem30.Click
        ' This follows the same rule as ToolStripMenuItem26, with CheckBox27 written only when the
        ' answer reverses the menu check.
        If ToolStripMenuItem30.Checked = True Then
            If MsgBox("Use Amp Convolution Filter?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem30.Checked = False
                CheckBox27.Checked = False
            End If
        Else
            If MsgBox("Use Amp Convolution Filter?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem30.Checked = True
                CheckBox27.Checked = True
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem31_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem31.Click
        If ToolStripMenuItem31.Checked = True Then
            If MsgBox("Use Current Satulation?", MsgBoxStyle.YesNo, "select") = vbNo Then
                ToolStripMenuItem31.Checked = False
                ' Setting CheckBox34 raises its CheckedChanged handler. That handler copies the
                ' state back to this item and runs CalcAndDisp unless bStartUpFlg is set.
                CheckBox34.Checked = False
            End If
        Else
            If MsgBox("Use Current Satulation?", MsgBoxStyle.YesNo, "select") = vbYes Then
                ToolStripMenuItem31.Checked = True
                CheckBox34.Checked = True
            End If
        End If
    End Sub

#End Region

End Class
