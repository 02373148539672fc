Imports System.Runtime.InteropServices
Imports System.IO

Module Module0
    Public Const MeCopyright As String = " (C)Northwind Traders"

#Region "ライセンスチェック用変数"
    ''' <summary>
    ''' Selects which access code main assigns and where CheckLicense looks for the license file.
    ''' The code compares it against "AuthLicense", "JpLicense", "EnLicense" and "FreeLicense".
    ''' </summary>
    Public sLicenseType As String = "FreeLicense"
#End Region

#Region "ライセンス関連設定数"
    ''' <summary>
    ''' When True, CheckLicense shows a message box at each step. A license-type mismatch then only
    ''' shows a box and carries on instead of returning or ending the process.
    ''' </summary>
    Public isTestMsgBox As Boolean = False
    ''' <summary>
    ''' When True, main takes its debug branch, which asks before opening Form1. CheckLicense also
    ''' returns 0 on a license-type mismatch and adds failure details to LicMngr.TextBox1.
    ''' </summary>
    Public isDebug As Boolean = False

    Public AccessCodeAuthorize As String = "ACCESS_CODE_AUTHORIZE_PLACEHOLDER"
    Public AccessCodeJapanese As String = "ACCESS_CODE_JAPANESE_PLACEHOLDER"
    Public AccessCodeEnglish As String = "ACCESS_CODE_ENGLISH_PLACEHOLDER"
    Public AccessCodeFree As String = "ACCESS_CODE_FREE_PLACEHOLDER"

    ''' <summary>
    ''' Set once in main from sLicenseType. It stays Nothing when sLicenseType matches none of the
    ''' four names.
    ''' </summary>
    Public AccessCode As String
