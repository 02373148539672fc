' Reads a wave or settings file, either the path the caller passes or one picked in
' OpenFileDialog1, and handles it according to Index. After one ReadAllText, each branch consumes
' the text from the front with InStr and Mid, cutting off each field or line once it is parsed.
' The receive branches put samples into XCO and set the receive flags. PULSER and PULSERA resample
' into XEXT and set ExtFileLoaded, AMP fills XAI, and CnvREC2K rewrites its input as a csv. STATUS
' copies 150 records into controls and can run an embedded control script. Runtime errors after
' the handler is set all go to one handler, which reports them and redraws through CalcAndDisp.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a file by kind. RECEIVE, CnvREC2K and REC2K read received wave data. SCRIPT and STATUS
    ''' restore settings. PULSER and PULSERA load a source wave. An empty sFileName shows a dialog
    ''' whose filter depends on Index. AMP reads the amplifier input into XAI.
    ''' </summary>
    Private Sub DataOpen(ByVal Index As String, ByVal sFileName As String)

        Dim i, j, StartPoint, NoOfPoints, NoOfDataRead, SkipCount As Integer
        Dim sControlText, sField, sWork As String
        ' sta holds one value per record: 150 in STATUS, four in PULSER and two in PULSERA. Head1
        ' holds the STATUS labels that go with those values.
        Dim sta(150), StartModes, fWave, Read, Comment, sDataPerLamda As String
        Dim DataN, NoOfDataInFile, NoOfDataOfLamda, DataOffset, NoOfCycle, Resolution As Integer
        Dim Head1(150), Lines() As String
        ' Tmp holds the message box result in CnvREC2K and a field value in REC2K.
        Dim Tmp As Double

        ' Only STATUS appends to StartModes, and while it stays empty no startup message is shown.
        StartModes = ""
        ' This runs before On Error is set, so a failure inside AllocateArrays propagates to the
        ' caller instead of reaching myError.
        Call AllocateArrays()   '読み込み先の配列は、まだ計算していなければ Nothing


        Dim TypeSource As String = "STD"
        ' Every runtime error below jumps to myError, which reports it, restores the cursor
        ' and calls CalcAndDisp.
        On Error GoTo myError

        ' A non-empty sFileName skips both the dialog and the extension check below, so the
        ' caller's path is used exactly as given.
        If sFileName <> "" Then
            fWave = sFileName
        Else
            With OpenFileDialog1
                .CheckFileExists = True
                .RestoreDirectory = True

                ' Text files are offered for SCRIPT and the two REC2K kinds, csv or wtf for the
                ' wave kinds, and csv, sta or dat for everything else, such as STATUS and AMP.
                ' Each preset FileName is a wildcard pattern, which the check after the dialog
                ' treats as no selection.
                If Index = "SCRIPT" Or Index = "REC2K" Or Index = "CnvREC2K" Then

                    .Title = "SCRIPT Data Open"
                    .Filter = "TXT(*.txt)|*.txt|Data(*.dat)|*.dat"
                    .FilterIndex = 1
                    .DefaultExt = "txt"
                    .AddExtension = True
                    .FileName = "*.txt"

                Else

                    If Index = "WAVE" Or Index = "PULSERA" Or Index = "PULSER" Or Index = "RECEIVE" Then
                        .Title = "Function Data Open"
                        .Filter = "CSV(*.csv)|*.csv|Wave(*.wtf)|*.wtf"
                        ' FilterIndex 2 opens the dialog on the wtf entry, even though DefaultExt
                        ' is csv.
                        .FilterIndex = 2
                        .DefaultExt = "csv"
                        .AddExtension = True
                        .FileName = "*.csv"
                    Else
                        .Title = "Function Data Open"
                        .Filter = "CSV(*.csv)|*.csv|STA(*.sta)|*.sta|Data(*.dat)|*.dat"
                        .FilterIndex = 2
                        .DefaultExt = "sta"
                        .AddExtension = True
                        .FileName = "*.sta"
                    End If

                End If

                ' Only an OK result reaches the extension check. Any other result falls through to
                ' the assignment below with whatever FileName holds.
                If .ShowDialog() = DialogResult.OK Then
                    ' Extensions are compared case-sensitively against six lower-case values, so a
                    ' name ending in .CSV is refused with the message below and the method exits
                    ' before the cursor changes.
                    If IO.Path.GetExtension(OpenFileDialog1.FileName) = ".csv" Or IO.Path.GetExtension(OpenFileDialog1.FileName) = ".sta" Or IO.Path.GetExtension(OpenFileDialog1.FileName) = ".txt" Or IO.Path.GetExtension(OpenFileDialog1.FileName) = ".wav" Or IO.Path.GetExtension(OpenFileDialog1.FileName) = ".dat" Or IO.Path.GetExtension(OpenFileDialog1.FileName) = ".wtf" Then
                        'すべてが条件が合致した場合のみに処理を行う.
                        fWave = OpenFileDialog1.FileName
                    Else
                        MsgBox("Please select data file", MsgBoxStyle.OkOnly, "Caution")
                        Exit Sub
                    End If
                End If
                ' fWave is reassigned on every path through the dialog. When the dialog was not
                ' confirmed, FileName still holds the preset wildcard unless the dialog changed
                ' it, and the next check stops on that wildcard.
                fWave = OpenFileDialog1.FileName
            End With
        End If

        ' Stops on an empty name or on any of the five wildcard patterns the dialog presets,
        ' before the title, the cursor or any array is touched.
        If fWave = "" Or fWave = "*.csv" Or fWave = "*.wtf" Or fWave = "*.dat" Or fWave = "*.txt" Or fWave = "*.sta" Then Exit Sub

        ' The title is set before the file is read, so it keeps the new path even when the read or
        ' the parse fails.
        Me.Text = "Pulser to Receiver /　送信から受信まで file=" & fWave
        ' Finish and myError put the default cursor back.
        Me.Cursor = Cursors.WaitCursor

        ' RECEIVE files are decoded as ASCII, while every other kind uses the default encoding
        ' handling of ReadAllText.
        If Index = "RECEIVE" Then
            Read = My.Computer.FileSystem.ReadAllText(fWave, System.Text.Encoding.ASCII)
        Else
            Read = My.Computer.FileSystem.ReadAllText(fWave)
        End If

        ' RECEIVE layout: a first line that is always dropped, then any lines beginning with #,
        ' then a numeric count line, then that many value lines, each ended by CRLF.
        If Index = "RECEIVE" Then
            Read = Trim(Read)
            ' The cut lands just after the CR, so the remaining text starts with the LF of that
            ' line ending. That is why the loop also tests the second character for #.
            Read = Mid(Read, InStr(Read, vbCrLf) + 1)
            Do While Mid(Read, 1, 1) = "#" Or Mid(Read, 2, 1) = "#"
                Read = Trim(Read)
                Read = Mid(Read, InStr(Read, vbCrLf) + 1)
            Loop
            Read = Trim(Read)
            If Val(Mid(Read, 1, 1)) > 0 Or Val(Mid(Read, 1, 1)) < 10 Then
                ' Drops one leading character, which after the cuts above is the LF left over from
                ' the last skipped line.
                Read = Mid(Read, 2)
            End If
            Comment = Mid(Read, 1, InStr(Read, vbCrLf) - 1)
            ' The count line must be numeric. A title or any extra text line in its place ends the
            ' load with a message.
            If Not IsNumeric(Mid(Read, 1, InStr(Read, vbCrLf) - 1)) Then
                MsgBox("This file is not Wave Data!!", MsgBoxStyle.Critical, "File not meet!")
                GoTo Finish
            End If
            ' DataN is the number of value lines that follow, and it bounds the read loop below.
            DataN = Val(Mid(Read, 1, InStr(Read, vbCrLf) - 1))

            ' The default is the current samples per wavelength. Cancel or an empty entry ends
            ' the load.
            sDataPerLamda = InputBox("Input data number for one Lamda", "Lamda#", Str(NoOfDataOfOneWave))
            If sDataPerLamda = "" Then GoTo Finish
            ' The file must hold at least sDataPerLamda samples per wavelength times the wave count in
            ' TextBox15. For example, 128 per wavelength and 4 waves need 512.
            If DataN < Val(sDataPerLamda) * Val(TextBox15.Text) Then
                MsgBox("Total data is too enough" & vbCr & "change " & Chr(34) & "Width" & Chr(34) & "!", MsgBoxStyle.OkOnly, "Caution")
                GoTo Finish
            End If
            j = Val(sDataPerLamda)

            ' Moves past the count line so that the first value line sits at the front.
            Read = Mid(Read, InStr(Read, vbCrLf) + 1)
            ' Both arrays are cleared over their first 32767 elements, so each must be at least
            ' that long. XXX entries past DataN stay zero.
            Call Array.Clear(XCO, 0, 32767)
            Call Array.Clear(XXX, 0, 32767)
            For i = 0 To DataN - 1
                Read = Trim(Read)
                ' Val ignores the LF at the start of each line, so CRLF files parse. A data line
                ' without a CR gives Mid a negative length and jumps to myError.
                XXX(i) = Val(Mid(Read, 1, InStr(Read, vbCrLf) - 1))
                Read = Mid(Read, InStr(Read, vbCrLf) + 1)
            Next i

            ' Resamples the file wave to NoOfDataOfOneWave points per wavelength for the TextBox15
            ' wave count, and the inclusive bound adds one extra point. The index i * j /
            ' NoOfDataOfOneWave is a Double that is rounded when used as an index. With 128 per
            ' wavelength in the file and 64 on screen, XCO(i) = XXX(2 * i). With 100 and 64,
            ' XCO(1) = XXX(2), because 1.5625 rounds up.
            For i = 0 To NoOfDataOfOneWave * Val(TextBox15.Text)
                XCO(i) = XXX(i * j / CInt(NoOfDataOfOneWave))
            Next i

            ' Called only after XCO holds the whole resampled wave, so the range it works out
            ' covers the new data.
            Call Functions1.calcMaxMin(XCO, maxdata, Old_Max_XX, Old_Min_XX)

            ' For example, a TextBox27 entry of 0.5 gives a LargeScalePitch of 2.
            LargeScalePitch = 4 * Val(TextBox27.Text)
            ' The same three assignments close the REC2K branch: received data is marked available
            ' and both calculated flags are cleared.
            Me.bRcvDataAvalable = True
            Me.bRcvDataCalclated = False
            Me.bXmitDataCalclated = False

        ElseIf Index = "AMP" Then
            ' The file Save Amp.Input writes: CR-ended lines, the header, the column titles, one
            ' " i ,  value" line per sample, and the closing "LastData," line without a CR.
            Lines = Split(Read, vbCr)
            ' The header must match exactly. Splitting at CR leaves an LF at the start of every
            ' later piece but not on the first, so this comparison still works for CRLF files.
            If Lines(0) <> "Amp input of P to R" Then
                MessageBox.Show("ファイルのタイプが異なります。", "注意", MessageBoxButtons.OK)
                GoTo Finish
            End If
            ' XAI is cleared in full, so any position beyond the samples in the file reads as
            ' zero.
            Call Array.Clear(XAI, 0, XAI.Length)
            ' Starts at 2 to skip the header and the column titles, and stops one short of the
            ' last piece, the LastData line. The index column of each sample is ignored, so
            ' Lines(5) always lands in XAI(3) whatever index it shows. A file with more samples
            ' than XAI holds fails at the store and goes to myError.
            For i = 2 To UBound(Lines) - 1
                XAI(i - 2) = Val(Mid(Lines(i), InStr(Lines(i), ",") + 1))
            Next i
            ' Only the amplifier display is refreshed. This branch sets no receive or source flags
            ' and does not call CalcAndDisp.
            Call DispAmpInput()

        ElseIf Index = "CnvREC2K" Then 'Searching 2000 point data

            ' Each line holds four space-separated fields: an index, a field that is skipped, the
            ' L value and the T value, which ends at CR. The loop runs until every character of
            ' Read has been consumed.
            i = 0
            Do While Read <> ""
                Read = LTrim(Read)
                ' A line without a space, or a last line without a CR, gives Mid a negative length
                ' and jumps to myError.
                sField = Mid(Read, 1, InStr(Read, Chr(32)) - 1)
                sField = Trim(sField)
                ' Only the first line's index is checked, and it must be exactly 0.
                If i = 0 And sField <> "0" Then
                    MsgBox("This data is not Wave2K/3K ploted !!")
                    GoTo Finish
                End If

                ' Steps over the index and the second field to reach the third.
                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                sField = Mid(Read, 1, InStr(Read, Chr(32)) - 1)
                XXX(i) = Val(sField)

                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                ' The fourth field runs up to the CR, so any spaces before the CR become part of
                ' it, and Val ignores them.
                sField = Mid(Read, 1, InStr(Read, vbCr) - 1)
                XXY(i) = Val(sField)
                Read = Mid(Read, InStr(Read, vbCr) + 1)
                ' Consumes the LF of a CRLF ending. A bare LF is not treated as a line end here.
                If Mid(Read, 1, 1) = vbLf Then
                    Read = Mid(Read, 2)
                End If
                i = i + 1
            Loop

            ' DataN counts the parsed lines, and XXX and XXY hold their values for the csv built
            ' next.
            DataN = i

            ' The csv starts with a title and a column line, followed by one "index,L,T" line per
            ' sample. Str puts a leading space before non-negative numbers, so 3 and 0.5 are
            ' written as " 3" and " .5".
            Read = "Converted data," & vbCrLf & "No.,L,T" & vbCrLf

            For i = 0 To DataN - 1
                Read = Read & Str(i) & "," & Str(XXX(i)) & "," & Str(XXY(i)) & vbCrLf
            Next i

            ' Replaces the last three characters with csv, so run.dat becomes run.csv in the same
            ' folder.
            fWave = Mid(fWave, 1, Len(fWave) - 3) & "csv"

            ' Yes overwrites the file. No asks for another path, and an empty answer ends without
            ' writing. A new path that also exists goes back to Start and asks again, so the
            ' prompt repeats until Yes, a free path or an empty answer.
            If IO.File.Exists(fWave) Then
Start:

                ' Tmp holds the MsgBoxResult as a Double for the comparison with vbYes.
                Tmp = MsgBox("Over write?", MsgBoxStyle.YesNo, "Caution")
                If Tmp = vbYes Then
                    My.Computer.FileSystem.WriteAllText(fWave, Read, False)
                Else
                    sFileName = InputBox("Please change file path or name !", "Change", fWave)
                    If sFileName = "" Then GoTo Finish
                    fWave = sFileName
                    If IO.File.Exists(fWave) Then
                        GoTo Start
                    Else
                        ' The path does not exist at this point, so appending creates a new file
                        ' that holds exactly this text.
                        My.Computer.FileSystem.WriteAllText(fWave, Read, True)
                    End If
                End If
            Else
                My.Computer.FileSystem.WriteAllText(fWave, Read, True)
            End If

        ElseIf Index = "REC2K" Then 'Searching 2000 point data

            ' The reply must be "start,count". The default is 0 and the screen total of
            ' NoOfDataOfOneWave times TextBox15 points. Cancel returns an empty string with no
            ' comma, so Mid gets a negative length and the error handler takes over.
            sField = InputBox("Please input start point and data number?", "data #", "0," & Str(NoOfDataOfOneWave * Val(TextBox15.Text)))
            StartPoint = CInt(Val(Mid(sField, 1, InStr(sField, ",") - 1)))
            NoOfPoints = CInt(Val(Mid(sField, InStr(sField, ",") + 1)))

            ' The count may not exceed the screen total. For example, 64 points per wave and 4
            ' waves allow at most 256 points.
            If NoOfPoints > NoOfDataOfOneWave * Val(TextBox15.Text) Then
                MsgBox("TToo much data number!!")
                GoTo Finish
            End If

            ' Skips the first StartPoint lines, which use the same four-field layout as CnvREC2K.
            For i = 0 To StartPoint - 1
                Read = LTrim(Read)
                sField = Mid(Read, 1, InStr(Read, Chr(32)) - 1)
                sField = Trim(sField)
                ' With StartPoint above 0, the first line's index is checked here. With StartPoint
                ' 0, the read loop below checks it instead.
                If i = 0 And sField <> "0" Then
                    MsgBox("This data is not Wave2K/3K ploted !!")
                    GoTo Finish
                End If

                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                sField = Mid(Read, 1, InStr(Read, Chr(32)) - 1)
                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                ' Only the first three fields are looked at. The rest of the line through the CR
                ' is dropped.
                Read = Mid(Read, InStr(Read, vbCr) + 1)
                If Mid(Read, 1, 1) = vbLf Then
                    Read = Mid(Read, 2)
                End If
            Next i

            ' Stores NoOfPoints values from XCO(0) onward and skips the fourth field. For example,
            ' start 100 and count 256 fill XCO(0) to XCO(255) from records 100 to 355. This branch
            ' itself does not clear XCO.
            For i = StartPoint To StartPoint + NoOfPoints - 1
                Tmp = 0
                Read = LTrim(Read)
                sField = Mid(Read, 1, InStr(Read, Chr(32)) - 1)
                sField = Trim(sField)
                If i = 0 And sField <> "0" Then
                    MsgBox("This data is not Wave2K/3K ploted !!")
                    GoTo Finish
                End If

                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                sField = Mid(Read, 1, InStr(Read, Chr(32)) - 1)
                ' Tmp is 0 at this point, so the third field is stored negated: 0.25 becomes -0.25
                ' in XCO(i - StartPoint).
                XCO(i - StartPoint) = Tmp - Val(sField)
                Tmp = Val(sField)
                Read = Mid(Read, InStr(Read, Chr(32)) + 1)
                Read = LTrim(Read)
                Read = Mid(Read, InStr(Read, vbCr) + 1)
                If Mid(Read, 1, 1) = vbLf Then
                    Read = Mid(Read, 2)
                End If
            Next i
            ' Runs after every requested point is stored, as in RECEIVE.
            Call Functions1.calcMaxMin(XCO, maxdata, Old_Max_XX, Old_Min_XX)

            LargeScalePitch = 4 * Val(TextBox27.Text)
            Me.bRcvDataAvalable = True
            Me.bRcvDataCalclated = False
            Me.bXmitDataCalclated = False

        ElseIf Index = "SCRIPT" Then

            ' The signature is the text before the first comma. A file with no comma makes Mid
            ' fail and goes to myError.
            sta(0) = Mid(Read, 1, InStr(Read, ",") - 1)

            ' Only the first 10 characters are compared. They read "DemoLab P " for both script
            ' and data files, so either type passes here and in the STATUS check.
            If Mid(sta(0), 1, 10) <> Mid("DemoLab P to R Script File", 1, 10) Then
                MessageBox.Show("ファイルのタイプが異なります。", "注意", MessageBoxButtons.OK)
                GoTo Finish
            End If

            ' The script sits between two markers. Its text starts after the first "Text-##" and
            ' ends before the next "##-Cont", so ##-ControlText-##RUN##-ControlText-## yields RUN.
            ' An opening marker with no closing one makes Mid fail.
            If InStr(Read, "##-ControlText-##") <> 0 Then
                sControlText = Mid(Read, InStr(Read, "Text-##") + 7)
                sControlText = Mid(sControlText, 1, InStr(sControlText, "##-Cont") - 1)
                ' This branch only places the text in TextBox43. Unlike STATUS, it does not call
                ' DoControlScript or set any other control.
                TextBox43.Text = sControlText
            Else
                sControlText = ""
            End If

        ElseIf Index = "STATUS" Then
            ' The same 10-character check as in SCRIPT, made against the data file signature.
            sta(0) = Mid(Read, 1, InStr(Read, ",") - 1)
            If Mid(sta(0), 1, 10) <> Mid("DemoLab P to R Data File =", 1, 10) Then
                MessageBox.Show("ファイルのタイプが異なります。", "注意", MessageBoxButtons.OK)
                GoTo Finish
            End If

            ' Exactly 150 "label,value" records, each ended by CR, are read into Head1 and sta. A
            ' shorter file makes Mid fail and jumps to myError. sta(150) is never filled.
            i = 0
            ' Each pass takes the label up to the comma into Head1 and the value up to the next CR
            ' into sta, then cuts just after the CR. An LF that follows the CR stays at the start
            ' of the next label.
            Do
                Head1(i) = Mid(Read, 1, InStr(Read, ",") - 1)
                Read = Mid(Read, InStr(Read, ",") + 1)
                sta(i) = Strings.Left(Read, InStr(Read, vbCr) - 1)
                Read = Mid(Read, InStr(Read, vbCr) + 1)
                i = i + 1
            Loop Until i > 149

            ' The comment text starts after the first "ment#-#" and ends before the next
            ' "#-#Comm", so #-#Comment#-#Hello#-#Comment#-# yields Hello.
            If InStr(Read, "#-#Comment") > 0 Then
                Comment = Mid(Read, InStr(Read, "ment#-#") + 7)
                Comment = Mid(Comment, 1, InStr(Comment, "#-#Comm") - 1)
                TextBox42.Text = Comment
                ' The position set here is replaced further down by the value of record 94.
                If TextBox42.Top < 0 Then TextBox42.Top = 200
                TextBox42.Top = 200
                ' The four buttons are enabled only when a comment exists. Nothing in this method
                ' disables them otherwise.
                Button11.Enabled = True
                Button12.Enabled = True
                Button15.Enabled = True
                Button14.Enabled = True
                ' Each help page found next to the executable is opened through Explorer without
                ' waiting, so when both exist, two windows open.
                If IO.File.Exists(My.Application.Info.DirectoryPath & "\Study.mht") Then
                    Shell("Explorer.exe """ & My.Application.Info.DirectoryPath & "\Study.mht""", AppWinStyle.NormalFocus, False)
                End If
                If IO.File.Exists(My.Application.Info.DirectoryPath & "\StudyE.mht") Then
                    Shell("Explorer.exe """ & My.Application.Info.DirectoryPath & "\StudyE.mht""", AppWinStyle.NormalFocus, False)
                End If
            Else
                TextBox42.Text = "to close, double click!" & vbCr & "ダブルクリックでこのボックスは消えます。"
            End If

            ' The same marker parsing as in SCRIPT, but TextBox43 is also cleared when there are
            ' no markers, so text from an earlier script does not remain.
            If InStr(Read, "##-ControlText-##") <> 0 Then
                sControlText = Mid(Read, InStr(Read, "Text-##") + 7)
                sControlText = Mid(sControlText, 1, InStr(sControlText, "##-Cont") - 1)
                TextBox43.Text = sControlText
            Else
                sControlText = ""
                TextBox43.Text = ""
            End If

            ' Stays True while the controls are set and while the control script runs, and is
            ' reset near the end of this branch. An error in between leaves it True, because
            ' myError does not reset it.
            bStartUpFlg = True   'アイテムをセットするので、一時的にフラグを変えておく

            ' Record positions are fixed: sta(2) is the function type, sta(3) the samples per
            ' wavelength and sta(4) the wave count shown in TextBox15.
            sFuncType = sta(2)
            SetFuncType(sFuncType)

            ' The value set here feeds the resampling and size checks of later RECEIVE, REC2K,
            ' PULSER and PULSERA loads.
            NoOfDataOfOneWave = Val(sta(3))

            TextBox15.Text = sta(4)

            TextBox27.Text = sta(5)

            TextBox25.Text = sta(6)
            TextBox26.Text = sta(7)

            TextBox37.Text = sta(8)
            TextBox31.Text = sta(9)
            TextBox32.Text = sta(10)
            TextBox24.Text = sta(11)       'Rise&Fall Time trf.=
            ' When record 11 carries exactly this label, its stored value is replaced by 0.01.
            If Head1(11) = "Rise&Fall Time trf.=" Then
                TextBox24.Text = "0.01"
            End If

            TextBox13.Text = sta(12)         'fc1
            TextBox14.Text = sta(13)         'fc2

            TextBox17.Text = sta(14)    'Set frequency Jmp S1.#.&S2.#
            TextBox18.Text = sta(15)    'Set frequency Jmp DEF.FREQ.
            TextBox19.Text = sta(16)    'Hz
            TextBox20.Text = sta(17)    'N-Wave

            TextBox1.Text = sta(18)     'Rtd =
            TextBox2.Text = sta(19)     'Rtu =
            TextBox3.Text = sta(20)     'ZT(0~1) =

            TextBox28.Text = sta(21)    'PhaseCont or NO
            TextBox6.Text = sta(22)     'Phase cont,Odrs,End =
            TextBox5.Text = sta(23)     'Phase cont,Odrs,St. =
            TextBox4.Text = sta(24)     'Phase cont,InitialPhase =
            TextBox29.Text = sta(25)    'Gain cont or NO
            TextBox9.Text = sta(26)     'Gain cont,Odrs,End
            TextBox8.Text = sta(27)     'Gain cont,Odrs,St. =
            TextBox7.Text = sta(28)     'Gain cont,Gain (50%=) =
            TextBox30.Text = sta(29)     'Phase/Gain or Not
            TextBox12.Text = sta(30)     'Phase/Gain,Odrs,End =
            TextBox11.Text = sta(31)     'Phase/Gain,Odrs,St. =
            TextBox10.Text = sta(32)     'Phase/Gain,InitialPhase =

            ' For flag records, only the exact text ON checks the box. Any other text, including a
            ' lower-case on or a blank, clears it.
            If sta(33) = "ON" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If

            'Preperation of next sequence of Source
            TextBox40.Text = sta(34)     'Next Seq. if Timer=0

            'Receiver
            TextBox21.Text = sta(35)     'Triger Detect Level(0~+1) =
            TextBox22.Text = sta(36)     'High pass Filter cutoff=
            TextBox23.Text = sta(37)     'DATA Marker(Line) =

            'Analog and Digital filter & AMP.(Nomally pre-set by 1kHz HP & LP)
            TextBox33.Text = sta(38)    'DF =
            TextBox34.Text = sta(39)    'F0 =
            TextBox35.Text = sta(40)    'AMP(x10^) =
            TextBox36.Text = sta(41)    'F1L =

            If sta(42) = "ON" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If

            If sta(43) = "ON" Then
                CheckBox7.Checked = True
            Else
                CheckBox7.Checked = False
            End If
            If sta(44) = "ON" Then
                CheckBox8.Checked = True
            Else
                CheckBox8.Checked = False
            End If

            If sta(45) = "ON" Then      'Pusle Wave
                CheckBox6.Checked = True
            Else
                CheckBox6.Checked = False
            End If

            'Each 5 experiments
            If sta(46) = "ON" Then
                RadioButton7.Checked = True
            Else
                RadioButton7.Checked = False
            End If
            If sta(47) = "ON" Then
                RadioButton8.Checked = True
            Else
                RadioButton8.Checked = False
            End If
            If sta(48) = "ON" Then
                RadioButton9.Checked = True
            Else
                RadioButton9.Checked = False
            End If

            ' When the record is ON, the three boxes are enabled. When it is off, their enabled
            ' state is left as it was.
            If sta(49) = "ON" Then
                CheckBox13.Checked = True   'T-Test
                TextBox38.Enabled = True
                TextBox39.Enabled = True
                TextBox41.Enabled = True

            Else
                CheckBox13.Checked = False
            End If

            TextBox38.Text = sta(50)
            TextBox39.Text = sta(51)
            TextBox41.Text = sta(52)


            If sta(53) = "ON" Then
                CheckBox10.Checked = True   'ΔT/A
            Else
                CheckBox10.Checked = False
            End If
            If sta(54) = "ON" Then
                CheckBox11.Checked = True   'ΔT/A Reset
            Else
                CheckBox11.Checked = False
            End If
            If sta(55) = "ON" Then
                CheckBox15.Checked = True   'ΔT/A(%) or (1/m)
            Else
                CheckBox15.Checked = False
            End If

            If sta(56) = "ON" Then
                CheckBox4.Checked = True   'Vs or Theta
            Else
                CheckBox4.Checked = False
            End If

            If sta(57) = "ON" Then
                CheckBox9.Checked = True   'Vs power n
            Else
                CheckBox9.Checked = False
            End If
            If sta(58) = "ON" Then
                CheckBox12.Checked = True   'Vs power n
            Else
                CheckBox12.Checked = False
            End If
            If sta(59) = "ON" Then
                CheckBox16.Checked = True   'Radiation
            Else
                CheckBox16.Checked = False
            End If

            ' Unlike most records, both an empty and an all-space value fall back to 0.5 here.
            If Trim(sta(60)) = "" Then
                TextBox16.Text = "0.5"
            Else
                TextBox16.Text = sta(60) 'Tangent Line
            End If
            If sta(61) = "ON" Then
                CheckBox17.Checked = True   'Pulse Angle
            Else
                CheckBox17.Checked = False
            End If
            If sta(62) = "ON" Then
                CheckBox19.Checked = True   'Show Comment
            Else
                CheckBox19.Checked = False
            End If

            ' A stored index outside the list raises an error and ends the load at myError,
            ' so all later fields stay unset.
            If IsNumeric(sta(63)) Then
                ListBox1.SelectedIndex = Val(sta(63))  'L Contral of Study
            End If
            If IsNumeric(sta(64)) Then
                ListBox2.SelectedIndex = Val(sta(64))  'O control (Skill) Control
            End If

            ' In these later records a single space marks an unset value, which keeps the control
            ' as it is or takes the default given in the Else branch. An empty string is copied
            ' through like any other value.
            If sta(65) <> " " Then          'Manual V.C.O
                TextBox44.Text = sta(65)
            End If

            If sta(66) <> " " Then
                If sta(66) = "ON" Then
                    RadioButton20.Checked = True   'Axis of X
                Else
                    RadioButton20.Checked = False
                End If
            End If

            If sta(67) <> " " Then
                If sta(67) = "ON" Then
                    RadioButton17.Checked = True   'Axis of Y
                Else
                    RadioButton17.Checked = False
                End If
            End If

            If sta(68) <> " " Then
                If sta(68) = "ON" Then
                    RadioButton22.Checked = True   'Axis of  F
                Else
                    RadioButton22.Checked = False
                End If
            End If

            If sta(69) <> " " Then
                If sta(69) = "ON" Then
                    CheckBox20.Checked = True   'WAVE SHAPE
                Else
                    CheckBox20.Checked = False
                End If
            End If

            If sta(70) <> " " Then
                If sta(70) = "ON" Then
                    CheckBox21.Checked = True   'WAVE SHAPE
                Else
                    CheckBox21.Checked = False
                End If
            End If

            If sta(71) <> " " Then
                If sta(71) = "ON" Then
                    CheckBox14.Checked = True   'WAVE Spectrum
                Else
                    CheckBox14.Checked = False
                End If
            Else
                CheckBox14.Checked = False
            End If

            If sta(72) <> " " Then
                If sta(72) = "ON" Then
                    CheckBox5.Checked = True   'Phase Spectrum
                Else
                    CheckBox5.Checked = False
                End If
            Else
                CheckBox5.Checked = False
            End If

            ' FFTwinType and AMPfil are stored without a control, and a single space becomes Non.
            FFTwinType = sta(73)
            If sta(73) = " " Then FFTwinType = "Non"
            AMPfil = sta(74)
            If sta(74) = " " Then AMPfil = "Non"
            TextBox46.Text = sta(75)      'Control part start mesg
            TextBox51.Text = sta(76)      'Control part complete mesg

            If sta(77) <> " " Then
                If sta(77) = "ON" Then
                    ToolStripMenuItem19.Checked = True
                    CheckBox28.Checked = True
                Else
                    ToolStripMenuItem19.Checked = False
                    CheckBox28.Checked = False
                End If
            Else
                ToolStripMenuItem19.Checked = False
                CheckBox28.Checked = False
            End If

            If sta(78) <> " " Then
                If sta(78) = "ON" Then
                    ToolStripMenuItem20.Checked = True
                    CheckBox29.Checked = True
                Else
                    ToolStripMenuItem20.Checked = False
                    CheckBox29.Checked = False
                End If
            Else
                ToolStripMenuItem20.Checked = False
                CheckBox29.Checked = False
            End If
            TextBox47.Text = sta(79)
            TextBox48.Text = sta(80)
            TextBox49.Text = sta(81)
            TextBox50.Text = sta(82)

            If sta(83) = " " Then sta(83) = "5"
            TextBox52.Text = sta(83)      'for All

            ' Records 84, 110, 111 and 114 each add a line to StartModes when they are ON, and
            ' those lines make up the startup message.
            If sta(84) <> " " And sta(84) = "ON" Then
                CheckBox22.Checked = True   'Use source from Object
                ToolStripMenuItem37.Checked = True
                ' StartModes collects the modes listed in the startup message.
                StartModes &= "Use Source Wave from Object" & vbCrLf
            Else
                CheckBox22.Checked = False
                ToolStripMenuItem37.Checked = False
            End If

            If sta(85) <> " " Then
                If sta(85) = "ON" Then
                    CheckBox23.Checked = True   'Integration for high pass filter
                Else
                    CheckBox23.Checked = False
                End If
            Else
                CheckBox23.Checked = False
            End If

            If sta(86) <> " " Then
                If sta(86) = "ON" Then
                    CheckBox24.Checked = True   'High pass filter for Ultro sonic range cut
                Else
                    CheckBox24.Checked = False
                End If
            Else
                CheckBox24.Checked = False
            End If

            If sta(87) <> " " Then
                If sta(87) = "ON" Then
                    CheckBox25.Checked = True   'High pass filter for Limiting of Amp.
                Else
                    CheckBox25.Checked = False
                End If
            Else
                CheckBox25.Checked = False
            End If

            If sta(88) = " " Then sta(88) = "2"
            TextBox53.Text = sta(88)      'for High pass filter frequency

            If sta(89) <> " " Then
                If sta(89) = "ON" Then
                    CheckBox26.Checked = True   'De-spike
                Else
                    CheckBox26.Checked = False
                End If
            Else
                CheckBox26.Checked = False
            End If
            ' This method only ever checks ToolStripMenuItem22. When both boxes are off, it keeps
            ' its current state.
            If CheckBox25.Checked Or CheckBox26.Checked Then
                ToolStripMenuItem22.Checked = True
            End If
            If sta(90) = " " Then sta(90) = "0.1"
            TextBox54.Text = sta(90)      'Cirtical value
            If sta(91) <> " " Then
                If sta(91) = "ON" Then
                    CheckBox27.Checked = True   'FIR filter
                    ToolStripMenuItem30.Checked = True
                Else
                    CheckBox27.Checked = False   'FIR filter
                    ToolStripMenuItem30.Checked = False
                End If
            Else
                CheckBox27.Checked = False  'FIR filter
                ToolStripMenuItem30.Checked = False
            End If

            If sta(92) = " " Then sta(92) = "0.5"
            TextBox55.Text = sta(92)      'Cirtical value

            ' Record 93 selects one of four radio buttons, and a blank means AVE. An unknown value
            ' leaves all four as they were.
            If sta(93) = " " Then
                sta(93) = "AVE" 'A veraging
            End If
            If sta(93) = "AVE" Then
                RadioButton26.Checked = True
            End If
            If sta(93) = "RC" Then
                RadioButton27.Checked = True
            End If
            If sta(93) = "Sav." Then
                RadioButton28.Checked = True
            End If
            If sta(93) = "DIFF." Then
                RadioButton29.Checked = True
            End If

            ' The stored top position decides where the comment box sits, and Button13 shows X
            ' when Top is above 0, otherwise !. For example, -300 moves the box above its
            ' container's top edge and shows !. A non-numeric value gives 0 and also shows !.
            If sta(94) = " " Then
                TextBox42.Top = 200
            Else
                TextBox42.Top = CInt(Val(sta(94)))
            End If  'Textbox in the comment up and down
            If TextBox42.Top > 0 Then
                Button13.Text = "X"
            Else
                Button13.Text = "!"
            End If

            ' Blank numeric records fall back to fixed defaults: 18, 2.5, 1.5 and 16 for records
            ' 95, 96, 97 and 99.
            If sta(95) = " " Then
                TextBox60.Text = "18"
            Else
                TextBox60.Text = sta(95)
            End If

            If sta(96) = " " Then
                TextBox61.Text = "2.5"
            Else
                TextBox61.Text = sta(96)
            End If

            If sta(97) = " " Then
                TextBox62.Text = "1.5"
            Else
                TextBox62.Text = sta(97)
            End If
            If sta(98) <> " " Then
                If sta(98) = "ON" Then
                    CheckBox31.Checked = True   'The invert of the phase
                Else
                    CheckBox31.Checked = False
                End If
            Else
                CheckBox31.Checked = False
            End If


            If sta(99) = " " Then
                TextBox63.Text = "16"
            Else
                TextBox63.Text = sta(99)
            End If

            ' Records 100 to 106 hold enable states. A blank or False disables the listed boxes,
            ' and any other text, such as True, enables them.
            If sta(100) = " " Or sta(100) = "False" Then
                TextBox4.Enabled = False
                TextBox5.Enabled = False
                TextBox6.Enabled = False
            Else
                TextBox4.Enabled = True
                TextBox5.Enabled = True
                TextBox6.Enabled = True
            End If
            If sta(101) = " " Or sta(101) = "False" Then
                TextBox7.Enabled = False
                TextBox8.Enabled = False
                TextBox9.Enabled = False
            Else
                TextBox7.Enabled = True
                TextBox8.Enabled = True
                TextBox9.Enabled = True
            End If

            If sta(102) = " " Or sta(102) = "False" Then
                TextBox28.Enabled = False
                TextBox60.Enabled = False
            Else
                TextBox28.Enabled = True
                TextBox60.Enabled = True
            End If
            If sta(103) = " " Or sta(103) = "False" Then
                TextBox29.Enabled = False
                TextBox61.Enabled = False
            Else
                TextBox29.Enabled = True
                TextBox61.Enabled = True
            End If
            If sta(104) = " " Or sta(104) = "False" Then
                TextBox30.Enabled = False
                TextBox62.Enabled = False
            Else
                TextBox30.Enabled = True
                TextBox62.Enabled = True
            End If
            If sta(105) = " " Or sta(105) = "False" Then
                TextBox63.Enabled = False
            Else
                TextBox63.Enabled = True
            End If
            If sta(106) = " " Or sta(106) = "False" Then
                TextBox18.Enabled = False  '주파수
                TextBox19.Enabled = False
                TextBox20.Enabled = False
            Else
                TextBox18.Enabled = True
                TextBox19.Enabled = True
                TextBox20.Enabled = True
            End If

            ' These two boxes keep their current text when the record is blank.
            If sta(107) <> " " Then TextBox67.Text = sta(107)
            If sta(108) <> " " Then TextBox68.Text = sta(108)

            If sta(109) <> " " Then
                If sta(109) = "ON" Then
                    CheckBox33.Checked = True   'Wave regulation by amplitude control of generator when filter amp is in AUTO
                Else
                    CheckBox33.Checked = False
                End If
            Else
                CheckBox33.Checked = False
            End If
            If sta(110) <> " " And sta(110) = "ON" Then
                ReceveOnlyToolStripMenuItem.Checked = True   'In Receive Only 1 ON
                StartModes &= "In Receive Only Mode" & vbCrLf
            Else
                ReceveOnlyToolStripMenuItem.Checked = False   'In Receive Only 1 ON
            End If

            If sta(111) <> " " And sta(111) = "ON" Then
                RefrectionInBackingBToolStripMenuItem.Checked = True   'Regulated current (Motional Impedance of Ultrasonicsound)
                StartModes &= "Include refrection from backing" & vbCrLf
            Else
                RefrectionInBackingBToolStripMenuItem.Checked = False   'Regulated current (Motional Impedance of Ultrasonicsound)
            End If

            If sta(112) <> " " Then
                TextBox69.Text = sta(112)    'CC voltage controlled
            Else
                TextBox69.Text = "-0.20"    'CC voltage controlled minimum
            End If
            If sta(113) <> " " Then
                TextBox70.Text = sta(113)    'CC voltage controlled maximum
            Else
                TextBox70.Text = "0.20"    'CC voltage controlled maximum
            End If

            If sta(114) <> " " And sta(114) = "ON" Then
                CheckBox34.Checked = True   'Regulated current (Motional Impedance of Ultrasonicsound)
                ToolStripMenuItem31.Checked = True
                StartModes &= "Include Current Limit" & vbCrLf
            Else
                ToolStripMenuItem31.Checked = False
                CheckBox34.Checked = False   'Regulated current (Motional Impedance of Ultrasonicsound)
            End If

            If sta(115) <> " " And sta(115) = "ON" Then
                CheckBox35.Checked = True   'Preasure  P-P SinewaveΔf
            Else
                CheckBox35.Checked = False   'Preasure  P-P SinewaveΔf
            End If
            ' Called after the box state is set, so it runs with the loaded value.
            Call CheckBox35Changed()

            If sta(116) <> " " And sta(116) = "ON" Then
                CheckBox36.Checked = True   'Change Y-Axis from Δm to mV
            Else
                CheckBox36.Checked = False   'Change Y-Axis from Δm to mV
            End If
            If sta(117) <> " " And sta(117) = "ON" Then
                ToolStripMenuItem32.Checked = True   'Asymmetric On/Off
            Else
                ToolStripMenuItem32.Checked = False   'Asymmetric On/Off
            End If


            If sta(118) <> " " Then
                TextBox71.Text = sta(118)    'Over range factor K = 
            Else
                TextBox71.Text = "0.2"   'Over range factor K = 
            End If

            If sta(119) <> " " And sta(119) = "ON" Then
                CheckBox37.Checked = True   'Curve fitting
                ToolStripMenuItem33.Checked = True   'Curve fitting
            Else
                CheckBox37.Checked = False   'Curve fitting
                ToolStripMenuItem33.Checked = False   'Curve fitting
            End If
            If sta(120) <> " " And sta(120) = "ON" Then
                CheckBox38.Checked = True   'Plot in Range
                ToolStripMenuItem34.Checked = True   'Plot in range
            Else
                CheckBox38.Checked = False
                ToolStripMenuItem34.Checked = False
            End If


            If sta(121) <> " " And sta(121) = "ON" Then
                CheckBox39.Checked = True   ' RANGE HOLD
                ToolStripMenuItem35.Checked = True
            Else
                CheckBox39.Checked = False   ' RANGE HOLD
                ToolStripMenuItem35.Checked = False   ' RANGE HOLD
            End If


            If sta(122) <> " " Then
                TextBox72.Text = sta(122)    'for range
            Else
                TextBox72.Text = "0.8"    'for range
            End If

            If sta(123) <> " " Then
                TextBox73.Text = sta(123)    'Auto start t = 
            Else
                TextBox73.Text = "0.0"    'Auto start t = 
            End If

            If sta(124) <> " " And sta(124) = "ON" Then
                CheckBox40.Checked = True   '1MΩand p.c.s
                ToolStripMenuItem36.Checked = True
            Else
                CheckBox40.Checked = False
                ToolStripMenuItem36.Checked = False

            End If

            If sta(125) <> " " Then
                TextBox74.Text = sta(125)    'Filter Calc. Range
            Else
                TextBox74.Text = "0.25"
            End If

            If sta(126) <> " " Then
                TextBox56.Text = sta(126)    'Filter Calc. Range
            Else
                TextBox56.Text = "0.05"
            End If

            If sta(127) <> " " And sta(127) = "ON" Then
                CheckBox30.Checked = True   '10kHz Narrow band Filter
                ToolStripMenuItem39.Checked = True
            Else
                CheckBox30.Checked = False
                ToolStripMenuItem39.Checked = False
            End If

            If sta(128) <> " " And sta(128) = "ON" Then
                CheckBox42.Checked = True   'Band-pass filter pass range
                ToolStripMenuItem40.Checked = True
            Else
                CheckBox42.Checked = False
                ToolStripMenuItem40.Checked = False
            End If

            If sta(129) <> " " Then
                TextBox76.Text = sta(129)    'Filter Calc. Range
            Else
                TextBox76.Text = "0.1"
            End If

            If sta(130) <> " " Then
                TextBox78.Text = sta(130)    'Dead Time
            Else
                TextBox78.Text = "1"
            End If

            If sta(131) <> " " And sta(131) = "ON" Then
                CheckBox43.Checked = True   'Direct out put wave for PLL
            Else
                CheckBox43.Checked = False
            End If

            If sta(132) <> " " And sta(132) = "ON" Then
                CheckBox44.Checked = True   'Voltage Sum of Fltered Wave
            Else
                CheckBox44.Checked = False
            End If

            If sta(133) <> " " And sta(133) = "ON" Then
                CheckBox45.Checked = True   'signal of u = 12,12
                ToolStripMenuItem26.Checked = True
            Else
                CheckBox45.Checked = False
                ToolStripMenuItem26.Checked = False   'signal of u = 12,12
            End If

            If sta(134) <> " " Then
                TextBox77.Text = sta(134)    'Exponential Average for Mutiple Channel overlap
            Else
                TextBox77.Text = "12"
            End If

            If sta(135) <> " " Then
                TextBox79.Text = sta(135)    'Third Switch
            Else
                TextBox79.Text = "1"
            End If

            If sta(136) <> " " Then
                TextBox81.Text = sta(136)    'Attatch recive data with source when V=2 not = 0
            Else
                TextBox81.Text = "1"
            End If

            If sta(137) <> " " Then
                TextBox59.Text = sta(137)    'Square of base wave
            Else
                TextBox59.Text = "5"
            End If

            If sta(138) <> " " And sta(138) = "ON" Then
                CheckBox46.Checked = True
                ToolStripMenuItem41.Checked = True
            Else
                CheckBox46.Checked = False
                ToolStripMenuItem41.Checked = False
            End If
            If sta(139) <> " " And sta(139) = "ON" Then
                CheckBox47.Checked = True
                ToolStripMenuItem43.Checked = True
            Else
                CheckBox47.Checked = False
                ToolStripMenuItem43.Checked = False
            End If

            If sta(140) <> " " Then
                TextBox82.Text = sta(140)    'Square of base wave
            Else
                TextBox82.Text = "0.70"
            End If

            If sta(141) <> " " Then
                TextBox83.Text = sta(141)    'Square of base wave
            Else
                TextBox83.Text = "0.80"
            End If

            ' Record 142 can only check RadioButton33. Any other value leaves it as it is.
            If sta(142) = "ON" Then RadioButton33.Checked = True   'Triangle
            If sta(144) <> " " And sta(144) = "ON" Then
                CheckBox41.Checked = True
                ToolStripMenuItem38.Checked = True
            Else
                CheckBox41.Checked = False
                ToolStripMenuItem38.Checked = False
            End If


            ' StartModes lists the ON modes collected above, and the box appears only when at
            ' least one was found.
            If bStartUpFlg = True And Not (StartModes = "") Then  'bStartUpFlgがTureであればメッセージを表示する.
                MsgBox("Start width :" & vbCrLf & StartModes, MsgBoxStyle.Information, "Caution")
            End If
            ' Repaints the form with the loaded settings before the control script runs.
            Call Me.Refresh()

            If sControlText <> "" Then
                ' Runs the script from the file while bStartUpFlg is still True.
                Call DoControlScript(sControlText)
            End If

            bStartUpFlg = False     'もどす

            ' A status load marks the source conditions as available and drops any external source
            ' wave, the reverse of what PULSER and PULSERA set.
            bSourceCondtionAvalable = True
            ExtFileLoaded = False

        ElseIf Index = "PULSER" Then

            ' The first line, up to its CR, must start with the 10 characters "Pulser Wav".
            sField = Mid(Read, 1, InStr(Read, vbCr) - 1)
            If Mid(sField, 1, 10) <> Mid("Pulser Wave Data File =", 1, 10) Then
                MessageBox.Show("ファイルのタイプが異なります。", "注意", MessageBoxButtons.OK)
                GoTo Finish
            End If

            ' Reads four header lines and stores the value after the first comma of each in sta.
            ' sta(1) becomes NoOfDataOfLamda, sta(2) multiplies it into NoOfDataInFile, and sta(3), when
            ' numeric, is the first sample.
            i = 0
            Do
                sWork = Mid(Read, 1, InStr(Read, vbCr) - 1)
                ' A line without a comma is stored whole.
                If InStr(sWork, ",") <> 0 Then
                    sWork = Mid(sWork, InStr(sWork, ",") + 1)
                End If
                sta(i) = sWork
                Read = Mid(Read, InStr(Read, vbCr) + 1)
                i = i + 1
            Loop Until i > 3

            ' When the file has fewer waves than TextBox15, the user is asked whether to go on. OK
            ' continues, and the resampling then repeats the last sample for the missing part.
            ' Cancel ends the load.
            If Val(sta(2)) < Val(TextBox15.Text) Then
                If MessageBox.Show("Less numver of waves!" & vbCr & "Extend last data", "Caution", MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.Cancel Then GoTo Finish
            End If
            ' Set only after the prompt, so a cancelled load leaves bStartUpFlg untouched. It is
            ' reset when the branch completes.
            bStartUpFlg = True

            NoOfDataOfLamda = Val(sta(1))
            ' For example, 128 samples per wavelength and 2 waves give NoOfDataInFile = 256.
            NoOfDataInFile = NoOfDataOfLamda * Val(sta(2))
            ' When the fourth header line holds a number, that number is sample 0 and the loop
            ' starts at 1. Otherwise every sample comes from the lines after it.
            If IsNumeric(sta(3)) Then
                DataOffset = 1
                XXX(0) = Val(sta(3))
            Else
                DataOffset = 0
            End If
            ' Each data line is read as "label,value". Cutting after the first comma leaves the
            ' value at the front, the value runs up to the CR, and the next comma found is the one
            ' on the following line.
            Read = Mid(Read, InStr(Read, ",") + 1)
            For i = DataOffset To NoOfDataInFile - 1
                sWork = Strings.Left(Read, InStr(Read, vbCr) - 1)
                XXX(i) = Val(sWork)
                Read = Mid(Read, InStr(Read, ",") + 1)
            Next i

            ' Shifts the wave so that sample 0 becomes zero: samples 0.1, 0.3 and 0.25 become 0,
            ' 0.2 and 0.15. XXX(0) is cleared only after the loop, because every step reads it.
            For i = 1 To NoOfDataInFile - 1
                XXX(i) = XXX(i) - XXX(0)
            Next i
            XXX(0) = 0
            ' Resamples to NoOfDataOfOneWave points per wave. With 128 file points per wave and 64
            ' per wave on screen, XEXT(10) = XXX(20). Positions that would read past the NoOfDataInFile
            ' samples read repeat XXX(NoOfDataInFile - 1).
            For i = 0 To CInt(NoOfDataOfOneWave) * Val(TextBox15.Text) - 1
                If i * NoOfDataOfLamda / CInt(NoOfDataOfOneWave) > NoOfDataInFile - 1 Then
                    XEXT(i) = XXX(NoOfDataInFile - 1)
                Else
                    XEXT(i) = XXX(i * NoOfDataOfLamda / CInt(NoOfDataOfOneWave))
                End If
            Next i
            ' Marks the external wave as loaded, selects RadioButton6 and clears the
            ' source-condition flag, the opposite of a STATUS load.
            ExtFileLoaded = True
            RadioButton6.Checked = True
            bSourceCondtionAvalable = False
            bStartUpFlg = False
        ElseIf Index = "PULSERA" Then
            sField = Mid(Read, 1, InStr(Read, ",") - 1)
            ' Mid("x-axis", 1, 7) is just "x-axis", so the text before the first comma must be
            ' exactly x-axis. A longer first field fails because its first 7 characters differ.
            If Mid(sField, 1, 7) <> Mid("x-axis", 1, 7) Then
                MessageBox.Show("File type error", "Caution", MessageBoxButtons.OK)
                GoTo Finish
            End If

            i = 0
            ' Consumes the first two lines, each up to its LF. sta receives the text between the
            ' comma and the first period, and if no period follows, Mid fails and myError takes
            ' over.
            Do
                sWork = Mid(Read, 1, InStr(Read, ".") - 1)
                If InStr(sWork, ",") <> 0 Then
                    sWork = Mid(sWork, InStr(sWork, ",") + 1)
                End If
                sta(i) = sWork
                Read = Mid(Read, InStr(Read, vbLf) + 1)
                i = i + 1
            Loop Until i > 1


            ' The defaults skip 10 records and read 128 samples per wave for 4 waves. Cancel ends
            ' the load before bStartUpFlg changes.
            sWork = InputBox("Please input 'start point' 'resolution' and 'wave number'", "caution", "10,128,4")
            If sWork = "" Then GoTo Finish
            bStartUpFlg = True
            SkipCount = Val(Mid(sWork, 1, InStr(sWork, ",") - 1))
            sWork = Mid(sWork, InStr(sWork, ",") + 1)
            Resolution = Val(Mid(sWork, 1, InStr(sWork, ",") - 1))
            sWork = Mid(sWork, InStr(sWork, ",") + 1)
            ' After two cuts, sWork holds only the last value. With no comma left, InStr returns 0
            ' and Mid starts at 1, so "4" is read whole.
            NoOfCycle = Val(Mid(sWork, InStr(sWork, ",") + 1))


            ' Records are "label,value" lines. The value is taken up to the LF and the read
            ' position moves past the next comma, as in PULSER but with LF as the line end.
            Read = Mid(Read, InStr(Read, ",") + 1)
            ' Skips SkipCount records before the samples.
            For i = 0 To SkipCount - 1
                sWork = Strings.Left(Read, InStr(Read, vbLf) - 1)
                Read = Mid(Read, InStr(Read, ",") + 1)
            Next i
            ' Reads NoOfCycle times Resolution samples into XXX, which is 512 with the defaults.
            For i = 0 To NoOfCycle * Resolution - 1
                sWork = Strings.Left(Read, InStr(Read, vbLf) - 1)
                XXX(i) = Val(sWork)
                Read = Mid(Read, InStr(Read, ",") + 1)
            Next i

            ' The first TextBox25 waves of XEXT are filled with the first sample, so the loaded
            ' wave starts after that lead-in. Unlike PULSER, no offset is subtracted from the
            ' samples.
            For i = 0 To CInt(NoOfDataOfOneWave) * Val(TextBox25.Text) - 1
                XEXT(i) = XXX(0)
            Next i
            ' With the defaults, NoOfDataRead = 128 × 4 = 512 samples were read. Output positions that would
            ' read past them repeat XXX(NoOfDataRead - 1).
            NoOfDataRead = Resolution * NoOfCycle
            ' The remaining positions, up to the TextBox15 wave count, are resampled from XXX with
            ' Resolution file points per screen wave. For example, 64 points per wave with
            ' TextBox25 = 1 and TextBox15 = 5 give XEXT(64 + k) = XXX(2 * k), so XEXT(319) reads
            ' XXX(510). When TextBox25 is not below TextBox15, this loop does not run.
            For i = CInt(NoOfDataOfOneWave) * Val(TextBox25.Text) To CInt(NoOfDataOfOneWave) * Val(TextBox15.Text) - 1
                If (i - CInt(NoOfDataOfOneWave) * Val(TextBox25.Text)) * Resolution / CInt(NoOfDataOfOneWave) > NoOfDataRead - 1 Then
                    XEXT(i) = XXX(NoOfDataRead - 1)
                Else
                    XEXT(i) = XXX((i - CInt(NoOfDataOfOneWave) * Val(TextBox25.Text)) * Resolution / CInt(NoOfDataOfOneWave))
                End If
            Next i
            ExtFileLoaded = True
            RadioButton6.Checked = True
            bSourceCondtionAvalable = False
            bStartUpFlg = False
        End If

' Normal ends and validation failures both arrive here. Only the cursor is reset, and nothing is
' redrawn.
Finish:
        Me.Cursor = Cursors.Default
        Exit Sub
' Reached only through On Error. A failed Mid, Val, array index, list index or file call in any
' branch lands here. A normal finish leaves at Finish and does not call CalcAndDisp.
myError:
        ' Err.Number, Err.Source and Err.Description describe the error that jumped here.
        If Err.Number <> 0 Then
            MsgBox("Error # " & Str(Err.Number) & " was generated by " & Err.Source & vbCrLf & Err.Description, MsgBoxStyle.Information, "Error")
        End If
        Me.Cursor = Cursors.Default

        ' Redraws with whatever state the failed branch left behind, including partly filled
        ' arrays and controls.
        Call CalcAndDisp()

    End Sub

End Class
