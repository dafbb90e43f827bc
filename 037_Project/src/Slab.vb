' Checks a slab against impact-vibration limits and records the results. slab_150 turns the inputs
' in datf and dati into results in resf. It derives a velocity from the natural frequency and the
' displacement and compares it with one of two families of limit curves in LimitVal1 and
' LimitVal2. Each record lives in the binary work file FilWrk in a slot of datsize bytes: slab_170
' writes it and slab_ref reads it back. The same three arrays feed the screen chart, the printed
' and PDF report, and XML export and import. ext_def must run before any calculation or chart,
' because it fills the limit tables and datsize.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO
Imports System.Xml
Imports C1.C1Pdf

Module Slab

    ''' <summary>
    ''' Dn, Sn and Rn are the last indices of datf, dati and resf used by the calculation,
    ''' initialisation and record I/O loops. Those arrays therefore need at least 15, 10 and 15
    ''' elements, and changing a bound changes the byte layout of every stored record.
    ''' </summary>
    Public Const Dn As Integer = 14
    Public Const Sn As Integer = 9
    Public Const Rn As Integer = 14
    Public Const MAX_RESF As Integer = 5
    Public Const MAX_DATF As Integer = 7

    ''' <summary>
    ''' ext_def copies this into datsize, and record n starts at byte (n - 1) * datsize + 1, so
    ''' record 3 starts at byte 503. The numeric fields take 15 × 4 + 10 × 2 + 15 × 8 = 200 bytes
    ''' after the title.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 251

    Public bar_ft(3, 2) As Single
    Public bar_at(11) As Single
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_d_c(11) As String
    Public bar_m_c(3) As String

    Public stl_f(5) As Single
    Public stl_40(5) As Single
    Public blt_r(4) As Single
    Public stl_c(5) As String
    Public blt_c(4) As String
    Public htb_c(2) As String

    Public frmMain As frmSlabEx
    ''' <summary>
    ''' Result strings filled by slab_dsp. Index 5 holds the pass or fail text, so max_dsp may be at
    ''' most 5.
    ''' </summary>
    Public m_dsp(5) As String

    ''' <summary>
    ''' slab_draw places the origin at (MARGIN_X, PIC_HEIGHT - MARGIN_Y) = (60, 356). The 212 by 318
    ''' plot area then reaches x = 272 and y = 38.
    ''' </summary>
    Public Const PIC_WIDTH As Integer = 336
    Public Const PIC_HEIGHT As Integer = 436

    ''' <summary>
    ''' Origin shared by GetX, GetY and the chart routines. slab_draw sets it in screen pixels and
    ''' slab_182 in print units, so GetX and GetY use whichever routine set it last.
    ''' </summary>
    Private OriginX As Single
    Private OriginY As Single

    ''' <summary>
    ''' Limit curves for the first index (dati(0) = 0). LimitVal1(curve, 0, point) is a frequency
    ''' and LimitVal1(curve, 1, point) is the velocity limit at that frequency. Curves 0 to 3 are
    ''' filled. The velocity at point 0 is filled by the chart routines, not by ext_def.
    ''' </summary>
    Private LimitVal1(4, 2, 4) As Double

    ''' <summary>
    ''' Limit curves for the second index (dati(0) = 1), in the same layout, with curves 0 to 4 and
    ''' points 1 to 3. Point 0 is left unset and is not read.
    ''' </summary>
    Private LimitVal2(5, 2, 4) As Double

    Private Const MARGIN_X As Integer = 60
    Private Const MARGIN_Y As Integer = 80
    Private Const MARGIN_TEXT As Integer = 2
    ''' <summary>
    ''' Chart units per decade on both log axes. Two decades of frequency give the 212-unit width
    ''' and three decades of velocity give the 318-unit height.
    ''' </summary>
    Private Const pr_unit1 As Integer = 106
    Private Const POINT_RAD As Integer = 3
    ''' <summary>
    ''' slab_182 maps this many chart units onto 20 printed character widths.
    ''' </summary>
    Private Const pr_pr_unit1 As Single = 100

    ''' <summary>
    ''' Default concrete strength and unit weight set by ext_def; they equal slab_init's defaults
    ''' for datf(8) and datf(9).
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public stl_mat As Integer
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single

    ''' <summary>
    ''' When get_user_info fails, the program stops before any form is shown. Otherwise the main
    ''' form runs the message loop until it closes.
    ''' </summary>
    Sub Main()

        If Not get_user_info() Then
            Application.Exit()
            Exit Sub
        End If

        Application.EnableVisualStyles()
        Application.Run(New frmSlabEx)

    End Sub

    ''' <summary>
    ''' Resets the calculation defaults and counters and sets datsize and the form and print sizes.
    ''' It then builds both limit tables, which slab_150 and the charts read.
    ''' </summary>
    Public Sub ext_def()

        'initial_value

        con_use = 21
        con_g = 24
        con_mat = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0

        datsize = DATA_BYTE

        cur_name = ""
        cur_path = ""

        pr_xw = 82
        pr_yw = 40

        MainFormWidth = 656
        MainFormHeight = 608

        PicScale = 1.0#

        'environment

        For i As Integer = 0 To 3
            LimitVal1(i, 0, 0) = 1
            LimitVal1(i, 0, 1) = 2
            LimitVal1(i, 0, 2) = 8
            LimitVal1(i, 0, 3) = 80
        Next
        ' At each point the limits rise from curve 0 to curve 3, and points 2 and 3 are equal, so
        ' each curve is flat above 8. slab_150 relies on this ascending order: the first curve
        ' whose limit exceeds the velocity is the lowest curve that still holds.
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

        ' LimitVal2 curves break at 3, 8 and 30. As in LimitVal1, the limits rise with the curve
        ' index and stay flat between points 2 and 3.
        For i As Integer = 0 To 4
            LimitVal2(i, 0, 1) = 3
            LimitVal2(i, 0, 2) = 8
            LimitVal2(i, 0, 3) = 30
        Next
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
    ''' Validates the inputs and computes one record into resf. It returns 1 on success and 0 on any
    ''' rejected input. The report labels resf(0) as total mass, resf(1) as effective mass, resf(2)
    ''' as natural frequency, resf(3) as displacement amplitude, resf(4) as Cr and resf(5) as
    ''' effective displacement. resf(6) becomes 1.1 on a pass and otherwise stays 0. Because resf is
    ''' cleared first, a rejected record leaves all fields at zero, and slab_dsp and slab_draw treat
    ''' that as having no result.
    ''' </summary>
    Public Function slab_150(ByVal datf() As Single, ByVal dati() As Integer, _
        ByRef resf() As Double) As Integer

        Dim r0, r1, r2, r3, r4, r5, r6 As Double
        Dim y1, y2, delta, de, v0, koyu, v As Double
        Dim alpha, disp, cr As Double
        Dim hyoka As Integer
        Dim i As Integer
        Dim vur As Double
        Dim ret As Integer

        ret = 0

        For i = 0 To Rn
            resf(i) = 0
        Next

        ' Only the first bad field is reported. The 0.001 tolerance treats tiny values as missing.
        ' Damping is the only upper bound: values up to 0.1 pass, which is the range GetDelta
        ' interpolates over.
        If datf(0) < 0.001! Then

            err_300("Lx")

        ElseIf datf(1) < 0.001! Then

            err_300("Ly")

        ElseIf datf(2) < 0.001! Then

            err_300("t")

        ElseIf datf(3) < 0.001! Then

            err_300("衝撃力の大きさ")

        ElseIf datf(7) < 0.001! Then

            err_300("固有振動数の増大率")

        ElseIf datf(4) < 0.001! Then

            err_300("衝撃力の作用時間")

        ElseIf datf(5) > 0.1 + 0.001! Then

            err_200("減衰定数の最大値は0.1です", 0)

        ElseIf datf(8) < 0.001! Then

            err_300("コンクリート強度")

        ElseIf datf(9) < 0.001! Then

            err_300("コンクリートの単位重量")

        ElseIf dati(5) = 1 And datf(6) < 0.001! Then

            err_300("変位振幅の直接入力値")

        Else

            ' Lx and Ly are scaled by 100 and t by 0.1 before use. r6 is the concrete strength, r3
            ' the unit weight and r4 the damping constant.
            r0 = 100.0 * datf(0)
            r2 = 100.0 * datf(1)
            r1 = 0.1 * datf(2)
            r6 = datf(8)
            r3 = datf(9)
            r4 = datf(5)

            v0 = datf(3)
            koyu = datf(4)

            '---------------------
            y2 = 33500 * ((r3 - 1) / 24) ^ 2 * (r6 / 60) ^ 0.3333
            ' y2 above depends on unit weight and strength; with the defaults r3 = 24 and r6 = 21
            ' it is 33500 × (23/24)² × 0.35^0.3333 ≈ 21,680. y1 combines it with the cube of the
            ' scaled thickness.
            y1 = y2 * 10 * r1 * r1 * r1 / 12 + 0.8 * 0.8
            ' delta becomes the natural frequency. It is π / (2·r0²) · (1 + r0²/r2²) times the
            ' square root of y1 over r1·r3·0.0001/980. The next step multiplies it by the increase
            ' factor datf(7), which defaults to 1.
            delta = PI / (2 * r0 * r0) * (1 + r0 * r0 / (r2 * r2))
            delta = delta * Sqrt(y1 / (r1 * r3 * 0.0001 / 980))
            '---------------------
            delta = delta * datf(7)
            '---------------------
            If dati(3) = 0 Then
                ' With dati(3) = 0, GetAlpha derives alpha from the side ratio Ly/Lx. Any other
                ' value of dati(3) uses the fixed coefficient instead.
                alpha = GetAlpha(r2 / r0)
            Else
                alpha = 0.01695
            End If
            '----------------
            de = y1 / (alpha * r0 * r0)
            '----------------
            r5 = de / (delta * delta * 4 * PI * PI)
            ' Above, de is y1 / (alpha·r0²), and r5 divides it by (2π·delta)² to give the
            ' effective mass. vur, the total mass, is r0·r2·r1 times the unit weight times
            ' 0.0001/980.
            vur = r0 * r2 * r1 * r3 * 0.0001 / 980
            '----------------
            If dati(5) = 0 Then
                ' GetDelta's table covers t0·fv from 0 to 2 in steps of 0.1, so larger products
                ' are rejected before the lookup would run past its last column. For example, t0 =
                ' 0.05 and fv = 30 give 1.5, which is accepted.
                If koyu * delta > 2 Then
                    err_200("「t0*fv > 2.0」となるものは取り扱えません", 0)
                    Exit Function
                Else
                    de = GetDelta(koyu * delta, r4)
                    '----------------
                    disp = 10000 * de * v0 / 9.8 / (2 * PI * delta * r5)
                End If

                ' disp above comes from the GetDelta factor, the impulse V0, the frequency and the
                ' effective mass, and is then divided by Cr. With dati(4) = 0, Cr = 1.4142 ×
                ' (2·fv)^0.35, so fv = 20 gives 1.4142 × 40^0.35 ≈ 5.14.
                If dati(4) = 0 Then
                    cr = 1.4142 * (2 * delta) ^ 0.35
                Else
                    cr = 1
                End If

                ' resf(3) later stores disp * cr, so the amplitude before this division is kept
                ' next to the reduced value in resf(5).
                disp = disp / cr
            Else
                disp = datf(6)
            End If
            '-----------------------
            v = GetV(delta, disp)
            '-----------------------
            hyoka = 99
            ' The first index needs fv of at least 1 and has three bands. Above 8 the limit is
            ' flat. From 2 to 8 it is the straight log-log line between the points at 2 and 8. Up
            ' to 2 it is a slope -1 line through the point at 2.
            If dati(0) = 0 Then
                If delta < 1 Then
                    err_200("振動数が1を下回っています", 0)
                    Exit Function
                Else
                    If delta > LimitVal1(0, 0, 2) Then
                        For i = 0 To 3
                            If v < LimitVal1(i, 1, 2) Then
                                hyoka = i
                                Exit For
                            End If
                        Next
                    ElseIf delta > LimitVal1(0, 0, 1) Then
                        For i = 0 To 3
                            ' Fits a line through (log f, log 1000v) at points 1 and 2. For curve
                            ' 0 at fv = 5 the slope is log(10/28)/log 4 ≈ -0.743, giving a limit
                            ' of about 0.0142, so v = 0.013 would give hyoka = 0.
                            y1 = Log10(1000 * LimitVal1(i, 1, 2)) - Log10(1000 * LimitVal1(i, 1, 1))
                            y1 = y1 / (Log10(LimitVal1(i, 0, 2)) - Log10(LimitVal1(i, 0, 1)))
                            y2 = Log10(1000 * LimitVal1(i, 1, 2)) - y1 * Log10(LimitVal1(i, 0, 2))
                            de = y1 * Log10(delta) + y2
                            de = 0.001 * (10 ^ de)
                            If v < de Then
                                hyoka = i
                                Exit For
                            End If
                        Next i
                    Else
                        For i = 0 To 3
                            ' Slope -1 keeps fv·v constant: curve 0 at fv = 1.5 gives 0.028 × 2 /
                            ' 1.5 ≈ 0.0373.
                            y1 = -1
                            y2 = Log10(1000 * LimitVal1(i, 1, 1)) + Log10(LimitVal1(i, 0, 1))
                            de = y1 * Log10(delta) + y2
                            de = 0.001 * (10 ^ de)
                            If v < de Then
                                hyoka = i
                                Exit For
                            End If
                        Next
                    End If
                End If
            Else
                ' The second index needs fv of at least 3. Above 8 the limit is flat, and from 3
                ' to 8 it is the log-log line between points 1 and 2.
                If delta < 3 Then
                    err_200("振動数が3を下回っています", 0)
                    Exit Function
                Else
                    If delta > LimitVal2(0, 0, 2) Then
                        For i = 0 To 4
                            If v < LimitVal2(i, 1, 2) Then
                                hyoka = i
                                Exit For
                            End If
                        Next
                    Else
                        For i = 0 To 4
                            y1 = Log10(1000 * LimitVal2(i, 1, 2)) - Log10(1000 * LimitVal2(i, 1, 1))
                            y1 = y1 / (Log10(LimitVal2(i, 0, 2)) - Log10(LimitVal2(i, 0, 1)))
                            y2 = Log10(1000 * LimitVal2(i, 1, 2)) - y1 * Log10(LimitVal2(i, 0, 2))
                            de = y1 * Log10(delta) + y2
                            de = 0.001 * (10 ^ de)
                            If v < de Then
                                hyoka = i
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            resf(0) = vur
            resf(1) = r5
            resf(2) = delta
            resf(3) = disp * cr
            resf(4) = cr
            resf(5) = disp
            ' dati(0) chooses the target: dati(1) for the first index and dati(2) for the second.
            ' With dati(1) = 1, hyoka 0 or 1 passes and hyoka 2 fails. The display, print and
            ' export code test resf(6) as greater than 1.
            If hyoka <= dati(1 + dati(0)) Then resf(6) = 1.1

            ret = 1

        End If

        slab_150 = ret

    End Function

    ''' <summary>
    ''' cosh, sinh and tanh are built from powers of e as (e^t ± e^-t) / 2 and their ratio. GetAlpha
    ''' calls cosh and tanh.
    ''' </summary>
    Private Function cosh(ByVal t As Double) As Double

        cosh = (Exp(1) ^ t + Exp(1) ^ (-t)) / 2

    End Function

    Private Function sinh(ByVal t As Double) As Double

        sinh = (Exp(1) ^ t - Exp(1) ^ (-t)) / 2

    End Function

    Private Function tanh(ByVal t As Double) As Double

        tanh = (Exp(1) ^ t - Exp(1) ^ (-t)) / _
            (Exp(1) ^ t + Exp(1) ^ (-t))

    End Function

    ''' <summary>
    ''' Sums ten odd terms, n = 1, 3, ..., 19, of (tanh(nπλ/2) − (nπλ/2) / cosh²(nπλ/2)) / n³ for
    ''' the side ratio λ, then divides by a fixed constant. The 1/n³ factor makes later terms small;
    ''' at n = 19 it is below 1/6800.
    ''' </summary>
    Private Function GetAlpha(ByVal ramda As Double) As Double

        Dim r1, r2, r3, r4, ramda_n As Double
        Dim i As Integer

        r1 = 0
        ramda_n = 1

        For i = 1 To 10
            r2 = ramda_n * PI * ramda / 2
            r3 = cosh(r2)
            r4 = (tanh(r2) - r2 / r3 / r3) / (ramda_n * ramda_n * ramda_n)
            r1 = r1 + r4
            ramda_n = ramda_n + 2
        Next
        GetAlpha = r1 / 62.01255853756931

    End Function

    ''' <summary>
    ''' Interpolates a factor from two 21-point rows indexed by tf in steps of 0.1. Row 0 applies at
    ''' damping 0 and row 1 at damping 0.1. It interpolates linearly along tf first, then along h.
    ''' For tf = 0.25 and h = 0.05, i = 2, row 0 gives 0.9355, row 1 gives 0.8095 and the result is
    ''' 0.8725.
    ''' </summary>
    Private Function GetDelta(ByVal tf As Double, ByVal h As Double) As Double

        Dim tf_053, tf_102 As Double
        Dim tf_hanni(,) As Double
        Dim i As Integer

        ' With 22 columns, index 21 stays zero. It is read only when tf is exactly 2, where its
        ' weight (tf - 0.1·20) × 10 is 0.
        ReDim tf_hanni(3 - 1, 22 - 1)

        tf_hanni(0, 0) = 1
        tf_hanni(0, 1) = 0.981
        tf_hanni(0, 2) = 0.957
        tf_hanni(0, 3) = 0.914
        tf_hanni(0, 4) = 0.851
        tf_hanni(0, 5) = 0.775
        tf_hanni(0, 6) = 0.702
        tf_hanni(0, 7) = 0.62
        tf_hanni(0, 8) = 0.556
        tf_hanni(0, 9) = 0.486
        tf_hanni(0, 10) = 0.431
        tf_hanni(0, 11) = 0.382
        tf_hanni(0, 12) = 0.343
        tf_hanni(0, 13) = 0.303
        tf_hanni(0, 14) = 0.273
        tf_hanni(0, 15) = 0.246
        tf_hanni(0, 16) = 0.224
        tf_hanni(0, 17) = 0.2
        tf_hanni(0, 18) = 0.182
        tf_hanni(0, 19) = 0.161
        tf_hanni(0, 20) = 0.142
        tf_hanni(1, 0) = 0.86
        tf_hanni(1, 1) = 0.854
        tf_hanni(1, 2) = 0.829
        tf_hanni(1, 3) = 0.79
        tf_hanni(1, 4) = 0.732
        tf_hanni(1, 5) = 0.668
        tf_hanni(1, 6) = 0.601
        tf_hanni(1, 7) = 0.531
        tf_hanni(1, 8) = 0.483
        tf_hanni(1, 9) = 0.425
        tf_hanni(1, 10) = 0.376
        tf_hanni(1, 11) = 0.34
        tf_hanni(1, 12) = 0.303
        tf_hanni(1, 13) = 0.27
        tf_hanni(1, 14) = 0.243
        tf_hanni(1, 15) = 0.221
        tf_hanni(1, 16) = 0.197
        tf_hanni(1, 17) = 0.182
        tf_hanni(1, 18) = 0.164
        tf_hanni(1, 19) = 0.155
        tf_hanni(1, 20) = 0.148

        ' Int truncates, so column i is the table point at or below tf. slab_150 keeps tf above 0
        ' and at most 2.
        i = Int(10 * tf)
        tf_053 = tf_hanni(0, i) + (tf_hanni(0, i + 1) - tf_hanni(0, i)) * (tf - 0.1 * i) * 10
        tf_102 = tf_hanni(1, i) + (tf_hanni(1, i + 1) - tf_hanni(1, i)) * (tf - 0.1 * i) * 10
        GetDelta = tf_053 + (tf_102 - tf_053) * h * 10

    End Function

    ''' <summary>
    ''' Base-10 logarithm through natural logarithms. Under Math.Log, zero gives negative infinity
    ''' and a negative value gives NaN.
    ''' </summary>
    Private Function Log10(ByVal x As Double) As Double

        Log10 = Log(x) / Log(10)

    End Function

    ''' <summary>
    ''' Velocity tested against the limit curves. For h = 16 and d = 0.1 it gives 0.001, the point
    ''' the charts use to anchor the 0.1 displacement line.
    ''' </summary>
    Private Function GetV(ByVal h As Double, ByVal d As Double) As Double

        GetV = 0.000625 * h * d

    End Function

    ''' <summary>
    ''' Stores record n, first running slab_150 unless flag is nonzero, and returns 0 without
    ''' writing if that calculation fails. Arrays are references, so the caller's resf is filled
    ''' even though it is passed ByVal. The write order (title, 15 Singles, 10 Shorts, 15 Doubles)
    ''' must match slab_ref.
    ''' </summary>
    Public Function slab_170(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByVal title As String, ByVal n As Integer, _
        Optional ByVal flag As Integer = 0) As Integer

        Dim i As Integer
        Dim y As Short

        slab_170 = 0

        If flag = 0 AndAlso slab_150(datf, dati, resf) = 0 Then

            Exit Function

        End If

        ' File number 1 is fixed, so no other file may hold that number during this call. slab_190
        ' therefore writes its XML to number 2 while slab_ref uses number 1.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        title_fil(title, 0, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FilePut(1, datf(i))
        Next

        For i = 0 To Sn
            ' Each dati value is narrowed to Short. Under Option Strict Off, a value outside
            ' -32768 to 32767 raises an overflow here.
            y = dati(i)
            FilePut(1, y)
        Next

        For i = 0 To Rn
            FilePut(1, resf(i))
        Next

        FileClose(1)

        slab_170 = 1

    End Function

    ''' <summary>
    ''' Reads record n into the caller's arrays in exactly the order slab_170 wrote it, widening
    ''' each stored Short back into dati. It returns 1 once the reads finish.
    ''' </summary>
    Public Function slab_ref(ByRef datf() As Single, ByRef dati() As Integer, _
        ByRef resf() As Double, ByRef title As String, ByVal n As Integer) As Integer

        Dim i As Integer
        Dim y As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next

        For i = 0 To Sn
            FileGet(1, y)
            dati(i) = y
        Next

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next

        FileClose(1)

        slab_ref = 1

    End Function

    ''' <summary>
    ''' The defaults are damping 0.05, increase factor 1, strength 21, unit weight 24 and the first
    ''' index. The targets are dati(1) = 1 and dati(2) = 3, which the report shows as coefficient 2
    ''' and level V-70.
    ''' </summary>
    Public Sub slab_init(ByRef datf() As Single, ByRef dati() As Integer, _
        ByRef resf() As Double, ByRef title As String)

        Dim i As Integer

        For i = 0 To Dn
            datf(i) = 0
        Next
        datf(5) = 0.05
        datf(7) = 1
        datf(8) = 21
        datf(9) = 24

        For i = 0 To Sn
            dati(i) = 0
        Next
        dati(1) = 1
        dati(2) = 3

        For i = 0 To Rn
            resf(i) = 0
        Next

        title = ""

    End Sub

    ''' <summary>
    ''' Formats results for the screen and sets dsp_flag(5) when the target is not met. A record
    ''' whose first four results are all below 0.001 counts as never calculated, so every string
    ''' stays empty and every flag stays 0. The two displacement strings are filled only in computed
    ''' mode.
    ''' </summary>
    Public Sub slab_dsp(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)

        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next

        If resf(0) < 0.001 And resf(1) < 0.001 And _
            resf(2) < 0.001 And resf(3) < 0.001 Then
            Exit Sub
        End If

        m_dsp(0) = Format(resf(0), "########0.00")
        m_dsp(1) = Format(resf(1), "########0.00")
        m_dsp(2) = Format(resf(2), "########0.0")

        If dati(5) = 0 Then
            m_dsp(3) = Format(resf(3), "########0.0")
            m_dsp(4) = Format(resf(5), "########0.0")
        End If

        If resf(6) > 1 Then
            m_dsp(5) = "目標性能が確保されている"
        Else
            dsp_flag(5) = 1
            m_dsp(5) = "目標性能が確保されていない"
        End If

    End Sub

    ''' <summary>
    ''' Draws the screen chart. It shows a log-log grid of frequency 1 to 100 against velocity 0.001
    ''' to 1, lines of constant displacement and constant acceleration, the limit curves chosen by
    ''' dati(0), a legend and the record's point. Nothing is drawn while the total mass resf(0) is
    ''' below 0.1.
    ''' </summary>
    Public Sub slab_draw(ByVal g As Graphics, ByVal dati() As Integer, ByVal resf() As Double)

        Dim lvl As Double
        Dim font1, font2 As Font
        Dim i, j As Integer
        Dim lgx(9) As Single
        Dim x1, x2, y1, y2 As Single
        Dim x3, x4, y3, y4 As Single
        Dim Val_n As Integer

        If resf(0) < 0.1 Then Exit Sub

        font1 = New Font("MS UI Gothic", 8)
        font2 = New Font("MS UI Gothic", 8, FontStyle.Bold)

        ' GetX and GetY read this origin, so it has to be set before any coordinate below is
        ' converted.
        OriginX = MARGIN_X
        OriginY = PIC_HEIGHT - MARGIN_Y

        Dim ofs1 As Single = font1.Height / 2
        ' lgx(i - 1) holds log10(i) for i = 2 to 10, so lgx(9) = 1 is a full decade.
        For i = 2 To 10
            lgx(i - 1) = Log10(i)
        Next

        y1 = OriginY + MARGIN_TEXT
        Nprint0(g, font1, OriginX, y1, "1", 0)

        For i = 2 To 10
            For j = 0 To 1
                ' The literals 212 and 318 are pr_unit1 times 2 and 3; changing pr_unit1
                ' alone would misalign the grid and the curves. i Mod 5 labels only the 5× and 10×
                ' lines of each decade.
                x1 = OriginX + j * pr_unit1 + pr_unit1 * lgx(i - 1)
                Nline(g, x1, OriginY - 318, x1, OriginY, 8, 0, 1)
                If i Mod 5 = 0 Then
                    Val_n = i * 10 ^ j
                    Nprint0(g, font1, x1, y1, CStr(Val_n), 0)
                End If
            Next
        Next

        x1 = OriginX - 5 * ofs1
        Nprint0(g, font1, x1, OriginY - font1.Height / 2, "0.001", 0)

        ' Horizontal lines sit at 2 to 10, 20 to 100 and 200 to 1000 thousandths. Only multiples
        ' of 5 and 10 get labels; for example, i = 5 and j = 1 is labelled 0.050.
        For i = 2 To 10
            For j = 0 To 2
                y1 = OriginY - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                Nline(g, OriginX, y1, OriginX + 212, y1, 8, 0, 1)
                If i Mod 5 = 0 Then
                    Val_n = i * 10 ^ j
                    Nprint0(g, font1, x1, y1 - font1.Height / 2, Format(0.001 * Val_n, "0.000"), 0)
                End If
            Next
        Next

        ' Constant-displacement lines have slope +1. GetV gives 0.001 at 16 Hz and 0.00625 at 100
        ' Hz for d = 0.1, so this first line runs from the bottom at 16 Hz to the right edge and
        ' is labelled 0.1.
        x1 = GetX(16)
        y1 = GetY(0.00625)
        x3 = x1
        y3 = OriginY
        x4 = OriginX + 212
        y4 = y1
        Nline(g, x3, y3, x4, y4, 2, 0, 1)
        Nprint0(g, font1, x4 + 4, y4 - font1.Height / 2, "0.1", 2)

        ' Each later line, for d = 0.1·i·10^j, is the first line shifted up and left by
        ' log10(i·10^j) decades. A start left of the plot slides along its line to the left edge,
        ' and an end above the plot slides to the top edge. Only ends on the right edge are
        ' labelled. x4 and y3 keep their edge values while no clipping applies.
        For j = 0 To 3
            For i = 2 To 10
                x2 = x1 - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                y2 = y1 - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                x3 = x2
                y4 = y2
                If x2 < OriginX Then
                    x3 = OriginX
                    y3 = OriginY - (OriginX - x2)
                End If
                If y2 < OriginY - 318 Then
                    x4 = OriginX + 212 - (OriginY - 318 - y2)
                    y4 = OriginY - 318
                Else
                    If i Mod 5 = 0 Then
                        Val_n = i * 10 ^ j
                        Nprint0(g, font1, x4 + 4, y4 - font1.Height / 2, Format(0.1 * Val_n, "#0.0"), 2)
                    End If
                End If
                Nline(g, x3, y3, x4, y4, 2, 0, 1)
            Next
        Next
        x4 = OriginX + 212
        y3 = OriginY
        ' Displacements from 0.09 down to 0.02 lie right of the first line. They are drawn from
        ' the bottom to the right edge until a start point passes that edge.
        For i = 10 To 2 Step -1
            x3 = x1 + pr_unit1 - pr_unit1 * lgx(i - 1)
            y4 = y1 + pr_unit1 - pr_unit1 * lgx(i - 1)
            If x3 > OriginX + 212 Then Exit For
            Nline(g, x3, y3, x4, y4, 2, 0, 1)
        Next

        ' Constant-acceleration lines have slope -1, and the first one runs from the bottom at 16
        ' Hz to the left edge at 0.016. The loop shifts it up and right. Starts past the right
        ' edge slide onto that edge, and ends above the plot slide onto the top, where they are
        ' labelled i·10^j/10. Once a start is itself above the plot, the remaining lines of that
        ' decade are skipped, because y3 keeps the clipped start.
        x1 = GetX(16)
        y1 = GetY(0.016)
        x3 = x1
        y3 = OriginY
        x4 = OriginX
        y4 = y1
        Nline(g, x3, y3, x4, y4, 11, 0, 1)
        For j = 0 To 3
            For i = 2 To 10
                x2 = x1 + j * pr_unit1 + pr_unit1 * lgx(i - 1)
                y2 = y1 - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                x3 = x2
                y4 = y2
                If x2 > OriginX + 212 Then
                    x3 = OriginX + 212
                    y3 = OriginY - (x2 - OriginX - 212)
                End If
                If y3 < OriginY - 318 Then Exit For
                If y2 < OriginY - 318 Then
                    x4 = OriginX + (OriginY - 318 - y2)
                    y4 = OriginY - 318
                    If i Mod 5 = 0 Then
                        Val_n = i * 10 ^ j / 10
                        Nprint0(g, font1, x4 - 2 * ofs1, y4 - font1.Height - 2, CStr(Val_n), 11)
                    End If
                End If
                Nline(g, x3, y3, x4, y4, 11, 0, 1)
            Next
        Next
        ' Smaller accelerations lie below and to the left of the first line. They are drawn from
        ' the bottom to the left edge until a start point passes that edge.
        x4 = OriginX
        y3 = OriginY
        For i = 10 To 2 Step -1
            x3 = x1 - pr_unit1 * (1 - lgx(i - 1))
            y4 = y1 + pr_unit1 * (1 - lgx(i - 1))
            If x3 < OriginX Then Exit For
            Nline(g, x3, y3, x4, y4, 11, 0, 1)
        Next

        Nbox(g, OriginX, OriginY - 318, OriginX + 212, OriginY, 0)
        Nprint0(g, font1, OriginX + pr_unit1 - 4 * ofs1, OriginY + font1.Height + 4, "振動数（Hz）", 0)
        Nprint0(g, font1, OriginX + pr_unit1 - 6 * ofs1, OriginY - 318 - 2 * font1.Height - 4, "加速度（cm/s/s）", 11)
        y1 = OriginY - 148.4#
        Nprint0(g, font1, OriginX - 6 * ofs1 - font1.Height, y1 - font1.Height, "速度", 0)
        Nprint0(g, font1, OriginX - 7 * ofs1 - font1.Height, y1, "（cm/s）", 0)
        y1 = OriginY - 127.2#
        Nprint0(g, font1, OriginX + 212 + 3 * ofs1, y1 - font1.Height, "変位", 2)
        Nprint0(g, font1, OriginX + 212 + 2 * ofs1, y1, "（μm）", 2)

        ' Point 0 of each LimitVal1 curve gets the velocity at 1 Hz on the slope -1 segment
        ' through point 1. That is twice point 1's limit, so curve 0 gets 0.056. slab_150 never
        ' reads point 0.
        If dati(0) = 0 Then

            For j = 0 To 3
                lvl = Log10(1000 * LimitVal1(j, 1, 1)) + Log10(LimitVal1(j, 0, 1))
                LimitVal1(j, 1, 0) = 0.001 * (10 ^ lvl)
            Next

            For j = 0 To 3
                x1 = GetX(LimitVal1(j, 0, 0))
                y1 = GetY(LimitVal1(j, 1, 0))
                For i = 1 To 3
                    x2 = GetX(LimitVal1(j, 0, i))
                    y2 = GetY(LimitVal1(j, 1, i))
                    Nline(g, x1, y1, x2, y2, 12, 0, 1)
                    x1 = x2
                    y1 = y2
                Next
                ' Each curve is labelled at its 80 Hz end with 2^j, giving 1, 2, 4 and 8 from the
                ' lowest curve up.
                Nprint0(g, font2, x2 + 2, y2 - font1.Height / 2, CStr(2 ^ j), 12)
            Next

            x1 = OriginX
            x2 = OriginX + 5 * ofs1
            y1 = OriginY + font1.Height * 3 + 4
            y2 = y1
            Nline(g, x1, y1, x2, y2, 12, 0, 1)
            Nprint0(g, font1, x2 + ofs1, y2 - font1.Height / 2, "環境係数（下から1・2・4・8）", 12)
            y2 = y2 + font1.Height + 2
            Nprint0(g, font1, x2 + ofs1, y2 - font1.Height / 2, "設計対象", 12)
            NcircleFill(g, (x1 + x2) / 2, y2, 3, 12)

        Else

            ' These curves start at point 1 (3 Hz) and are labelled V-10 to V-90 in steps of 20,
            ' matching the level 10 + 20·dati(2) in the report.
            Val_n = 10
            For j = 0 To 4
                x1 = GetX(LimitVal2(j, 0, 1))
                y1 = GetY(LimitVal2(j, 1, 1))
                For i = 2 To 3
                    x2 = GetX(LimitVal2(j, 0, i))
                    y2 = GetY(LimitVal2(j, 1, i))
                    Nline(g, x1, y1, x2, y2, 12, 0, 1)
                    x1 = x2
                    y1 = y2
                Next
                Nprint0(g, font2, x2 + ofs1 + 2, y2 - font1.Height / 2, "V-" & CStr(Val_n), 12)
                Val_n = Val_n + 20
            Next

            x1 = OriginX
            x2 = OriginX + 5 * ofs1
            y1 = OriginY + font1.Height * 3 + 4
            y2 = y1
            Nline(g, x1, y1, x2, y2, 12, 0, 1)
            Nprint0(g, font1, x2 + ofs1, y2 - font1.Height / 2, "評価レベル（下からV-10・30・50・70・90）", 12)
            y2 = y2 + font1.Height + 2
            Nprint0(g, font1, x2 + ofs1, y2 - font1.Height / 2, "設計対象", 12)
            NcircleFill(g, (x1 + x2) / 2, y2, 3, 12)

        End If

        ' The point uses the same frequency and displacement as slab_150's check, so it sits
        ' exactly where the record was tested against the curves.
        DrawPoint(g, resf(2), resf(5))
        font1.Dispose()
        font2.Dispose()

    End Sub

    ''' <summary>
    ''' GetX(16) = OriginX + 106 × 1.204 ≈ OriginX + 127.6.
    ''' </summary>
    Private Function GetX(ByVal hz As Double) As Single

        GetX = OriginX + pr_unit1 * Log10(hz)

    End Function

    ''' <summary>
    ''' Puts 0.001 at OriginY and 1 at 318 units above it; GetY(0.00625) ≈ OriginY - 84.4.
    ''' </summary>
    Private Function GetY(ByVal v As Double) As Single

        GetY = OriginY - pr_unit1 * Log10(1000 * v)

    End Function

    Private Sub DrawPoint(ByVal g As Graphics, ByVal h As Double, ByVal d As Double)

        Dim v As Double
        Dim x, y As Single

        v = GetV(h, d)

        x = GetX(h)
        y = GetY(v)

        NcircleFill(g, x, y, POINT_RAD, 12)

    End Sub
    ''' <summary>
    ''' Prints one page starting at record pr_data_count. It returns the index to resume from, or 0
    ''' when all chosen records are done or a read fails. When pr_some_data is 1, only records with
    ''' onoff(i) = 1 print. After pr_yn records the page ends if pr_xn is 1 or a second block is
    ''' already in use. Otherwise one more block starts, so a page holds at most 2 × pr_yn records.
    ''' </summary>
    Public Function slab_180(ByVal g As Graphics) As Integer

        Dim i, j, k As Integer
        Dim spc_val As Integer
        Dim datf(14) As Single
        Dim dati(9) As Integer
        Dim resf(14) As Double

        Dim name1 As String

        i = pr_page_count
        j = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        ' i is the page number here and becomes the record index below. Only page 1 prints the
        ' caption.
        pr_page(g, i)
        If i = 1 Then pr_caption_print(g)

        Dim line_count As Integer
        Dim next_page As Integer
        Dim end_data As Integer

        line_count = 0
        next_page = 0

        ' end_data is the last index to print: counter, or the highest selected index when only
        ' some records are chosen.
        If pr_some_data = 0 Then
            end_data = SRC6Mod.counter
        Else
            end_data = 0
            For i = 1 To SRC6Mod.counter
                If onoff(i) = 1 Then end_data = i
            Next
        End If
        For i = j To end_data
            spc_val = 1
            If pr_some_data = 1 Then spc_val = SRC6Mod.onoff(i)
            If spc_val Then

                If slab_ref(datf, dati, resf, name1, i) > 0 Then

                    slab_181(g, datf, dati, resf, name1)
                    line_count = line_count + 1

                    ' The last record never triggers a break, because i < end_data is false for
                    ' it.
                    If i < end_data And line_count = pr_yn Then
                        line_count = 0
                        If SRC6Mod.pr_xn = 1 Or next_page = 1 Then
                            Return i + 1
                        End If
                        next_page = 1
                    End If

                    SRC6Mod.pr_set_info(next_page, line_count)

                Else

                    Return 0

                End If

            End If

        Next

        Return 0

    End Function

    ''' <summary>
    ''' Prints one record's text block (inputs, index used, results and the pass or fail line)
    ''' inside a box pr_yw lines tall. It then moves the cursor 20 characters right and 12 lines
    ''' down and calls slab_182 for the chart.
    ''' </summary>
    Public Sub slab_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByVal title As String)

        Dim str_t As String
        Dim str_out As String
        Dim printFont As Font = New Font(pr_font_name, CSng(pr_font_size1))
        Dim i As Integer
        Dim level As Integer

        pr_scale_x = 1
        pr_scale_y = 1
        pr_yw = CInt(13 + (60 * chrx + 8 * chry) / line_h)

        pr_title_print(g, title, 0)

        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        Dim y_ofs As Single
        y_ofs = 12

        pr_print1(g, printFont, 1, 2, "計算条件")

        str_out = "Lx = " + Format(datf(0), "##0.00")
        str_out = str_out + ", Ly = " + Format(datf(1), "##0.00")
        str_out = str_out + ", t = " + Format(datf(2), "####0")
        str_out = str_out + ", コンクリート Fc" + Format(datf(8), "####0")
        str_out = str_out + " ( 単位重量 " + Format(datf(9), "####0.0") + " )"

        pr_print1(g, printFont, 1, y_ofs, str_out)

        ' Impact inputs are printed only in computed mode. A direct-input record instead carries a
        ' direct-input marker on the displacement line.
        If dati(5) = 0 Then

            str_out = "衝撃力 V0(N･s) = " + Format(datf(3), "##0.00")
            str_out = str_out + ", 作用時間 t0(s) = " + Format(datf(4), "##0.00")
            str_out = str_out + ", 減衰定数 h = " + Format(datf(5), "##0.00")
            pr_print1(g, printFont, 2, y_ofs, str_out)

        End If

        str_out = "性能評価の指標  "
        If dati(0) = 0 Then
            str_out = str_out + "日本建築学会「鉄筋コンクリート構造計算規準・同解説」による"
        Else
            str_out = str_out + "日本建築学会「建築物の振動に関する居住性能評価指針」による"
        End If
        pr_print1(g, printFont, 3, 2, str_out)

        pr_print1(g, printFont, 4, 2, "計算結果")

        str_out = "全質量 M(kg) = " + Format(resf(0), "#####0.00")
        str_out = str_out + ", 有効質量 Me(kg) = " + Format(resf(1), "#####0.00")
        pr_print1(g, printFont, 4, y_ofs, str_out)

        str_out = "固有振動数 fv(Hz) = " + Format(resf(2), "#####0.00")
        str_out = str_out + " ( 固有振動数の増大率 " + Format(datf(7), "#####0.00") + " )"
        pr_print1(g, printFont, 5, y_ofs, str_out)

        str_out = "変位振幅(μ) = " + Format(resf(3), "#####0.00")
        If dati(5) = 0 Then
            str_out = str_out + ", 変位振幅の実効値(μ) = " + Format(resf(5), "#####0.00")
            str_out = str_out + " ( Cr = " + Format(resf(4), "#####0.00") + " )"
        Else
            str_out = str_out + " ( 直接入力 )"
        End If
        pr_print1(g, printFont, 6, y_ofs, str_out)

        ' The first index shows its target as 2^dati(1), so 1 gives 2. The second shows V-(10 +
        ' 20·dati(2)), so 3 gives V-70.
        If dati(0) = 0 Then
            level = CInt(2 ^ dati(1))
            str_out = "環境係数 " + CStr(level)
        Else
            level = 10 + 20 * dati(2)
            str_out = "レベル V-" + CStr(level)
        End If
        If resf(6) > 1 Then
            str_out = str_out + " が確保されている"
        Else
            str_out = str_out + " が確保されていない"
        End If
        pr_print2(g, printFont, 7, 2, "性能検証", y_ofs, str_out)
        printFont.Dispose()

        cur_x = cur_x + 20 * chrx
        cur_y = cur_y + 12 * line_h

        slab_182(g, dati, resf)

    End Sub

    ''' <summary>
    ''' Print version of slab_draw, with the same grid, diagonals, limit curves and point. The
    ''' origin is (0, 318), so the top edge is at 0. pr_scale_x maps 100 units to 20 character
    ''' widths, which makes the 212-unit plot about 42 characters wide.
    ''' </summary>
    Private Sub slab_182(ByVal g As Graphics, ByVal dati() As Integer, ByVal resf() As Double)

        Dim lvl As Double
        Dim font1, font2 As Font
        Dim i, j As Integer
        Dim lgx(9) As Single
        Dim x1, x2, y1, y2 As Single
        Dim x3, x4, y3, y4 As Single
        Dim Val_n, spc As Integer
        Dim str_out As String
        Dim dot, dotx, doty As Single

        font1 = New Font(pr_font_name, CSng(pr_font_size1))
        font2 = New Font(pr_font_name, CSng(pr_font_size1), FontStyle.Bold)

        pr_scale_x = 20 * chrx / pr_pr_unit1
        pr_scale_y = pr_scale_x

        dot = chrx
        doty = chry
        spc = 0

        ' Overwrites the origin shared with GetX and GetY; slab_draw resets it before drawing on
        ' screen.
        OriginX = 0
        OriginY = 318

        For i = 2 To 10
            lgx(i - 1) = Log10(i)
        Next

        y1 = CSng(OriginY + doty / 4)
        pr_print0(g, font1, 0, y1, "1")

        For i = 2 To 10
            For j = 0 To 1
                x1 = j * pr_unit1 + pr_unit1 * lgx(i - 1)
                pr_line(g, x1, 318, x1, 0, 0, spc)
                If i Mod 5 = 0 Then
                    Val_n = CInt(i * 10 ^ j)
                    pr_print0(g, font1, x1 - dot, y1, CStr(Val_n))
                End If
            Next
        Next

        x1 = -6 * dot
        For i = 2 To 10
            For j = 0 To 2
                y1 = 318 - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                pr_line(g, 0, y1, 212, y1, 0, spc)
                If i Mod 5 = 0 Then
                    Val_n = CInt(i * 10 ^ j)
                    str_out = Format(0.001 * Val_n, "0.000")
                    pr_print0(g, font1, x1, y1 - doty / 2, str_out)
                End If
            Next
        Next

        x1 = GetX(16)
        y1 = GetY(0.00625)
        x3 = x1
        y3 = OriginY
        x4 = OriginX + 212
        y4 = y1
        pr_line(g, x3, y3, x4, y4, 0, spc)
        pr_print0(g, font1, x4 + 2 * dot, y4 - doty / 2, "0.1")
        For j = 0 To 3
            For i = 2 To 10
                x2 = x1 - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                y2 = y1 - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                x3 = x2
                y4 = y2
                If x2 < OriginX Then
                    x3 = OriginX
                    y3 = OriginY - (OriginX - x2)
                End If
                If y2 < OriginY - 318 Then
                    x4 = OriginX + 212 - (OriginY - 318 - y2)
                    y4 = OriginY - 318
                Else
                    If i Mod 5 = 0 Then
                        Val_n = CInt(i * 10 ^ j)
                        str_out = Format(0.1 * Val_n, "#0.0")
                        ' Right-aligns labels to four characters, so "0.5" is shifted one
                        ' character width more than "50.0".
                        pr_print0(g, font1, x4 + dot + (4 - Len(str_out)) * dot, _
                            y4 - doty / 2, str_out)
                    End If
                End If
                pr_line(g, x3, y3, x4, y4, 0, spc)
            Next
        Next
        x4 = OriginX + 212
        y3 = OriginY
        For i = 10 To 2 Step -1
            x3 = x1 + pr_unit1 - pr_unit1 * lgx(i - 1)
            y4 = y1 + pr_unit1 - pr_unit1 * lgx(i - 1)
            If x3 > OriginX + 212 Then Exit For
            pr_line(g, x3, y3, x4, y4, 0, spc)
        Next

        x1 = GetX(16)
        y1 = GetY(0.016)
        x3 = x1
        y3 = OriginY
        x4 = OriginX
        y4 = y1
        pr_line(g, x3, y3, x4, y4, 0, spc)
        For j = 0 To 3
            For i = 2 To 10
                x2 = x1 + j * pr_unit1 + pr_unit1 * lgx(i - 1)
                y2 = y1 - j * pr_unit1 - pr_unit1 * lgx(i - 1)
                x3 = x2
                y4 = y2
                If x2 > OriginX + 212 Then
                    x3 = OriginX + 212
                    y3 = OriginY - (x2 - OriginX - 212)
                End If
                If y3 < OriginY - 318 Then Exit For
                If y2 < OriginY - 318 Then
                    x4 = OriginX + (OriginY - 318 - y2)
                    y4 = OriginY - 318
                    If i Mod 5 = 0 Then
                        Val_n = CInt(i * 10 ^ j / 10)
                        pr_print0(g, font1, x4 - 2 * dot, y4 - doty - doty / 4, CStr(Val_n))
                    End If
                End If
                pr_line(g, x3, y3, x4, y4, 0, spc)
            Next
        Next
        x4 = OriginX
        y3 = OriginY
        For i = 10 To 2 Step -1
            x3 = x1 - pr_unit1 * (1 - lgx(i - 1))
            y4 = y1 + pr_unit1 * (1 - lgx(i - 1))
            If x3 < OriginX Then Exit For
            pr_line(g, x3, y3, x4, y4, 0, spc)
        Next

        ' Limit curves are drawn with spc = 4 instead of the 0 used for the grid, diagonals and
        ' axes.
        spc = 4

        If dati(0) = 0 Then

            ' Recomputes point 0 as slab_draw does, so printing does not depend on the screen
            ' chart having been drawn.
            For j = 0 To 3
                lvl = Log10(1000 * LimitVal1(j, 1, 1)) + Log10(LimitVal1(j, 0, 1))
                LimitVal1(j, 1, 0) = 0.001 * (10 ^ lvl)
            Next

            For j = 0 To 3
                x2 = GetX(LimitVal1(j, 0, 0))
                y2 = GetY(LimitVal1(j, 1, 0))
                For i = 1 To 3
                    x1 = GetX(LimitVal1(j, 0, i))
                    y1 = GetY(LimitVal1(j, 1, i))
                    pr_line(g, x2, y2, x1, y1, 0, spc)
                    x2 = x1 : y2 = y1
                Next
                pr_print0(g, font2, x1 + dot, y1 - doty / 2, CStr(2 ^ j))
            Next

        Else

            Val_n = 10

            For j = 0 To 4
                x2 = GetX(LimitVal2(j, 0, 1))
                y2 = GetY(LimitVal2(j, 1, 1))
                For i = 2 To 3
                    x1 = GetX(LimitVal2(j, 0, i))
                    y1 = GetY(LimitVal2(j, 1, i))
                    pr_line(g, x2, y2, x1, y1, 0, spc)
                    x2 = x1 : y2 = y1
                Next
                pr_print0(g, font2, x1 + dot, y1 - doty / 2, "V-" & CStr(Val_n))
                Val_n = Val_n + 20
            Next

        End If

        spc = 0

        pr_line(g, 0, 318, 212, 318, 0, spc)
        pr_line(g, 0, 0, 0, 318, 0, spc)
        pr_print0(g, font1, OriginX + pr_unit1 - 4 * dot, OriginY + 2 * doty, "振動数 (Hz)")
        pr_print0(g, font1, OriginX + pr_unit1 - 4 * dot, OriginY - 318 - 3 * doty, "加速度 (cm/s/s)")

        y1 = OriginY - 148.4#
        pr_print0(g, font1, OriginX - 14 * dot, y1 - doty, "速度 (cm/s)")
        y1 = OriginY - 127.2#
        pr_print0(g, font1, OriginX + 212 + 5 * dot, y1 - doty, "変位 (μm)")
        font1.Dispose()
        font2.Dispose()

        slab_183(g, resf(2), resf(5))

    End Sub

    ''' <summary>
    ''' Plots the record's point with a radius of half a character width, at the position slab_150
    ''' tested.
    ''' </summary>
    Private Sub slab_183(ByVal g As Graphics, ByVal h As Double, ByVal d As Double)

        Dim v As Double
        Dim x, y As Single

        v = GetV(h, d)

        x = GetX(h)
        y = GetY(v)

        pr_circle_fill(g, x, y, 0.5 * chrx)

    End Sub

    ''' <summary>
    ''' Exports every record in the work file as a Record element under the configured root. It then
    ''' optionally converts the XML to HTML, using either the job's sample stylesheet from xsl_path
    ''' or a user-chosen one. If the sample stylesheet is missing, a message is shown and the
    ''' transform is skipped, but the XML file has already been written.
    ''' </summary>
    Public Sub slab_190(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByVal title As String)

        Dim i As Integer
        Dim file_nam, file_nam1, root_name As String
        Dim xslfile As String

        file_nam = XmlMod.XmlFileName
        root_name = XmlMod.XmlRootName

        FileOpen(2, file_nam, OpenMode.Output)

        PutDeclare()
        PutTagOpen(root_name, "", -1)

        For i = 1 To SRC6Mod.counter

            If slab_ref(datf, dati, resf, title, i) > 0 Then

                PutTagOpen("Record", "", 0)
                slab_191(datf, dati, resf, title)
                PutTagClose("Record", 0)

            End If

        Next
        PutTagClose(root_name, -1)

        FileClose(2)

        If XmlMod.bMakeHtm Then

            file_nam1 = XmlMod.HtmFileName

            If XmlMod.bSampleXsl Then

                ' For job_id 3 this is Sample_P03.Xsl.
                Dim sampleName As String = "Sample_P" + Format(job_id, "00") + ".Xsl"
                xslfile = xsl_path + "\" + sampleName

                If Not System.IO.File.Exists(xslfile) Then
                    err_200("スタイルシート " & sampleName & " が見つかりません", 0)
                    Exit Sub
                End If

            Else
                xslfile = XmlMod.XslFileName
            End If

            ExportHtm(file_nam, xslfile, file_nam1)
        End If

    End Sub

    ''' <summary>
    ''' Writes one record's elements. The unit weight goes into a property built by MakeStrProp, and
    ''' the element text holds Fc plus the strength. The impact inputs appear only in computed mode.
    ''' slab_201 reads back the inputs and the index but none of the results, the target or the
    ''' verification.
    ''' </summary>
    Public Sub slab_191(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByVal title As String)

        Dim str_out As String
        Dim level As Integer
        Dim prop As String

        PutElement("Name", "", title, 1, 0)

        PutElement("lx", "", Format(datf(0), "###0.00"), 1, 0)
        PutElement("ly", "", Format(datf(1), "###0.00"), 1, 0)
        PutElement("t", "", Format(datf(2), "###0"), 1, 0)

        prop = MakeStrProp("γ", Format(datf(9), "###0.0"))
        PutElement("コンクリート材料", prop, "Fc" & Format(datf(8), "###0"), 1, 0)

        If dati(5) = 0 Then

            PutElement("V0", "", Format(datf(3), "###0.00"), 1, 0)
            PutElement("t0", "", Format(datf(4), "###0.00"), 1, 0)
            PutElement("h", "", Format(datf(5), "###0.00"), 1, 0)

        End If

        PutElement("固有振動数の増大率", "", Format(datf(7), "###0.00"), 1, 0)

        If dati(0) = 0 Then
            str_out = "日本建築学会「鉄筋コンクリート構造計算規準・同解説」"
        Else
            str_out = "日本建築学会「建築物の振動に関する居住性能評価指針」"
        End If
        PutElement("指標", "", str_out, 1, 0)

        If dati(0) = 0 Then
            level = CInt(2 ^ dati(1))
            str_out = "環境係数" & CStr(level)
        Else
            level = 10 + 20 * dati(2)
            str_out = "V-" & CStr(level)
        End If
        PutElement("目標性能", "", str_out, 1, 0)

        PutElement("M", "", Format(resf(0), "#####0.00"), 1, 0)
        PutElement("Me", "", Format(resf(1), "#####0.00"), 1, 0)
        PutElement("fv", "", Format(resf(2), "#####0.00"), 1, 0)
        PutElement("δd", "", Format(resf(3), "#####0.00"), 1, 0)
        PutElement("δde", "", Format(resf(5), "#####0.00"), 1, 0)
        PutElement("Cr", "", Format(resf(4), "#####0.00"), 1, 0)

        ' Verification is exported as 1 for a pass and 0 for a fail, using the same greater-than-1
        ' test as the screen and print.
        If resf(6) > 1 Then
            level = 1
        Else
            level = 0
        End If
        PutElement("検証", "", CStr(level), 1, 0)

    End Sub
    ''' <summary>
    ''' Imports Record elements into a fresh work file and returns how many were stored. The old
    ''' work file is moved to FilTmp first. If nothing is imported or the parse throws, an error is
    ''' shown and the old file is copied back. FilTmp is then deleted either way. Records are stored
    ''' with flag 1, so slab_150 does not run and their results stay as slab_init cleared them.
    ''' </summary>
    Public Function slab_200(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByVal title As String) As Integer

        Dim num_data As Integer
        Dim reader As XmlTextReader

        num_data = 0

        reader = New XmlTextReader(XmlMod.XmlFileName)
        ' With no resolver, the reader does not load external DTDs or entities the file refers to.
        reader.XmlResolver = Nothing

        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If

        Try

            While reader.Read()

                If reader.NodeType = XmlNodeType.Element AndAlso reader.Name = "Record" Then

                    ' Each record starts from slab_init defaults, so any field the XML lacks keeps
                    ' its default. Numbering from 1 fills the new work file from its first slot.
                    slab_init(datf, dati, resf, title)
                    If slab_201(datf, dati, resf, title, reader) > 0 Then

                        num_data += 1
                        slab_170(datf, dati, resf, title, num_data, 1)

                    End If

                End If

            End While

        Catch
            '例外は無視する
            num_data = 0

        End Try

        reader.Close()

        If num_data = 0 Then

            err_100(80, 0)
            If File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If

        End If
        If File.Exists(FilTmp) Then File.Delete(FilTmp)

        slab_200 = num_data

    End Function

    ''' <summary>
    ''' Advances the reader from a Record start tag and assigns each text node to the field named by
    ''' the most recent element. It returns 1 at the matching Record end tag, or 0 if the document
    ''' ends first. datf(9) and the targets in dati are never assigned here, so they keep
    ''' slab_init's values. dati(0) becomes 1 only for the second index string. A parse error shows
    ''' err_100 code 81 and is rethrown to slab_200.
    ''' </summary>
    Private Function slab_201(ByRef datf() As Single, ByRef dati() As Integer, _
        ByRef resf() As Double, ByRef title As String, ByRef reader As XmlTextReader) As Integer

        Dim ret As Integer
        Dim name As String
        Dim i As Integer
        Dim temp_str As String
        Dim tmp(0 To 7) As Single
        Dim property_str As String

        Try
            Do While reader.Read()

                If reader.NodeType = XmlNodeType.Element Then
                    ' 要素の処理をする
                    name = reader.Name
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    ' 要素のテキストの処理をする
                    temp_str = reader.Value
                    ' name still holds the last element opened, so any text is matched to it.
                    ' Element names not listed are skipped.
                    Select Case name
                        Case "Name"
                            title = temp_str
                        Case "lx"
                            datf(0) = str_to_float(temp_str)
                        Case "ly"
                            datf(1) = str_to_float(temp_str)
                        Case "t"
                            datf(2) = str_to_float(temp_str)
                        Case "コンクリート材料"
                            get_concrete_data(temp_str, i, datf(8))
                        Case "V0"
                            datf(3) = str_to_float(temp_str)
                        Case "t0"
                            datf(4) = str_to_float(temp_str)
                        Case "h"
                            datf(5) = str_to_float(temp_str)
                        Case "固有振動数の増大率"
                            datf(7) = str_to_float(temp_str)
                        Case "指標"
                            If temp_str = "日本建築学会「建築物の振動に関する居住性能評価指針」" Then
                                dati(0) = 1
                            End If
                    End Select
                Else
                    ' その他の処理をする

                    If reader.NodeType = XmlNodeType.EndElement AndAlso reader.Name = "Record" Then
                        ' 終了タグでレコード部分の読み込みを終了する
                        ret = 1
                        Exit Do

                    End If

                End If
            Loop
        Catch
            err_100(81, 0)
            Throw
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Builds the PDF by calling slab_180 with no Graphics while _pdf is 1. Each nonzero return is
    ''' the next record index, so a new page is added and the loop repeats until slab_180 returns 0.
    ''' The file is then saved to PdfFileName and, if the user agrees, opened with Process.Start. If
    ''' pr_xn or pr_yn is zero after pdf_init, no page is produced.
    ''' </summary>
    Public Sub slab_pdf()

        Dim i As Integer

        Dim res As Integer

        pr_page_count = 1
        pr_data_count = 1
        pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1

        Do

            pr_data_count = slab_180(Nothing)

            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If

            pr_page_count = pr_page_count + 1

            _c1pdf.NewPage()

        Loop

        _pdf = 0

        _c1pdf.Save(PdfFileName)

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
    ''' The load_ helpers copy the active form's position into cur_left and cur_top, show a modal
    ''' dialog and dispose it afterwards. The functions return 1 only when the dialog closes with
    ''' OK.
    ''' </summary>
    Public Sub load_prn_style()
        Dim f_base As Form = Form.ActiveForm
        Dim f As New frmPrnStyle
        cur_left = f_base.Left
        cur_top = f_base.Top
        f.ShowDialog()
        f.Dispose()
    End Sub

    Public Function load_print_data() As Integer
        Dim f_base As Form = Form.ActiveForm
        Dim f As New frmPrnData
        cur_left = f_base.Left
        cur_top = f_base.Top
        load_print_data = 0
        If f.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If
        f.Dispose()
    End Function

    Public Function load_title() As Integer
        Dim f_base As Form = Form.ActiveForm
        Dim f As New frmTitle
        cur_left = f_base.Left
        cur_top = f_base.Top
        load_title = 0
        If f.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If
        f.Dispose()
    End Function

    Public Function load_delete() As Integer
        Dim f_base As Form = Form.ActiveForm
        Dim f As New frmDelete
        cur_left = f_base.Left
        cur_top = f_base.Top
        load_delete = 0
        If f.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If
        f.Dispose()
    End Function

    Public Function load_sort() As Integer
        Dim f_base As Form = Form.ActiveForm
        Dim f As New frmSort
        cur_left = f_base.Left
        cur_top = f_base.Top
        load_sort = 0
        If f.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        f.Dispose()
    End Function

    Public Function load_exp_xml() As Integer
        Dim f_base As Form = Form.ActiveForm
        Dim f As New frmExpXml
        cur_left = f_base.Left
        cur_top = f_base.Top
        load_exp_xml = 0
        If f.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        f.Dispose()
    End Function

End Module
