' Handles the graph-slot controls of Form1. Twelve text boxes hold slot numbers, and six of them
' can be stepped with the mouse wheel through ChangeText. Preset buttons write a fixed number into
' each box, call SetGraphArrange and then DisplayGraphs. TextBox97 sets the background colour
' through SetBackColor and redraws the graphs when its text changes. Most handlers return at once
' while bStartUpFlg is True, so nothing is recomputed or drawn during start-up.
Option Strict Off
Option Explicit On

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    Private Sub TextBox92_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox92.MouseWheel
        If (bStartUpFlg = True) Then Exit Sub      'MouseWheelイベントの強制的な発行は、捨てる
        ' Passes the current text and the wheel delta to ChangeText with arguments 1, 12 and 1.
        ' The span 1 to 12 is the same range the preset buttons write. The same call appears for
        ' TextBox91, 93, 94, 95 and 96.
        TextBox92.Text = ChangeText(TextBox92.Text, e.Delta, 1, 12, 1)
    End Sub
	Private Sub TextBox92_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox92.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
	End Sub

    Private Sub TextBox91_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox91.MouseWheel
        If (bStartUpFlg = True) Then Exit Sub      'MouseWheelイベントの強制的な発行は、捨てる
        TextBox91.Text = ChangeText(TextBox91.Text, e.Delta, 1, 12, 1)
    End Sub
    Private Sub TextBox91_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox91.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        If (bStartUpFlg = True) Then Exit Sub

        ' Changes only the arrangement, to (2, 5), and redraws. Unlike the other preset buttons,
        ' it leaves every slot number as it is.
        SetGraphArrange(2, 5)
        Call DisplayGraphs()
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        If (bStartUpFlg = True) Then Exit Sub

        ' Writes each of 1 to 12 exactly once across the twelve boxes. This preset differs from
        ' Button27 only by swapping 6 and 11 between TextBox88 and TextBox96.
        TextBox85.Text = "1"
        TextBox86.Text = "2"
        TextBox87.Text = "3"
        TextBox92.Text = "4"
        TextBox94.Text = "5"
        TextBox96.Text = "11"
        TextBox88.Text = "6"
        TextBox89.Text = "7"
        TextBox90.Text = "8"
        TextBox91.Text = "9"
        TextBox93.Text = "10"
        TextBox95.Text = "12"
        ' Arrangement and redraw come after all twelve assignments, so DisplayGraphs sees the
        ' complete set. The TextChanged handlers in this file for TextBox91 to TextBox96 do
        ' nothing past their guard, so these writes trigger no redraw of their own.
        SetGraphArrange(2, 6)
        Call DisplayGraphs()

    End Sub

    Private Sub TextBox94_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox94.MouseWheel
        If (bStartUpFlg = True) Then Exit Sub      'MouseWheelイベントの強制的な発行は、捨てる
        TextBox94.Text = ChangeText(TextBox94.Text, e.Delta, 1, 12, 1)
    End Sub
    Private Sub TextBox94_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox94.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
    End Sub

    Private Sub TextBox93_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox93.MouseWheel
        If (bStartUpFlg = True) Then Exit Sub      'MouseWheelイベントの強制的な発行は、捨てる
        TextBox93.Text = ChangeText(TextBox93.Text, e.Delta, 1, 12, 1)
    End Sub
    Private Sub TextBox93_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox93.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
    End Sub

    Private Sub TextBox96_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox96.MouseWheel
        If (bStartUpFlg = True) Then Exit Sub      'MouseWheelイベントの強制的な発行は、捨てる
        TextBox96.Text = ChangeText(TextBox96.Text, e.Delta, 1, 12, 1)
    End Sub
    Private Sub TextBox96_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox96.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
    End Sub

    Private Sub TextBox95_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox95.MouseWheel
        If (bStartUpFlg = True) Then Exit Sub      'MouseWheelイベントの強制的な発行は、捨てる
        TextBox95.Text = ChangeText(TextBox95.Text, e.Delta, 1, 12, 1)
    End Sub
    Private Sub TextBox95_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox95.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
    End Sub

    Private Sub TextBox97_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox97.MouseWheel
        ' There is no start-up guard here, but TextBox97_TextChanged has one, so a wheel event
        ' during start-up changes the text without recolouring or redrawing. The range passed is 0
        ' to 2.
        TextBox97.Text = ChangeText(TextBox97.Text, e.Delta, 0, 2, 1)
    End Sub
    Private Sub TextBox97_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox97.TextChanged
        If (bStartUpFlg = True) Then Exit Sub
        ' Val reads the leading number and yields 0 for non-numeric text, and CInt rounds half to
        ' even. For example, "abc" gives 0, "1.5" gives 2 and "2.5" gives 2.
        SetBackColor(CInt(Val(TextBox97.Text)))
        Call DisplayGraphs()
    End Sub

    Private Sub ＨｅｌｐToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＨｅｌｐToolStripMenuItem.Click

    End Sub


    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        If (bStartUpFlg = True) Then Exit Sub

        ' Uses the same twelve numbers as Button26, except that TextBox96 gets 6 and TextBox88
        ' gets 11.
        TextBox85.Text = "1"
        TextBox86.Text = "2"
        TextBox87.Text = "3"
        TextBox92.Text = "4"
        TextBox94.Text = "5"
        TextBox96.Text = "6"
        TextBox88.Text = "11"
        TextBox89.Text = "7"
        TextBox90.Text = "8"
        TextBox91.Text = "9"
        TextBox93.Text = "10"
        TextBox95.Text = "12"
        SetGraphArrange(2, 6)
        Call DisplayGraphs()

    End Sub
End Class
