' Runs the receive side of the layered simulation and checks the form's inputs. The forward path
' computes couplant, delay, crystal input, crystal internal charge and amplifier input in that
' order, draws each stage, and then optionally draws a spectrum, a distribution or peaks. The
' reverse path draws the amplifier input and then the reverse crystal stages in red. The
' frequency-response routine sweeps a generated Gaussian-sine input, reruns the stage chain for
' each setting and plots the collected extremes. CheckDataA and ChackDataCaution turn text-box
' values into messages, and the cable menu writes parsed values while bStartUpFlg holds off
' recalculation.
Imports System.IO
Imports System.math
Imports system.Globalization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' When both stored extremes are zero, no receive work is started from this button.
        ' CalcAndDispReceive still applies its own start-up and data-flag guards when it does run.
        If Old_Max_XX = 0 And Old_Min_XX = 0 Then Exit Sub


        Call CalcAndDispReceive()

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Call RevCalcAndDispReceive()
    End Sub
    ''' <summary>
    ''' The amplifier input is drawn before RevCalcAmpInput runs, so it shows the values from the
    ''' last forward pass. cForeColor is saved and restored, so only the two reverse displays are
    ''' drawn in red and later drawing keeps the user's colour.
    ''' </summary>
    Sub RevCalcAndDispReceive()
        If bStartUpFlg = True Then Exit Sub
        Dim pForeColor As Color
        pForeColor = cForeColor
        Call DispAmpInput()
        Call RevCalcAmpInput()
        cForeColor = Color.Red
        Call DispXtalInternal("Rev.X'tal Integral Charge")
        Call RevCalcXtalInternal()
        Call DispXtalInput("Rev. Input from Delay")
        cForeColor = pForeColor


    End Sub
    ''' <summary>
    ''' All five stages are calculated, from couplant input to amplifier input, before any of them
    ''' is drawn. The spectra then run only if CheckBox4 is checked. The wait cursor is set only
    ''' after the guards pass, so an early exit leaves the cursor as it was.
    ''' </summary>
    Sub CalcAndDispReceive()
        If bStartUpFlg = True Then Exit Sub

        ' The Or joins two Booleans, so the calculation needs either computed transmit data or
        ' available receive data.
        If (bXmitDataCalclated Or bRcvDataAvalable) = False Then Exit Sub
        Cursor = Cursors.WaitCursor
        Call CalcCouplantInput()
        Call CalcDelayInput()
        Label19.Text = "" 'clear water path
        Call CalcXtalInput()
        Call CalcXtalInternal()
        Call CalcAmpInput()
        Call DispDelayInput()
        Call DispXtalInput("")
        Call DispXtalInternal("")
        Call DispAmpInput()
        ' Set before the spectra, which skip the receive stages until it is.
        bRcvDataCalclated = True

        If CheckBox4.Checked = True Then
            ' A checked CheckBox21 draws the distribution in place of the first FFT. The second
            ' choice below is made separately.
            If CheckBox21.Checked = True Then  'Distribution

                Call CalcAndDispDistribution()
            Else
                Call CalcFFT1()
                Call DispFFT1()
            End If
            If CheckBox12.Checked = True Then
                ' Only the first letter of sPeekType matters. "T" and "Z" pick the peak style, and
                ' any other letter, or an empty string, draws no peaks and no second FFT.
                If Mid(sPeekType, 1, 1) = "T" Then
                    Call DrawPeek1()
                    Call DrawPeek2()
                End If
                If Mid(sPeekType, 1, 1) = "Z" Then
                    Call DrawZPeek1()
                    Call DrawZPeek2()
                End If
            Else
                Call CalcFFT2()
                Call DispFFT2()
            End If
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The reply is matched on its first three letters with case ignored, so "hann" becomes
    ''' Hanning. A cancelled box returns an empty string and matches nothing, so FFTwinType stays
    ''' the same, but CalcAndDisp still runs.
    ''' </summary>
    Private Sub HammingHanningHToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HammingHanningHToolStripMenuItem.Click
        Dim ss As String
        ss = InputBox("Please input Window type for FFT  " & vbCr & "Hamming,Hanning or Non", "Window type", FFTwinType)
        If StrConv(Mid(ss, 1, 3), vbUpperCase) = "HAM" Then FFTwinType = "Hamming"
        If StrConv(Mid(ss, 1, 3), vbUpperCase) = "HAN" Then FFTwinType = "Hanning"
        If StrConv(Mid(ss, 1, 3), vbUpperCase) = "NON" Then FFTwinType = "Non"
        Call CalcAndDisp()
    End Sub
    Sub CalcFreqRespon()
        Dim jj As Integer
        Dim Th, xScale As Double
        Dim NC As Integer
        Dim zp As Double
        Dim mxx As Double, mnn As Double
        Dim DrwType As String
        Dim sScale As String
        zp = Val(TextBox71.Text)
        If CheckBox6.Checked = True Then
            NC = Val(TextBox28.Text) * NoOfDataOfOneWave
        Else
            NC = Val(TextBox3.Text) * NoOfDataOfOneWave
        End If

        Th = Exp(Log(Val(TextBox16.Text)))
        xScale = Val(TextBox17.Text)
        ' The loop searches down for the largest jj whose power of two is below the trace length
        ' NoOfDataOfOneWave × xScale.
        For jj = 16 To 5 Step -1
            If 2 ^ jj < CInt(NoOfDataOfOneWave * xScale) Then Exit For
        Next jj
        ' A trace of 64 samples or fewer ends the routine here. For example, a length of 64 fails
        ' at 2^6 and stops at jj = 5, and nothing is plotted. A length of 65 gives jj = 6.
        If jj < 6 Then Exit Sub
        ' FFTN is the smallest power of two above the trace length, capped at 2^17. Example: 100
        ' samples per wave and scale 10 give 1000, so jj = 9 (512 < 1000) and FFTN = 1024.
        FFTN = 2 ^ (jj + 1)
        ' Every bin is cleared: the loop writes only the bins from NoOfDataOfOneWave/4 to four
        ' waves, and the response is read up to TextBox17 waves.
        Array.Clear(FFT2x, 0, FFT2x.Length)
        Array.Clear(FFT2y, 0, FFT2y.Length)

        ' NC sweeps from a quarter of the samples per wave up to four times that number. With 100
        ' samples per wave it runs from 25 to 400. Each value goes to FuncGenerate and is also the
        ' index where that pass's extremes are stored.
        For NC = CInt(NoOfDataOfOneWave) / 4 To (NoOfDataOfOneWave) * 4
            ' XCI is zeroed before every pass, so no sample from the previous NC can remain unless
            ' the generator writes it again.
            Array.Clear(XCI, 0, XCI.Length)
            Call FuncGenerate("GAUSIANSIN", maxdata, 0, xScale, Th, 0, 0, 0, XCI, NC, 0, 0, 0, zp, CheckBox38.Checked)

            ' Only the stages from delay input to amplifier input are recalculated here, because
            ' CalcCouplantInput is not called. The delay and amplifier plots are redrawn on every
            ' pass.
            Call CalcDelayInput()
            Call DispDelayInput()
            Call CalcXtalInput()
            Call CalcXtalInternal()
            Call CalcAmpInput()
            Call DispAmpInput()
            ' The maximum and minimum of the amplifier input over one trace length go into FFT2x
            ' and FFT2y at index NC. calcAbs then combines the two arrays into FFT2sp.
            Call Functions1.calcMaxMin(XAI, NoOfDataOfOneWave * xScale, mxx, mnn)
            FFT2x(NC) = mxx
            FFT2y(NC) = mnn
        Next NC
        ' FFTN now sets how many response points calcAbs and the plot use. For example, 100
        ' samples per wave at scale 10 gives 1000 points.
        FFTN = NoOfDataOfOneWave * xScale
        Call calcAbs(FFT2x, FFT2y, FFT2sp, FFTN)

        DrwType = "Frq.Resp.Coup=>Amp"
        sScale = "LINEAR"
        ' The extremes of FFT2sp set the vertical scale of the linear plot.
        Call mdFFT.calcMaxMin(FFT2sp, FFTN, mxx, mnn)
        ' Debug mode clears the picture to white and normal mode clears it to honeydew. A checked
        ' CheckBox14 skips the clear, so the new curve is drawn over the earlier ones.
        If isDebug = True Then
            If CheckBox14.Checked = False Then
                Call DrawDataCLEAR(PictureBox11, Color.White)
            End If
            ' The range arguments are in waves. FFTN / NoOfDataOfOneWave is 1000 / 100 = 10 in the
            ' example above, and the first argument scales that value by FFTrange.
            Call DrawFFT(PictureBox11,
                         FFT2sp, FFTrange * FFTN / NoOfDataOfOneWave, FFTN / NoOfDataOfOneWave,
                         cForeColor, "LINE", sScale, mxx, mnn, DrwType)

        Else
            If CheckBox14.Checked = False Then
                Call DrawDataCLEAR(PictureBox11, Color.Honeydew)
            End If
            Call DrawFFT(PictureBox11, FFT2sp, FFTrange * FFTN / NoOfDataOfOneWave,
                        FFTN / NoOfDataOfOneWave, cForeColor, "LINE", sScale, mxx, mnn, DrwType)

        End If
    End Sub
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If bStartUpFlg = True Then Exit Sub
        Call CalcFreqRespon()
    End Sub


    ''' <summary>
    ''' The result is "No Problem" with a code and field name added for each failing check, so
    ''' callers must compare for exact equality. Val reads only the leading number of the text, so
    ''' an empty or non-numeric box counts as 0 and fails every check whose lower bound is above 0.
    ''' </summary>
    Function CheckDataA() As String
        Dim ss As String
        'T1.check value
        Dim RTi As Double
        ' RTi is the length of four samples in wave units. With 100 samples per wave RTi is 0.04,
        ' so a thickness of 0.03 gets the "change resolution" message instead of the plain range
        ' message.
        RTi = 4 / NoOfDataOfOneWave
        ss = "No Problem"
        ' Debug mode lowers the smallest display range accepted from 6 to 4.
        If isDebug = True Then
            If Val(TextBox15.Text) < 4 Or Val(TextBox15.Text) > 30 Then ss = ss & "0:Dsp Range,"
        Else
            If Val(TextBox15.Text) < 6 Or Val(TextBox15.Text) > 30 Then ss = ss & "0:Dsp Range,"
        End If
        If Val(TextBox37.Text) < 0.01 Or Val(TextBox37.Text) > 100 Then ss = ss & "1:SqrtDuty,"
        If Val(TextBox24.Text) < 0 Or Val(TextBox24.Text) > 99.99 Then ss = ss & "2:Toff,"
        If Val(TextBox31.Text) < 0 Or Val(TextBox31.Text) > 0.99 Then ss = ss & "3:tr,"
        If Val(TextBox32.Text) < 0 Or Val(TextBox32.Text) > 0.99 Then ss = ss & "4:tf,"
        If Val(TextBox13.Text) < 0.001 Or Val(TextBox13.Text) > 999.999 Then ss = ss & "5:ZoCo,"
        If Val(TextBox17.Text) < 0.1 Or Val(TextBox17.Text) > 100 Then ss = ss & "6:N,"
        If Val(TextBox14.Text) < 0.001 Or Val(TextBox14.Text) > 999.999 Then ss = ss & "7:CoZin,"
        If Val(TextBox16.Text) < 0.01 Or Val(TextBox16.Text) > 100 Then ss = ss & "8:t"
        If Val(TextBox19.Text) < 1.0E-05 Or Val(TextBox19.Text) > 200 Then ss = ss & "9:DamperZ,"
        If Val(TextBox2.Text) < 1.0E-05 Or Val(TextBox2.Text) > 200 Then ss = ss & "10:XtalZ,"
        If Val(TextBox5.Text) < 1.0E-05 Or Val(TextBox5.Text) > 500 Then ss = ss & "11:DelayZ,"
        If Val(TextBox8.Text) < 1.0E-05 Or Val(TextBox8.Text) > 200 Then ss = ss & "12:CouplantZ,"
        If Val(TextBox11.Text) < 1.0E-05 Or Val(TextBox11.Text) > 500 Then ss = ss & "13:ObjectZ,"
        If Val(TextBox20.Text) < RTi Then
            ss = ss & "14:DamperTh ; change resolution,"
        ElseIf Val(TextBox20.Text) > 99.9 Then
            ss = ss & "14:DamperTh,"
        End If
        If Val(TextBox3.Text) < RTi Then
            ss = ss & "15:XtalTh ; change resolution,"
        ElseIf Val(TextBox3.Text) > 99.9 Then
            ss = ss & "15:XtalTh,"
        End If
        ' A checked RadioButton9 skips the delay check. A couplant thickness is checked only when
        ' RadioButton7 is checked.
        If Not RadioButton9.Checked Then
            If Val(TextBox4.Text) < RTi Then
                ss = ss & "16:DelayTh ; change resolution,"
            ElseIf Val(TextBox4.Text) > 99.99 Then
                ss = ss & "16:DelayTh,"
            End If
        End If
        If RadioButton7.Checked = True Then
            If Val(TextBox7.Text) < RTi Then
                ss = ss & "17:CouplantTh ; change resolution,"
            ElseIf Val(TextBox7.Text) > 99.99 Then
                ss = ss & "17:CouplantTh,"
            End If
        End If
        If Val(TextBox10.Text) < RTi Then
            ss = ss & "18:ObjextTh ; change resolution,"
        ElseIf Val(TextBox10.Text) > 99.9 Then
            ss = ss & "18:ObjextTh,"
        End If

        If CheckBox6.Checked = True Then
            If Val(TextBox28.Text) < RTi Then
                ss = ss & "19:Xtal2Th ; change resolution,"
            ElseIf Val(TextBox28.Text) > 99.99 Then
                ss = ss & "19:Xtal2Th,"
            End If
        End If
        If CheckBox7.Checked = True And Not RadioButton9.Checked Then
            If Val(TextBox29.Text) < RTi Then
                ss = ss & "20:Delay2Th ; change resolution,"
            ElseIf Val(TextBox29.Text) > 99.99 Then
                ss = ss & "20:Delay2Th,"
            End If
        End If
        ' Couplant 2 is checked only when its box is ticked and neither RadioButton8 nor
        ' RadioButton9 is checked. ChackDataCaution uses the same condition.
        If CheckBox8.Checked = True And (Not RadioButton8.Checked And Not RadioButton9.Checked) Then
            If Val(TextBox30.Text) < RTi Then
                ss = ss & "21:Couplant2Th ; change resolution,"
            ElseIf Val(TextBox30.Text) > 99.99 Then
                ss = ss & "21:Couplant2Th,"
            End If
        End If
        If CheckBox13.Checked = True Then
            If Val(TextBox38.Text) < 0.001 Or Val(TextBox38.Text) > 999.9 Then ss = ss & "22:ATT1,"
            If Val(TextBox41.Text) < -1 Or Val(TextBox41.Text) > 1 Then ss = ss & "23:Ratio,"
            If Val(TextBox39.Text) < 0.001 Or Val(TextBox39.Text) > 999.9 Then ss = ss & "24:ATT2,"
        End If
        If Val(TextBox44.Text) < 0.01 Or Val(TextBox44.Text) > 0.99 Then ss = ss & "25:VolRatio,"
        If Val(TextBox45.Text) < 0 Or Val(TextBox45.Text) > 99 Then ss = ss & "26:shift,"
        '
        If Val(TextBox40.Text) < 0.0000000000001 Or Val(TextBox40.Text) > 10000000000000 Then ss = ss & "27:GainDamper,"
        If Val(TextBox21.Text) < 0.0000000000001 Or Val(TextBox21.Text) > 10000000000000 Then ss = ss & "28:GainXtal,"
        If Val(TextBox22.Text) < 0.0000000000001 Or Val(TextBox22.Text) > 10000000000000 Then ss = ss & "29:GainDelay,"
        If Val(TextBox23.Text) < 0.0000000000001 Or Val(TextBox23.Text) > 10000000000000 Then ss = ss & "30:GainCouplant,"

        If Val(TextBox33.Text) < 0.0000000000001 Or Val(TextBox33.Text) > 10000000000000 Then ss = ss & "31:GainCoupIn,"
        If Val(TextBox34.Text) < 0.0000000000001 Or Val(TextBox34.Text) > 10000000000000 Then ss = ss & "32:GainDelayIn,"
        If Val(TextBox35.Text) < 0.0000000000001 Or Val(TextBox35.Text) > 10000000000000 Then ss = ss & "33:GainXtalCharge,"
        If Val(TextBox36.Text) < 0.0000000000001 Or Val(TextBox36.Text) > 10000000000000 Then ss = ss & "34:GainAmpIn,"
        If Val(TextBox53.Text) < 0.01 Or Val(TextBox53.Text) > 99.99 Then ss = ss & "35:LP Filter,"
        If Val(TextBox54.Text) < 0 Or Val(TextBox54.Text) > 99.99 Then ss = ss & "36:HP Filter,"
        If Val(TextBox55.Text) < 0.01 Or Val(TextBox55.Text) > 9.99 Then ss = ss & "37:ConvolutionFilter,"
        If Val(TextBox60.Text) < 0.0001 Or Val(TextBox60.Text) > 200 Then ss = ss & "38:XtalZ2,"
        If Val(TextBox61.Text) < 0.0001 Or Val(TextBox61.Text) > 200 Then ss = ss & "39:DelayZ2,"
        If Val(TextBox62.Text) < 0.0001 Or Val(TextBox62.Text) > 200 Then ss = ss & "40:CouplantZ2,"
        ' With saturation enabled, the negative limit must lie strictly between -0.99 and 0. The
        ' positive limit on the next check must lie strictly between 0 and 0.99.
        If (Val(TextBox69.Text) >= 0 Or Val(TextBox69.Text) <= -0.99) And CheckBox34.Checked = True Then

            ss = ss & "41:Neg Current Satulation,"
        End If
        If (Val(TextBox70.Text) <= 0 Or Val(TextBox70.Text) >= 0.99) And CheckBox34.Checked = True Then ss = ss & "42:Pos Current Satulation,"
        If (Val(TextBox83.Text) < 0 Or Val(TextBox83.Text) > 1) And CheckBox47.Checked = True Then
            ss = ss & "43:Pos Amp Satulation,"
        End If
        If (Val(TextBox82.Text) < 0 Or Val(TextBox82.Text) > 1) And CheckBox47.Checked = True Then
            ss = ss & "44:Neg Amp Satulation,"
        End If
        If Val(TextBox84.Text) < 0.05 Or Val(TextBox84.Text) > 9.99 Then
            ss = ss & "45:Base Period,"
        End If
        If Val(TextBox80.Text) < 0.05 Or Val(TextBox80.Text) > 0.99 Then
            ss = ss & "46:UnderOverShoot,"
        End If

        ' The electrode, backing, velocity, quality, current and cable checks run only while their
        ' own check box enables that feature.
        If (Val(TextBox79.Text) < 0.001 Or Val(TextBox79.Text) > 99.99) And CheckBox45.Checked = True Then
            ss = ss & "47:ElectrodeB Th,"
        End If
        If (Val(TextBox77.Text) < 0.00001 Or Val(TextBox77.Text) > 200) And CheckBox45.Checked = True Then
            ss = ss & "48:ElectrodeB Z,"
        End If
        If (Val(TextBox67.Text) < 0.001 Or Val(TextBox67.Text) > 99.99) And CheckBox45.Checked = True Then
            ss = ss & "49:ElectrodeF Th,"
        End If
        If (Val(TextBox68.Text) < 0.00001 Or Val(TextBox68.Text) > 200) And CheckBox45.Checked = True Then
            ss = ss & "50:ElectrodeF Z,"
        End If
        If (Val(TextBox76.Text) < 0.00001 Or Val(TextBox76.Text) > 200) And CheckBox43.Checked = True Then
            ss = ss & "51:BackingR Vel Dist,"
        End If

        If (Val(TextBox78.Text) < 0.1 Or Val(TextBox78.Text) > 99.9) And CheckBox43.Checked = True Then
            ss = ss & "52:BackingR Th,"
        End If
        If (Val(TextBox63.Text) < 0.00001 Or Val(TextBox63.Text) > 200) And CheckBox31.Checked = True Then
            ss = ss & "53:BackingR Z,"
        End If
        If (Val(TextBox60.Text) < 0.00001 Or Val(TextBox60.Text) > 200) And CheckBox31.Checked = True Then
            ss = ss & "54:XtalR Z,"
        End If
        If (Val(TextBox61.Text) < 0.00001 Or Val(TextBox61.Text) > 200) And CheckBox31.Checked = True Then
            ss = ss & "55:DelayR Z,"
        End If
        If (Val(TextBox62.Text) < 0.00001 Or Val(TextBox62.Text) > 200) And CheckBox31.Checked = True Then
            ss = ss & "56:CouplantR Z,"
        End If
        If (Val(TextBox64.Text) < 0.001 Or Val(TextBox64.Text) > 0.2) And CheckBox32.Checked = True Then
            ss = ss & "57:Backing Velo Dist,"
        End If
        If (Val(TextBox75.Text) < 0.001 Or Val(TextBox75.Text) > 0.2) And CheckBox41.Checked = True Then
            ss = ss & "58:Xtal Velo Dist,"
        End If
        If (Val(TextBox56.Text) < 0.01 Or Val(TextBox56.Text) > 0.99) And CheckBox30.Checked = True Then
            ss = ss & "59:Xtal Quality Dist,"
        End If

        If (Val(TextBox71.Text) < 0.01 Or Val(TextBox71.Text) > 0.99) And CheckBox34.Checked = True Then
            ss = ss & "60:Current Satulation,"
        End If

        If (Val(TextBox46.Text) < 0.01 Or Val(TextBox46.Text) > 99.99) And CheckBox28.Checked = True Then
            ss = ss & "61:Cable Length,"
        End If
        If (Val(TextBox47.Text) < -99.99 Or Val(TextBox47.Text) > 99.99) And CheckBox28.Checked = True Then
            ss = ss & "62:Cable Ref at Plsr,"
        End If
        If (Val(TextBox48.Text) < -99.99 Or Val(TextBox48.Text) > 99.99) And CheckBox28.Checked = True Then
            ss = ss & "63:Cable Ref at X,"
        End If
        If (Val(TextBox49.Text) < -99.99 Or Val(TextBox49.Text) > 99.99) And CheckBox29.Checked = True Then
            ss = ss & "64:CableR Ref at X,"
        End If
        If (Val(TextBox50.Text) < -99.99 Or Val(TextBox50.Text) > 99.99) And CheckBox29.Checked = True Then
            ss = ss & "64:CableR Ref at Plsr,"
        End If
        If (Val(TextBox51.Text) < 0.01 Or Val(TextBox51.Text) > 99.99) And CheckBox29.Checked = True Then
            ss = ss & "65:Cable Length,"
        End If
        CheckDataA = ss
    End Function

    ''' <summary>
    ''' The result is "OK", or one line for each layer shorter than two samples, followed by a
    ''' request for more resolution. With 100 samples per wave, a crystal of 0.015 gives 1.5 samples
    ''' and is flagged. This limit is half the four-sample RTi used by CheckDataA, so a layer can
    ''' pass here and still be flagged there.
    ''' </summary>
    Function ChackDataCaution() As String
        Dim ss As String
        ss = ""
        ChackDataCaution = "OK"
        ' The first test assigns instead of appending, and every later test adds its text after a
        ' vbCr.
        If NoOfDataOfOneWave * Val(TextBox3.Text) < 2 Then ss = "A)too thin Xtal,"
        If Not RadioButton9.Checked And NoOfDataOfOneWave * Val(TextBox4.Text) < 2 Then ss = ss & vbCr & "B)too thin Delay,"
        If Not RadioButton9.Checked And Not RadioButton8.Checked And NoOfDataOfOneWave * Val(TextBox7.Text) < 2 Then ss = ss & vbCr & "C)too thin Couplant,"
        If CheckBox6.Checked = True And NoOfDataOfOneWave * Val(TextBox28.Text) < 2 Then ss = ss & vbCr & "D)too thin X'tal2,"
        If Not RadioButton9.Checked And CheckBox7.Checked = True And NoOfDataOfOneWave * Val(TextBox29.Text) < 2 Then ss = ss & vbCr & "E)too thin Delay2,"
        If Not RadioButton9.Checked And Not RadioButton8.Checked And CheckBox8.Checked = True And NoOfDataOfOneWave * Val(TextBox30.Text) < 2 Then ss = ss & vbCr & "F)too thin Couplant2,"
        ' vbCr puts each flagged layer on its own line of the message.
        If ss <> "" Then ChackDataCaution = ss & vbCr & "Please increse Resolution!"
    End Function
    ''' <summary>
    ''' The result is True only when CheckDataA returns exactly "No Problem". The list of failing
    ''' fields is shown only in debug mode, so in normal mode callers get False with no message.
    ''' </summary>
    Function CheckData() As Boolean
        Dim ss As String
        CheckData = True
        ss = CheckDataA()
        If ss <> "No Problem" Then
            CheckData = False
            If isDebug = True Then MsgBox("Data Invalid #= " & ss, MsgBoxStyle.OkOnly, "Caution")
        End If
    End Function

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        If bStartUpFlg = True Then Exit Sub
        Dim sDelay, sSourceRef, sCableData As String
        Dim ss As String
        ' The input box starts with the current cable values in the same "delay : rs : rt" form
        ' that is parsed below.
        sCableData = TextBox46.Text & " : " & TextBox47.Text & " : " & TextBox48.Text

        ss = InputBox("Please input X'mit.Cable Data as" & vbLf & " delay: rs : rt" & vbLf & "rs= refrection at Source" & vbLf & "rt=refrection at Transducer" & vbLf & "50ohm1m==4.7nS", "X'mit Cable", sCableData)
        ' A cancelled or emptied box, or one without two colons, leaves the cable data and the
        ' menu state unchanged.
        If Len(ss) = 0 Or UBound(Split(ss, ":")) < 2 Then Exit Sub
        ' The entry is read as "delay : rs : rt". sDelay takes the delay, sSourceRef takes rs, and what
        ' is left in ss is rt.
        sDelay = Mid(ss, 1, InStr(ss, ":") - 1) : ss = Mid(ss, InStr(ss, ":") + 1)
        sSourceRef = Mid(ss, 1, InStr(ss, ":") - 1) : ss = Mid(ss, InStr(ss, ":") + 1)
        ' For "4.7 : 0.1 : -0.2" the parts are "4.7 ", " 0.1 " and " -0.2", and the spaces are
        ' removed only when the boxes are written. With a fourth field the remainder still holds a
        ' colon, fails IsNumeric, and nothing changes.
        If Not (IsNumeric(sDelay) And IsNumeric(sSourceRef) And IsNumeric(ss)) Then Exit Sub

        ' Both reflection values must lie strictly between -1 and 1. The delay is not
        ' range-checked here, but CheckDataA limits it to 0.01–99.99 while CheckBox28 is checked.
        If Math.Abs(Val(sSourceRef)) >= 1 Or Math.Abs(Val(ss)) >= 1 Then
            MsgBox("-1 < [Refrect values] <1  !", MsgBoxStyle.Exclamation, "caution")
            Exit Sub
        End If

        ' The flag is raised while the text boxes and CheckBox28 change, so handlers that test
        ' bStartUpFlg return at once. It is cleared before the single recalculation at the end.
        bStartUpFlg = True
        TextBox46.Text = Trim(sDelay)
        TextBox47.Text = Trim(sSourceRef)
        TextBox48.Text = Trim(ss)
        ' The same question is asked in both branches. The menu check changes only when the answer
        ' differs from its current state.
        If ToolStripMenuItem19.Checked = True Then
            If MsgBox("Use X'mit Cable?", MsgBoxStyle.YesNo, "select") = MsgBoxResult.No Then
                ToolStripMenuItem19.Checked = False
            End If
        Else
            If MsgBox("Use X'mit Cable?", MsgBoxStyle.YesNo, "select") = MsgBoxResult.Yes Then
                ToolStripMenuItem19.Checked = True
            End If
        End If
        ' CheckBox28 mirrors the menu item, and it is the box that turns on the cable checks 61 to
        ' 63 in CheckDataA.
        If ToolStripMenuItem19.Checked Then
            CheckBox28.Checked = True
        Else
            CheckBox28.Checked = False
        End If
        bStartUpFlg = False
        Call CalcAndDisp()
    End Sub

End Class