#End Region
    ''' <summary>
    ''' First-order low-pass (exponential smoothing) into y: y(i) = a*y(i-1) + (1-a)*x(i), with y(0)
    ''' = x(0). For example a=0.5 and x=[0,2,2] give y=[0,1,1.5]. A larger RCfactor smooths more.
    ''' Both arrays need at least iDataNo elements, and y(0) is written even when iDataNo is 0.
    ''' </summary>
    Public Sub CalcRCfilter(ByVal RCfactor As Double, ByVal iDataNo As Integer, ByRef x() As Double, ByRef y() As Double)
        Dim i As Long
        y(0) = x(0)
        For i = 1 To iDataNo - 1
            y(i) = RCfactor * y(i - 1) + (1 - RCfactor) * x(i)
        Next i

    End Sub

    ''' <summary>
    ''' First-order high-pass into y: y(i) = a*(y(i-1) + x(i) - x(i-1)), with y(0) = x(0). A step
    ''' decays geometrically. For example a=0.5 and x=[0,2,2] give y=[0,1,0.5].
    ''' </summary>
    Public Sub CalcCRfilter(ByVal RCfactor As Double, ByVal iDataNo As Integer, ByRef x() As Double, ByRef y() As Double)
        Dim i As Long
        y(0) = x(0)
        For i = 1 To iDataNo - 1
            y(i) = RCfactor * (y(i - 1) + x(i) - x(i - 1))
        Next i

    End Sub


    ''' <summary>
    ''' In-place FIR convolution of Data(0..iWaveLength) with taps h, divided by the tap sum so a
    ''' constant input keeps its level. For example h=[1,1], Data=[2,4,6] and iWaveLength=2 give
    ''' [1,3,5]. Samples before index 0 count as absent, so the first NoOfTaps-1 outputs are
    ''' attenuated. Data needs iWaveLength+1 elements. If the taps sum to zero, the division gives
    ''' Infinity or NaN.
    ''' </summary>
    Public Sub CalcFIRfilter(ByVal NoOfTaps As Integer, ByVal iWaveLength As Integer, ByVal iWaveResolution As Integer, ByRef Data() As Double, ByVal h() As Double)
        Dim i, j, k As Long
        Dim m As Long
        Dim TapSum As Double
        Dim sum As Double

        ' TapSum starts at 0 and becomes the normalising divisor used at the end of each output.
        For i = 0 To NoOfTaps - 1
            TapSum = TapSum + h(i)
        Next i

        ' Walks from the top index down so each output reads only indices m <= i, which are still
        ' unfiltered. Walking upward would feed filtered values back into later outputs.
        For i = iWaveLength To 0 Step -1
            sum = 0
            For j = 0 To NoOfTaps - 1
                m = i - j
                If m >= 0 Then
                    sum = sum + Data(m) * h(j)
                End If
            Next j
            Data(i) = sum / TapSum
        Next i

    End Sub

    ''' <summary>
    ''' Differentiates Data in place and then applies an optional moving average over Avefactor
    ''' samples. With iWaveResolution=10 the scale is 1, so Data=[1,3,6,10] and iWaveLength=4 become
    ''' [0,2,3,4]. Then Avefactor=2 gives [0,1,2.5,4], because index 3 lies above the averaging
    ''' range and keeps its difference.
    ''' </summary>
    Public Sub CalcDIFFfilter(ByVal Avefactor As Integer, ByVal iWaveLength As Integer, ByVal iWaveResolution As Integer, ByRef Data() As Double)
        Dim i, j As Integer
        Dim average As Single
        '微分する
        For i = iWaveLength - 1 To 1 Step -1
            ' The loop runs downward so Data(i-1) still holds the raw sample when Data(i) is
            ' replaced.
            Data(i) = (iWaveResolution / 10.0F) * (Data(i) - Data(i - 1))
        Next i
        ' Index 0 has no earlier sample, so its derivative is set to zero.
        Data(0) = 0#

        '微分データを積分する(前進差分法）
        If Avefactor > 0 Then
            ' Each Data(i) averages Data(i-Avefactor+1..i). Going downward keeps those lower
            ' entries unsmoothed until they are reached. The accumulator is Single, so sums lose
            ' precision beyond about seven digits.
            For i = iWaveLength - Avefactor To Avefactor Step -1
                average = 0
                For j = 0 To Avefactor - 1
                    average = average + Data(i - j)
                Next j
                Data(i) = average / Avefactor
            Next i
            ' Head entries average the partial run Data(0..i) but still divide by the full
            ' Avefactor.
            For i = Avefactor - 1 To 1 Step -1
                average = 0
                For j = i To 0 Step -1
                    average = average + Data(j)
                Next j
                Data(i) = average / Avefactor
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Busy-waits DelayTime seconds while pumping Windows messages so the UI keeps responding.
    ''' Timer counts seconds since midnight, which is why the midnight case needs its own path.
    ''' </summary>
    Public Sub Delay_s(ByVal DelayTime As Double)
        Dim Delay1 As Double
        Dim Delay2 As Double
        Dim Day As Double
        Delay1 = DateAndTime.Timer
        Delay2 = Delay1 + DelayTime
        Day = 86400
        ' Crossing midnight: start=86399 and delay=5 give a target of 86404, wrapped to 4. The
        ' first loop waits for Timer to wrap below the start, and the second waits until it
        ' reaches 4.
        If Delay2 > Day Then
            Delay2 = Delay2 - Day
            While DateAndTime.Timer > Delay1
                System.Windows.Forms.Application.DoEvents()
            End While
            While Delay2 > DateAndTime.Timer
                System.Windows.Forms.Application.DoEvents()
            End While
        Else
            Delay2 = Delay1 + DelayTime
            While Delay2 > DateAndTime.Timer
                System.Windows.Forms.Application.DoEvents()
            End While
        End If
    End Sub

    ''' <summary>
    ''' Program entry. It picks AccessCode from the license type, then runs CheckLicense. A result
    ''' of 0 opens Form1 and any other result opens LicMngr. CheckLicense can also end the process
    ''' itself on a license-type mismatch.
    ''' </summary>
    <STAThread()> _
    Public Sub main(ByVal cmdArgs() As String)
        Dim check As Integer

        If (sLicenseType = "AuthLicense") Then
            AccessCode = AccessCodeAuthorize
        ElseIf (sLicenseType = "JpLicense") Then
            AccessCode = AccessCodeJapanese
        ElseIf (sLicenseType = "EnLicense") Then
            AccessCode = AccessCodeEnglish
        ElseIf (sLicenseType = "FreeLicense") Then
            AccessCode = AccessCodeFree
        End If

        If (isDebug = False) Then
            '================以下でフォームの切り替え=================
            'form1をNotShowにする事でオフにしておく
            check = CheckLicense()
            If (check = 0) Then
                ' Application.Run blocks until the form closes, so nothing after it runs while the
                ' program is in use.
                System.Windows.Forms.Application.Run(Form1)
            ElseIf (check = 1) Then
                System.Windows.Forms.Application.Run(LicMngr)
                ' Runs only after LicMngr has closed, because Application.Run returns only then.
                LicMngr.Focus()
            Else
                System.Windows.Forms.Application.Run(LicMngr)
                LicMngr.Focus()
            End If
        Else    'Debug Section
            '================以下でフォームの切り替え=================
            'form1をNotShowにする事でオフにしておく
            LicMngr.CheckBox2.Checked = False
            ' In debug mode every result can still reach Form1 through a Yes answer in a message
            ' box.
            check = CheckLicense()
            If (check = 0) Then
                MsgBox("許可されたフォームform1.Show()")
                System.Windows.Forms.Application.Run(Form1)
            ElseIf (check = 1) Then
                If (MsgBox("if not debug==>Me.Show()", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    System.Windows.Forms.Application.Run(Form1)
                End If
            Else
                If (MsgBox("if not debug==>END", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    System.Windows.Forms.Application.Run(Form1)
                End If
            End If
        End If
    End Sub

    Public Function KeyUpDownChangeTextData(ByVal s As String, _
                                            ByVal e As Integer, _
                                            ByVal min As Double, _
                                            ByVal max As Double, _
                                            ByVal incS As Double, _
                                            ByVal incL As Double) As String
        Dim val1 As Double
        ' Val reads the leading number of the text and returns 0 when there is none.
        val1 = Val(s)
        ' The key code is compared with Keys values. Up and Down step by incS, and PageUp and
        ' PageDown step by incL.
        If e = System.Windows.Forms.Keys.Up Then
            val1 = val1 + incS
        ElseIf e = System.Windows.Forms.Keys.Down Then
            val1 = val1 - incS
        ElseIf e = System.Windows.Forms.Keys.PageUp Then
            val1 = val1 + incL
        ElseIf e = System.Windows.Forms.Keys.PageDown Then
            val1 = val1 - incL
        Else
            ' Other keys are typing: the text stays as typed.
            Return s
        End If

        ' Clamps only stepped values. For example "9.5" with Up, incS=1 and max=10 becomes 10.5,
        ' then 10, and is returned as "10".
        If (val1 < min) Then val1 = min
        If (val1 > max) Then val1 = max
        KeyUpDownChangeTextData = Trim(Val(val1))
    End Function

    ''' <summary>
    ''' Same as the six-argument overload, but Left and Right also step down and up by incM.
    ''' </summary>
    Public Function KeyUpDownChangeTextData(ByVal s As String, _
                                            ByVal e As Integer, _
                                            ByVal min As Double, _
                                            ByVal max As Double, _
                                            ByVal incS As Double, _
                                            ByVal incL As Double, _
                                            ByVal incM As Double) As String
        Dim val1 As Double
        val1 = Val(s)
        If e = System.Windows.Forms.Keys.Up Then
            val1 = val1 + incS
        ElseIf e = System.Windows.Forms.Keys.Down Then
            val1 = val1 - incS
        ElseIf e = System.Windows.Forms.Keys.PageUp Then
            val1 = val1 + incL
        ElseIf e = System.Windows.Forms.Keys.PageDown Then
            val1 = val1 - incL
        ElseIf e = System.Windows.Forms.Keys.Left Then
            val1 = val1 - incM
        ElseIf e = System.Windows.Forms.Keys.Right Then
            val1 = val1 + incM
        Else
            ' Keys with no step return the text unchanged, without clamping.
            Return s
        End If


        If (val1 < min) Then val1 = min
        If (val1 > max) Then val1 = max
        ' Val of a Double returns the number, and Trim turns it into text without padding.
        KeyUpDownChangeTextData = Trim(Val(val1))
    End Function
    'Eシリーズ抵抗等のデータを出力する
    'type : E12,E24,E48,E96,E192等の数字の部分
    'x    :  出力したい値
    'incriment:上向き下向き
    Public Function dEseriesAdjust(ByVal type As Double, ByVal x As String, ByVal incriment As Double) As String
        Dim m       As Double
        Dim rr      As Double
        Dim sx      As String
        Dim nega    As Boolean


        ' Steps the value by incriment/120 of one series step, then snaps it to the nearest
        ' 10^(k/type) times a power of ten. A step of 120 moves exactly one step of the series.
        nega = False
        m = Val(x)

        ' Zero and negative inputs are floored to 1e-18 so the logarithm below is defined.
        If m < 0.000000000000000001 Then m = 0.000000000000000001
        ' Unknown series sizes fall back to E12.
        If Not (type = 12 Or type = 24 Or type = 48 Or type = 96 Or type = 192) Then
            type = 12
        End If

        m = Math.Log10(m)
        ' For example type=12, x="4.5" and incriment=120 give 10^(0.6532+1/12), about 5.45.
        m = 10 ^ (m + incriment / 120 / type)

        sx = Format(m, "0.00E+00")
        ' A 9-character formatted string has its first character removed, and the value is negated
        ' at the end.
        If Len(sx) = 9 Then
            sx = Mid(sx, 2)
            nega = True
        End If
        ' The first four characters form the mantissa "d.dd". Its log is rounded to a whole
        ' multiple of 1/type. Continuing the example, 5.45 gives log*12 = 8.84, which rounds to 9,
        ' and 10^(9/12) = 5.623.
        m = Val(Mid(sx, 1, 4))
        rr = Math.Log10(m) * type
        rr = Math.Round(rr, 0) / type
        ' Characters from position 6 on are the exponent digits with their sign, and they restore
        ' the decade.
        m = 10 ^ rr * 10 ^ (Val(Mid(sx, 6)))

        If nega = True Then m = -m
        ' E12 and E24 show one decimal ("5.6e+00" in the example). Larger series show two.
        If type <= 24 Then
            sx = Format(m, "0.0e+00")
        Else
            sx = Format(m, "0.00e+00")
        End If
        dEseriesAdjust = sx
    End Function


    ''' <summary>
    ''' Wheel step that grows with the magnitude band of the current value. In each band a delta of
    ''' 120 adds one unit of that band, and the result is then rounded to that unit.
    ''' </summary>
    Public Function MouseWheelChangeTextData(ByVal s As String, _
                                            ByVal e As Double, _
                                            ByVal min As Double, _
                                            ByVal max As Double) As String
        Dim val1 As Double

        val1 = Val(s)

        ' The band comes from the value before the step. So 3 plus 120 gives 3.1, but 3.1 plus 120
        ' falls in the 30-band and gives 4.1, which CLng turns into 4.
        If (Math.Abs(val1) <= 0.003) Then
            val1 = val1 + e / 120000
        ElseIf (Math.Abs(val1) <= 0.03) Then
            val1 = val1 + e / 12000
        ElseIf (Math.Abs(val1) <= 0.3) Then
            val1 = val1 + e / 12000
            ' CLng rounds half to even, so a value landing exactly halfway goes to the even
            ' hundredth.
            val1 = CLng(val1 * 100) / 100
        ElseIf (Math.Abs(val1) <= 3) Then
            val1 = val1 + e / 1200
            val1 = CLng(val1 * 10) / 10
        ElseIf (Math.Abs(val1) <= 30) Then
            val1 = val1 + e / 120
            val1 = CLng(val1)
        ElseIf (Math.Abs(val1) <= 300) Then
            val1 = val1 + e / 12
            ' Above 30 a delta of 120 adds 10. Integer division then truncates toward zero to
            ' tens, so 150+10 gives 160.
            val1 = (CLng(val1) \ 10) * 10
        ElseIf (Math.Abs(val1) <= 3000) Then
            val1 = val1 + e / 1.2
            val1 = (CLng(val1) \ 10) * 10
        Else
            val1 = val1 + e / 0.12
            ' Above 3000 a delta of 120 adds 1000, and the result is cut to whole hundreds.
            val1 = (CLng(val1) \ 100) * 100
        End If

        If (val1 < min) Then val1 = min
        If (val1 > max) Then val1 = max
        MouseWheelChangeTextData = Trim(Val(val1))
    End Function

