' Holds the state of the main Windows Forms window: designer controls declared as Friend
' WithEvents fields, followed by private fields for settings kept as text, calculated wave and FFT
' arrays, display range extremes, colours and readiness flags. No methods are declared here, so
' every value starts at its type's default (False, 0, Nothing, Color.Empty, Rectangle.Empty),
' except bStartUpFlg (True), FFTrange (4) and the three constants. The arrays stay Nothing until
' sized. Because every field is form-level, a value set in one event handler is what any later
' handler reads.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is a Friend WithEvents field. Any Form1 method whose Handles clause names a
    ''' field is attached automatically. Assigning another control or Nothing to the field detaches
    ''' those handlers from the old instance and attaches them to the new one. Friend also lets code
    ''' elsewhere in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The control numbers are not in order (TextBox3 comes before TextBox2, and Label35 before
    ''' Label33). A field's number says nothing about its place on the form or its neighbours in
    ''' this list.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Process1 is a field rather than a local, so one Process instance lives as long as the form.
    ''' Its Exited event reaches a Handles method only while EnableRaisingEvents is True on that
    ''' instance.
    ''' </summary>
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' One ToolTip component can hold tip text for many controls at once through SetToolTip, so a
    ''' single field serves the whole form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResolutionRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Timer1 is a Windows Forms timer, so its Tick handler runs on the UI thread and can touch the
    ''' controls above without Invoke. Ticks are delayed while that thread is busy in another
    ''' handler.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JapaneseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CouplantOutCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AMPInputAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents ShowCommentCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphPlacementGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ShowControlTextTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefrectionInBackingBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents HammingHanningHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox92 As System.Windows.Forms.TextBox        '20140818 (S) 攻撃面対向面の反射界面間エコーの算出 fixed ver1.0.0.68->ver1.0.0.69
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents TextBox95 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox96 As System.Windows.Forms.TextBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents TextBox93 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox94 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox97 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button27 As System.Windows.Forms.Button

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to Form1, unlike the Friend controls.
    ''' isDebug starts False until code sets it.
    ''' </summary>
    Dim isDebug As Boolean
    Dim isFocedGraphBackColor As Boolean        ''++20140811 (A) display graph back color from left/right 1.0.0.66->1.0.0.67
    ''' <summary>
    ''' bStartUpFlg is the only Boolean field with an initializer. It reads True from construction
    ''' until code clears it, while every other flag in this class starts False.
    ''' </summary>
    Dim bStartUpFlg As Boolean = True                ''++20140819 (A) Load MATERIAL file once startup ver1.0.0.69

    Dim bOnWriteGraph As Boolean                ''++20150426 (A) time Control label text calculation ver1.0.0.85->1.0.0.86
    Dim flagAfterLoad As Boolean

    Dim ExtFileLoaded As Boolean                ''+++20170519 (A) No.7 EXT Data procesing and display fix ver1.0.0.93->94
    ''' <summary>
    ''' maxdata is a Double constant, so 16384 / maxdata gives 0.5 and Integer operands mixed with
    ''' it are promoted to Double. As a Const, its value is fixed at compile time.
    ''' </summary>
    Const maxdata As Double = 32768.0           ''+++20170525 (A) make a constant 32768 variable (maxdata)

    ''' <summary>
    ''' NoOfReflections is a form-level Integer starting at 0. Its value carries over from one event to the
    ''' next.
    ''' </summary>
    Dim NoOfReflections As Integer
    ''++20170817 (S) Bug fix for #239
    Dim NoOfDataOfOneWave As Double

    ''' <summary>
    ''' As a Const, the 5 is fixed at compile time, and every use of CalcWaveLength sees the same
    ''' value.
    ''' </summary>
    Const CalcWaveLength = 5                        ' Calc波長：５波長に固定

    ''' <summary>
    ''' String fields without an initializer start as Nothing, not an empty string. VB's = operator
    ''' treats Nothing = "" as True, but calling a member such as Length or Trim before assignment
    ''' throws NullReferenceException.
    ''' </summary>
    Dim sFuncType As String


    'Ludwing Lereauxの距離減衰を計算するための時間 XXXを基準にした時間
    Private XXX() As Double                         'XX時間　：　位置０アルミブロックF1[mm]上面を基準にした時間 [s]
    ''' <summary>
    ''' Arrays declared with empty parentheses are Nothing until ReDim or an assignment sizes them.
    ''' UBound or indexing before that throws, so code that reads them depends on running after the
    ''' code that fills them.
    ''' </summary>
    Private XXY() As Double                         'XX時間　：　位置０アルミブロックF1[mm]上面を基準にした時間 [s]
    Private XEXT() As Double                        'XX時間　：　位置０アルミブロックF1[mm]上面を基準にした時間 [s]

    Private XF() As Double                          '周波数　：　位置０アルミブロックF1[mm]上面を基準にした時間 [Hz]
    Private XX() As Double                          'XX：　位置０アルミブロックF1[mm]上面を基準にした距離 [mm] (But perpectibly same as XX time [s])

    ''' <summary>
    ''' Nothing in these declarations ties the arrays' lengths to each other. A loop that uses one
    ''' index across several of them is valid only if each is sized to at least that bound.
    ''' </summary>
    Private XCR() As Double                         '減衰項　：　距離減衰と、ビーム減衰
    Private XIP() As Double                         '送信波形：　入力電圧と送信表面のエネルギー信号の比
    Private XOP() As Double                         '受信波形：　送信表面のエネルギーと欠陥表面のエネルギー信号の比
    Private XTB() As Double                         '減衰項　：　送信表面における超音波が垂直になっていない時の補正値
    Private BTX() As Double                         '減衰項　：　欠陥表面における超音波の振幅反射率
    Private XDO() As Double                         '受信波形：　超音波の変換効率
    Private XCO() As Double                         '受信波形：　増幅器の利得
    Private XCI() As Double                         '送信波形：　増幅器の利得
    Private XDI() As Double                         '送信波形：　超音波の変換効率
    Private XXI() As Double                         '送信波形：　入力電圧
    Private XII() As Double                         '送信波形：　送信表面のエネルギー信号
    Private XAI() As Double                         '送信波形：　送信超音波の真振幅 Peek to Peek
    Private XFsp() As Double                        '周波数　：　周波数表現に直したとき最小値が０になるように移動

    ''' <summary>
    ''' XFx/XFy and XFx2/XFy2 are two independent pairs. Filling one pair leaves the other
    ''' unchanged, and for one index to be valid in both members of a pair they must be sized alike.
    ''' </summary>
    Private XFx() As Double                         '割り算後の周波数 -> XFx(N)=XF(N)/(m / (2 *  Fr * N)) mind this is same as [XF(N)]
    Private XFy() As Double                         '割り算後の位相   -> XFy(N)=XFy(N-1)+(IP2( -1, N) + IP2( -1, N - 1)) * 180/(2π)
    Private XFx2() As Double                        '割り算後の周波数 -> XFx(N)=XF(N)/(m / (2 *  Fr * N)) mind this is same as [XF(N)]
    Private XFy2() As Double                        '割り算後の位相   -> XFy(N)=XFy(N-1)+(IP2( -1, N) + IP2( -1, N - 1)) * 180/(2π)
    Private DSTRBTN() As Double

    'ベクトルの最大、最小計算
    Private LargeScalePitch As Integer
    ''' <summary>
    ''' Every Old_Max/Old_Min pair starts at 0.0, so a range Max − Min is 0 until assigned. A Double
    ''' division by that range does not throw: 3.0 / (0.0 − 0.0) gives +Infinity, and 0.0 / 0.0
    ''' gives NaN.
    ''' </summary>
    Private Old_Max_XX As Double, Old_Min_XX As Double
    Private Old_Max_AI As Double, Old_Min_AI As Double              '最大、最小を数値で入れる   (時間時にはDoubleにする)
    Private Old_Max_II As Double, Old_Min_II As Double
    Private Old_Max_XI As Double, Old_Min_XI As Double
    Private Old_Max_IP As Double, Old_Min_IP As Double
    Private Old_Max_DI As Double, Old_Min_DI As Double
    Private Old_Max_CO As Double, Old_Min_CO As Double
    Private Old_Max_DO As Double, Old_Min_DO As Double
    Private Old_Max_OP As Double, Old_Min_OP As Double
    Private OLD_Max_TB As Double, OLD_Min_TB As Double
    Private OLD_Max_BT As Double, OLD_Min_BT As Double
    Private Old_Max_FFT1 As Double, Old_Min_FFT1 As Double
    Private Old_Max_FFT2 As Double, Old_Min_FFT2 As Double
    ''' <summary>
    ''' S_max and S_min also start at 0.0, so the same zero-range behaviour applies to them before
    ''' they are first set.
    ''' </summary>
    Private S_max As Double, S_min As Double

    ''' <summary>
    ''' Form1Space is an Integer constant, so adding it to Integer sizes or coordinates stays in
    ''' Integer arithmetic with no conversion.
    ''' </summary>
    Const Form1Space As Integer = 150

