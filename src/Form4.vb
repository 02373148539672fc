' RC 計算: R [Ω]・C [pF]・f0 [MHz] から時定数を基本周期単位 (R·C·f0) で求める。
' mode が "TextBox13" / "TextBox14" なら Form1 のその欄へ結果を返し、"Window" なら表示のみ。
Public Class Form4
    ''' <summary>
    ''' "TextBox13" or "TextBox14" writes the result back to Form1; any other value only shows it.
    ''' </summary>
    Public mode As String

    Private Sub Form4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Text = "RC Calculator  (" & mode & ")"
        Button1.Text = IIf(mode = "TextBox13" Or mode = "TextBox14", "Set to " & mode, "Calc")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Ω·pF·MHz times 1e-12·1e6 gives periods; 50 Ω, 1000 pF and 5 MHz give 0.25.
        Dim tc As Double = Val(TextBox1.Text) * Val(TextBox2.Text) * 0.000000000001 * Val(TextBox3.Text) * 1000000.0
        Label4.Text = "R*C*f0 = " & Format(tc, "0.000")
        ' The label shows the raw value; only the value written back is clamped to 0.001–999.999.
        tc = Math.Min(Math.Max(tc, 0.001), 999.999)
        If mode = "TextBox13" Then Form1.TextBox13.Text = Format(tc, "0.000")
        If mode = "TextBox14" Then Form1.TextBox14.Text = Format(tc, "0.000")
    End Sub
End Class