#Region "PCのアーキテクチャ情報を取得"
    ''' <summary>
    ''' Builds a text report of "label,value" lines joined by vbNewLine. After the environment
    ''' values it lists network adapters from WMI, then drives, and ends with "File End".
    ''' </summary>
    Public Function getPCinfos() As String

        getPCinfos = "OS," & Environment.OSVersion.ToString
        getPCinfos = getPCinfos & vbNewLine & "Version," & Environment.Version.ToString
        getPCinfos = getPCinfos & vbNewLine & "User Name," & Environment.UserName.ToString
        getPCinfos = getPCinfos & vbNewLine & "User Interactive," & Environment.UserInteractive.ToString
        getPCinfos = getPCinfos & vbNewLine & "Processor Number," & Environment.ProcessorCount.ToString
        getPCinfos = getPCinfos & vbNewLine & "Computer Name," & Environment.MachineName.ToString
        getPCinfos = getPCinfos & vbNewLine & "System Root," & Environment.SystemDirectory.ToString
        ' TickCount is milliseconds since startup. Dividing by 3,600,000 gives hours, and the
        ' first five characters of that number are kept.
        getPCinfos = getPCinfos & vbNewLine & "Run Time," & Mid(Environment.TickCount() / (1000 * 3600), 1, 5) & ",Hours"
        getPCinfos = getPCinfos & vbNewLine & "NetBIOS name," & Environment.MachineName.ToString
        getPCinfos = getPCinfos & vbNewLine & "Current Directory," & Environment.CurrentDirectory.ToString
        getPCinfos = getPCinfos & vbNewLine & "User Domain Name," & Environment.UserDomainName.ToString
        getPCinfos = getPCinfos & vbNewLine & "Working Set(byte)," & Format(Environment.WorkingSet, "0,000,000")

        Dim strQuery As String
        strQuery = "SELECT * FROM Win32_NetworkAdapter WHERE MACAddress IS NOT NULL"

        Dim m As Object
        Dim out1 As String
        out1 = ""
        ' Late-bound WMI query. Each adapter with a MAC address adds "MAC,Name" followed by CR LF.
        For Each m In GetObject("winmgmts:").ExecQuery(strQuery)

            out1 = out1 & m.MACAddress & "," & m.Name & vbCr & vbLf
        Next
        Dim drv As IO.DriveInfo
        Dim drvType As IO.DriveType
        Dim out2 As String
        out2 = ""
        For Each drv In IO.DriveInfo.GetDrives
            drvType = drv.DriveType
            out2 = out2 & vbNewLine & drv.Name & "," & drvType.ToString
        Next
        Dim i As Integer
        ' GetLogicalDrives is called again on each pass. The index and drive name are joined
        ' without a separator, as in "Get Logical Drives,0C:\".
        For i = 0 To Environment.GetLogicalDrives.Length - 1
            out2 = out2 & vbNewLine & "Get Logical Drives," & Format(i, "0") & Environment.GetLogicalDrives()(i)
        Next i

        ' out1 already ends each line with CR LF, so the drive header follows the last adapter
        ' directly.
        getPCinfos = getPCinfos & vbNewLine & out1 & "Drive Infomation;" & out2 & vbNewLine & "File End"

    End Function
