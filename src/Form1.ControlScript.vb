' Applies a text control script to the form: each "Name:Value," pair sets a check box, fills a
' text box, selects a radio button, or runs a calculation or display routine. Line breaks are
' removed first, then pairs are read left to right, and each pair is fully applied before the next
' is read. As a result, settings earlier in the script are already in the controls when a later
' action such as CalcAndDisp or bestZ runs. The shared flag bStartUpFlg is held True for the whole
' run and dropped only around CalcAndDisp and AutoGain.
Imports System.IO.Ports
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''関数 DoControlScript
    Public Sub DoControlScript(ByVal sContScript As String)
        ' Used both by the line-break stripping loops and as the parsed item name, so after
        ' stripping it still holds the text that came before the last removed break until the
        ' first pair is read.
        Dim sItem As String = ""
        Dim sTextData As String = ""

        ' bStartUpFlg stays True for the whole script run. It is dropped only while CalcAndDisp
        ' or AutoGain runs and is cleared at the end. An exception from any step leaves it True, because
        ' nothing here resets it on error.
        bStartUpFlg = True
        ' Deletes every carriage return by joining the text before and after the first one; for
        ' example "A:1,\rB:2," becomes "A:1,B:2,". A pair split across lines is therefore rejoined
        ' rather than cut.
        Do While (InStr(sContScript, vbCr))
            sItem = Mid(sContScript, 1, InStr(sContScript, vbCr) - 1)
            sContScript = sItem & Mid(sContScript, InStr(sContScript, vbCr) + 1)
        Loop
        ' Deletes every line feed the same way, so a script saved with Windows or Unix line
        ' endings ends up as one continuous line of pairs.
        Do While (InStr(sContScript, vbLf))
            sItem = Mid(sContScript, 1, InStr(sContScript, vbLf) - 1)
            sContScript = sItem & Mid(sContScript, InStr(sContScript, vbLf) + 1)
        Loop
        Do While (InStr(sContScript, vbCrLf))
            sItem = Mid(sContScript, 1, InStr(sContScript, vbCrLf) - 1)
            sContScript = sItem & Mid(sContScript, InStr(sContScript, vbCrLf) + 1)
        Loop

        ' Each pair must end with a comma, because the loop stops once no comma is left; in
        ' "A:1,B:2" only A is applied, and B is dropped. The END test at the top of each pass
        ' checks the item read on the previous pass, in any letter case. So after an "END:x,"
        ' pair, no further pairs are read.
        Do While (InStr(sContScript, ","))

            '/*** 項目データを取り出す ***/
            If StrConv(Trim(sItem), VbStrConv.Uppercase) = "END" Or StrConv(Trim(sItem), VbStrConv.Uppercase) = "END:" Then Exit Do
            ' Text left with a comma but no colon, such as "A:1,B," or "A:1,,", holds no more
            ' pairs and ends the script.
            If InStr(sContScript, ":") = 0 Then Exit Do
            ' The item ends at the first colon anywhere in the remaining text, even beyond the
            ' next comma.
            sItem = Mid(sContScript, 1, InStr(sContScript, ":") - 1)
            ' The remaining text now starts just past the colon, so the value is taken from there
            ' up to the next comma.
            sContScript = Mid(sContScript, InStr(sContScript, ":") + 1)

            '/*** テキストデータを取り出す ***/
            sTextData = Mid(sContScript, 1, InStr(sContScript, ",") - 1)
            ' The value keeps its surrounding spaces. The ON tests trim it, but the text box items
            ' below copy it as is, so " 3.2" reaches the box with its leading space.
            sContScript = Mid(sContScript, InStr(sContScript, ",") + 1)

            ' Every test below is a separate If rather than ElseIf, so each pair is checked
            ' against all names, and one pair can trigger more than one block. CalcAndDisp runs
            ' only for the exact value ON; the flag is lowered only for the duration of the call.
            If Trim(sItem) = "CalcAndDisp" AndAlso Trim(sTextData) = "ON" Then
                bStartUpFlg = False
                CalcAndDisp()
                bStartUpFlg = True
            End If

            ' Check box items follow one rule: a trimmed value of exactly ON ticks the box, and
            ' any other value, including an empty one, clears it. There is no way to leave the box
            ' unchanged.
            If Trim(sItem) = "NoComment" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox5.Checked = True
                Else
                    CheckBox5.Checked = False
                End If
            End If
            ' Matches any name that starts with AutoGain. The ninth character is passed on as the
            ' argument, so "AutoGainA" calls AutoGain("A"), and a bare "AutoGain" passes an empty
            ' string.
            If Mid(Trim(sItem), 1, 8) = "AutoGain" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox2.Checked = True
                Else
                    CheckBox2.Checked = False
                End If
                ' AutoGain is called for both ON and any other value. Only CheckBox2 differs
                ' between the two cases, and it is set before the call, so AutoGain runs with the
                ' box already in its new state.
                bStartUpFlg = False
                AutoGain(Mid(Trim(sItem), 9, 1))
                bStartUpFlg = True
            End If
            If Trim(sItem) = "FFTLink" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox20.Checked = True
                Else
                    CheckBox20.Checked = False
                End If

            End If

            ' Besides ticking CheckBox14, ON resets iADDnum to 1; any other value only clears the
            ' box and leaves iADDnum as it was.
            If Trim(sItem) = "Add" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox14.Checked = True
                    iADDnum = 1
                Else
                    CheckBox14.Checked = False
                End If
            End If
            If Trim(sItem) = "ATT" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox13.Checked = True
                Else
                    CheckBox13.Checked = False
                End If
            End If
            If Trim(sItem) = "Dfrt" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox17.Checked = True
                Else
                    CheckBox17.Checked = False
                End If

            End If
            ' Names are compared as whole trimmed strings, so IdealDamper and IdealDamper2 never
            ' match each other and drive different boxes.
            If Trim(sItem) = "IdealDamper" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            End If
            If Trim(sItem) = "IdealDamper2" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox19.Checked = True
                Else
                    CheckBox19.Checked = False
                End If
            End If
            If Trim(sItem) = "IdealDamper2" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox19.Checked = True
                Else
                    CheckBox19.Checked = False
                End If
            End If

            If Trim(sItem) = "X" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox16.Checked = True
                Else
                    CheckBox16.Checked = False
                End If
            End If
            If Trim(sItem) = "Delay/Coup" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox10.Checked = True
                Else
                    CheckBox10.Checked = False
                End If
            End If
            If Trim(sItem) = "DiffX" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox6.Checked = True
                Else
                    CheckBox6.Checked = False
                End If
            End If
            If Trim(sItem) = "DiffD" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox7.Checked = True
                Else
                    CheckBox7.Checked = False
                End If
            End If
            If Trim(sItem) = "DiffC" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox8.Checked = True
                Else
                    CheckBox8.Checked = False
                End If
            End If
            If Trim(sItem) = "ABS" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox11.Checked = True
                Else
                    CheckBox11.Checked = False
                End If
            End If
            If Trim(sItem) = "LOG/LIN" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox9.Checked = True
                Else
                    CheckBox9.Checked = False
                End If
            End If
            If Trim(sItem) = "FFT" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox4.Checked = True
                Else
                    CheckBox4.Checked = False
                End If
            End If
            If Trim(sItem) = "vs" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox12.Checked = True
                Else
                    CheckBox12.Checked = False
                End If
            End If
            If Trim(sItem) = "Use2nd" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox31.Checked = True
                Else
                    CheckBox31.Checked = False
                End If
            End If
            If Trim(sItem) = "AddBackT" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox32.Checked = True
                Else
                    CheckBox32.Checked = False
                End If
            End If
            If Trim(sItem) = "AddBackR" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox42.Checked = True
                Else
                    CheckBox42.Checked = False
                End If
            End If
            If Trim(sItem) = "UseElectrode" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox45.Checked = True
                Else
                    CheckBox45.Checked = False
                End If
            End If
            ' Either name drives the same box, so a later Toff or Zoff pair overrides an earlier
            ' one.
            If Trim(sItem) = "Toff" Or Trim(sItem) = "Zoff" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox33.Checked = True
                Else
                    CheckBox33.Checked = False
                End If
            End If

            If Trim(sItem) = "SourceAsRec" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox22.Checked = True
                Else
                    CheckBox22.Checked = False
                End If
            End If
            If Trim(sItem) = "QualityF" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox30.Checked = True
                Else
                    CheckBox30.Checked = False
                End If
            End If
            If Trim(sItem) = "PoisonT" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox44.Checked = True
                Else
                    CheckBox44.Checked = False
                End If
            End If

            If Trim(sItem) = "XtaslDist" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox41.Checked = True
                Else
                    CheckBox41.Checked = False
                End If
            End If
            If Trim(sItem) = "PoisonR" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox43.Checked = True
                Else
                    CheckBox43.Checked = False
                End If
            End If
            If Trim(sItem) = "UseCableT" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox28.Checked = True
                Else
                    CheckBox28.Checked = False
                End If
            End If
            If Trim(sItem) = "UseCableR" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox29.Checked = True
                Else
                    CheckBox29.Checked = False
                End If
            End If
            If Trim(sItem) = "CurrentLimit" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox34.Checked = True
                Else
                    CheckBox34.Checked = False
                End If
            End If
            If Trim(sItem) = "DrvDuty" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox40.Checked = True
                Else
                    CheckBox40.Checked = False
                End If
            End If
            If Trim(sItem) = "AbsorbKB" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox39.Checked = True
                Else
                    CheckBox39.Checked = False
                End If
            End If
            If Trim(sItem) = "OverShoot" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox38.Checked = True
                Else
                    CheckBox38.Checked = False
                End If
            End If
            If Trim(sItem) = "SourceInteg" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox37.Checked = True
                Else
                    CheckBox37.Checked = False
                End If
            End If
            ' This check box name differs from the text box item Zo*Co2 further down only by its
            ' prefix; because of exact matching, each reaches its own control.
            If Trim(sItem) = "UseZo*Co2" Then
                If Trim(sTextData) = "ON" Then
                    CheckBox46.Checked = True
                Else
                    CheckBox46.Checked = False
                End If
            End If
            ' Text box items copy the untrimmed value with no numeric check. An empty value such
            ' as "ATT1:," empties the box, and a value containing a comma cannot be sent because
            ' the comma ends the value.
            If Trim(sItem) = "ATT1" Then
                TextBox38.Text = sTextData
            End If
            If Trim(sItem) = "ATT2" Then
                TextBox39.Text = sTextData
            End If
            If Trim(sItem) = "ATT%" Then
                TextBox41.Text = sTextData
            End If
            If Trim(sItem) = "Duty" Then
                TextBox37.Text = sTextData
            End If
            If Trim(sItem) = "Zofft" Then
                TextBox24.Text = sTextData
            End If
            If Trim(sItem) = "tr" Then
                TextBox31.Text = sTextData
            End If
            If Trim(sItem) = "Zo*Co" Then
                TextBox13.Text = sTextData
            End If
            If Trim(sItem) = "Zo*Co2" Then
                TextBox59.Text = sTextData
            End If
            If Trim(sItem) = "Co*Zin" Then
                TextBox14.Text = sTextData
            End If
            If Trim(sItem) = "N" Then
                TextBox17.Text = sTextData
            End If
            If Trim(sItem) = "Tau" Then
                TextBox16.Text = sTextData
            End If
            If Trim(sItem) = "Repeat" Then
                TextBox26.Text = sTextData
            End If
            If Trim(sItem) = "DispWidth" Then
                TextBox15.Text = sTextData
            End If
            If Trim(sItem) = "LageScale" Then
                TextBox27.Text = sTextData
            End If
            If Trim(sItem) = "Delay" Then
                TextBox25.Text = sTextData
            End If
            If Trim(sItem) = "DamperVelo" Then
                TextBox18.Text = sTextData
            End If
            If Trim(sItem) = "DamperZ" Then
                TextBox19.Text = sTextData
            End If
            If Trim(sItem) = "DamperZ2" Then
                TextBox63.Text = sTextData
            End If
            If Trim(sItem) = "DamperTh" Then
                TextBox20.Text = sTextData
            End If
            If Trim(sItem) = "DamperTh2" Then
                TextBox78.Text = sTextData
            End If
            If Trim(sItem) = "XtalVelo" Then
                TextBox1.Text = sTextData
            End If
            If Trim(sItem) = "XtalZ" Then
                TextBox2.Text = sTextData
            End If
            If Trim(sItem) = "XtalZ2" Then
                TextBox60.Text = sTextData
            End If
            If Trim(sItem) = "XtalTh" Then
                TextBox3.Text = sTextData
            End If
            If Trim(sItem) = "XtalTh2" Then
                TextBox28.Text = sTextData
            End If
            If Trim(sItem) = "DelayVelo" Then
                TextBox6.Text = sTextData
            End If
            If Trim(sItem) = "DelayZ" Then
                TextBox5.Text = sTextData
            End If
            If Trim(sItem) = "DelayZ2" Then
                TextBox61.Text = sTextData
            End If
            If Trim(sItem) = "DelayTh" Then
                TextBox4.Text = sTextData
            End If
            If Trim(sItem) = "DelayTh2" Then
                TextBox29.Text = sTextData
            End If
            If Trim(sItem) = "CouplantVelo" Then
                TextBox9.Text = sTextData
            End If
            If Trim(sItem) = "CouplantZ" Then
                TextBox8.Text = sTextData
            End If
            If Trim(sItem) = "CouplantZ2" Then
                TextBox62.Text = sTextData
            End If
            If Trim(sItem) = "CouplantTh" Then
                TextBox7.Text = sTextData
            End If
            If Trim(sItem) = "CouplantTh2" Then
                TextBox30.Text = sTextData
            End If
            If Trim(sItem) = "ObjectVelo" Then
                TextBox12.Text = sTextData
            End If
            If Trim(sItem) = "ObjectZ" Then
                TextBox11.Text = sTextData
            End If
            If Trim(sItem) = "ObjectTh" Then
                TextBox10.Text = sTextData
            End If
            If Trim(sItem) = "MatRatio" Then
                TextBox44.Text = sTextData
            End If
            If Trim(sItem) = "Shift2nd" Then
                TextBox45.Text = sTextData
            End If

            If Trim(sItem) = "ElectTh" Then
                TextBox67.Text = sTextData
            End If
            If Trim(sItem) = "ElectZ" Then
                TextBox68.Text = sTextData
            End If
            If Trim(sItem) = "ElectTh2" Then
                TextBox79.Text = sTextData
            End If
            If Trim(sItem) = "ElectZ2" Then
                TextBox77.Text = sTextData
            End If
            ' Stores the reciprocal rounded to four decimals; "Qfactor:4," gives 1/4 = 0.25, shown
            ' as "0.2500". Val returns a Double and reads only the leading number, so "8x" acts as
            ' 8. A non-numeric value gives 0, which leads to a division by zero in floating point
            ' rather than an exception.
            If Trim(sItem) = "Qfactor" Then
                TextBox56.Text = Format(1 / Val(sTextData), "0.0000")
            End If

            If Trim(sItem) = "VelDistT" Then
                TextBox64.Text = sTextData
            End If

            If Trim(sItem) = "VelDistR" Then
                TextBox76.Text = sTextData
            End If
            If Trim(sItem) = "VelDistX" Then
                TextBox75.Text = sTextData
            End If
            If Trim(sItem) = "CableTI" Then
                TextBox47.Text = sTextData
            End If
            If Trim(sItem) = "CableTO" Then
                TextBox48.Text = sTextData
            End If
            If Trim(sItem) = "CableTL" Then
                TextBox46.Text = sTextData
            End If
            If Trim(sItem) = "CableRI" Then
                TextBox49.Text = sTextData
            End If
            If Trim(sItem) = "CableRO" Then
                TextBox50.Text = sTextData
            End If
            If Trim(sItem) = "CableRL" Then
                TextBox51.Text = sTextData
            End If
            If Trim(sItem) = "StrtSatulation" Then
                TextBox69.Text = sTextData
            End If
            If Trim(sItem) = "SatulationPeek" Then
                TextBox70.Text = sTextData
            End If
            If Trim(sItem) = "DrvDutyTerm" Then
                TextBox74.Text = sTextData
            End If
            If Trim(sItem) = "DrvDutyTimeConst" Then
                TextBox81.Text = sTextData
            End If
            If Trim(sItem) = "OverShootVal" Then
                TextBox80.Text = sTextData
            End If
            If Trim(sItem) = "AbsorbPos" Then
                TextBox72.Text = sTextData
            End If
            If Trim(sItem) = "AbsorbNeg" Then
                TextBox73.Text = sTextData
            End If

            ' Radio button items act only on ON; any other value leaves every button as it was. To
            ' switch the selection, the script names the wanted button with ON, and a later ON
            ' pair overrides an earlier one in script order.
            If Trim(sItem) = "Binom" And Trim(sTextData) = "ON" Then
                RadioButton20.Checked = True
            End If
            If Trim(sItem) = "StdDist" And Trim(sTextData) = "ON" Then
                RadioButton17.Checked = True
            End If
            If Trim(sItem) = "Boltmann" And Trim(sTextData) = "ON" Then
                RadioButton19.Checked = True
            End If
            If Trim(sItem) = "Boltmann2" And Trim(sTextData) = "ON" Then
                RadioButton21.Checked = True
            End If
            If Trim(sItem) = "Poisson" And Trim(sTextData) = "ON" Then
                RadioButton18.Checked = True
            End If
            If Trim(sItem) = "UseAll" And Trim(sTextData) = "ON" Then
                RadioButton7.Checked = True
            End If
            If Trim(sItem) = "UseDelay" And Trim(sTextData) = "ON" Then
                RadioButton8.Checked = True
            End If
            If Trim(sItem) = "NotUse" And Trim(sTextData) = "ON" Then
                RadioButton9.Checked = True
            End If
            If Trim(sItem) = "Step" And Trim(sTextData) = "ON" Then
                RadioButton4.Checked = True
            End If
            If Trim(sItem) = "Sqrt" And Trim(sTextData) = "ON" Then
                RadioButton3.Checked = True
            End If
            If Trim(sItem) = "Cos" And Trim(sTextData) = "ON" Then
                RadioButton2.Checked = True
            End If
            If Trim(sItem) = "Sin" And Trim(sTextData) = "ON" Then
                RadioButton14.Checked = True
            End If
            If Trim(sItem) = "Burst" And Trim(sTextData) = "ON" Then
                RadioButton5.Checked = True
            End If
            If Trim(sItem) = "+-" And Trim(sTextData) = "ON" Then
                RadioButton22.Checked = True
            End If
            If Trim(sItem) = "ExpSin" And Trim(sTextData) = "ON" Then
                RadioButton10.Checked = True
            End If
            If Trim(sItem) = "Gauss" And Trim(sTextData) = "ON" Then
                RadioButton11.Checked = True
            End If
            If Trim(sItem) = "Chirp" And Trim(sTextData) = "ON" Then
                RadioButton13.Checked = True
            End If
            If Trim(sItem) = "CSin" And Trim(sTextData) = "ON" Then
                RadioButton12.Checked = True
            End If
            If Trim(sItem) = "White" And Trim(sTextData) = "ON" Then
                RadioButton15.Checked = True
            End If
            If Trim(sItem) = "Pink" And Trim(sTextData) = "ON" Then
                RadioButton16.Checked = True
            End If
            If Trim(sItem) = "Ext" And Trim(sTextData) = "ON" Then
                RadioButton6.Checked = True
            End If
            ' This and the next action items run only for ON and, unlike CalcAndDisp, are called
            ' while bStartUpFlg is still True.
            If Trim(sItem) = "IdealCondition" And Trim(sTextData) = "ON" Then
                IdealConndition()

            End If
            If Trim(sItem) = "bestZ" And Trim(sTextData) = "ON" Then
                bestZ()

            End If
            If Trim(sItem) = "ZvsPeek" And Trim(sTextData) = "ON" Then
                ZvsPeek()

            End If
            If Trim(sItem) = "ThvsPeek" And Trim(sTextData) = "ON" Then
                ThvsPeek()

            End If
            ' The pause is passed to Delay_s only when the number lies strictly between 0.1 and
            ' 9.9. "Wait:2.5," pauses with 2.5, while "Wait:10," or "Wait:0.1," is skipped without
            ' any message.
            If Trim(sItem) = "Wait" And Val(Trim(sTextData)) > 0.1 And Val(Trim(sTextData)) < 9.9 Then
                Delay_s(Val(Trim(sTextData)))
            End If
            ' Placed last in the chain, so within the same pair it runs after any control changes
            ' above, though a pair named DisplayGraphs sets no other control.
            If Trim(sItem) = "DisplayGraphs" And Trim(sTextData) = "ON" Then
                DisplayGraphs()
            End If

        Loop
        ' Cleared only on a normal exit, that is, when the commas or colons run out or an END item
        ' has been passed.
        bStartUpFlg = False

    End Sub ''関数 DoControlScript
End Class