#Region "Current Structure Variable"
    ''' <summary>
    ''' ChartAssMode is a String, so the 0 and 1 modes in its comment are held as text, and a check
    ''' such as ChartAssMode = "0" is a string comparison.
    ''' </summary>
    Dim ChartAssMode As String                      'WaveForm=0 Z-F Characteristic=1

    ''' <summary>
    ''' These settings are stored as text rather than numbers. Arithmetic on them needs a conversion
    ''' such as CDbl or Double.TryParse, and CDbl on non-numeric text throws InvalidCastException.
    ''' </summary>
    Dim sTrr As String                              '加振回数
    Dim sTf As String                               '抑止時間
    Dim sToff As String                             '追加待ち時間
    Dim sZoCo As String                             '送信側試験体の音速
    Dim sCoZi As String                             '受信側試験体の音速
    Dim sElectrode As String                        '電極機構選択
#End Region

#Region "Z-F as for Newton's Rings"
    ''写真イメージ貼付用設定：展開グラフに表示する数を設定する機能を追加
    Dim iCurveDotNumber As Integer                  ' 描画する座標系の点数
    ''' <summary>
    ''' iCurveOneLamda is a Double while iCurveDotNumber is an Integer, so points per wavelength can
    ''' keep a fraction. For example, 1000 points over 3 wavelengths stays 333.33….
    ''' </summary>
    Dim iCurveOneLamda As Double                    ' 1波長を点数で表したもの(Number)

    ''' <summary>
    ''' The NP and PP arrays come in pairs, one for each sign of wave named in their comments. Like
    ''' the arrays above, they are Nothing until sized, and one index is valid in both members of a
    ''' pair only if both reach that bound.
    ''' </summary>
    Dim NPXX() As Double                            'X2ラインを計算するための時間軸を表す（ー）波　ＸＸ
    Dim PPXX() As Double                            'X2ラインを計算するための時間軸を表す（＋）波　ＸＸ
    '（ー）波　CR（距離減衰＊ビーム減衰）
    Dim NPXCR() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＣＲ　
    '（＋）波　CR（距離減衰＊ビーム減衰）
    Dim PPXCR() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＣＲ
    '（ー）波　OP（送信断面と受信断面の信号の電圧比）
    Dim NPXOP() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＯＰ
    '（＋）波　OP（送信断面と受信断面の信号の電圧比）
    Dim PPXOP() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＯＰ

    '（ー）波　IP（入力電圧と送信断面の信号の電圧比）
    Dim NPXIP() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＩＰ
    '（＋）波　IP（入力電圧と送信断面の信号の電圧比）
    Dim PPXIP() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＩＰ

    '（ー）波　DO（増幅器となんらかの信号の積）
    Dim NPXDO() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＤＯ
    '（＋）波　DO（増幅器となんらかの信号の積）
    Dim PPXDO() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＤＯ

    '（ー）波　CO（増幅器）
    Dim NPXCO() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＣＯ
    '（＋）波　CO（増幅器）
    Dim PPXCO() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＣＯ


    '（ー）波　CI（増幅器）
    Dim NPXCI() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＣＩ
    '（＋）波　CI（増幅器）
    Dim PPXCI() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＣＩ
    '（ー）波　DI（増幅器となんらかの信号の積）
    Dim NPXDI() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＤＩ
    '（＋）波　DI（増幅器となんらかの信号の積）
    Dim PPXDI() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＤＩ

    '（ー）波　Cixxi（電流[turn(N/turn)]と変位や変化を表した時(-1）のベクトルの積）
    Dim NPCI() As Double                            'X2ラインを計算するための時間軸を表す（ー）波　ＣＩＸＩ
    '（＋）波　Cixxi（電流[turn(N/turn)]と変位や変化を表した時(-1）のベクトルの積）
    Dim PPCI() As Double                            'X2ラインを計算するための時間軸を表す（＋）波　ＣＩＸＩ

    '（ー）波　XXI（変位や変化のベクトル値の差）
    Dim NPXXI() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＸＸＩ
    '（＋）波　XXI（変位や変化のベクトル値の差）
    Dim PPXXI() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＸＸＩ
    '（ー）波　II（印加正弦波電流[turn(N/turn)]と変位や変化を表した時(-1）のベクトルの積）
    Dim NPXII() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＸＩＩ
    '（＋）波　II（印加正弦波電流[turn(N/turn)]と変位や変化を表した時(-1）のベクトルの積）
    Dim PPXII() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＸＩＩ
    '（ー）波　AI（送信断面と受信断面の信号の電圧比）
    Dim NPXAI() As Double                           'X2ラインを計算するための時間軸を表す（ー）波　ＡＩ
    '（＋）波　AI（送信断面と受信断面の信号の電圧比）
    Dim PPXAI() As Double                           'X2ラインを計算するための時間軸を表す（＋）波　ＡＩ

    Dim bPeekCalced As Boolean

    ' バイパスデータを取り込む為のタイマー
    Dim TimerOflistbox3 As Single

    ' 選択データと処理している選択データを比較する為の変数
    Dim CurrentItemforList3 As String

    ' バイパスデータを取り込む為のタイマー
    Dim TimerOflistbox5 As Single

    ' 選択データと処理している選択データを比較する為の変数
    Dim CurrentItemforList5 As String
#End Region

    '< added at 20120224_1
    Dim sPeekType As String
    Dim sZstart As String
    Dim sZstop As String
    Dim sZmiddle As String
    '> added at 20120224_1

    Dim sWaveType As String
    ''' <summary>
    ''' Color is a structure, so these fields start as Color.Empty, with alpha 0 and IsEmpty True. A
    ''' pen or brush built from an unset colour draws nothing visible. A comparison with Color.Empty
    ''' can tell an unset colour from black, because Color.Black has alpha 255.
    ''' </summary>
    Dim cForeColor As Color         'For frequency calculation
    Dim cForeColor1 As Color        'For Velocity
    Dim cForeColor2 As Color        'For Displacement
    Dim cForeColor3 As Color        'For Temperature
    Dim cForeColor4 As Color        'For Resistance
    Dim cForeColor5 As Color        'For Inductance
    Dim cForeColor6 As Color        'For Cap.

    ''' <summary>
    ''' iADDnum starts at 0 like every Integer field here.
    ''' </summary>
    Dim iADDnum As Integer
    ''' <summary>
    ''' The mouse positions are Singles. Integer X and Y values from MouseEventArgs widen into them
    ''' without loss, and fractional coordinates can also be stored.
    ''' </summary>
    Dim CurrentText2MouseX As Single
    Dim CurrentText2MouseY As Single

    '--- 20090916_1
    ' FFT関連の追加変数
    Dim FFTrange As Integer = 4                                 '-- 解析対象として使用するデータ数
    '-- FFT用のデータ長
    Dim FFTN As Integer
    ''' <summary>
    ''' FFT1x/FFT1y/FFT1sp and FFT2x/FFT2y/FFT2sp form two separate sets, each paired with its own
    ''' flag, bFFT1Calced or bFFT2Calced. Both flags start False, so a check of the flag before
    ''' reading a set reports no result until the flag is set True.
    ''' </summary>
    Dim FFT1x() As Double                                       '-- 周波数
    Dim FFT1y() As Double                                       '-- FFTデータ（実数部 cnsp格納）
    Dim FFT1sp() As Double                                      '-- スペクトラム データ
    Dim FFT2x() As Double                                       '-- 周波数
    Dim FFT2y() As Double                                       '-- FFTデータ（実数部 cnsp格納）
    Dim FFT2sp() As Double                                      '-- スペクトラム データ
    Dim bFFT1Calced As Boolean                                  '--FFT計算終了フラグ
    Dim bFFT2Calced As Boolean                                  '--FFT計算終了フラグ
    '--- ここまで 20090916_1

    '< added at 20120224_4
    ' SourceとRcvのデータの存在を確認する為のフラグを用意（初期値はない状態）
    Dim VolumeRatio As Double                           'ATTG[dB]=-20*LOG(VolumeRatio（Sample/1000))


    ''' <summary>
    ''' These readiness flags start False at construction. Being form fields, a True written by one
    ''' handler is what every later handler reads, and it stays True until code assigns False again.
    ''' </summary>
    Dim bSourceCondtionAvalable As Boolean
    Dim bXmitDataCalclated As Boolean
    Dim bRcvDataAvalable As Boolean
    Dim bRcvDataCalclated As Boolean
    Dim bLoaded2Kdata As Boolean
    '> added at 20120224_4

    '-- FFT関連のウインド定数
    '-- ハミング ( Hamming )  --
    'sin(π(t - To)/Tp) 2
    '-- ハニング ( Hanning )  --
    '1/2(1+cos(2π(t - To)/Tp))
    '-- ブラックマン ( Blackman )  --
    '0.42 - 0.5 cos(2π(t - To)/Tp) + 0.08 cos(4π(t - To)/Tp)
    Dim FFTwinType As String                            '-- FFT Win Type
    Dim AMPfil As String                                '*.amp を 1台目 と2台目で使い分ける必要あり。Public AMPfil As Stringは LoadFromFileルーティンで１台目の時、２台目の時を考慮する必要あり。




    '20180111 (S) Bug fix #306
    Dim Pic1BackColor As Color                          '-- backfroundscreen Color
    ''' <summary>
    ''' Pic1BackColor through Pic12BackColor also start as Color.Empty. Assigning Color.Empty to a
    ''' control's BackColor makes the control fall back to its parent's background, so an unset
    ''' entry does not paint black.
    ''' </summary>
    Dim Pic2BackColor As Color                          '-- backfroundscreen Color
    Dim Pic3BackColor As Color                          '-- backfroundscreen Color
    Dim Pic4BackColor As Color                          '-- backfroundscreen Color
    Dim Pic5BackColor As Color                          '-- backfroundscreen Color
    Dim Pic6BackColor As Color                          '-- backfroundscreen Color
    Dim Pic7BackColor As Color                          '-- backfroundscreen Color
    Dim Pic8BackColor As Color                          '-- backfroundscreen Color
    Dim Pic9BackColor As Color                          '-- backfroundscreen Color
    Dim Pic10BackColor As Color                          '-- backfroundscreen Color
    Dim Pic11BackColor As Color                          '-- backfroundscreen Color
    Dim Pic12BackColor As Color                          '-- backfroundscreen Color
    '20180111 (E) Bug fix #306

    Dim sSelectedImage As String
    ''' <summary>
    ''' CapImage is a reference to an Image, which implements IDisposable. While the field points at
    ''' an image, that image's memory stays reachable, and assigning a new image does not dispose
    ''' the previous one.
    ''' </summary>
    Dim CapImage As Image
    ''' <summary>
    ''' Rectangle is a structure, so workingRectangle starts as Rectangle.Empty (X, Y, Width and
    ''' Height all 0). It is copied on assignment, so changing a copy leaves the field unchanged.
    ''' </summary>
    Dim workingRectangle As Rectangle

End Class