#End Region

    ''' <summary>
    ''' Returns 0 when license.lic passes every check. It then rewrites the file with one use fewer
    ''' under a new random key pattern. Otherwise it returns a failure code: 1 missing file, 10
    ''' user, 20 machine, 30/31 start date or term, 40 application folder, 50/51 absolute limit, 60
    ''' uses, and 80 or more MAC. It fills LicMngr.TextBox1 with the decoded fields along the way.
    ''' </summary>
    Private Function CheckLicense() As Integer

        Dim StartDays As Date
        Dim StopDays As Date

        Dim ResultCode As Integer
        ResultCode = 0

        Dim CoincidenceString As String
        CoincidenceString = ""
        Dim sCurrentDate As String
        sCurrentDate = ""
        Dim sMachineName As String
        Dim sUserName As String
        sUserName = ""
        sMachineName = ""

        Dim s As String
        Dim dummy As String
        Dim newdate As String
        Dim LicFilePath As String
        Dim Wkstrs(100) As String
        Dim strs(100) As String
        Dim FileName As String
        ' CurrentDirectory is read once here. The application-folder check later compares against
        ' it again.
        Dim CurrentPath As String = System.Environment.CurrentDirectory.ToString
        Dim DesktopPath As String
        DesktopPath = My.Computer.FileSystem.SpecialDirectories.Desktop
        Dim iLic As Integer
        Dim iCoincidence As Integer
        Dim iContent As Integer
        Dim iStr As Integer
        Dim iLicLen As Integer
        Dim iDataLen As Integer
        Dim CalcResult As Integer
        Dim sCalcResult As String
        Dim iFilePtr As StreamReader
        Dim iFileNo As Integer
        Dim FileAAA As String
        Dim iRandam As System.Random
        Dim Cnt As Integer
        Dim jj As Integer
        Dim AAA As Integer
        Dim Flag_OK As Boolean

        Dim iStreamWriter As System.IO.StreamWriter

        FileName = ""
        ' A free license must be on the desktop. Other types also accept the current directory.
        If sLicenseType = "FreeLicense" Then
            '新しいLicense.licチェック
            If (System.IO.File.Exists(DesktopPath & "\license.lic")) Then
            Else
                MsgBox(Form1.Text & Chr(13) & "License File Not Exist On Disktop !!", , "Caution")
                ResultCode = 1
                GoTo ReCheck
            End If
        Else
            If Not (System.IO.File.Exists(CurrentPath & "\license.lic")) And Not (System.IO.File.Exists(DesktopPath & "\license.lic")) Then '新しいLicense.licチェック
                MsgBox(Form1.Text & Chr(13) & "License File Not Exist on Disktop or Installed directory !!", , "Caution")
                ResultCode = 1
                GoTo ReCheck
            End If
        End If

        '新しいLicense.listがある場合には、優先して、デスクトップの内容を正当と見なす
        If (System.IO.File.Exists(DesktopPath & "\license.lic")) Then
            FileName = DesktopPath & "\license.lic"
        Else
            FileName = CurrentPath & "\license.lic"
        End If
        If isTestMsgBox Then
            MsgBox("ライセンスファイルの場所は " & FileName, MsgBoxStyle.Information, "デバック用表示")
        End If

        '余分な文字列は暗号の一部
        iFilePtr = New StreamReader(FileName, System.Text.Encoding.UTF8)
        newdate = iFilePtr.ReadToEnd()
        iFilePtr.Close()
        If isTestMsgBox Then
            MsgBox("ライセンスファイルを読み込んだ", MsgBoxStyle.Information, "デバック用表示")
        End If

        '暗号パターンの決定
        iFileNo = Val(Mid(newdate, Len(newdate) - 1))
        FileAAA = ""
        ' The pattern sits at positions Len-N-1 to Len-2. Each character was stored raised by 12
        ' and is lowered again here, so a stored "<" becomes "0".
        s = Mid(newdate, Len(newdate) - iFileNo - 1, iFileNo)
        For iCoincidence = 1 To Len(s)
            '暗号パターンは反転させる 未定義12の時，定義域外になるため，
            FileAAA = FileAAA & Chr(Asc(Mid(s, iCoincidence, 1)) - 12)
        Next
        If isTestMsgBox Then
            MsgBox(" CoincidenceStringは" & Chr(13) & FileAAA, MsgBoxStyle.Information, "デバック用表示")
        End If

        '暗号部分データの範囲を調査
        '暗号パターンはファイル最後(1文字目）からiFileNo+1文字目↑
        '暗号文字列はファイル最後（1文字目）からiFileNo+2文字目↑
        dummy = Mid(newdate, 1, Len(newdate) - iFileNo - 2)
        iCoincidence = 1                              'どの場所の暗号パターンを利用するかの為の配列添字
        newdate = ""
        '暗号を読み込む
        For iContent = 1 To Len(dummy)
            ' Each payload character with code 0 to 240 gets the value 0 to 15 of the current hex
            ' pattern digit added. Higher codes are kept. The pattern index wraps back to 1 after
            ' its last digit.
            CalcResult = Asc(Mid(dummy, iContent, 1))
            iStr = Val("&H" & Mid(FileAAA, iCoincidence, 1))
            If (CalcResult >= 0 And CalcResult <= 240) Then
                CalcResult = CalcResult + iStr
                If (CalcResult > 255) Then
                    MsgBox("Coincidence charactor is too large!!", , "Error")
                    GoTo FindEND
                End If
            End If
            newdate = newdate & Chr(CalcResult)
            If isTestMsgBox Then
                If Len(newdate) Mod 50 = 0 Then
                    If isTestMsgBox Then
                        MsgBox("再生文字列は" & Chr(13) & Str(Len(newdate)) & Chr(13) & newdate, MsgBoxStyle.Information, "デバック用表示")
                    End If
                End If
            End If
            iCoincidence = iCoincidence + 1
            If iCoincidence > Len(FileAAA) Then iCoincidence = 1
        Next
        If isTestMsgBox Then
            MsgBox("再生終わり", MsgBoxStyle.Information, "デバック用表示")
        End If

        'データを分ける
        iCoincidence = 1
        ' Slot 0 is filled from sLicenseType rather than the file. Fields from the file start at
        ' slot 1. More than 100 "|" separators would run past the 101 slots.
        Array.Clear(Wkstrs, 0, 100)
        Wkstrs(0) = sLicenseType
        If isTestMsgBox Then
            MsgBox("文字列長さ＝" & Str(Len(newdate)), MsgBoxStyle.Information, "デバック用表示")
        End If
        For iContent = 1 To Len(newdate)
            dummy = Mid(newdate, iContent, 1)
            If dummy <> "|" Then
                Wkstrs(iCoincidence) = Wkstrs(iCoincidence) + dummy
            Else
                If isTestMsgBox Then
                    MsgBox(Str(iCoincidence) & "番目の文字列は" & Chr(13) & Wkstrs(iCoincidence), MsgBoxStyle.Information, "デバック用表示")
                End If
                iCoincidence = iCoincidence + 1
            End If
        Next

        ' iLic is the index of the last field, which is the separator count plus one.
        iLic = iCoincidence
        If isTestMsgBox Then
            MsgBox("データの数は" & Chr(13) & Str(iLic), MsgBoxStyle.Information, "デバック用表示")
        End If

        ' Field order: 1 user, 2 machine, 3 start date, 4 application folder, 5 absolute limit
        ' date, 6 remaining uses, 7 allowed days, and 8 onward MAC addresses.
        LicMngr.TextBox1.Text = "User Name=" & Wkstrs(1) & Chr(13) & Chr(10)
        LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "Computer Name=" & Wkstrs(2) & Chr(13) & Chr(10)
        LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "Required Date=" & Wkstrs(3) & Chr(13) & Chr(10)
        LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "Application Dir.=" & Wkstrs(4) & Chr(13) & Chr(10)
        LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "AbsoluteLimit Date=" & Wkstrs(5) & Chr(13) & Chr(10)
        LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "TimeOfUse=" & Wkstrs(6) & Chr(13) & Chr(10)
        LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "Date to Limit=" & Wkstrs(7) & Chr(13) & Chr(10)

        For iCoincidence = 8 To iLic
            ' The "=" in the format is literal, so field 8 is shown as "MAC02=".
            LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "MAC" & Format(iCoincidence - 6, "00=") & Wkstrs(iCoincidence) & Chr(13) & Chr(10)
        Next
        LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10)

        If isTestMsgBox Then
            MsgBox("チェックの開始", MsgBoxStyle.Information, "デバック用表示")
        End If

        'データをチェック//
        'チェック開始
        'ライセンスの種類が違う場合->次のライセンスマネージャへ...種類が異なる場合にはDebug中で無い限りCloseかEND
        If Not (Mid(Wkstrs(0), 1, 6) = Mid(sLicenseType, 1, 6)) Then
            '種類が異なる
            If isTestMsgBox Then
                MsgBox("ライセンスの種類:" & sLicenseType & "-->" & Wkstrs(0), MsgBoxStyle.Information, "デバック用表示")
            Else
                '違う場合にもデバック中ならば次のステップへ　（Next Stepへ
                If ("AuthLi" = Mid(sLicenseType, 1, 6)) Or isDebug = True Then
                    MsgBox("デバック中　AutoLic　でなければ＝＝＞END:", , "デバック用表示")
                    Return (0)
                Else
                    End
                End If
            End If
        End If

        ' Checks stop at the first failure. sUserName and sMachineName keep the file value and the
        ' local value for the final message.
        If Not (Wkstrs(1) = Environment.UserName.ToString) Then
            'ユーザ名でかつ
            If isTestMsgBox Then
                MsgBox("ユーザ名のチェック:" & Wkstrs(1), MsgBoxStyle.Information, "デバック用表示")
            End If
            sUserName = Wkstrs(1)
            sMachineName = Environment.UserName.ToString
            'ユーザ名が合わない
            ResultCode = 10
        ElseIf Not Wkstrs(2) = Environment.MachineName.ToString Then
            If isTestMsgBox Then
                MsgBox("コンピュータ名のチェック:" & Wkstrs(2), MsgBoxStyle.Information, "デバック用表示")
            End If
            sUserName = Wkstrs(2)
            sMachineName = Environment.MachineName.ToString
            ResultCode = 20
        ElseIf Not (DateTime.TryParse(Wkstrs(3), StartDays)) Then
            If isTestMsgBox Then
                MsgBox("使用期間チェック/日付に変換:" & Wkstrs(3), MsgBoxStyle.Information, "デバック用表示")
            End If
            sUserName = Wkstrs(3)
            sMachineName = Now.ToString
            ResultCode = 30
        Else
            '使用期間内
            StopDays = StartDays
            'Startが今日よりも未来の日付 >0 で無いこと  とそして使用期間内
            If (DateDiff("d", StopDays, Date.Today) > Val(Wkstrs(7)) Or DateDiff("d", StopDays, Date.Today) < 0) Then
                If isTestMsgBox Then
                    MsgBox("使用期間チェック: " & Wkstrs(7), MsgBoxStyle.Information, "デバック用表示")
                End If
                ResultCode = 31
            ElseIf Not (DateTime.TryParse(Wkstrs(5), StopDays)) Then
                If isTestMsgBox Then
                    MsgBox("絶対終了時期チェック：日付に変換" & Wkstrs(5), MsgBoxStyle.Information, "デバック用表示")
                End If
                sUserName = Wkstrs(5)
                sMachineName = Now.ToString
                ResultCode = 50
            ElseIf DateDiff("d", StopDays, Date.Today) > 0 Then
                '絶対終了時期
                If isTestMsgBox Then
                    MsgBox("絶対終了時期チェック", MsgBoxStyle.Information, "デバック用表示")
                End If
                ResultCode = 51
            ElseIf (Val(Wkstrs(6)) < 1) Then
                '使用数0
                If isTestMsgBox Then
                    MsgBox("使用回数チェック:" & Wkstrs(6), MsgBoxStyle.Information, "デバック用表示")
                End If
                sUserName = Wkstrs(6)
                sMachineName = " >0"
                ResultCode = 60
            Else
                'すべての条件を通過
                Wkstrs(6) = Format(Val(Wkstrs(6)) - 1, "0000")

                Dim strQuery As String
                strQuery = "SELECT * FROM Win32_NetworkAdapter WHERE MACAddress IS NOT NULL"

                Dim m As Object
                Dim out As String
                out = ""
                Cnt = 1
                ' Adapter MAC addresses fill strs from index 1, so after the loop Cnt is the
                ' adapter count plus one.
                For Each m In GetObject("winmgmts:").ExecQuery(strQuery)
                    strs(Cnt) = m.MACAddress
                    Cnt = Cnt + 1
                Next
                Flag_OK = False
                iDataLen = Cnt
                ' Passes as soon as any listed MAC field equals any local adapter address, with
                ' spaces trimmed.
                For jj = 1 To iDataLen
                    For Cnt = 8 To iLic
                        If Trim(Wkstrs(Cnt)) = Trim(strs(jj)) Then
                            Flag_OK = True
                            Exit For
                        End If
                    Next
                    If Flag_OK Then Exit For
                Next
                If Not Flag_OK Then
                    If isTestMsgBox Then
                        MsgBox("MACのチェック", MsgBoxStyle.Information, "デバック用表示")
                    End If
                    ' The code encodes the adapter count. For example, two adapters give iDataLen
                    ' 3 and result 83.
                    ResultCode = 80 + iDataLen
                    GoTo ReCheck

                ElseIf Not (Wkstrs(4) = Environment.CurrentDirectory.ToString) Then
                    'accessフォルダのパスがライセンスファイルにある物と異なる
                    If isTestMsgBox Then
                        MsgBox("アプリケーションディレクトリのチェック" & Wkstrs(4), MsgBoxStyle.Information, "デバック用表示")
                    End If
                    ResultCode = 40
                Else
                    'すべてのチェックを通過

                    '暗号パターンの変更
                    '暗号パターン長さの決定
                    iRandam = New System.Random
                    ' Next(9, 19) gives a length of 9 to 18, so Format(Len, "00") later always
                    ' writes the two digits that are read back at the start.
                    iContent = Fix(iRandam.Next(9, 19))
                    sCurrentDate = ""
                    For Cnt = 1 To iContent
                        'パターンを乱数で作成
                        sCurrentDate = sCurrentDate & Trim(Hex(Fix(iRandam.Next(16))))
                    Next
                    FileAAA = sCurrentDate
                    If isTestMsgBox Then
                        MsgBox("暗号晴パターンの変更" & Chr(13) & FileAAA, MsgBoxStyle.Information, "デバック用表示")
                    End If

                    '1.データの結合
                    newdate = ""
                    ' Fields 1 to iLic are joined with "|", and slot 0 is not written, so field
                    ' positions match the split above.
                    For Cnt = 1 To iLic - 1
                        newdate = newdate + Wkstrs(Cnt) + "|"
                    Next
                    newdate = newdate & Wkstrs(iLic)

                    '2.暗号にデータの作成
                    iContent = 1
                    CoincidenceString = ""

                    For AAA = 1 To Len(newdate)
                        CalcResult = Asc(Mid(newdate, AAA, 1))
                        iStr = Val("&H" & Mid(FileAAA, iContent, 1))
                        ' Encoding subtracts the pattern digit from codes 15 to 255, cycling
                        ' through the pattern as decoding does.
                        If (CalcResult >= 15 And CalcResult <= 255) Then
                            CalcResult = CalcResult - iStr
                            If (CalcResult > 255) Then
                                MsgBox("Coincidence charactor is too large!!", , "Error")
                                GoTo FindEND
                            End If
                        End If
                        CoincidenceString = CoincidenceString & Chr(CalcResult)
                        iContent = iContent + 1
                        If iContent > Len(FileAAA) Then iContent = 1
                    Next
                    If isTestMsgBox Then
                        MsgBox("ライセンス文字列の作成" & Chr(13) & FileAAA, MsgBoxStyle.Information, "デバック用表示")
                    End If

                    '3.作成したデータのシフト
                    newdate = ""
                    For AAA = 1 To Len(FileAAA)
                        ' The pattern is stored raised by 12, which the read step lowers again.
                        newdate = newdate & Chr(Asc(Mid(FileAAA, AAA, 1)) + 12)
                    Next
                    If isTestMsgBox Then
                        MsgBox("ライセンス文字列の追加" & Chr(13) & newdate, MsgBoxStyle.Information, "デバック用表示")
                    End If
                    '現状の使用状況を更新する
                    If isTestMsgBox Then
                        MsgBox("ファイル作成開始" & Chr(13) & FileName, MsgBoxStyle.Information, "デバック用表示")
                    End If
                    ' Overwrites the license file in the writer's default UTF-8, which matches the
                    ' UTF-8 reader above.
                    iStreamWriter = New System.IO.StreamWriter(FileName)

                    If isTestMsgBox Then
                        MsgBox("ファイル作成" & Chr(13) & FileName, MsgBoxStyle.Information, "デバック用表示")
                    End If
                    'FileAAA=暗号パターン
                    'newdate=暗号パターンにシフトされた状態のデータ
                    '4.データの書込
                    iStreamWriter.Write(CoincidenceString & newdate & Format(Len(FileAAA), "00"))
                    If isTestMsgBox Then
                        MsgBox("文字列の書き込み" & Chr(13) & CoincidenceString & newdate & Format(Len(FileAAA), "00"), MsgBoxStyle.Information, "デバック用表示")
                    End If

                    iStreamWriter.Close()
                    If isTestMsgBox Then
                        MsgBox("ライセンスクローズ" & Chr(13) & FileName, MsgBoxStyle.Information, "デバック用表示")
                    End If
                    '残使用回数10回未満の場合には、警告する

                    If Val(Wkstrs(6)) < 10 Then
                        '10回未満ならば、
                        iContent = MsgBox("License File :" & Chr(13) & FileName & Chr(13) & "#" & Wkstrs(6), MsgBoxStyle.OkCancel, "Confirm!")
                    End If
                    Return (0)
                End If
            End If
        End If
