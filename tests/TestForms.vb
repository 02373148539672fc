Imports System.Reflection

' Form1 created directly, behind the licence check, as the tests use it.
Module TestForms
    Function ShownForm1() As Form1
        UseShippedLastIni()
        Dim f As New Form1()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Each test starts from the shipped Last.ini, whatever an earlier Form1 saved on closing.
    Sub UseShippedLastIni()
        Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location)
        IO.File.Copy(IO.Path.Combine("shipped", "Last.ini"), "Last.ini", True)
    End Sub

    ' Reads a private field of Form1, for assertions only.
    Function Field(Of T)(ByVal f As Form1, ByVal name As String) As T
        Return CType(GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), T)
    End Function

    ' The first NoOfDataOfOneWave × TextBox15 samples of a wave array: the length in use.
    Function Wave(ByVal f As Form1, ByVal name As String) As Double()
        Return Field(Of Double())(f, name).Take(CInt(Field(Of Double)(f, "NoOfDataOfOneWave") * Val(f.TextBox15.Text))).ToArray()
    End Function

    ' True when the box's bitmap holds something besides its background colour.
    Function Drawn(ByVal pic As PictureBox) As Boolean
        Dim b As Bitmap = pic.Image
        For x = 0 To b.Width - 1 Step 3
            For y = 0 To b.Height - 1
                If b.GetPixel(x, y) <> b.GetPixel(0, 0) Then Return True
            Next
        Next
        Return False
    End Function

    ' Calls a private routine that takes a file name, as a menu does after its dialog.
    Sub CallFileRoutine(ByVal f As Form1, ByVal name As String, ByVal index As String, ByVal path As String)
        GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(String), GetType(String)}, Nothing).Invoke(f, {index, path})
    End Sub

    ' A received wave as a load leaves it: one sine cycle in XCO, marked available.
    Function ReceivedSine(ByVal f As Form1) As Double()
        Dim xco(32768) As Double
        For i = 300 To 400
            xco(i) = Math.Sin(2 * Math.PI * (i - 300) / 100)
        Next
        SetField(f, "XCO", xco)
        SetField(f, "bRcvDataAvalable", True)
        Return xco
    End Function

    Sub SetField(ByVal f As Form1, ByVal name As String, ByVal value As Object)
        GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, value)
    End Sub
End Module
