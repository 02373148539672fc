' グラフ描画クラス: ワールド座標 (xmin..xmax, ymin..ymax) を PictureBox の余白の内側に写し、
' pic.Image のビットマップへ描く。消去はしない (DrawDataCLEAR が行う)。
Public Class Graph
    Private pic As PictureBox
    Private xmin, ymin, sx, sy As Double
    Private mx, my, h As Integer
    Private penX, penY As Single

    ''' <summary>
    ''' An existing image is reused, so drawings accumulate; a new one is sized to the client area
    ''' and filled with BackColor.
    ''' </summary>
    Public Sub New(ByVal pic As PictureBox, ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double, ByVal marginX As Integer, ByVal marginY As Integer)
        Me.pic = pic
        If pic.Image Is Nothing Then
            pic.Image = New Bitmap(Math.Max(pic.ClientSize.Width, 1), Math.Max(pic.ClientSize.Height, 1))
            Using g As Graphics = Graphics.FromImage(pic.Image)
                g.Clear(pic.BackColor)
            End Using
        End If
        Dim w As Integer = pic.Image.Width
        h = pic.Image.Height
        ' Equal limits would divide by zero; a flat y range is widened to ±1 around its value.
        If xmax = xmin Then xmax = xmin + 1
        If ymax = ymin Then ymin = ymin - 1 : ymax = ymax + 1
        Me.xmin = xmin : Me.ymin = ymin : mx = marginX : my = marginY
        ' Pixels per world unit inside the margins; width 200, margin 20 and x from 0 to 300 give
        ' 160/300.
        sx = Math.Max(w - 2 * marginX, 1) / (xmax - xmin)
        sy = Math.Max(h - 2 * marginY, 1) / (ymax - ymin)
    End Sub

    Private Function PX(ByVal x As Double) As Single
        Return Clip(mx + (x - xmin) * sx)
    End Function

    Private Function PY(ByVal y As Double) As Single
        ' Screen y grows downward, so ymin maps to the bottom margin at h-my.
        Return Clip(h - my - (y - ymin) * sy)
    End Function

    Private Shared Function Clip(ByVal v As Double) As Single
        ' NaN maps to 0, and other values are clamped to ±1e6 so that GDI+ gets finite Single
        ' coordinates.
        If Double.IsNaN(v) Then Return 0
        Return CSng(Math.Max(-1000000.0, Math.Min(1000000.0, v)))
    End Function

    Private Sub DrawSegment(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal cl As Color, ByVal width As Integer)
        Using g As Graphics = Graphics.FromImage(pic.Image), p As New Pen(cl, width)
            g.DrawLine(p, x1, y1, x2, y2)
        End Using
        ' Invalidated after every segment so the PictureBox repaints the changed bitmap.
        pic.Invalidate()
    End Sub

    ' "T": 時間軸 (y = 0 の線)
    Public Sub Axis(ByVal x1 As Double, ByVal x2 As Double, ByVal y1 As Double, ByVal y2 As Double, ByVal cl As Color, ByVal width As Integer, ByVal sType As String)
        ' y1, y2 and sType are ignored; only the y=0 line from x1 to x2 is drawn.
        Line(x1, 0.0#, x2, 0.0#, cl, width)
    End Sub

    Public Sub Line(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal cl As Color, ByVal width As Integer)
        DrawSegment(PX(x1), PY(y1), PX(x2), PY(y2), cl, width)
    End Sub

    Public Sub PutAPoint(ByVal x As Double, ByVal y As Double, ByVal cl As Color, ByVal width As Integer)
        ' Sets the pen position that LineTo starts from, so it must come before the first LineTo.
        penX = PX(x) : penY = PY(y)
        DrawSegment(penX, penY, penX + 1, penY, cl, width)
    End Sub

    Public Sub LineTo(ByVal x As Double, ByVal y As Double, ByVal cl As Color, ByVal width As Integer)
        Dim x2 As Single = PX(x), y2 As Single = PY(y)
        DrawSegment(penX, penY, x2, y2, cl, width)
        penX = x2 : penY = y2
    End Sub

    ' anchor: 1文字目 T/M/B (縦), 2文字目 L/C/R (横) がワールド点に合わせる文字枠の角。dx, dy はピクセル (下向き正)
    Public Sub Drawtext(ByVal text As String, ByVal x As Double, ByVal y As Double, ByVal cl As Color, ByVal size As Single, ByVal anchor As String, ByVal dx As Integer, ByVal dy As Integer)
        If text = "" Then Exit Sub
        Using g As Graphics = Graphics.FromImage(pic.Image), f As New Font(FontFamily.GenericSansSerif, size), b As New SolidBrush(cl)
            Dim sz As SizeF = g.MeasureString(text, f)
            Dim left As Single = PX(x), top As Single = PY(y)
            ' Appending "TL" gives defaults for short anchors: "" becomes top-left, "B" becomes
            ' bottom-left.
            anchor = UCase(anchor) & "TL"
            ' "R" moves the text left by its full width, "C" by half of it.
            If anchor.Substring(1, 1) = "R" Then left -= sz.Width Else If anchor.Substring(1, 1) = "C" Then left -= sz.Width / 2
            If anchor.Substring(0, 1) = "B" Then top -= sz.Height Else If anchor.Substring(0, 1) = "M" Then top -= sz.Height / 2
            g.DrawString(text, f, b, left + dx, top + dy)
        End Using
        pic.Invalidate()
    End Sub
End Class