ReCheck:
        ' Builds the failure text from the field that failed. Code 1 gets no box here because a
        ' missing-file box was already shown.
        Select Case ResultCode
            Case 1
                newdate = "No License File?" & Chr(13) & Wkstrs(0)
            Case 10
                newdate = "Your name?" & Chr(13) & Wkstrs(1)
            Case 20
                newdate = "PC name?" & Chr(13) & Wkstrs(2)
            Case 30
                newdate = "Time/Date format Error ?" & Chr(13) & Wkstrs(3)
            Case 31
                newdate = "Term ?" & Chr(13) & Wkstrs(3)
            Case 40
                newdate = "App.Dir.?" & Chr(13) & Wkstrs(4)
            Case 50
                newdate = "Time/Date format Error ?" & Chr(13) & Wkstrs(5)
            Case 51
                newdate = "Abs.Date?" & Chr(13) & Wkstrs(5)
            Case 60
                newdate = "Used times?" & Chr(13) & Wkstrs(6)
        End Select
        If ResultCode >= 80 Then
            newdate = "MAC mismatch?"
        End If
        ' Appends the file value and the local value, for example "Your name?" followed by
        ' "fileUser <> localUser".
        newdate = newdate & Chr(13) & sUserName & " <> " & sMachineName
        '使用期間を終了しているので、校正を促す何か
        If (isDebug) Then
            LicMngr.TextBox1.Text = LicMngr.TextBox1.Text & "License not active" & Chr(13) & newdate & Chr(13) & FileName
        Else
            ' Outside debug, a MAC failure replaces the whole text with "MAC mismatch?", dropping
            ' the appended pair.
            If ResultCode >= 80 Then
                newdate = "MAC mismatch?"
            End If
        End If
        If ResultCode <> 1 Then MsgBox("License expired" & Chr(13) & newdate, , "Caution")
        Return (ResultCode)

