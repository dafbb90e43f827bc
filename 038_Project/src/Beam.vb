' Evaluates floor-beam vibration. beam_150 turns the input arrays datf (reals) and dati (switches)
' into results in resf: natural frequency, impact deflection amplitude, a correction factor and a
' pass mark against one of two families of limit curves. Records live in fixed-size slots of a
' binary work file; beam_170 writes them and beam_ref reads them back, and the print, PDF and XML
' routines all walk that file by record number. beam_draw and beam_182 plot the same log-log chart
' on screen and on paper through GetX and GetY, which read the module-level origin that the
' current drawing routine has just set. ext_def must run before any evaluation or drawing, because
' it fills the LimitVal1 and LimitVal2 tables that both the checks and the charts read.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Math

Public Module Beam
    '定数
    Public Const Dn As Integer = 24
    Public Const Sn As Integer = 14
    Public Const Rn As Integer = 14
    Public Const MAX_RESF As Integer = 3
    Public Const MAX_DATF As Integer = 14
    ''' <summary>
    ''' Byte length of one record slot in the work file, copied into datsize by ext_def. Record n
    ''' begins at byte (n - 1) * datsize + 1, so record 3 starts at 603. The numeric fields alone
    ''' take 250 bytes: 25 Singles, 15 Shorts and 15 Doubles.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 301
    '共通変数
    Public frmMain As frmBeamEx
    Public Const PIC_WIDTH As Integer = 336
    Public Const PIC_HEIGHT As Integer = 436
    ''' <summary>
    ''' Chart origin in drawing units. beam_draw sets it to (60, 356) and beam_182 sets it to (0,
    ''' 318) before any GetX or GetY call, so those helpers always map relative to the chart being
    ''' drawn.
    ''' </summary>
    Private OriginX As Single
    Private OriginY As Single
    Private Const MARGIN_X As Integer = 60
    Private Const MARGIN_Y As Integer = 80
    Private Const MARGIN_TEXT As Integer = 2
    ''' <summary>
    ''' Drawing units per decade on both chart axes. The frame is 212 wide (two decades, 1 to 100
    ''' Hz) and 318 tall (three decades, 0.001 to 1), which is where the repeated 212 and 318 come
    ''' from.
    ''' </summary>
    Private Const pr_unit1 As Integer = 106
    Private Const POINT_RAD As Integer = 3
    ''' <summary>
    ''' Divisor in beam_182's print scale: 20 * chrx / 100 gives chrx / 5 per chart unit.
    ''' </summary>
    Private Const pr_pr_unit1 As Single = 100.0F
    'データ及び計算変数
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public stl_mat As Integer
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single
    Public bar_ft(3, 2) As Single
    Public bar_at(11) As Single
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    '印刷用データ
    Public at_n(11) As String
    Public stl_f(5) As Single
    Public stl_40(5) As Single
    Public blt_r(4) As Single
    Public stl_c(5) As String
    Public blt_c(4) As String
    Public htb_c(2) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    Public m_dsp(3) As String

    ''' <summary>
    ''' Limit curves for dati(2) = 0. The first index is the level 0 to 3, the second index is 0 for
    ''' a frequency and 1 for the matching limit value, and the third index is the breakpoint.
    ''' ext_def sets frequencies 1, 2, 8 and 80; only the drawing routines fill in the value at
    ''' breakpoint 0.
    ''' </summary>
    Private LimitVal1(4, 2, 4) As Double
    ''' <summary>
    ''' Limit curves for dati(2) = 1, with the same layout: levels 0 to 4 and breakpoints 1 to 3 at
    ''' 3, 8 and 30 Hz. Breakpoint 0 is never set or read.
    ''' </summary>
    Private LimitVal2(5, 2, 4) As Double

    ''' <summary>
    ''' The main form runs only when get_user_info reports success; otherwise the application exits
    ''' without showing any window.
    ''' </summary>
    Public Sub Main()
        If get_user_info() = False Then
            Application.Exit()
        Else
            Application.EnableVisualStyles()
            Application.Run(New frmBeamEx)
        End If
    End Sub

    ''' <summary>
    ''' Resets shared program state to defaults and loads the limit tables. beam_150, beam_draw and
    ''' beam_182 all read those tables, so this has to run before any of them.
    ''' </summary>
    Public Sub ext_def()
        Dim i As Integer

        ' Default concrete strength and unit weight; beam_init applies the same 21 and 24 to a
        ' fresh record.
        con_use = 21
        con_g = 24
        con_mat = 0
        'Common
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' beam_170 and beam_ref multiply datsize by the record number to find a slot.
        datsize = DATA_BYTE
        cur_name = ""
        cur_path = ""
        pr_xw = 82
        pr_yw = 41
        MainFormWidth = 656
        MainFormHeight = 608
        PicScale = 1

        ' Breakpoint frequencies shared by all four levels.
        For i = 0 To 3
            LimitVal1(i, 0, 0) = 1
            LimitVal1(i, 0, 1) = 2
            LimitVal1(i, 0, 2) = 8
            LimitVal1(i, 0, 3) = 80
        Next
        ' Limit values at 2, 8 and 80 Hz for each level. Breakpoints 2 and 3 hold equal values, so
        ' each curve is flat from 8 to 80 Hz. Each level's flat value doubles the previous one
        ' (0.01, 0.02, 0.04, 0.08), which makes level 0 the strictest.
        LimitVal1(0, 1, 1) = 0.028
        LimitVal1(0, 1, 2) = 0.01
        LimitVal1(0, 1, 3) = 0.01
        LimitVal1(1, 1, 1) = 0.057
        LimitVal1(1, 1, 2) = 0.02
        LimitVal1(1, 1, 3) = 0.02
        LimitVal1(2, 1, 1) = 0.114
        LimitVal1(2, 1, 2) = 0.04
        LimitVal1(2, 1, 3) = 0.04
        LimitVal1(3, 1, 1) = 0.224
        LimitVal1(3, 1, 2) = 0.08
        LimitVal1(3, 1, 3) = 0.08

        ' Breakpoint frequencies 3, 8 and 30 Hz for all five levels of the second standard.
        For i = 0 To 4
            LimitVal2(i, 0, 1) = 3
            LimitVal2(i, 0, 2) = 8
            LimitVal2(i, 0, 3) = 30
        Next
        ' Values at 3, 8 and 30 Hz. As above, the 8 and 30 Hz values match, which gives a flat
        ' segment, and level 0 is the strictest.
        LimitVal2(0, 1, 1) = 0.0432
        LimitVal2(0, 1, 2) = 0.0162
        LimitVal2(0, 1, 3) = 0.0162
        LimitVal2(1, 1, 1) = 0.0725
        LimitVal2(1, 1, 2) = 0.0272
        LimitVal2(1, 1, 3) = 0.0272
        LimitVal2(2, 1, 1) = 0.1066
        LimitVal2(2, 1, 2) = 0.04
        LimitVal2(2, 1, 3) = 0.04
        LimitVal2(3, 1, 1) = 0.1546
        LimitVal2(3, 1, 2) = 0.058
        LimitVal2(3, 1, 3) = 0.058
        LimitVal2(4, 1, 1) = 0.2623
        LimitVal2(4, 1, 2) = 0.098
        LimitVal2(4, 1, 3) = 0.098

        get_file_name()
    End Sub

    ''' <summary>
    ''' Validates the record, computes the natural frequency fv and the impact deflection, and
    ''' grades them against the table chosen by dati(2). It returns 1 on success. On any input error
    ''' it reports a message and returns 0 with resf left all zero, which beam_dsp and beam_draw
    ''' then treat as no result. Outputs: resf(0) is fv, resf(1) the uncorrected amplitude, resf(2)
    ''' the correction factor, resf(3) the corrected amplitude, resf(4) 1.1 when the target is met,
    ''' and resf(5) the static deflection times 1000.
    ''' </summary>
    Public Function beam_150(ByVal datf() As Single, ByVal dati() As Integer, ByRef resf() As Double) As Integer
        'コンクリート梁の固有振動数と変位振幅の計算
        Dim BeamConsts1 As Double
        Dim gamma As Double
        Dim pr(4) As Single
        Dim prop(6) As Single
        Dim Ebet As Double
        Dim Abet As Double
        Dim EI As Double
        Dim a1 As Double
        Dim a2 As Double
        Dim fv As Double
        Dim BeamLen As Double
        Dim lim1 As Double
        Dim lim2 As Double
        Dim EvalDaP1 As Double
        Dim dvb As Double
        Dim LevelCode As Double
        Dim LevelBase As Double
        Dim BeamW1 As Double
        Dim i As Integer
        Dim da As Double
        Dim db As Double
        Dim CompLev As Integer
        Dim v As Double

        beam_150 = 0

        ' Results are cleared first so an early exit never leaves values from a previous record.
        For i = 0 To Rn
            resf(i) = 0
        Next i

        ' dati(0) = 0 selects a rectangular concrete section with width datf(0) and depth datf(1);
        ' otherwise the four H-section dimensions datf(2) to datf(5) must be positive. Every
        ' threshold here uses 0.001 as its zero tolerance.
        If dati(0) = 0 Then
            If datf(0) < 0.001F Or datf(1) < 0.001F Then
                err_200("部材の断面寸法に誤りがあります", 0)
                GoTo EXIT_150
            End If
        Else
            If datf(2) < 0.001F Or datf(3) < 0.001F Or datf(4) < 0.001F Or datf(5) < 0.001F Then
                err_200("部材の断面寸法に誤りがあります", 0)
                GoTo EXIT_150
            End If
        End If

        ' Checks run in order and stop at the first failure. φ must be at least 1 and end fixity
        ' at most 1. The static deflection is required only when dati(1) = 0, the entered
        ' frequency only when dati(1) = 2, and concrete strength and unit weight only for concrete
        ' sections.
        If datf(8) < 1.0 - 0.001F Then
            err_300("φ")
            GoTo EXIT_150
        ElseIf datf(9) > 1.0 + 0.001F Then
            err_300("端部固定度")
            GoTo EXIT_150
        ElseIf dati(1) = 0 And datf(11) < 0.001F Then
            err_300("静的たわみ")
            GoTo EXIT_150
        ElseIf dati(1) = 2 And datf(12) < 0.001F Then
            err_300("固有振動数")
            GoTo EXIT_150
        ElseIf datf(10) < 0.001F Then
            err_300("梁に作用する全荷重")
            GoTo EXIT_150
        ElseIf datf(13) < 0.001F Then
            err_300("W")
            GoTo EXIT_150
        ElseIf datf(14) < 0.001F Then
            err_300("h")
            GoTo EXIT_150
        ElseIf dati(0) = 0 And datf(16) < 0.001F Then
            err_300("コンクリート強度")
            GoTo EXIT_150
        ElseIf dati(0) = 0 And datf(17) < 0.001F Then
            err_300("コンクリートの単位重量")
            GoTo EXIT_150
        End If

        If dati(0) = 0 Then
            BeamConsts1 = datf(16)
            gamma = datf(17)
            ' Concrete modulus from unit weight and strength. With the defaults γ = 24 and Fc =
            ' 21, (23/24)^2 = 0.918 and (21/60)^0.3333 = 0.705, giving about 21,680.
            Ebet = 33500 * ((gamma - 1) / 24) ^ 2 * (BeamConsts1 / 60) ^ 0.3333
            ' Second moment of a b x D rectangle; a 300 x 600 section gives 300 * 600^3 / 12 =
            ' 5.4e9.
            Abet = datf(0) * datf(1) * datf(1) * datf(1) / 12.0
        Else
            ' Steel sections use a fixed modulus and take the second moment from hp_ai, whose
            ' prop(1) is scaled by 10000 here.
            Ebet = 2.05 * 100000
            For i = 0 To 4
                pr(i) = datf(2 + i)
            Next i
            hp_ai(pr, prop)
            Abet = 10000 * prop(1)
        End If
        ' φ multiplies the second moment, so a larger φ stiffens the beam in both the frequency
        ' formula and the deflection formula.
        Abet = datf(8) * Abet
        ' dati(1) picks the frequency source: 0 uses the static deflection, 1 the theoretical
        ' formula, and any other value the entered frequency datf(12).
        If dati(1) = 0 Then
            '静的たわみより固有振動数算出
            dvb = 0.175 * Sqrt(0.1 * datf(11))
            fv = 1 / dvb
        ElseIf dati(1) = 1 Then
            '理論式より算出
            '単位換算など
            BeamLen = 100 * datf(7)
            ' Load per unit length of the converted span is divided by 980; EI per that quantity
            ' feeds the square root below.
            BeamW1 = 100 * datf(10) / BeamLen / 980
            EI = 0.001 * Ebet * Abet / BeamW1
            '理論式による固有振動数Fbの計算
            If datf(9) > 0.99 Then
                BeamConsts1 = 4.73
            ElseIf datf(9) < 0.01 Then
                BeamConsts1 = 3.14
            Else
                BeamConsts1 = 3.14 + (4.73 - 3.14) * datf(9)
            End If
            ' fv = c^2 * sqrt(EI) / (2π L^2), with L in the units set above.
            fv = (BeamConsts1 * BeamConsts1 * Sqrt(EI)) / (BeamLen * BeamLen * 2 * PI)
        Else
            '入力値を採用
            fv = datf(12)
        End If
        '応答値の計算
        BeamLen = 1000 * datf(7)    '単位換算
        BeamW1 = datf(13)
        ' Midspan deflection of a simply supported span under a central load W = datf(13), with
        ' the length converted to mm.
        a1 = BeamW1 * BeamLen * BeamLen * BeamLen / (48 * Ebet * Abet)  '梁に生じるたわみ計算
        ' A fully fixed span deflects a quarter as much. The next line interpolates by fixity, so
        ' fixity 0.5 leaves 1 - 0.5 * 0.75 = 0.625 of the simple value. a1 then keeps this static
        ' deflection for resf(5).
        BeamConsts1 = a1 / 4
        a1 = a1 - datf(9) * (a1 - BeamConsts1)
        ' This coefficient falls linearly from 17 at fixity 0 to 13 at fixity 1 and scales the
        ' load ratio in the divisor below.
        BeamConsts1 = 17 - 4 * datf(9)
        EvalDaP1 = 1000 * datf(10)  '評価用動的荷重
        ' The divisor a2 = 1 + (c / 35) * 1000 * W1 / W feeds δ = a1 + sqrt(a1^2 + 2 h a1 / a2).
        ' Example: a1 = 0.01, h = 50, W1 = 10, W = 100 and fixity 0 give a2 = 1 + 17/35 * 100 =
        ' 49.57. The root is sqrt(0.0001 + 0.0202) = 0.142, so da = 1000 * 0.152 = 152.
        a2 = 1 + BeamConsts1 / 35 * EvalDaP1 / BeamW1
        a2 = a1 * a1 + 2 * datf(14) * a1 / a2
        a2 = a1 + Sqrt(a2)
        da = 1000 * a2  '評価用動的荷重によって梁に生じるたわみ δd

        ' dati(5) = 0 applies a frequency-dependent reduction: fv = 10 gives 1.4142 * 20^0.35 =
        ' 4.04, so the example amplitude 152 becomes 37.8. Any other value leaves db = 1.
        If dati(5) = 0 Then
            db = 1.4142 * ((2 * fv) ^ 0.35)  '補正係数
        Else
            db = 1
        End If

        da = da / db    '補正後 δd

        ' v combines fv with the corrected amplitude. It is the quantity compared with the limit
        ' tables and, through DrawPoint, the dot plotted on the chart.
        v = GetV(fv, da)

        ' 99 marks that no level was met; with it, the pass test below fails for any level the
        ' user can pick.
        CompLev = 99

        ' Levels are tried from 0 upward and the first whose limit exceeds v is kept, so CompLev
        ' ends as the strictest level met.
        If dati(2) = 0 Then

            'RC_Standard
            If fv < 1.0 Then
                err_200("振動数が1を下回っています", 0)
                GoTo EXIT_150
            End If

            ' Above 8 Hz the limit is the flat value at breakpoint 2.
            If fv > LimitVal1(0, 0, 2) Then
                For i = 0 To 3
                    If v < LimitVal1(i, 1, 2) Then
                        CompLev = i
                        Exit For
                    End If
                Next
            ElseIf fv > LimitVal1(0, 0, 1) Then
                ' Between 2 and 8 Hz the limit lies on the straight log-log line joining
                ' breakpoints 1 and 2. For level 0 the slope is (1 - 1.447) / (0.903 - 0.301) =
                ' -0.743, and at fv = 4 the limit is 0.0167, the geometric mean of 0.028 and 0.01.
                For i = 0 To 3
                    LevelCode = (Log10(1000 * LimitVal1(i, 1, 2)) - Log10(1000 * LimitVal1(i, 1, 1))) / _
                                (Log10(LimitVal1(i, 0, 2)) - Log10(LimitVal1(i, 0, 1)))
                    LevelBase = Log10(1000 * LimitVal1(i, 1, 2)) - LevelCode * Log10(LimitVal1(i, 0, 2))
                    lim1 = LevelCode * Log10(fv) + LevelBase
                    lim1 = 0.001 * (10 ^ lim1)
                    If v < lim1 Then
                        CompLev = i
                        Exit For
                    End If
                Next
            Else
                ' At or below 2 Hz the limit falls with slope -1 through breakpoint 1, so limit =
                ' value1 * 2 / fv, and level 0 allows 0.056 at 1 Hz.
                For i = 0 To 3
                    LevelCode = -1
                    LevelBase = Log10(1000 * LimitVal1(i, 1, 1)) + Log10(LimitVal1(i, 0, 1))
                    lim1 = LevelCode * Log10(fv) + LevelBase
                    lim1 = 0.001 * (10 ^ lim1)
                    If v < lim1 Then
                        CompLev = i
                        Exit For
                    End If
                Next
            End If
        Else
            'HB_Building
            If fv < 3.0 Then
                err_200("振動数が3を下回っています", 0)
                GoTo EXIT_150
            End If

            ' The second standard rejects fv below 3. Its limit is flat above 8 Hz and follows the
            ' log-log line between the 3 and 8 Hz breakpoints below that. The 30 Hz breakpoint
            ' only shapes the drawn curve.
            If fv > LimitVal2(0, 0, 2) Then
                For i = 0 To 4
                    If v < LimitVal2(i, 1, 2) Then
                        CompLev = i
                        Exit For
                    End If
                Next
            Else
                For i = 0 To 4

                    LevelCode = (Log10(1000 * LimitVal2(i, 1, 2)) - Log10(1000 * LimitVal2(i, 1, 1))) / _
                                (Log10(LimitVal2(i, 0, 2)) - Log10(LimitVal2(i, 0, 1)))

                    LevelBase = Log10(1000 * LimitVal2(i, 1, 2)) - LevelCode * Log10(LimitVal2(i, 0, 2))
                    lim2 = LevelCode * Log10(fv) + LevelBase
                    lim2 = 0.001 * (10 ^ lim2)

                    If v < lim2 Then
                        CompLev = i
                        Exit For
                    End If
                Next
            End If
        End If

        ' resf(1) multiplies db back in, so it holds the uncorrected amplitude while resf(3) keeps
        ' the corrected one.
        resf(0) = fv
        resf(1) = da * db
        resf(2) = db
        resf(3) = da
        '検証項目の作成
        If CompLev <= dati(3 + dati(2)) Then
            resf(4) = 1.1
        End If
        ' Static deflection in the same scale as da, reported as δst.
        resf(5) = 1000 * a1
        beam_150 = 1
EXIT_150:
    End Function

    ''' <summary>
    ''' Base-10 logarithm computed from natural logs; zero gives -Infinity and a negative input
    ''' gives NaN.
    ''' </summary>
    Private Function Log10(ByVal x As Double) As Double
        Log10 = Log(x) / Log(10.0#)
    End Function

    ''' <summary>
    ''' Combines frequency and amplitude into the value graded against the limit tables; fv = 10 and
    ''' d = 37.8 give 0.236.
    ''' </summary>
    Private Function GetV(ByVal h As Double, ByVal d As Double) As Double
        GetV = 0.000625 * h * d
    End Function

    ''' <summary>
    ''' Saves record n into the work file. With flag = 0 it first runs beam_150 and writes nothing
    ''' if that fails. With flag = 1 it writes the arrays as they are, which beam_200 uses for
    ''' imported records whose results are still zero. The arrays are written in a fixed order that
    ''' beam_ref reads back.
    ''' </summary>
    Public Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim temp As Short

        If flag = 0 Then
            If beam_150(datf, dati, resf) = 0 Then
                beam_170 = 0
                Exit Function
            End If
        End If

        ' beam_ref also uses file number 1, so the file is closed before returning.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        ' title_fil handles the title at the slot start. The FilePut calls below give no position,
        ' so they continue from wherever it leaves the file pointer.
        title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To Dn   'データ保存
            FilePut(1, datf(i))
        Next i
        For i = 0 To Sn
            ' dati is stored as Short, so each switch value must fit in -32768..32767.
            temp = dati(i)
            FilePut(1, temp)
        Next i
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i
        FileClose(1)
        beam_170 = 1
    End Function

    ''' <summary>
    ''' Reads record n back in exactly the order beam_170 wrote it, widening the Shorts into dati;
    ''' it always returns 1.
    ''' </summary>
    Public Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String, ByVal n As Integer) As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Dim i As Integer
        Dim temp As Short

        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn   'データ読み込み
            FileGet(1, datf(i))
        Next i
        For i = 0 To Sn
            FileGet(1, temp)
            dati(i) = temp
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        FileClose(1)
        beam_ref = 1
    End Function

    ''' <summary>
    ''' Blanks a record. φ starts at 1 so it passes beam_150's lower bound, and concrete strength
    ''' and unit weight take the same defaults as ext_def. dati(3) = dati(4) = 1 preselect
    ''' coefficient 2 and level V-30 as targets.
    ''' </summary>
    Public Sub beam_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String)
        Dim i As Integer

        For i = 0 To Dn   '初期化
            datf(i) = 0
        Next i
        datf(8) = 1
        datf(16) = 21
        datf(17) = 24
        For i = 0 To Sn
            dati(i) = 0
        Next i
        dati(3) = 1
        dati(4) = 1
        For i = 0 To Rn   '初期化
            resf(i) = 0
        Next i
        title = ""
    End Sub

    ''' <summary>
    ''' Fills m_dsp for the result panel; max_dsp must not exceed 3, the last index of m_dsp.
    ''' Nothing is shown when the first four results are all below 0.001, which is the state
    ''' beam_150 leaves after a failed check.
    ''' </summary>
    Public Sub beam_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        If resf(0) >= 0.001 Or resf(1) >= 0.001 Or resf(2) >= 0.001 Or resf(3) >= 0.001 Then
            m_dsp(0) = Format(resf(0), "########0.0")
            m_dsp(1) = Format(resf(1), "########0.0")
            ' The displacement field shows the corrected amplitude resf(3), not resf(1).
            m_dsp(2) = Format(resf(3), "########0.0")

            If resf(4) > 1.0 Then
                m_dsp(3) = "目標性能が確保されている"
            Else
                ' dsp_flag(3) = 1 marks the failing verdict for the caller.
                dsp_flag(3) = 1
                m_dsp(3) = "目標性能が確保されていない"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the evaluation chart on screen. It shows a log-log grid of frequency against the
    ''' graded value, two families of 45-degree lines, the limit curves of the chosen standard and
    ''' the record's point. It returns at once when resf(0) is below 0.1, before any font is
    ''' created.
    ''' </summary>
    Public Sub beam_draw(ByVal g As System.Drawing.Graphics, ByVal dati() As Integer, ByVal resf() As Double)
        Dim logt As Double
        Dim myFont As System.Drawing.Font
        Dim myFont_B As System.Drawing.Font
        Dim height As Single
        Dim i As Integer
        Dim j As Integer
        Dim dsp1 As Integer
        Dim x_ As Single
        Dim y_ As Single
        Dim x0 As Single
        Dim y0 As Single
        Dim x1 As Single
        Dim y1 As Single
        Dim x2 As Single
        Dim y2 As Single
        Dim ofs1 As Single
        Dim LeftBorder As Single
        Dim TopBorder As Single
        Dim log10_(9) As Single

        If resf(0) < 0.1 Then
            Exit Sub
        End If
        myFont = New System.Drawing.Font("MS UI Gothic", 8)
        myFont_B = New System.Drawing.Font("MS UI Gothic", 8, FontStyle.Bold)

        ' With this origin the frame spans x 60..272 and y 38..356.
        OriginX = MARGIN_X
        OriginY = 356

        ' Half the font height, ofs1, is the unit for the text offsets below.
        height = myFont.Height
        ofs1 = height / 2

        ' log10_(k - 1) holds log10(k) for k = 2..10, the minor-grid offsets within a decade.
        For i = 2 To 10
            log10_(i - 1) = Log10(i)
        Next i

        y1 = OriginY + MARGIN_TEXT
        Nprint0(g, myFont, OriginX, y1, "1", 0)

        ' Vertical grid lines at 2..10 in each of the two decades; only 5, 10, 50 and 100 get
        ' labels, through i Mod 5.
        For i = 2 To 10
            For j = 0 To 1
                x1 = OriginX + (j * pr_unit1) + pr_unit1 * log10_(i - 1)
                Nline(g, x1, OriginY - 318, x1, OriginY, 8, 0, 1)
                If (i Mod 5 = 0) Then
                    dsp1 = i * (10 ^ j)
                    Nprint0(g, myFont, x1, y1, dsp1, 0)
                End If
            Next j
        Next i

        x1 = OriginX - 5 * ofs1
        Nprint0(g, myFont, x1, OriginY - height / 2, "0.001", 0)

        ' Horizontal grid lines over three decades, labelled 0.005, 0.01, 0.05, 0.1, 0.5 and 1.
        For i = 2 To 10
            For j = 0 To 2
                y1 = OriginY - (j * pr_unit1) - pr_unit1 * log10_(i - 1)
                Nline(g, OriginX, y1, OriginX + 212, y1, 8, 0, 1)
                If (i Mod 5 = 0) Then
                    dsp1 = i * (10 ^ j)
                    Nprint0(g, myFont, x1, y1 - height / 2, Format(0.001 * dsp1, "0.000"), 0)
                End If
            Next j
        Next i

        ' Anchor of the rising family. The line from (GetX(16), bottom) to (right edge,
        ' GetY(0.00625)) rises 84 units over 84, which is 45 degrees, and is labelled 0.1 at the
        ' right edge.
        x1 = GetX(16)
        y1 = GetY(0.00625)
        x_ = x1
        y_ = OriginY
        x0 = OriginX + 212
        y0 = y1

        Nline(g, x_, y_, x0, y0, 2, 0, 1)
        Nprint0(g, myFont, x0 + 4, y0 - height / 2, "0.1", 2)

        ' Each copy is shifted up-left by i decades plus log10(j). A start left of the frame
        ' slides up the left edge by the overshoot, and an end above the top slides left along it,
        ' keeping the 45-degree slope. Labels 0.1 * j * 10^i are written only when the end stays
        ' on the right edge.
        For i = 0 To 3
            For j = 2 To 10
                x2 = x1 - i * pr_unit1 - pr_unit1 * log10_(j - 1)
                y2 = y1 - i * pr_unit1 - pr_unit1 * log10_(j - 1)
                x_ = x2
                y0 = y2
                ' 水平方向補正
                If x2 < OriginX Then
                    x_ = OriginX
                    y_ = OriginY - (OriginX - x2)
                End If
                ' 垂直方向補正
                If y2 < OriginY - 318 Then
                    x0 = OriginX + 212 - (OriginY - 318 - y2)
                    y0 = OriginY - 318
                Else
                    If (j Mod 5 = 0) Then
                        dsp1 = j * (10 ^ i)
                        Nprint0(g, myFont, x0 + 4, y0 - height / 2, Format(0.1 * dsp1, "#0.0"), 2)
                    End If
                End If
                Nline(g, x_, y_, x0, y0, 2, 0, 1)
            Next j
        Next i

        ' Fills in the copies below the anchor, each shifted right by one decade minus log10(j),
        ' stopping once a start passes the right edge.
        x0 = OriginX + 212
        y_ = OriginY
        For j = 10 To 2 Step -1
            x_ = x1 + pr_unit1 - pr_unit1 * log10_(j - 1)
            y0 = y1 + pr_unit1 - pr_unit1 * log10_(j - 1)
            If x_ > (OriginX + 212) Then
                Exit For
            Else
                Nline(g, x_, y_, x0, y0, 2, 0, 1)
            End If
        Next j

        ' Anchor of the falling family, running from (GetX(16), bottom) up-left to (left edge,
        ' GetY(0.016)); its copies are labelled along the top edge.
        x1 = GetX(16)
        y1 = GetY(0.016)
        x_ = x1
        y_ = OriginY
        x0 = OriginX
        y0 = y1

        Nline(g, x_, y_, x0, y0, 11, 0, 1)

        ' Mirrors the shifting and clipping of the rising family. Once a clipped start lies above
        ' the frame, the remaining j values of that i are skipped.
        For i = 0 To 3
            For j = 2 To 10
                x2 = x1 + i * pr_unit1 + pr_unit1 * log10_(j - 1)
                y2 = y1 - i * pr_unit1 - pr_unit1 * log10_(j - 1)
                x_ = x2
                y0 = y2
                ' 水平方向補正
                If x2 > OriginX + 212 Then
                    x_ = OriginX + 212
                    y_ = OriginY - (x2 - OriginX - 212)
                End If
                ' 垂直方向補正
                If y_ < OriginY - 318 Then
                    Exit For
                ElseIf y2 < OriginY - 318 Then
                    x0 = OriginX + (OriginY - 318 - y2)
                    y0 = OriginY - 318
                    If (j Mod 5 = 0) Then
                        dsp1 = j * (10 ^ i) / 10
                        Nprint0(g, myFont, x0 - 2 * ofs1, y0 - height - 2, dsp1, 11)
                    End If
                End If

                Nline(g, x_, y_, x0, y0, 11, 0, 1)
            Next j
        Next i

        ' Copies below the falling anchor, stopping when a start would fall left of the frame.
        x0 = OriginX
        y_ = OriginY
        For j = 10 To 2 Step -1
            x_ = x1 - pr_unit1 * (1 - log10_(j - 1))
            y0 = y1 + pr_unit1 * (1 - log10_(j - 1))
            If x_ < OriginX Then
                Exit For
            Else
                Nline(g, x_, y_, x0, y0, 11, 0, 1)
            End If
        Next j

        ' The frame border is drawn after the lines so it sits on top of them.
        Nbox(g, OriginX, OriginY - 318, OriginX + 212, OriginY, 0)
        LeftBorder = OriginX + pr_unit1 - 4 * ofs1
        TopBorder = OriginY + height + 4

        Nprint0(g, myFont, LeftBorder, TopBorder, "振動数（Hz）", 0)

        LeftBorder = OriginX + pr_unit1 - 6 * ofs1
        TopBorder = OriginY - 318 - 2 * height - 4

        Nprint0(g, myFont, LeftBorder, TopBorder, "加速度（cm/s/s）", 11)

        y1 = OriginY - pr_unit1 * 1.4

        LeftBorder = OriginX - 6 * ofs1 - height
        TopBorder = y1 - height

        Nprint0(g, myFont, LeftBorder, TopBorder, "速度", 0)

        LeftBorder = OriginX - 7 * ofs1 - height
        TopBorder = y1

        Nprint0(g, myFont, LeftBorder, TopBorder, "（cm/s）", 0)

        y1 = OriginY - pr_unit1 * 1.2

        LeftBorder = OriginX + 212 + 3 * ofs1
        TopBorder = y1 - height

        Nprint0(g, myFont, LeftBorder, TopBorder, "変位", 2)

        LeftBorder = OriginX + 212 + 2 * ofs1
        TopBorder = y1

        Nprint0(g, myFont, LeftBorder, TopBorder, "（μm）", 2)

        ' Breakpoint 0 of each level is extrapolated with slope -1 from the 2 Hz point; level 0
        ' gives 0.028 * 2 / 1 = 0.056 at 1 Hz, the same rule beam_150 applies below 2 Hz. Each
        ' curve is then drawn through breakpoints 0 to 3 and labelled 1, 2, 4 or 8.
        If dati(2) = 0 Then
            For i = 0 To 3
                logt = Log10(1000 * LimitVal1(i, 1, 1)) + Log10(LimitVal1(i, 0, 1))
                LimitVal1(i, 1, 0) = 0.001 * (10 ^ logt)
            Next i

            For i = 0 To 3
                x_ = GetX(LimitVal1(i, 0, 0))
                y_ = GetY(LimitVal1(i, 1, 0))
                For j = 1 To 3
                    x0 = GetX(LimitVal1(i, 0, j))
                    y0 = GetY(LimitVal1(i, 1, j))
                    Nline(g, x_, y_, x0, y0, 12, 0, 1)
                    x_ = x0
                    y_ = y0
                Next j

                Nprint0(g, myFont_B, x0 + 2, y0 - height / 2, 2 ^ i, 12)
            Next i

            ' Legend lines for the curves and for the plotted point.
            x_ = OriginX
            x0 = OriginX + 5 * ofs1
            y_ = OriginY + 3 * height + 4
            y0 = y_
            Nline(g, x_, y_, x0, y0, 12, 0, 1)

            LeftBorder = x0 + ofs1
            TopBorder = y0 - height / 2

            Nprint0(g, myFont, LeftBorder, TopBorder, "環境係数（下から1・2・4・8）", 12)

            y0 = y0 + height + 2

            LeftBorder = x0 + ofs1
            TopBorder = y0 - height / 2

            Nprint0(g, myFont, LeftBorder, TopBorder, "設計対象", 12)
            NcircleFill(g, (x_ + x0) / 2, y0, 3, 12)
        Else

            ' Second standard: curves run through breakpoints 1 to 3 and are labelled V-10, V-30
            ' and so on up to V-90, as dsp1 steps by 20.
            dsp1 = 10
            For i = 0 To 4
                x_ = GetX(LimitVal2(i, 0, 1))
                y_ = GetY(LimitVal2(i, 1, 1))

                For j = 2 To 3
                    x0 = GetX(LimitVal2(i, 0, j))
                    y0 = GetY(LimitVal2(i, 1, j))
                    Nline(g, x_, y_, x0, y0, 12, 0, 1)
                    x_ = x0
                    y_ = y0
                Next j

                LeftBorder = x0 + ofs1 + 2
                TopBorder = y0 - height / 2

                Nprint0(g, myFont_B, LeftBorder, TopBorder, "V-" & dsp1, 12)
                dsp1 = dsp1 + 20
            Next i

            x_ = OriginX
            x0 = OriginX + 5 * ofs1
            y_ = OriginY + 3 * height + 4
            y0 = y_
            Nline(g, x_, y_, x0, y0, 12, 0, 1)

            LeftBorder = x0 + ofs1
            TopBorder = y0 - height / 2

            Nprint0(g, myFont, LeftBorder, TopBorder, "評価レベル（下からV-10・30・50・70・90）", 12)

            y0 = y0 + height + 2

            LeftBorder = x0 + ofs1
            TopBorder = y0 - height / 2

            Nprint0(g, myFont, LeftBorder, TopBorder, "設計対象", 12)
            NcircleFill(g, (x_ + x0) / 2, y0, 3, 12)
        End If
        ' Plots the corrected amplitude resf(3), which matches the v that beam_150 graded.
        DrawPoint(g, resf(0), resf(3))
        myFont.Dispose()
        myFont_B.Dispose()
    End Sub

    ''' <summary>
    ''' Maps a frequency to x: 1 Hz at OriginX, 10 Hz 106 units to the right, 100 Hz at the right
    ''' edge.
    ''' </summary>
    Private Function GetX(ByVal hz As Double) As Single
        GetX = OriginX + (pr_unit1 * Log10(hz))
    End Function

    ''' <summary>
    ''' Maps a value to y with 0.001 at OriginY and each factor of ten 106 units higher, so 0.01
    ''' lands 106 above the origin.
    ''' </summary>
    Private Function GetY(ByVal v As Double) As Single
        GetY = OriginY - (pr_unit1 * Log10(1000 * v))
    End Function

    ''' <summary>
    ''' Marks (h, GetV(h, d)) with a filled circle of radius POINT_RAD.
    ''' </summary>
    Private Sub DrawPoint(ByVal g As System.Drawing.Graphics, ByVal h As Double, ByVal d As Double)
        Dim v As Double
        Dim x As Single
        Dim y As Single
        v = GetV(h, d)
        x = GetX(h)
        y = GetY(v)
        NcircleFill(g, x, y, POINT_RAD, 12)
    End Sub

    ''' <summary>
    ''' Prints one page, starting at record pr_data_count. It returns the record to resume from on
    ''' the next page, or 0 when the list is exhausted or a read fails. beam_pdf passes Nothing for
    ''' g.
    ''' </summary>
    Public Function beam_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim pr_page_counter As Integer
        Dim cur_data As Integer
        Dim end_data As Integer
        Dim datf(24) As Single
        Dim dati(14) As Integer
        Dim resf(14) As Double
        Dim ss_flag As Integer
        Dim line_count As Integer
        Dim title As String
        Dim on_off As Integer
        Dim n As Integer

        pr_page_counter = pr_page_count
        cur_data = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, pr_page_counter)

        If pr_page_counter = 1 Then
            pr_caption_print(g)
        End If

        ss_flag = 0
        line_count = 0

        ' With pr_some_data = 1, only records flagged in onoff are printed. end_data is then the
        ' last flagged record, so the page-break test knows whether more remain.
        If pr_some_data = 0 Then
            end_data = counter
        Else
            end_data = 0
            For n = 1 To counter
                If onoff(n) = 1 Then
                    end_data = n
                End If
            Next n
        End If

        For n = cur_data To end_data
            on_off = 1
            If pr_some_data = 1 Then
                on_off = onoff(n)
            End If
            If on_off <> 0 Then
                If beam_ref(datf, dati, resf, title, n) > 0 Then
                    beam_181(g, datf, dati, resf, title)
                    line_count = line_count + 1
                    ' After pr_yn records a column is full. With one column per page, or when the
                    ' second column is already in use, the method returns n + 1 so the next call
                    ' starts a new page; otherwise it switches to the second column.
                    If n < end_data And line_count = pr_yn Then
                        line_count = 0
                        If pr_xn = 1 Or ss_flag = 1 Then
                            beam_180 = n + 1
                            Exit Function
                        End If
                        ss_flag = 1
                    End If
                    pr_set_info(ss_flag, line_count)
                Else
                    beam_180 = 0
                    Exit Function
                End If
            End If
        Next n
        beam_180 = 0

    End Function

    '２段組みデータ表示１
    Private Sub beam_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        'このサブルーチンはvb.net用に改定
        Dim myFont As System.Drawing.Font
        Dim tempStr As String
        Dim sp As Single
        Dim dsp1 As Integer

        ' Prints one record as a framed block of inputs, results and verdict. It then moves cur_x
        ' 20 characters right and cur_y 13 lines down and hands off to beam_182, which draws the
        ' chart beside the block.
        myFont = New System.Drawing.Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1
        pr_scale_y = 1
        pr_yw = 14 + ((60 * chrx) + (8 * chry)) / line_h
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        sp = 12

        pr_print1(g, myFont, 1, 2, "梁の断面")

        If dati(0) = 0 Then
            tempStr = Format(datf(0), "#####0") + "x" + Format(datf(1), "#####0")

            tempStr = tempStr + " ( Fc" + Format(datf(16), "#####0")
            tempStr = tempStr + ", 単位重量 " + Format(datf(17), "####0.0") + " )"
        Else
            tempStr = "H-" + float_to_str(datf(2), 0) + "x" + float_to_str(datf(3), 0)
            tempStr = tempStr & "x" & float_to_str(datf(4), 0) & "x" & float_to_str(datf(5), 0)
            If datf(6) > 0.1 Then tempStr = tempStr & "x" & float_to_str(datf(6), 0)
        End If
        tempStr = tempStr & ", φ = " & Format(datf(8), "#####0.00")
        pr_print1(g, myFont, 1, sp, tempStr)

        pr_print1(g, myFont, 2, 2, "梁の条件")

        tempStr = "L(m) = " + Format(datf(7), "#####0.00") & ", "

        ' Fixity below 0.001 prints as simple support and above 0.99 as fixed; anything else
        ' prints as a percentage, so 0.5 prints 50%.
        If datf(9) < 0.001 Then
            tempStr = tempStr + "単純支持"
        ElseIf datf(9) > 0.99 Then
            tempStr = tempStr + "固定支持"
        Else
            tempStr = tempStr + "固定度 " + Format(100.0 * datf(9), "#####0") + "%"
        End If

        tempStr = tempStr + ", 作用している全荷重(kN) " & float_to_str(datf(10), 0)
        pr_print1(g, myFont, 2, sp, tempStr)

        tempStr = "衝撃力の大きさ  "
        tempStr = tempStr & "重量 " & float_to_str(datf(13), 0) & "N の物体が高さ " & float_to_str(datf(14), 0)
        tempStr = tempStr & "mm から自由落下した状態を想定"
        pr_print1(g, myFont, 3, 2, tempStr)

        tempStr = "性能評価の指標  "
        If dati(2) = 0 Then
            tempStr = tempStr + "日本建築学会「鉄筋コンクリート構造計算規準・同解説」による"
        Else
            tempStr = tempStr + "日本建築学会「建築物の振動に関する居住性能評価指針」による"
        End If
        pr_print1(g, myFont, 4, 2, tempStr)

        pr_print1(g, myFont, 5, 2, "計算結果")

        tempStr = "固有振動数 fv(Hz) = " + Format(resf(0), "#####0.00")

        ' The frequency source is named from dati(1); values other than 0 and 1 print as direct
        ' input, matching beam_150.
        If dati(1) = 0 Then
            tempStr = tempStr + " ( 静的たわみ量 " + float_to_str(datf(11), 0) + "mm から推定 )"
        ElseIf dati(1) = 1 Then
            tempStr = tempStr + " ( 理論式による )"
        Else
            tempStr = tempStr + " ( 直接入力による )"
        End If
        pr_print1(g, myFont, 5, sp, tempStr)

        tempStr = "変位振幅δd(μ) = " + Format(resf(1), "#####0.00")

        tempStr = tempStr + " ( δst = " + Format(resf(5), "#####0.00") + " )"
        pr_print1(g, myFont, 6, sp, tempStr)


        tempStr = "変位振幅の実効値(μ) = " + Format(resf(3), "#####0.00")
        tempStr = tempStr + " ( Cr = " + Format(resf(2), "#####0.00") + " )"
        pr_print1(g, myFont, 7, sp, tempStr)

        ' The target prints as 2^dati(3) (1, 2, 4 or 8) or as V-(10 + 20 * dati(4)); dati(4) = 2
        ' gives V-50.
        If dati(2) = 0 Then
            dsp1 = 2 ^ dati(3)
            tempStr = "環境係数 " & dsp1
        Else
            dsp1 = 10 + 20 * dati(4)
            tempStr = "レベル V-" & dsp1
        End If

        If resf(4) > 1.0 Then
            tempStr = tempStr & " が確保されている"
        Else
            tempStr = tempStr & " が確保されていない"
        End If
        pr_print2(g, myFont, 8, 2, "性能検証", sp, tempStr)
        myFont.Dispose()

        ' Moves the pen position to where beam_182 draws its chart.
        cur_x = cur_x + 20 * chrx
        cur_y = cur_y + 13 * line_h

        beam_182(g, dati, resf)
    End Sub

    ''' <summary>
    ''' Printed counterpart of beam_draw's chart. It draws the same grid, 45-degree families and
    ''' limit curves with pr_line, with the origin at (0, 318), so the frame spans 0..212 by 0..318
    ''' in chart units.
    ''' </summary>
    Private Sub beam_182(ByVal g As System.Drawing.Graphics, ByVal dati() As Integer, ByVal resf() As Double)
        Dim myFont As System.Drawing.Font
        Dim myFont_B As System.Drawing.Font
        Dim dsp1 As Integer
        Dim i As Integer
        Dim j As Integer
        Dim logt As Double


        Dim x_ As Single
        Dim y_ As Single
        Dim x0 As Single
        Dim y0 As Single
        Dim x1 As Single
        Dim y1 As Single
        Dim x2 As Single
        Dim y2 As Single
        Dim tempStr As String


        Dim deta As Single
        Dim hatui As Single
        Dim pr_line_style As Integer
        Dim log10_(9) As Single

        myFont = New Font(pr_font_name, pr_font_size1)
        myFont_B = New Font(pr_font_name, pr_font_size1, FontStyle.Bold)

        pr_scale_x = 20 * chrx / pr_pr_unit1
        pr_scale_y = pr_scale_x


        deta = chrx
        hatui = chry
        pr_line_style = 0
        OriginX = 0
        OriginY = 318

        For i = 2 To 10
            log10_(i - 1) = Log10(i)
        Next i

        y1 = 318 + hatui / 4.0
        pr_print0(g, myFont, 0, y1, "1")

        For i = 2 To 10

            For j = 0 To 1
                x1 = (j * pr_unit1) + pr_unit1 * log10_(i - 1)
                pr_line(g, x1, 318, x1, 0, 0, pr_line_style)
                If (i Mod 5 = 0) Then
                    dsp1 = i * (10 ^ j)
                    pr_print0(g, myFont, x1 - deta, y1, dsp1)
                End If
            Next j
        Next i

        x1 = -6 * deta
        For i = 2 To 10
            For j = 0 To 2
                y1 = 318 - (j * pr_unit1) - pr_unit1 * log10_(i - 1)
                pr_line(g, 0, y1, 212, y1, 0, pr_line_style)
                If (i Mod 5 = 0) Then
                    dsp1 = i * (10 ^ j)
                    tempStr = Format(0.001 * dsp1, "0.000")
                    pr_print0(g, myFont, x1, y1 - hatui / 2, tempStr)
                End If
            Next j
        Next i

        x1 = GetX(16)
        y1 = GetY(0.00625)
        x_ = x1
        y_ = OriginY
        x0 = OriginX + 212
        y0 = y1

        pr_line(g, x_, y_, x0, y0, 0, pr_line_style)
        pr_print0(g, myFont, x0 + 2 * deta, y0 - hatui / 2, "0.1")

        For i = 0 To 3
            For j = 2 To 10
                x2 = x1 - i * pr_unit1 - pr_unit1 * log10_(j - 1)
                y2 = y1 - i * pr_unit1 - pr_unit1 * log10_(j - 1)
                x_ = x2
                y0 = y2
                ' 水平方向補正
                If x2 < OriginX Then
                    x_ = OriginX
                    y_ = OriginY - (OriginX - x2)
                End If
                ' 垂直方向補正
                If y2 < OriginY - 318 Then
                    x0 = OriginX + 212 - (OriginY - 318 - y2)
                    y0 = OriginY - 318
                Else
                    If (j Mod 5 = 0) Then
                        dsp1 = j * (10 ^ i)
                        tempStr = Format(0.1 * dsp1, "#0.0")
                        pr_print0(g, myFont, x0 + deta + (4 - Len(tempStr)) * deta, y0 - hatui / 2, tempStr)
                    End If
                End If
                pr_line(g, x_, y_, x0, y0, 0, pr_line_style)
            Next j
        Next i

        x0 = OriginX + 212
        y_ = OriginY
        For j = 10 To 2 Step -1
            x_ = x1 + pr_unit1 - pr_unit1 * log10_(j - 1)
            y0 = y1 + pr_unit1 - pr_unit1 * log10_(j - 1)
            If x_ > (OriginX + 212) Then
                Exit For
            Else
                pr_line(g, x_, y_, x0, y0, 0, pr_line_style)
            End If
        Next j

        x1 = GetX(16)
        y1 = GetY(0.016)
        x_ = x1
        y_ = OriginY
        x0 = OriginX
        y0 = y1

        pr_line(g, x_, y_, x0, y0, 0, pr_line_style)

        For i = 0 To 3
            For j = 2 To 10
                x2 = x1 + i * pr_unit1 + pr_unit1 * log10_(j - 1)
                y2 = y1 - i * pr_unit1 - pr_unit1 * log10_(j - 1)
                x_ = x2
                y0 = y2
                ' 水平方向補正
                If x2 > OriginX + 212 Then
                    x_ = OriginX + 212
                    y_ = OriginY - (x2 - OriginX - 212)
                End If
                ' 垂直方向補正
                If y_ < OriginY - 318 Then
                    Exit For
                ElseIf y2 < OriginY - 318 Then
                    x0 = OriginX + (OriginY - 318 - y2)
                    y0 = OriginY - 318
                    If (j Mod 5 = 0) Then
                        dsp1 = j * (10 ^ i) / 10
                        pr_print0(g, myFont, x0 - 2 * deta, y0 - hatui - hatui / 4.0, dsp1)
                    End If
                End If
                pr_line(g, x_, y_, x0, y0, 0, pr_line_style)
            Next j
        Next i

        x0 = OriginX
        y_ = OriginY
        For j = 10 To 2 Step -1
            x_ = x1 - pr_unit1 * (1 - log10_(j - 1))
            y0 = y1 + pr_unit1 * (1 - log10_(j - 1))
            If x_ < OriginX Then
                Exit For
            Else
                pr_line(g, x_, y_, x0, y0, 0, pr_line_style)
            End If
        Next j

        ' Style 4 is used for the limit curves, then the style returns to 0 for the axes.
        pr_line_style = 4

        ' Breakpoint 0 is recomputed here so the printed curves are correct even if beam_draw has
        ' never run.
        If dati(2) = 0 Then
            For i = 0 To 3
                logt = Log10(1000 * LimitVal1(i, 1, 1)) + Log10(LimitVal1(i, 0, 1))
                LimitVal1(i, 1, 0) = 0.001 * (10 ^ logt)
            Next i

            For i = 0 To 3
                x_ = GetX(LimitVal1(i, 0, 0))
                y_ = GetY(LimitVal1(i, 1, 0))
                For j = 1 To 3
                    x0 = GetX(LimitVal1(i, 0, j))
                    y0 = GetY(LimitVal1(i, 1, j))
                    pr_line(g, x_, y_, x0, y0, 0, pr_line_style)
                    x_ = x0
                    y_ = y0
                Next j
                pr_print0(g, myFont_B, x0 + deta, y0 - hatui / 2.0, 2 ^ i)
            Next i
        Else
            dsp1 = 10
            For i = 0 To 4
                x_ = GetX(LimitVal2(i, 0, 1))
                y_ = GetY(LimitVal2(i, 1, 1))

                For j = 2 To 3
                    x0 = GetX(LimitVal2(i, 0, j))
                    y0 = GetY(LimitVal2(i, 1, j))
                    pr_line(g, x_, y_, x0, y0, 0, pr_line_style)
                    x_ = x0
                    y_ = y0
                Next j
                pr_print0(g, myFont_B, x0 + deta, y0 - hatui / 2.0, "V-" & dsp1)
                dsp1 = dsp1 + 20
            Next i
        End If

        pr_line_style = 0

        pr_line(g, 0, 318, 212, 318, 0, pr_line_style)
        pr_line(g, 0, 0, 0, 318, 0, pr_line_style)

        pr_print0(g, myFont, OriginX + pr_unit1 - 4 * deta, OriginY + 2 * hatui, "振動数 (Hz)")
        pr_print0(g, myFont, OriginX + pr_unit1 - 4 * deta, OriginY - 318 - 3 * hatui, "加速度 (cm/s/s)")

        y1 = OriginY - pr_unit1 * 1.4
        pr_print0(g, myFont, OriginX - 14 * deta, y1 - hatui, "速度 (cm/s)")

        y1 = OriginY - pr_unit1 * 1.2
        pr_print0(g, myFont, OriginX + 212 + 5 * deta, y1 - hatui, "変位 (μm)")
        myFont.Dispose()
        myFont_B.Dispose()

        ' Plots the record's point from fv and the corrected amplitude.
        beam_183(g, resf(0), resf(3))
    End Sub

    '「設計対象」のポイントを描く
    Private Sub beam_183(ByVal g As System.Drawing.Graphics, ByVal h As Double, ByVal d As Double)
        Dim v As Double
        Dim x As Single
        Dim y As Single
        v = GetV(h, d)
        x = GetX(h)
        y = GetY(v)
        ' The point's radius is half a character width.
        pr_circle_fill(g, x, y, 0.5 * chrx)
    End Sub

    ''' <summary>
    ''' Exports every record from 1 to counter to XmlFileName as Record elements under XmlRootName,
    ''' then optionally transforms the file to HTML. beam_ref fills the caller's arrays in place,
    ''' because arrays passed ByVal still share their elements, so afterwards they hold the last
    ''' record.
    ''' </summary>
    Public Sub beam_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        Dim i As Integer
        Dim flStr As String    '出力するxml
        Dim flHtm As String    '出力するhtm

        'xmlファイルの出力ファイル名を設定
        flStr = XmlFileName


        'XmlRootName(xmlファイルにセットするルートタグ名)を大域変数からコピー
        Dim rootName As String = XmlRootName

        'xmlファイルを開く
        FileOpen(2, flStr, OpenMode.Output)

        'XMLファイル先頭にxml宣言を書く
        PutDeclare()

        'ルートタグ開始
        PutTagOpen(rootName, "", -1)

        ' The XML goes to file number 2 while beam_ref opens and closes number 1 for each record,
        ' so the two never clash.
        For i = 1 To counter
            If beam_ref(datf, dati, resf, title, i) > 0 Then
                'Recordタグ開始
                PutTagOpen("Record", "", 0)
                beam_191(datf, dati, resf, title)
                'Recordタグ終了
                PutTagClose("Record", 0)
            End If
        Next i

        'ルートタグ終了
        PutTagClose(rootName, -1)

        'xmlファイルを閉じる
        FileClose(2)

        'htmファイルに出力するか
        If bMakeHtm Then
            Dim xslfile As String    'スタイルシート
            Dim g_xslfile As String
            'htmファイルの出力ファイル名を設定
            flHtm = HtmFileName
            ' With bSampleXsl the stylesheet name is built from job_id, so 7 gives Sample_P07.Xsl
            ' in xsl_path. If that file is missing, the XML stays written but no HTML is produced.
            If bSampleXsl Then
                g_xslfile = "Sample_P" & Format(job_id, "00") & ".Xsl"
                'xslファイル存在チェック
                xslfile = xsl_path & "\" & g_xslfile
                If Not File.Exists(xslfile) Then
                    err_200("スタイルシート " & g_xslfile & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                xslfile = XslFileName
            End If

            'htmファイル生成
            ExportHtm(flStr, xslfile, flHtm)
        End If
    End Sub

    ''' <summary>
    ''' Writes one record's elements under the names beam_201 recognizes. Concrete sections write B,
    ''' D and the material; steel sections write h, b, tw, tf and r.
    ''' </summary>
    Public Sub beam_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        Dim st As String
        Dim dsp1 As Integer

        PutElement("Name", "", title, 1, 0)
        PutElement("種別", "", dati(0), 1, 0)
        If dati(0) = 0 Then
            PutElement("B", "", Format(datf(0), "####0"), 1, 0)
            PutElement("D", "", Format(datf(1), "####0"), 1, 0)

            ' The unit weight goes in as a property of the material element; beam_201 reads only
            ' the element text, passing it through get_concrete_data into datf(16).
            st = MakeStrProp("γ", Format(datf(17), "###0.0")) 'gを密度γに変更
            PutElement("コンクリート材料", st, "Fc" & Format(datf(16), "###0"), 1, 0)
        Else
            PutElement("h", "", Format(datf(2), "####0"), 1, 0)
            PutElement("b", "", Format(datf(3), "####0"), 1, 0)
            PutElement("tw", "", Format(datf(4), "####0.0"), 1, 0)
            PutElement("tf", "", Format(datf(5), "####0.0"), 1, 0)
            PutElement("r", "", Format(datf(6), "####0"), 1, 0)
        End If
        PutElement("φ", "", Format(datf(8), "####0.00"), 1, 0)
        PutElement("L", "", Format(datf(7), "####0.00"), 1, 0)
        PutElement("固定度", "", Format(datf(9), "####0.00"), 1, 0)
        PutElement("W1", "", Format(datf(10), "####0.00"), 1, 0)
        PutElement("固有振動数の計算", "", dati(1), 1, 0)
        ' Method 0 exports the static deflection; every other method exports datf(12).
        If dati(1) = 0 Then
            PutElement("δW1", "", float_to_str(datf(11), 0), 1, 0)
        Else
            PutElement("固有振動数", "", float_to_str(datf(12), 0), 1, 0)
        End If
        PutElement("W", "", Format(datf(13), "####0.0"), 1, 0)
        PutElement("H", "", Format(datf(14), "####0.0"), 1, 0)

        ' The standard is written as its full title; beam_201 sets dati(2) = 1 only on an exact
        ' match of the second title.
        If dati(2) = 0 Then
            st = "日本建築学会「鉄筋コンクリート構造計算規準・同解説」"
        Else
            st = "日本建築学会「建築物の振動に関する居住性能評価指針」"
        End If
        PutElement("指標", "", st, 1, 0)

        ' The target level is written in the same form as the printout. beam_201 has no case for
        ' this element, so imported records keep the beam_init levels.
        If dati(2) = 0 Then
            dsp1 = 2 ^ dati(3)
            st = "環境係数" & dsp1
        Else
            dsp1 = 10 + 20 * dati(4)
            st = "V-" & dsp1
        End If
        PutElement("目標性能", "", st, 1, 0)

        PutElement("fv", "", Format(resf(0), "#####0.00"), 1, 0)
        PutElement("δd", "", Format(resf(1), "#####0.00"), 1, 0)
        PutElement("δde", "", Format(resf(3), "#####0.00"), 1, 0)
        PutElement("δst", "", Format(resf(5), "#####0.00"), 1, 0)
        PutElement("Cr", "", Format(resf(2), "#####0.00"), 1, 0)
        ' The verdict is exported as 1 or 0, taken from resf(4).
        If resf(4) > 1.0 Then
            dsp1 = 1
        Else
            dsp1 = 0
        End If
        PutElement("検証", "", dsp1, 1, 0)
    End Sub

    ''' <summary>
    ''' Replaces the work file with the records in XmlFileName and returns how many were imported.
    ''' Each Record is reset by beam_init, parsed by beam_201 and saved by beam_170 with flag 1.
    ''' Numbering therefore restarts at 1 and results are stored as zeros.
    ''' </summary>
    Public Function beam_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String) As Integer
        Dim n As Integer
        Dim reader As XmlTextReader

        'xmlファイルをオープン
        n = 0
        reader = New XmlTextReader(XmlFileName)
        ' No external resources are resolved while reading.
        reader.XmlResolver = Nothing

        'ワークファイルが存在してたらバックアップ
        If File.Exists(FilWrk) Then
            ' The current work file is copied to FilTmp and removed so the import writes into an
            ' empty file; the copy is restored below only when nothing was imported.
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        beam_init(datf, dati, resf, title)
                        If beam_201(datf, dati, resf, title, reader) > 0 Then
                            n = n + 1
                            beam_170(datf, dati, resf, title, n, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ' Any exception, including one rethrown by beam_201, counts as no import. The backup
            ' is then restored even if some records had already been written.
            n = 0
        End Try

        'xmlファイルをクローズ
        reader.Close()

        If n = 0 Then
            err_100(80, 0)
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If

        'ワークファイルのバックアップファイルが存在してたら削除
        If File.Exists(FilTmp) Then
            File.Delete(FilTmp)
        End If
        beam_200 = n
    End Function

    ''' <summary>
    ''' Reads one Record element into the arrays. Returns 1 at the Record end tag, and 0 if the
    ''' document ends first. An error is reported and passed on to the caller.
    ''' </summary>
    Private Function beam_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String, ByRef reader As XmlTextReader) As Integer
        'xmlをレコード単位で読み込み
        Dim ct As String
        Dim value As Integer
        Dim tagName As String

        Try
            ' tagName remembers the last start tag, so each text node is stored in the field of
            ' its enclosing element; text under unlisted tags falls through the Select untouched.
            Do While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    tagName = reader.Name
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    ct = reader.Value
                    Select Case tagName
                        Case "Name"
                            title = ct
                        Case "種別"
                            dati(0) = str_to_int(ct, 0)
                        Case "B"
                            datf(0) = str_to_float(ct)
                        Case "D"
                            datf(1) = str_to_float(ct)
                        Case "コンクリート材料"
                            ' get_concrete_data parses the material text into value and datf(16);
                            ' value is not used afterwards.
                            get_concrete_data(ct, value, datf(16))
                        Case "h"
                            datf(2) = str_to_float(ct)
                        Case "b"
                            datf(3) = str_to_float(ct)
                        Case "tw"
                            datf(4) = str_to_float(ct)
                        Case "tf"
                            datf(5) = str_to_float(ct)
                        Case "r"
                            datf(6) = str_to_float(ct)
                        Case "L"
                            datf(7) = str_to_float(ct)
                        Case "φ"
                            datf(8) = str_to_float(ct)
                        Case "固定度"
                            datf(9) = str_to_float(ct)
                        Case "W1"
                            datf(10) = str_to_float(ct)
                        Case "固有振動数の計算"
                            dati(1) = str_to_int(ct, 0)
                        Case "δW1"
                            datf(11) = str_to_float(ct)
                        Case "固有振動数"
                            datf(12) = str_to_float(ct)
                        Case "W"
                            datf(13) = str_to_float(ct)
                        Case "H"
                            datf(14) = str_to_float(ct)
                        Case "指標"
                            ' Any other text leaves dati(2) at 0 from beam_init.
                            If ct = "日本建築学会「建築物の振動に関する居住性能評価指針」" Then
                                dati(2) = 1
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        beam_201 = 1
                        Exit Function
                    End If
                End If
            Loop
            beam_201 = 0
        Catch
            err_100(81, 0)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Renders the selected records to a PDF by calling beam_180 once per page. It does nothing
    ''' when pr_xn or pr_yn is 0.
    ''' </summary>
    Public Sub beam_pdf()
        Dim res As Integer

        pr_page_count = 1
        pr_data_count = 1
        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If
        ' _pdf stays 1 while pages are built and is reset to 0 before saving.
        _pdf = 1
        Do
            ' beam_180 returns the next record to start from, or 0 when done; each non-zero result
            ' starts a new page.
            pr_data_count = beam_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count = pr_page_count + 1
                _c1pdf.NewPage()
            End If
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        ' Process.Start opens the saved file with its associated application; a failure is
        ' reported to the user, not raised.
        res = inf_200("このPDF文書を開きますか？")
        If res = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the active form's position in cur_left and cur_top, then shows the print-style dialog
    ''' modally. Form.ActiveForm returns Nothing when no form of the application is active, so this
    ''' needs an active form.
    ''' </summary>
    Public Sub load_prn_style()
        Dim frm As System.Windows.Forms.Form
        Dim frmPrnStyle As frmPrnStyle
        frm = System.Windows.Forms.Form.ActiveForm
        frmPrnStyle = New frmPrnStyle
        cur_left = frm.Left
        cur_top = frm.Top
        frmPrnStyle.ShowDialog()
        frmPrnStyle.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as load_prn_style; returns 1 when the dialog closes with OK, otherwise 0.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim frmPrnData As frmPrnData
        frm = System.Windows.Forms.Form.ActiveForm
        frmPrnData = New frmPrnData
        cur_left = frm.Left
        cur_top = frm.Top
        load_print_data = 0
        If frmPrnData.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        frmPrnData.Dispose()
    End Function

    ''' <summary>
    ''' Same pattern; returns 1 only when the title dialog closes with OK.
    ''' </summary>
    Public Function load_title() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim frmTitle As frmTitle
        frm = System.Windows.Forms.Form.ActiveForm
        frmTitle = New frmTitle
        cur_left = frm.Left
        cur_top = frm.Top
        load_title = 0
        If frmTitle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        frmTitle.Dispose()
    End Function

    ''' <summary>
    ''' Same pattern; returns 1 only when the delete dialog closes with OK.
    ''' </summary>
    Public Function load_delete() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim frmDelete As frmDelete
        frm = System.Windows.Forms.Form.ActiveForm
        frmDelete = New frmDelete
        cur_left = frm.Left
        cur_top = frm.Top
        load_delete = 0
        If frmDelete.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        frmDelete.Dispose()
    End Function

    ''' <summary>
    ''' Same pattern; returns 1 only when the sort dialog closes with OK.
    ''' </summary>
    Public Function load_sort() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim frmSort As frmSort
        frm = System.Windows.Forms.Form.ActiveForm
        frmSort = New frmSort
        cur_left = frm.Left
        cur_top = frm.Top
        load_sort = 0
        If frmSort.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        frmSort.Dispose()
    End Function

    ''' <summary>
    ''' Same pattern; returns 1 only when the XML export dialog closes with OK.
    ''' </summary>
    Public Function load_exp_xml() As Integer
        Dim frm As System.Windows.Forms.Form
        Dim frmExpXml As frmExpXml
        frm = System.Windows.Forms.Form.ActiveForm
        frmExpXml = New frmExpXml
        cur_left = frm.Left
        cur_top = frm.Top
        load_exp_xml = 0
        If frmExpXml.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        frmExpXml.Dispose()
    End Function

End Module