FindEND:


    End Function
#Region "特殊関数,逆三角関数,対数関数(任意の底),双曲関数群"
    '倍精度版
    '三角関数
    Function Sec(ByVal X As Double) As Double
        ' Secant as 1/cos. At pi/2 the cosine is not exactly zero, so the result is a large finite
        ' number rather than Infinity.
        Return (1 / Math.Cos(X))
    End Function
    '単精度版
    Function sSec(ByVal X As Single) As Single
        ' The Single versions compute in Double and then narrow with CSng.
        Return (CSng(1 / Math.Cos(X)))
    End Function

    '倍精度版
    Function Cosec(ByVal X As Double) As Double
        Return (1 / Math.Sin(X))
    End Function
    Function sCosec(ByVal X As Single) As Single
        Return (CSng(1 / Math.Sin(X)))
    End Function


    '倍精度版
    Function Cotan(ByVal X As Double) As Double

        Return (1 / Math.Tan(X))
    End Function

    '単精度版
    Function sCotan(ByVal X As Single) As Single
        Return (CSng(1 / Math.Tan(X)))
    End Function

    '逆三角関数(倍精度)

    'アークサイン X=Sin(Y)が解。

    Function Arcsin(ByVal X As Double) As Double
        ' Arcsine via atan(x/sqrt(1-x^2)). At x=1 the division gives +Infinity and atan returns
        ' pi/2. For |x|>1 the square root is NaN, so the result is NaN.
        Return (Math.Atan(X / Math.Sqrt(-X * X + 1)))
    End Function
    'アークサイン(単精度)
    Function sArcsin(ByVal X As Single) As Single
        Return (CSng(Math.Atan(X / Math.Sqrt(-X * X + 1))))
    End Function
    'アークコサイン X=Cos(Y)が解。
    Function Arccos(ByVal X As Double) As Double
        ' Arccosine as pi/2 - arcsine, since 2*Atan(1) is pi/2. The result lies in 0..pi, and
        ' Arccos(1) = 0.
        Return (Math.Atan(-X / Math.Sqrt(-X * X + 1)) + 2 * Math.Atan(1))

    End Function


    Function sArccos(ByVal X As Single) As Single
        Return (CSng(Math.Atan(-X / Math.Sqrt(-X * X + 1)) + 2 * Math.Atan(1)))

    End Function


    'アークセカント X=Sec(Y)が解。
    Function Arcsec(ByVal X As Double) As Double
        ' Defined for |x| >= 1. At x=1, -1/0 gives -Infinity, atan gives -pi/2, and the sum is 0.
        Return (Math.Atan(-Math.Sign(X) / Math.Sqrt(X * X - 1)) + 2 * Math.Atan(1))
    End Function


    Function sArcsec(ByVal X As Single) As Single
        Return (CSng(Math.Atan(-Math.Sign(X) / Math.Sqrt(X * X - 1)) + 2 * Math.Atan(1)))
    End Function


    'アーカコセカント X=Cosec(Y)が解。

    Function Arccosec(ByVal X As Double) As Double
        ' Arccosecant as atan(sign(x)/sqrt(x^2-1)). x=1 gives pi/2, and |x|<1 gives NaN.
        Return (Math.Atan(Math.Sign(X) / Math.Sqrt(X * X - 1)))
    End Function

    Function sArccosec(ByVal X As Single) As Single
        Return (CSng(Math.Atan(Math.Sign(X) / Math.Sqrt(X * X - 1))))
    End Function

    'アーコタンジェント X=Cotan(Y)が解。
    Function Arccotan(ByVal X As Double) As Double
        ' pi/2 - atan(x), so results lie between 0 and pi. Arccotan(0) = pi/2.
        Return (2 * Math.Atan(1) - Math.Atan(X))
    End Function
    Function sArccotan(ByVal X As Single) As Single
        Return (CSng(2 * Math.Atan(1) - Math.Atan(X)))
    End Function

    'X=N^y
    ' ある数Xを底が nの対数 ＝Log (x)/log N
    Function LogN(ByVal X As Double, ByVal n As Single) As Double
        ' Change of base: LogN(8, 2) = 3. A base of 1 divides by zero and gives Infinity or NaN.
        Return (Math.Log(X) / Math.Log(n))

    End Function

    Function sLogN(ByVal X As Single, ByVal n As Single) As Single
        Return (CSng(Math.Log(X) / Math.Log(n)))
    End Function

    'Hyperbolic sine 	正弦
    Function HSin(ByVal X As Double) As Double
        ' (e^x - e^-x)/2. Exp overflows to Infinity for x above about 709.
        Return ((Math.Exp(X) - Math.Exp(-X)) / 2)

    End Function
    Function sHSin(ByVal X As Single) As Single
        Return (CSng((Math.Exp(X) - Math.Exp(-X)) / 2))
    End Function


    'Hyperbolic cosine  	余弦
    Function HCos(ByVal X As Double) As Double
        Return ((Math.Exp(X) + Math.Exp(-X)) / 2)
    End Function
    Function sHCos(ByVal X As Single) As Single
        Return (CSng((Math.Exp(X) + Math.Exp(-X)) / 2))
    End Function


    'Hyperbolic tangent 正接
    Function HTan(ByVal X As Double) As Double
        ' Once Exp overflows for large |x|, both numerator and denominator are Infinity, so the
        ' result is NaN instead of ±1.
        Return ((Math.Exp(X) - Math.Exp(-X)) / (Math.Exp(X) + Math.Exp(-X)))
    End Function

    Function sHTan(ByRef X As Single) As Single
        Return (CSng(((Math.Exp(X) - Math.Exp(-X)) / (Math.Exp(X) + Math.Exp(-X)))))
    End Function

#End Region
End Module
