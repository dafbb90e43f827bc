' Checks steel beams for strong- and weak-axis loads, keeps each beam as a fixed-size binary
' record in the working file, and reports the records as printed pages, PDF or XML. beam_t_150
' validates the input and builds section constants. It sums the load effects from cmq_calc and
' delt_100 into the shared resf array, then passes the beam to beam_t_cal or, through beam_t_160,
' to the frmBeam_t2 dialog. beam_t_170 and beam_t_ref write and read the same field sequence from
' byte (n - 1) * datsize + 1, and printing, PDF and XML export all reload records through
' beam_t_ref. Module globals such as stl_mat, c0, delta and the svf/svi buffers carry state
' between these calls, so stl_def and stl_def_add run before any section is checked.
Option Strict On
Imports System.IO
Imports System.Xml
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports C1.C1Pdf

''' <summary>
''' Every routine here and the forms share the module state. The resf result array has Rn + 1 = 32
''' slots (0 to 31). The load arrays have four rows: rows 0-1 hold strong-axis loads and rows 2-3
''' hold weak-axis loads.
''' </summary>
Public Module Beam_t

    ''' <summary>
    ''' Tolerance for near-zero tests of lengths, dimensions, moments and squared deflections; a
    ''' value below it counts as missing or zero.
    ''' </summary>
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001
    ''' <summary>
    ''' Arrays sized Dn + 1 give four load slots (0 to 3). beam_t_150 reads slots 0-1 as strong-axis
    ''' loads and slots 2-3 as weak-axis loads.
    ''' </summary>
    Public Const Dn As Integer = 2
    ''' <summary>
    ''' Highest result index. Every resf loop runs 0 To Rn, and beam_t_170 and beam_t_ref store all
    ''' 32 Singles, so changing Rn changes the record layout.
    ''' </summary>
    Public Const Rn As Integer = 31
    ''' <summary>
    ''' Last index of m_dsp and of the display flags. beam_t_dsp uses slots 0-6 for long-term
    ''' results, 7-13 for short-term results and 14 for the bolt ratio.
    ''' </summary>
    Public Const MAX_RESF As Integer = 14
    Public Const MAX_PIC As Integer = 3

    Private Const DATA_BYTE_OLD As Integer = 327
    ''' <summary>
    ''' ext_def copies these record sizes into datsize_old and datsize, and record n starts at byte
    ''' (n - 1) * datsize + 1. beam_t_170 writes 306 bytes of numeric fields, which leaves 51 bytes
    ''' ahead of them in each 357-byte record.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 357    'V6.1.2

    Public Const PIC_TOP As Integer = 10
    Public Const PIC_LEFT As Integer = 10

    Public Const MAX_SHAPE As Integer = 10
    ''' <summary>
    ''' Maps the member type index dati3(0) (0 to 10) to the shape number used by prn_stl and
    ''' get_stl_memb; beam_t_201 reverses the mapping by linear search. For example, type 6 maps to
    ''' 8 and type 8 maps to 13.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 4, 5, 8, 9, 13, 14, 15}

    'メインフォーム格納変数
    Public frmMain As frmBeam_t

    'グローバル変数（旧関数名：bn_glb）
    Public stl_mat As Integer
    ''' <summary>
    ''' beam_t_cal sets these bolt and material globals from opt and datf(2) at its start;
    ''' beam_t_160 also sets stl_mat.
    ''' </summary>
    Public blt_n As Integer
    Public htb_mat As Integer
    Public blt_d As Integer
    Public blt_p As Integer
    Public blt_h As Single

    ''' <summary>
    ''' Per-material tables indexed by stl_mat (opt(0)). beam_t_cal uses stl_f(stl_mat) / 1.5 as fc
    ''' and scales it by stl_40 / stl_f when the fourth shape value exceeds 40.
    ''' </summary>
    Public stl_f(8), stl_40(8) As Single
    Public blt_r(4) As Single
    ''' <summary>
    ''' Label tables indexed by opt(0), opt(4) and opt(2). Printing and XML export show these
    ''' strings, and beam_t_201 looks imported text back up in htb_c and blt_c.
    ''' </summary>
    Public stl_c(8), blt_c(4), htb_c(2) As String
    Public frmOverView As frmCmqShow = New frmCmqShow()      'V9.3

    'ユーザーフォーム間データ格納用配列変数
    Public svf1(2), svf2(7), svf3(Rn) As Single
    Public svi1(11), svi2(5) As Integer

    'Print Function用の文字列変数
    Public m_dsp(MAX_RESF) As String

    '-------------------------------------------------------------------------------
    ' Sub Main 
    '-------------------------------------------------------------------------------
    Public Sub Main()

        ' Startup stops before any form is created when get_user_info returns False; otherwise
        ' frmBeam_t runs the message loop until it closes.
        If get_user_info() = False Then
            Application.Exit()
            Return
        End If

        'メインフォームの作成と表示
        Application.Run(New frmBeam_t)

    End Sub

    '-------------------------------------------------------------------------------
    'グローバル変数の設定
    '-------------------------------------------------------------------------------
    Public Sub ext_def()

        ' Resets the counters and the current file name and sets layout defaults. It then fills
        ' the steel, bolt, hexagonal-tube and load tables, and calls get_file_name last.
        counter = 0
        current = 0
        mode = 0
        t_count = 0

        'V6.1.2
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' pr_xw characters by pr_yw lines is the size of the box beam_t_181 draws for each record;
        ' the picture scale and main form size are set alongside.
        pr_xw = 76 : pr_yw = 17 : PicScale = 0.686
        MainFormWidth = 712 : MainFormHeight = 504

        'グローバル定数の中の鋼材および摩擦接合データの設定
        stl_def()

        'V6.0 追加鋼材および摩擦接合データの設定
        stl_def_add()

        'V5.4  六角鋼管データの設定
        set_hp_shape()

        'V9.3
        ext_def_cmq()

        '作業ファイル名の設定
        get_file_name()

    End Sub

    '-------------------------------------------------------------------------------
    '解析および計算
    '-------------------------------------------------------------------------------
    'dati1 : ない、ない、強軸、弱軸
    'datf1 : ない、ない、径、
    'opt   : 鋼材、ボルト、ボルト径、摩擦面、端部ボルト

    Public Function beam_t_150(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                               ByRef datf3() As Single, _
                               ByRef dati1() As Integer, ByRef dati2() As Integer, _
                               ByRef dati3() As Integer, _
                               ByRef opt() As Integer, ByRef resf() As Single) As Integer

        ' Returns 0 after showing a message for any input error. Otherwise it returns 1 when
        ' beam_t_cal ran, or beam_t_160's result (1 on OK, 0 on cancel). resf is cleared first, so
        ' a failed call leaves only zeros. dati3(0) is the member type, dati3(1) the catalog
        ' shape, dati3(8) and dati3(9) select the strong- and weak-axis load case, and the weak
        ' axis is split into dati3(11) + 1 spans.
        Dim i, i0, m, n As Integer
        Dim kk(2), md, j As Integer
        Dim sf(4), tf(7) As Single
        Dim m0(5) As Single

        beam_t_150 = 0

        For i = 0 To Rn
            resf(i) = 0
        Next i
        ' A span below EPS is rejected before any section work, because every load, moment and
        ' deflection term is built from it.
        If datf1(0) < EPS Then
            err_300("スパン長") : Return 0
        End If

        ' Material indices above 5 are accepted only with member type 8; with any other type the
        ' call stops with the message shown.
        If opt(0) > 5 And dati3(0) <> 8 Then
            err_200("BCP, BCR 材は角形鋼管にしか使えません", 0)
            Return 0
        End If

        '中間補剛条件の設定
        If dati3(0) <> dati3(5) Then dati3(1) = 0

        'i0 は断面定数の計算のための pi_set() の引数変数であるので、 V6.1.2 修正
        i0 = dati3(0)
        ' Types 3, 8 and 9 take dimensions typed by the user instead of a catalog entry. md is how
        ' many datf3 values are required: 4 for types 3 and 8, and 2 for type 9.
        If i0 = 3 Or i0 = 8 Or i0 = 9 Then
            Select Case i0
                Case 3
                    md = 4
                Case 8
                    md = 4
                Case 9
                    md = 2
            End Select
            ' sf and tf are cleared so that values from unused positions never reach bh_ai, bx_ai
            ' or pi_ai.
            For j = 0 To 4
                sf(j) = 0
            Next j
            For j = 0 To 6
                tf(j) = 0
            Next j
            For j = 0 To md - 1
                sf(j) = datf3(j)                '形状入力値の格納("B,H,t1,t2,・・・t5")
                ' Each required dimension must be at least EPS; for type 8 only, the fourth value
                ' (j = 3) may be zero.
                If sf(j) < EPS Then
                    '角形鋼管の場合、板厚Tが "0" でも水平補剛板がある場合は入力OK
                    If i0 = 8 And j = 3 Then
                        Continue For
                    End If
                    err_300("部材サイズ") : Return 0
                End If
            Next j
            If i0 = 3 Then                      'H形断面
                bh_ai(sf, tf)
            ElseIf i0 = 8 Then                  '角形鋼管
                'V6.1.2
                '角形鋼管に不適当な断面を入力した場合のエラーチェック
                If sf(0) < (2 * sf(2)) + EPS Then
                    ' Rejects a type 8 section whose first value is not more than twice the third.
                    ' For example, sf(0) = 10 with sf(2) = 5 gives 10 < 10.001 and fails.
                    err_100(27, 0) : Return 0      'level 3 error
                End If
                ' A non-zero fourth value must exceed the third value by at least EPS; otherwise
                ' error 28 is raised.
                If sf(3) > EPS Then
                    If sf(3) < sf(2) + EPS Then
                        err_100(28, 0) : Return 0  'level 3 error
                    End If
                End If
                bx_ai(sf, tf)
            Else                                '円形鋼管
                '円形鋼管に不適当な断面を入力した場合のエラーチェック
                If sf(0) < (2 * sf(1)) + EPS Then
                    ' For type 9 the first value must exceed twice the second. sf(0) = 200 with
                    ' sf(1) = 100 fails because 200 < 200.001.
                    err_400("直径", "板厚") : Return 0
                End If
                pi_ai(sf, tf)
            End If
            tf(6) = tf(0)                       '断面係数の格納
        ElseIf dati3(1) > 0 Then
            ' Other types need a catalog shape number, except type 10, which copies five entered
            ' values into hp_ai. When dati3(1) is 0 and the type is not 3, 8 or 9, sf and tf stay
            ' zero and the final branch passes the beam to beam_t_160.
            If i0 <> 10 Then
                stl_shp(dati3(1), sf, tf)
            Else    'V9.3 六角鋼管
                For j = 0 To 4
                    sf(j) = datf3(j)
                Next j
                hp_ai(sf, tf)
            End If
        End If

        kk(0) = dati1(0) : kk(1) = dati1(1)

        'V9.3 荷重タイプ設定
        If dati3(8) = 0 Then
            ' The normal strong-axis case fills resf(0) (moment) and resf(4) (deflection). When
            ' dati3(8) selects the wind case, resf(10) and resf(14) are filled instead, so each
            ' case writes only its own slots.
            i0 = 0 : n = 4
        Else
            i0 = 10 : n = 14
        End If

        'V9.2 大梁自重（taking into account the beam weight)
        m0(0) = datf1(0) : m0_flg = dati3(10)       'V9.3

        ' m0(0) passes the full span to cmq_calc and delt_100 for the strong axis. t1 and t2 sum
        ' c0(4) and c0(5) separately over both load slots.
        Dim t1 As Single = 0
        Dim t2 As Single = 0
        ' A slot is skipped when get_cmq_index returns 0. Otherwise its five values become
        ' m0(1..5), and cmq_calc leaves its results in the shared c0 array.
        For m = 0 To 1

            '強軸方向
            i = get_cmq_index(dati1(m))

            If i > 0 Then
                For md = 0 To 4
                    m0(md + 1) = datf2(m, md)
                Next md
                cmq_calc(i, m0)

                ' A dati2 flag of 1 doubles c0(1..5); beam_s_182 labels such a slot （両側）. The
                ' deflection from delt_100 is doubled the same way below.
                If dati2(m) = 1 Then
                    For md = 1 To 5
                        c0(md) = CType(2 * c0(md), Single)
                    Next md
                End If

                'Q0(N)
                resf(i0) += c0(3)               'V9.3
                ' The moment c0(3) from both slots adds into one result, while c0(4) and c0(5) are
                ' summed separately so that only the larger total is kept.
                t1 += c0(4)                     'V9.3
                t2 += c0(5)                     'V9.3

                'V9.3 長期のデフレクションをここで計算する
                delt_100(i, m0)
                If dati2(m) = 1 Then delta = 2 * delta
                resf(n) += delta
            End If

        Next m

        'V9.3
        If t1 > t2 Then
            ' resf(20) keeps the larger of the two sums; it is printed as Q and sets the bolt
            ' count in beam_t_cal. For example, t1 = 12.0 and t2 = 9.5 give resf(20) = 12.0.
            resf(20) = t1
        Else
            resf(20) = t2
        End If

        ' The scaling runs once, after both slots are summed, and only on the slot this axis wrote
        ' (4 or 14).
        resf(n) = 1000000 * resf(n)       'mm

        '風圧時
        If dati3(8) + dati3(9) > 0 Then
            ' When either axis uses the wind case, the short-term slots also receive the
            ' normal-case strong-axis result. With dati3(8) = 0 and dati3(9) = 1, resf(10) becomes
            ' a copy of resf(0). When the strong axis itself uses the wind case, resf(0) is still
            ' 0 and nothing changes.
            resf(10) += resf(0)
            resf(14) += resf(4)       'V9.3
        End If

        '弱軸方向
        kk(0) = dati1(2) : kk(1) = dati1(3)

        ' The normal weak-axis case fills resf(1) and resf(5); the wind case fills resf(11) and
        ' resf(15).
        If dati3(9) = 0 Then
            i0 = 1 : n = 5
        Else
            i0 = 11 : n = 15
        End If

        'V9.2 tributary length
        m0(0) = datf1(0) / (dati3(11) + 1)
        m0_flg = dati3(10)                  'V9.3

        ' m0(0) now holds the tributary length, the span divided by dati3(11) + 1. For example, a
        ' 6 m span with dati3(11) = 2 gives 2 m for cmq_calc and delt_100.
        t1 = 0
        t2 = 0
        For m = 0 To 1

            i = get_cmq_index(dati1(2 + m))

            If i > 0 Then
                For md = 0 To 4
                    m0(md + 1) = datf2(2 + m, md)
                Next md
                cmq_calc(i, m0)

                If dati2(2 + m) = 1 Then
                    For md = 1 To 5
                        c0(md) = CType(2 * c0(md), Single)
                    Next md
                End If

                'V9.2 taking into account the multiple beam rest
                If dati3(11) = 1 Then
                    ' For two weak-axis spans (dati3(11) = 1) or three (dati3(11) = 2), the moment
                    ' is replaced by (c0(1) + c0(2)) times 0.75 or 0.625. With c0(1) = c0(2) = 4
                    ' this gives 6.0 or 5.0. The replaced value also feeds the deflection
                    ' reduction below.
                    c0(3) = CType((c0(1) + c0(2)) * 0.75, Single)
                ElseIf dati3(11) = 2 Then
                    c0(3) = CType((c0(1) + c0(2)) * 0.625, Single)
                End If

                'Q0(N)
                resf(i0) += c0(3)               'V9.3
                t1 += c0(4)                     'V9.3
                t2 += c0(5)                     'V9.3

                'V9.3 長期のデフレクションをここで計算する
                delt_100(i, m0)
                If dati2(2 + m) = 1 Then delta = 2 * delta

                'V9.2
                If dati3(11) >= 1 Then
                    ' The deflection is reduced by c0(3) * L * L / 16, or twice that for three
                    ' spans, where L is the tributary length; the result never goes below zero.
                    If dati3(11) = 1 Then
                        delta = CType(delta - c0(3) * m0(0) * m0(0) / 16, Single)
                    Else
                        delta = CType(delta - 2 * c0(3) * m0(0) * m0(0) / 16, Single)
                    End If
                    If delta < 0 Then delta = 0
                End If

                resf(n) += delta

            End If

        Next m

        ' Scaling for the weak-axis slot (5 or 15), applied once after both slots are summed.
        resf(n) = 1000000 * resf(n)

        '風圧時
        If dati3(8) + dati3(9) > 0 Then
            ' The same short-term merge as for the strong axis, now for resf(11) and resf(15).
            resf(11) += resf(1)
            resf(15) += resf(5)             'V9.3
        End If

        '座屈の検討用データの設定
        If dati3(0) = 3 Or dati3(0) = 8 Or dati3(0) = 9 Or dati3(1) > 0 Then
            '部材グローバル変数(stl_fi)の設定
            stl_def()

            'V6.0 Add
            stl_def_add()

            '断面定数および許容応力度の計算
            beam_t_cal(sf, tf, datf1, dati3, opt, resf)

            ' Sections with known constants are checked directly and always return 1. stl_def and
            ' stl_def_add are called first so that the steel tables are set before beam_t_cal
            ' reads stl_f and stl_40.
            md = 1
        Else
            'V6.0 Defined Shape
            md = beam_t_160(datf1, datf3, dati3, opt, resf)
        End If

        ' beam_t_170 writes the record only when this value is non-zero.
        Return md

    End Function

    '-------------------------------------------------------------------------------
    '断面定数および許容応力度の計算
    '-------------------------------------------------------------------------------
    Public Sub beam_t_cal(ByVal sp() As Single, ByVal ai() As Single, _
                          ByRef datf() As Single, _
                          ByRef dati() As Integer, _
                          ByVal opt() As Integer, _
                          ByRef resf() As Single)

        ' Turns the loads already summed in resf into stress ratios, deflections, span ratios and
        ' the bolt check for a section given by its dimensions sp and constants ai. The arrays are
        ' passed ByVal but are not copied, so the type 6 and 7 changes to ai alter the caller's
        ' tf. It reads resf 0, 1, 4, 5, 10, 11, 14, 15 and 20, and writes resf 2-3, 6-9, 12-13,
        ' 16-19 and 21-31.
        Dim fs, qc, es, ec As Single
        Dim fa, fc As Single
        Dim n As Integer
        Dim xx As Single
        Dim alpha As Single
        Dim rat As Single
        Dim fd As Single = 0

        ' set_young supplies es. ec = 7.7 is the factor multiplied with ai(6) below to get the
        ' self-weight resf(29), which is printed in kN/m.
        Call set_young(es)
        ec = 7.7!                               'V6.1.2

        alpha = 1.0!
        rat = 0
        ' The opt values and the hole value datf(2) are copied into module globals before stl_fb
        ' and blt_qa are called.
        stl_mat = opt(0) : blt_n = opt(1) : htb_mat = opt(2)
        blt_p = opt(3) : blt_d = opt(4)
        blt_h = datf(2)                         'V6.2 追加

        'V9.3
        If dati(0) < 6 Then
            ' n is the section number passed to stl_fb. Types 0-5 keep their index, 6 and 7 become
            ' 8 and 9, 8 becomes 14, 10 becomes 0, and any other type (9) becomes 15.
            n = dati(0)        'V9.3 修正
        ElseIf dati(0) < 8 Then
            n = dati(0) + 2
        ElseIf dati(0) = 8 Then
            n = 14
        ElseIf dati(0) = 10 Then
            n = 0
        Else
            n = 15
        End If

        '自重による曲げ応力度の計算
        If dati(3) > 0 Then
            ' Self-weight applies only when dati(3) is 1 (strong axis) or 2 (weak axis). resf(29)
            ' keeps the single-piece value for printing. fd is doubled for n = 8 and 9 (types 6
            ' and 7), matching the doubled section constants below.
            fd = CType(0.001 * ec * ai(6), Single)    'V6.1.2
            resf(29) = fd
            If n >= 6 And n <> 12 And n < 14 Then
                fd = CType(2 * fd, Single)  'V9.3
            End If
            xx = datf(0)
            ' Weight on the weak axis uses the tributary length. resf(30) = fd * L * L / 8, so fd
            ' = 0.5 and L = 6 give 2.25. The deflection term then uses L multiplied by 100.
            If dati(3) = 2 Then xx = CType(datf(0) / (dati(11) + 1), Single)    'V6.2
            resf(30) = CType(fd * xx * xx / 8, Single)
            xx = 100 * xx
            resf(31) = CType(0.05 * fd * xx * xx * xx * xx / 384, Single)       'V9.1, V9.3

            'V9.2 taking into account the multiple beams and tributary length
            If dati(3) = 2 And dati(11) > 0 Then
                ' For weak-axis self-weight over several spans, the deflection is reduced by
                ' resf(30) * 100 * L * L / 16, doubled for three spans, and clamped at 0,
                ' mirroring the load deflection in beam_t_150.
                If dati(11) = 1 Then    'V9.3
                    resf(31) = CType(resf(31) - resf(30) * 100 * xx * xx / 16, Single)  'V9.3
                Else
                    resf(31) = CType(resf(31) - 2 * resf(30) * 100 * xx * xx / 16, Single)  'V9.3
                End If
                If resf(31) < 0 Then resf(31) = 0
            End If
        End If

        '補剛効果の考慮 (V3.10.2)
        If datf(1) > EPS And dati(7) <> 0 Then

            ' The bracing factor is computed only when a brace length datf(1) is given, dati(7) is
            ' non-zero and the strong-axis moment of the selected case exceeds EPS. Otherwise
            ' alpha stays 1 and rat stays 0.
            Dim fk As Single
            If dati(8) = 0 Then                     'V6.2
                fk = Abs(resf(0))
            Else
                fk = Abs(resf(10))
            End If

            'V6.2 Modified
            If fk > EPS Then

                Dim xx1, yy As Single

                ' xx is the distance from the end to the brace, L/2 - lb, clamped at 0. yy = 4 *
                ' xx * (L - xx) / L² is the parabolic moment at that point divided by its peak.
                ' For example, L = 6 and lb = 1.5 give xx = 1.5, yy = 0.75 and alpha = 1.75 -
                ' 0.7875 + 0.16875 ≈ 1.131, inside the clamp from 1.0 to 2.3.
                xx = CType(datf(0) / 2 - datf(1), Single)
                If xx < EPS Then xx = 0
                xx1 = -4 * fk * xx * xx / (datf(0) * datf(0)) + 4 * fk * xx / datf(0)
                yy = xx1 / fk
                alpha = CType(1.75 - 1.05 * yy + 0.3 * yy * yy, Single)
                If alpha < 1.0! Then alpha = 1.0! Else If alpha > 2.3 Then alpha = 2.3
                rat = yy

            End If
        End If

        ' stl_fb returns the allowable bending stress fa from the section, the brace length times
        ' 100, alpha and rat. fc is the plain allowable stl_f / 1.5, used for the weak axis.
        stl_fb(n, sp, ai, CType(100 * datf(1), Single), 0, alpha, fa, rat)
        fc = stl_f(stl_mat) / 1.5!

        '許容応力度の調整
        If (dati(0) = 3 Or dati(0) = 10) And sp(3) > 40 Then fc = fc * stl_40(stl_mat) / stl_f(stl_mat)   'V6.1 修正
        ' For types 3 and 10, the line above lowers fc by stl_40 / stl_f when sp(3) exceeds 40.
        ' For types 6 and 7, ai(2) becomes 2 * (ai(2) + ai(5)² * ai(0)), ai(4) is recomputed as
        ' that value over 0.1 * sp(1), and ai(0), ai(1) and ai(3) are doubled.
        If dati(0) >= 6 And dati(0) < 8 Then
            ai(2) = CType(2 * (ai(2) + ai(5) * ai(5) * ai(0)), Single)
            ai(4) = CType(ai(2) / (0.1 * sp(1)), Single)
            ai(0) = CType(ai(0) * 2, Single)
            ai(1) = CType(ai(1) * 2, Single)
            ai(3) = CType(ai(3) * 2, Single)
        End If

        ' Each ratio is 100 * kn_to_t(M) / Z / allowable. The strong axis uses ai(3) with fa, and
        ' the weak axis uses ai(4) with fc. The short-term ratios in slots 12 and 13 are also
        ' divided by 1.5. For example, 1500 / 500 / 1.5 gives a ratio of 2.0.
        resf(2) = CType(100 * kn_to_t(resf(0)) / ai(3) / fa, Single)       'V3.9.2
        resf(3) = CType(100 * kn_to_t(resf(1)) / ai(4) / fc, Single)     'V3.9.2
        resf(12) = CType(100 * kn_to_t(resf(10)) / ai(3) / fa / 1.5, Single)   'V9.3
        resf(13) = CType(100 * kn_to_t(resf(11)) / ai(4) / fc / 1.5, Single)   'V9.3

        'V9.2 横座屈の許容曲げ応力度の計算 (自重による)
        If dati(3) = 1 Then
            ' The self-weight moment resf(30) adds to the ratio of the axis it acts on. It is
            ' added to the short-term ratio too, divided by 1.5, only when either axis uses the
            ' wind case.
            xx = 100 * kn_to_t(resf(30)) / ai(3) / fa
            resf(2) += xx
            If dati(8) + dati(9) > 0 Then resf(12) += CType(xx / 1.5, Single)  'V9.3
        ElseIf dati(3) = 2 Then
            xx = 100 * kn_to_t(resf(30)) / ai(4) / fc
            resf(3) += xx
            If dati(8) + dati(9) > 0 Then resf(13) += CType(xx / 1.5, Single) 'V9.3
        End If

        '変形によるせん断応力度の計算
        resf(6) = Abs(kn_to_t(resf(4))) / (es * ai(1))        'V3.10.2
        resf(7) = Abs(kn_to_t(resf(5))) / (es * ai(2))        'V3.10.2
        resf(16) = Abs(kn_to_t(resf(14))) / (es * ai(1))  'V9.3
        resf(17) = Abs(kn_to_t(resf(15))) / (es * ai(2))    'V9.3

        'V9.2
        If dati(3) = 1 Then
            xx = kn_to_t(resf(31)) / (es * ai(1))
            resf(6) = resf(6) + xx
            If dati(8) + dati(9) > 0 Then resf(16) = resf(16) + xx   'V9.3
        ElseIf dati(3) = 2 Then
            xx = kn_to_t(resf(31)) / (es * ai(2))
            resf(7) = resf(7) + xx
            If dati(8) + dati(9) > 0 Then resf(17) = resf(17) + xx 'V9.3
        End If

        '合成応力度の計算，検定比の計算①
        xx = resf(6) * resf(6) + resf(7) * resf(7)
        ' resf(8) is the vector sum of both axes and resf(9) = 100 * L / resf(8). For example, 0.3
        ' and 0.4 give 0.5, and L = 6 then gives 1200, printed as (1/1200). When the squared sum
        ' is at most EPS, both keep the zeros set in beam_t_150.
        If xx > EPS Then
            resf(8) = CType(Sqrt(xx), Single)
            resf(9) = CType(100 * datf(0) / resf(8), Single)      'V3.9.5
        End If
        'V9.3
        If dati(8) + dati(9) > 0 Then
            ' The short-term combined deflection is formed only when a wind case exists; otherwise
            ' this routine leaves resf(18) and resf(19) as they were.
            xx = resf(16) * resf(16) + resf(17) * resf(17)
            If xx > EPS Then
                resf(18) = CType(Sqrt(xx), Single)
                resf(19) = CType(100 * datf(0) / resf(18), Single)      'V3.9.5
            End If
        End If

        'ボルト必要本数の計算
        Call blt_qa(qc)  'V9.0
        ' blt_qa gives qc, the allowable per bolt, which is raised by 1.5 for a strong-axis wind
        ' case. With no bolt count entered (dati(2) = 0), the count becomes Int(fs / qc) + 1 and
        ' is written back to dati(2). For example, fs = 10 and qc = 4 give 3 bolts and resf(21) =
        ' 10 / 12 ≈ 0.83.
        If dati(8) = 1 Then qc = CType(1.5 * qc, Single)
        fs = Abs(kn_to_t(resf(20)))
        If dati(2) = 0 Then dati(2) = CType(Int(fs / qc) + 1, Integer)  'V3.9.4
        resf(21) = CType(fs / (qc * dati(2)), Single)        'V3.9.4

        'V3.9.4 Added (Annotation)
        resf(22) = fc : resf(23) = fa
        ' The allowables and section constants kept in resf(22..27) are used for printing and
        ' export. resf(28), the divisor for lb/i, is set only for types up to 3 and for type 10.
        resf(24) = ai(1) : resf(25) = ai(2) : resf(26) = ai(3) : resf(27) = ai(4)
        If dati(0) <= 3 Or dati(0) = 10 Then resf(28) = ai(5)

    End Sub

    'V6.0
    Public Function beam_t_160(ByRef datf1() As Single, ByRef datf3() As Single, ByRef dati3() As Integer, ByRef opt() As Integer, ByRef resf() As Single) As Integer

        ' Handles sections with no computed constants by letting frmBeam_t2 finish the work. The
        ' inputs are copied into the svf/svi buffers and the dialog runs modally. On OK, datf3,
        ' resf and dati3(0..9) are copied back and 1 is returned; on cancel the function value is
        ' never set and stays 0.
        Dim i As Integer

        '鋼材の設定と作業用配列のセット
        stl_def()
        stl_def_add()

        For i = 0 To 2
            svf1(i) = datf1(i)
        Next i

        For i = 0 To 7
            svf2(i) = datf3(i)
        Next i

        For i = 0 To Rn
            svf3(i) = resf(i)
        Next i

        For i = 0 To 11
            svi1(i) = dati3(i)
        Next i

        For i = 0 To 4
            svi2(i) = opt(i)
        Next i

        '作業モードの設定: V3.3.1
        job_flg = 0
        stl_mat = opt(0)

        Dim fm As New frmBeam_t2()

        If fm.ShowDialog() = DialogResult.OK Then
            For i = 0 To 7
                datf3(i) = svf2(i)
            Next i

            For i = 0 To Rn
                resf(i) = svf3(i)
            Next i

            ' Only dati3(0..9) come back, so dati3(10) and dati3(11) keep the caller's values even
            ' though svi1 holds all twelve.
            For i = 0 To 9
                dati3(i) = svi1(i)
            Next i

            beam_t_160 = 1
        End If
        fm.Dispose()

    End Function

    '-------------------------------------------------------------------------------
    '解析結果の Print Data の作成
    '-------------------------------------------------------------------------------
    Public Sub beam_t_dsp(ByVal datf() As Single, ByVal dati() As Integer, _
                          ByVal resf() As Single, ByRef dsp_flag() As Integer, _
                          ByVal max_dsp As Integer)

        ' Formats long-term results (resf 0-9) into m_dsp slots 0-6, short-term results (resf
        ' 10-19) into slots 7-13 and the bolt ratio into slot 14. dsp_flag is set to 1 for any
        ' ratio above 1. When both strong-axis moments total less than 0.001, every slot stays
        ' empty.
        Dim i, j As Integer
        Dim civ As String

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        If Abs(resf(0)) + Abs(resf(10)) < 0.001 Then Exit Sub

        For j = 0 To 1
            ' k = 7 * j is the display offset and 10 * j the result offset. For j = 1 and i = 1,
            ' the weak short-term moment resf(11) goes to m_dsp(8) and its ratio resf(13) goes to
            ' m_dsp(10).
            Dim k As Integer = (7 * j)
            For i = 0 To 1
                m_dsp(k + i) = Format(resf(10 * j + i), "####0.0")
                m_dsp(2 + k + i) = Format(resf(2 + 10 * j + i), "##0.00")
                If resf(2 + 10 * j + i) > 1 Then dsp_flag(2 + 7 * j + i) = 1
            Next i
            ' Slot 4 (or 11) holds the sum of both axis ratios, slot 5 (or 12) ten times the
            ' combined deflection, and slot 6 (or 13) the span ratio written as (1/n) and capped
            ' at 9999.
            m_dsp(4 + 7 * j) = Format(resf(2 + 10 * j) + resf(3 + 10 * j), "##0.00")    'V9.3
            If resf(2 + 10 * j) + resf(3 + 10 * j) > 1 Then dsp_flag(4 + 7 * j) = 1     'V9.3
            m_dsp(5 + 7 * j) = Format(10 * resf(8 + 10 * j), "####0.0")                 'V9.3
            If resf(9 + 10 * j) > 9999 Then
                civ = "9999"
            Else
                civ = Format(Int(resf(9 + 10 * j)), "####")
            End If
            m_dsp(6 + 7 * j) = "(1/" + civ + ")"
        Next j

        m_dsp(MAX_RESF) = Format(resf(21), "##0.00")
        If resf(21) > 1 Then dsp_flag(MAX_RESF) = 1

    End Sub

    '-------------------------------------------------------------------------------
    '梁の計算とデータの記憶
    '-------------------------------------------------------------------------------
    Public Function beam_t_170(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                           ByVal datf3() As Single, _
                           ByVal dati1() As Integer, ByVal dati2() As Integer, _
                           ByVal dati3() As Integer, _
                           ByVal opt() As Integer, ByVal resf() As Single, _
                           ByVal title As String, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer


        'V6.0
        If flag = 0 Then
            ' With flag = 0 the record is recalculated by beam_t_150 first. A failed calculation
            ' returns 0 and leaves the file untouched. resf is passed ByVal but not copied, so the
            ' results reach the caller's array. Any other flag stores resf as given.
            If beam_t_150(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf) = 0 Then Return 0
        End If

        Dim i, j As Integer
        Dim iti As Short

        'Open (File) for writing program data
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        'V9.3
        title_fil(title, 0, (n - 1) * datsize + 1)

        ' title_fil is called with the record start (n - 1) * datsize + 1, and every FilePut after
        ' it continues sequentially. Each Single takes 4 bytes and each Short 2 bytes, and the
        ' field order must match beam_t_ref exactly.
        For i = 0 To 1
            FilePut(1, datf1(i))
        Next i
        'V9.3
        For i = 0 To Dn + 1
            ' All four load rows (0 to Dn + 1) are stored, five values each, for 20 Singles.
            For j = 0 To 4
                FilePut(1, datf2(i, j))
            Next j
        Next i
        For i = 0 To 7
            FilePut(1, datf3(i))
        Next i
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i

        'V9.3
        FilePut(1, datf1(2))

        'V9.3
        For i = 0 To 1
            iti = CType(dati1(i), Short)
            FilePut(1, iti)
        Next i
        ' Zero Shorts are written between the dati1 and dati2 pairs as fillers; beam_t_ref reads
        ' them into a discarded value.
        iti = 0
        FilePut(1, iti)
        'V9.3
        For i = 0 To 1
            iti = CType(dati2(i), Short)
            FilePut(1, iti)
        Next i
        iti = 0
        FilePut(1, iti)

        For i = 2 To 3
            iti = CType(dati1(i), Short)
            FilePut(1, iti)
        Next i
        iti = 0
        FilePut(1, iti)
        'V9.3
        For i = 2 To 3
            iti = CType(dati2(i), Short)
            FilePut(1, iti)
        Next i

        'V9.2 追加してあります
        iti = CType(dati3(10) + 10 * dati3(11), Short)      'V9.3
        ' dati3(10) and dati3(11) share one Short, stored as dati3(10) + 10 * dati3(11).
        ' beam_t_ref splits it with Mod 10 and \ 10, so dati3(10) must stay within 0 to 9. For
        ' example, 1 and 2 are stored as 21.
        FilePut(1, iti)
        'V9.2

        For i = 0 To 9
            iti = CType(dati3(i), Short)
            FilePut(1, iti)
        Next i

        For i = 0 To 2                  '初期値の順序を変更する(H6.1.2 Bug)
            iti = CType(opt(i), Short)
            FilePut(1, iti)
        Next i

        ' opt(4) is written before opt(3), and beam_t_ref reads them back in the same swapped
        ' order.
        iti = CType(opt(4), Short)
        FilePut(1, iti)
        iti = CType(opt(3), Short)
        FilePut(1, iti)

        ' File number 1 is closed before returning because shape_check, get_user_shape and
        ' beam_t_ref open the same file number.
        FileClose(1)

        Return 1

    End Function

    '-------------------------------------------------------------------------------
    '梁のデータの読み込み 
    '-------------------------------------------------------------------------------
    Public Function beam_t_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                           ByRef datf3() As Single, _
                           ByRef dati1() As Integer, ByRef dati2() As Integer, _
                           ByRef dati3() As Integer, _
                           ByRef opt() As Integer, ByRef resf() As Single, _
                           ByRef title As String, ByVal n As Integer) As Integer

        ' Reads record n written by beam_t_170, field for field, into the caller's arrays and
        ' always returns 1. title_fil, called with mode 1, places the pointer, and every FileGet
        ' then reads sequentially.
        Dim i, j As Integer
        Dim iti As Short

        'Open (File) for reading program data
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        'V9.3
        title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To 1
            FileGet(1, datf1(i))
        Next i
        'V9.3
        For i = 0 To Dn + 1
            For j = 0 To 4
                FileGet(1, datf2(i, j))
            Next j
        Next i
        For i = 0 To 7
            FileGet(1, datf3(i))
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        'V9.3
        FileGet(1, datf1(2))

        'V9.3
        For i = 0 To 1
            FileGet(1, iti)
            dati1(i) = CType(iti, Integer)
        Next i
        ' These reads only skip the filler Shorts written between the pairs.
        FileGet(1, iti)
        'V9.3
        For i = 0 To 1
            FileGet(1, iti)
            dati2(i) = CType(iti, Integer)
        Next i
        FileGet(1, iti)

        'V9.3 以前のバージョン対応のため
        For i = 2 To 3
            FileGet(1, iti)
            dati1(i) = CType(iti, Integer)
        Next i
        FileGet(1, iti)
        'V9.3
        For i = 2 To 3
            FileGet(1, iti)
            dati2(i) = CType(iti, Integer)
        Next i

        'V9.2 追加
        FileGet(1, iti)
        ' Splits the combined Short; for example, 21 gives dati3(10) = 1 and dati3(11) = 2.
        dati3(10) = iti Mod 10  'V9.3
        dati3(11) = iti \ 10    'V9.3
        'V9.2

        For i = 0 To 9
            FileGet(1, iti)
            dati3(i) = CType(iti, Integer)
        Next i

        For i = 0 To 2  '初期値の順序を変更する(H6.1.2 Bug)
            FileGet(1, iti)
            opt(i) = CType(iti, Integer)
        Next i

        FileGet(1, iti)
        opt(4) = CType(iti, Integer)
        FileGet(1, iti)
        opt(3) = CType(iti, Integer)

        FileClose(1)

        'V6.0
        dati3(5) = dati3(0)

        ' dati3(5) has just been set to the loaded member type. beam_t_150 compares it with
        ' dati3(0) to decide whether the catalog shape number still applies.
        Return 1

    End Function

    '-------------------------------------------------------------------------------
    '梁のグローバル変数の初期設定
    '-------------------------------------------------------------------------------
    Public Sub beam_t_init(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                           ByRef datf3() As Single, _
                           ByRef dati1() As Integer, ByRef dati2() As Integer, _
                           ByRef dati3() As Integer, _
                           ByRef opt() As Integer, ByRef resf() As Single, _
                           ByRef title As String)


        ' Sets up a blank record with defaults: hole value datf1(2) = 2, self-weight on the weak
        ' axis (dati3(3) = 2), strong-axis wind case (dati3(8) = 1), opt(2) = 1 and opt(4) = 2.
        ' beam_t_200 calls it before each imported record, so elements missing from the XML keep
        ' these values.
        Dim i, j As Integer

        For i = 0 To 2
            datf1(i) = 0
        Next i


        'ロード関連
        datf1(2) = 2
        For i = 0 To Dn + 1
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
        Next i

        For i = 0 To 7
            datf3(i) = 0
        Next i

        'V6.2
        For i = 0 To 3
            dati1(i) = 0 : dati2(i) = 0
        Next i

        For i = 0 To 11
            dati3(i) = 0
        Next i
        dati3(3) = 2
        dati3(8) = 1                        'V6.1.2(2011.8)

        For i = 0 To 4
            opt(i) = 0
        Next i
        opt(2) = 1                          'V6.1.2(2011.8)
        opt(4) = 2

        For i = 0 To Rn
            resf(i) = 0
        Next i
        title = ""

    End Sub

    '-------------------------------------------------------------------------------
    '形状データのチェック(V4.0)
    '(カタログ変更で発生する不具合補正用)
    '5.3.2 梁の設備配管(パイ)の解析結果出力をチェック中に不具合発見
    '-------------------------------------------------------------------------------
    Public Sub shape_check()

        ' Walks every record in place and corrects catalog shape numbers beyond the current
        ' tables, then reports error 52 once if any record changed.
        Dim n, i, j As Integer
        Dim iti0, itj0 As Short

        n = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            j = 0
            'Pointer 設定
            Dim pp As Long = CType((i - 1) * datsize + 1, Long)
            ' The pointer lands on dati3(0). The 276 is the byte count beam_t_170 writes before
            ' that field (63 Singles = 252 bytes plus 12 Shorts = 24 bytes), and 51 is the part of
            ' each record ahead of those fields (357 - 306). iti0 is therefore the member type,
            ' and itj0, read next, is the shape number dati3(1).
            pp += 51 + 276
            FileGet(1, iti0, pp)
            FileGet(1, itj0)
            ' Types 4/6 and 5/7 are clamped to fixed upper numbers extended by w_pat and c_pat.
            ' Type 11 becomes h_pat when h_pat is positive; otherwise it is rewritten as type 2
            ' with shape 73. Only records with j = 1 are written back, at the same position.
            If iti0 = 4 Or iti0 = 6 Then
                If itj0 > 85 + w_pat Then
                    j = 1 : itj0 = CType(85, Short)
                End If
            ElseIf iti0 = 5 Or iti0 = 7 Then
                If itj0 > 114 + c_pat Then
                    j = 1 : itj0 = CType(114, Short)
                End If
            ElseIf iti0 = 11 Then                       'V5.3
                If h_pat > 0 Then                       'V6.2 変更
                    j = 1 : itj0 = CType(h_pat, Short)
                Else
                    j = 1 : iti0 = CType(2, Short) : itj0 = CType(73, Short)
                End If
            End If

            If j > 0 Then
                FilePut(1, iti0, pp)
                FilePut(1, itj0)
            End If
            n += j
        Next i
        FileClose(1)

        If n > 0 Then
            err_100(52, 0)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    'ユーザー定義鋼材の数の取得(V4.0)
    '-------------------------------------------------------------------------------
    Public Function get_user_shape() As Integer

        ' Counts records whose shape number is above the fixed limits for types 4/6 and 5/7, plus
        ' every type 11 record. It reads the same two Shorts as shape_check but writes nothing.
        Dim m, i As Integer
        Dim iti0, itj0 As Short

        m = 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For i = 1 To counter
            'Pointer 設定
            Dim pp As Long = CType((i - 1) * datsize + 1, Long)
            pp += 51 + 276
            FileGet(1, iti0, pp)
            FileGet(1, itj0)
            If iti0 = 4 Or iti0 = 6 Then
                If itj0 > 85 Then
                    m += 1
                End If
            ElseIf iti0 = 5 Or iti0 = 7 Then
                If itj0 > 114 Then
                    m += 1
                End If
            ElseIf iti0 = 11 Then                       'V5.3
                m += 1
            End If
        Next i
        FileClose(1)

        Return m

    End Function

    Public Function beam_t_180(ByVal g As Graphics) As Integer

        ' Draws one page of records and returns the record number the next page starts from, or 0
        ' once the last record is drawn or a record cannot be read. pr_page_count and
        ' pr_data_count carry the page number and start record between calls, and beam_t_pdf keeps
        ' calling until 0 comes back.
        Dim i, j, md As Integer
        Dim datf1(Dn) As Single
        Dim datf2(Dn + 1, 4) As Single
        Dim datf3(7)  As Single, dati1(Dn + 1), dati2(Dn + 1), dati3(11), opt(4) As Integer
        Dim resf(Rn) As Single, title As String

        Dim pc As Integer = pr_page_count
        Dim dc As Integer = pr_data_count

        cur_x = origin_x : cur_y = origin_y

        'PDFの出力
        pr_page(g, pc)
        If pc = 1 Then pr_caption_print(g)  'キャプション印刷

        Dim il As Integer = 0 : Dim jj As Integer = 0
        ' With selective printing (pr_some_data = 1), the last record is the highest one marked in
        ' onoff and unmarked records are skipped in the loop; otherwise all counter records are
        ' printed.
        If pr_some_data = 0 Then
            i = counter
        Else
            i = 0
            For j = 1 To counter
                If onoff(j) = 1 Then i = j
            Next j
        End If

        For j = dc To i
            md = 1
            If pr_some_data = 1 Then md = onoff(j)  'V4.0.5
            If md <> 0 Then     'V6.1.2
                If beam_t_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, j) > 0 Then
                    beam_t_181(g, datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title)
                    jj += 1
                    ' pr_yn records fill a column. The page ends at a full column when pr_xn = 1,
                    ' or at the second full column. j < i keeps the last printed record from opening
                    ' an empty page.
                    If j < i And jj = pr_yn Then
                        jj = 0
                        If pr_xn = 1 Or il = 1 Then
                            Return j + 1
                        Else
                            il = 1
                        End If
                    End If
                    ' pr_set_info receives the column il and row jj for the next record.
                    pr_set_info(il, jj)
                Else
                    Return 0        'V9.3
                End If
            End If
        Next j

        Return 0                    'V9.3

    End Function

    Public Sub beam_t_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, _
                          ByVal datf3() As Single, _
                          ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal dati3() As Integer, _
                          ByVal opt() As Integer, ByVal resf() As Single, _
                          ByVal title As String)

        ' Prints one record box: the title, the span and self-weight line, the load cases and
        ' moments, the member and bolt line, the section constants and allowables, then the long-
        ' and short-term ratio and deflection rows from beam_t_dsp. It finishes with the
        ' separating lines and the load diagrams from beam_s_182. The row numbers passed to
        ' pr_print1 and pr_print2 are lines inside the box.
        Dim il, sp As Integer
        Dim wk As String
        Dim m_wk(MAX_RESF) As String, dsp_flag(MAX_RESF) As Integer
        Dim fnt As New Font(pr_font_name, CType(pr_font_size1, Single))

        'V6.1.2
        pr_scale_x = 1.0! : pr_scale_y = 1.0!
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        'スパン長の設定
        Dim civ As String
        num_out_32(datf1(0), civ)
        wk = "スパン長: " + Trim(civ) + "m"
        ' dati3(11) adds the two- or three-span note; any value above 1 is shown as three spans.
        If dati3(11) > 0 Then
            wk = wk + ", 弱軸方向: "
            If dati3(11) = 1 Then
                wk += "二連梁"
            Else
                wk += "三連梁"
            End If
        End If

        'V9.2
        If dati3(3) <> 0 Then
            ' The self-weight shown is resf(29), the single-piece value, with the axis named from
            ' dati3(3).
            num_out_31(resf(29), civ)
            wk = wk + ", 梁自重: " + Trim(civ)
            wk = wk + "kN/m"
            If dati3(3) = 1 Then
                wk = wk + " (強軸に作用)"
            Else
                wk = wk + " (弱軸に作用)"
            End If
        End If

        pr_print1(g, fnt, 1, 2, wk)

        'ロードタイプの設定
        m_wk(0) = "強軸方向荷重形: "
        If dati3(8) = 0 Then
            m_wk(1) = "常時"
        Else
            m_wk(1) = "風圧時"
        End If
        m_wk(2) = "弱軸方向荷重形: "
        If dati3(9) = 0 Then
            m_wk(3) = "常時"
        Else
            m_wk(3) = "風圧時"
        End If
        pr_print2(g, fnt, 2, 2, m_wk(0) + m_wk(1), 40, m_wk(2) + m_wk(3))         'V4.0.6

        ' resf(10 * dati3(8)) picks resf(0) or resf(10) according to the strong-axis case, and
        ' resf(1 + 10 * dati3(9)) does the same for the weak axis. Q is printed for the strong
        ' axis only.
        m_wk(0) = "応力   M = " + Trim(num_out_str(resf(10 * dati3(8))))
        m_wk(0) = m_wk(0) + ", Q = " + Trim(num_out_str(resf(20)))
        m_wk(1) = "応力   M = " + Trim(num_out_str(resf(1 + 10 * dati3(9))))     'V9.3
        'V9.2
        pr_print2(g, fnt, 8, 2, m_wk(0), 40, m_wk(1))         'V4.0.6

        '鋼材の種類とサイズの定数
        wk = "部材 "                            'V6.1.2
        ' sp gives the same shape number as DATA_TO_SNUM; for example, 6 becomes 8, 8 becomes 13
        ' and 10 becomes 15.
        If dati3(0) < 6 Then                    'V9.3
            sp = dati3(0)
        ElseIf dati3(0) < 8 Then
            sp = dati3(0) + 2
        Else
            sp = dati3(0) + 5
        End If

        prn_stl(sp, datf3, opt(0), civ)
        wk = wk + civ
        'V3.9.5
        wk += ", 端部ボルト "
        ' dati3(2) is the bolt count, which beam_t_cal may have filled in. The label comes from
        ' blt_c(opt(4)), and the bolt material from htb_c(opt(2)) when opt(1) is 0.
        wk = wk + CStr(dati3(2)) + "-" + blt_c(opt(4))
        If opt(1) = 0 Then
            wk = wk + " (H.T.B. " + htb_c(opt(2))
        Else
            wk += " (中ボルト"                  'V9.2.1 追加
        End If

        'V4.0.6
        If opt(3) = 0 Then                      'V6.1.2
            wk = wk + " 一面)"
        Else
            wk = wk + " 二面)"
        End If
        pr_print1(g, fnt, 9, 2, wk)             'V9.2.1 修正位置

        'V9.3
        If resf(24) > 10000000 Then
            ' Inertias above 10,000,000 and moduli above 1,000,000 are printed with float_to_str
            ' instead of the fixed pattern.
            civ = float_to_str(resf(24), 0)
        Else
            civ = Format(resf(24), "#######.0")
        End If
        wk = "Ix = " + civ
        If resf(25) > 10000000 Then
            civ = float_to_str(resf(25), 0)
        Else
            civ = Format(resf(25), "#######.0")
        End If
        wk = wk + ", Iy = " + civ
        If resf(26) > 1000000 Then
            civ = float_to_str(resf(26), 0)
        Else
            civ = Format(resf(26), "#######.0")
        End If
        wk = wk + ", Zx = " + civ
        If resf(27) > 1000000 Then
            civ = float_to_str(resf(27), 0)
        Else
            civ = Format(resf(27), "#######.0")
        End If
        wk = wk + ", Zy = " + civ
        pr_print1(g, fnt, 10, 9, wk)

        wk = "許容応力度  ft = " + num_out_f(resf(22))
        wk = wk + ", fb = " + num_out_f(resf(23))

        ' The brace length line appears only for types up to 3 and type 10 with lb given. lb/i =
        ' 100 * lb / resf(28) needs resf(28), which beam_t_cal sets only for those types; for
        ' example, lb = 1.5 and resf(28) = 3 give 50.
        If (dati3(0) <= 3 Or dati3(0) = 10) And datf1(1) > EPS Then    'V6.1 修正
            num_out_32(datf1(1), civ)
            wk = wk + " ( lb = " + Trim(civ) + "m"

            'V6.2 追加
            If resf(28) > EPS Then
                num_out_41(100 * datf1(1) / resf(28), civ)
                wk = wk + ", lb/i = " + Trim(civ)
            End If
            wk = wk + " )"
        End If

        pr_print1(g, fnt, 11, 2, wk)

        '結果出力
        pr_print2(g, fnt, 12, 25, "長期", 57, "短期")

        'V9.1
        beam_t_dsp(datf1, dati3, resf, dsp_flag, MAX_RESF)

        ' m_dsp is copied right after beam_t_dsp fills it. Slots 2-4 and 9-11 form the two ratio
        ' lines, and slots 6 and 13 hold the span ratios.
        For il = 0 To MAX_RESF
            m_wk(il) = m_dsp(il)
        Next il

        pr_print2(g, fnt, 13, 2, "検定比", 13, m_wk(2) + "(強軸)+ " + m_wk(3) + "(弱軸) = " + m_wk(4))        'V9.3
        pr_print1(g, fnt, 13, 45, m_wk(9) + "(強軸)+ " + m_wk(10) + "(弱軸) = " + m_wk(11))     'V3.9.0 追加

        num_out_31(10 * resf(8), civ)

        ' An empty string from num_out_31 is shown as 0.0.
        If civ = "" Then civ = "  0.0"   'V9.3
        pr_print2(g, fnt, 14, 2, "変位量", 13, Trim(civ) + "mm " + m_dsp(6))      'V9.3

        num_out_31(10 * resf(18), civ)      'V9.3

        If civ = "" Then civ = "  0.0"     'V9.3
        pr_print1(g, fnt, 14, 45, Trim(civ) + "mm " + m_dsp(13))                'V9.2 Bugfix V9.2.2 'V9.3

        wk = "端部ボルトの検定比 " + m_dsp(14) 'V3.9.5
        ' The bolt ratio goes under the long-term column (13), or under the short-term column (13
        ' + 32 = 45) when the strong axis uses the wind case.
        pr_print1(g, fnt, 15, 13 + 32 * dati3(8), wk)   'V3.9.2

        'Horizontal Line の印刷(1行)
        pr_line(g, 0, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        pr_line(g, 0, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)          'V3.9.5
        pr_line(g, 38 * chrx, 2 * line_h, 38 * chrx, 9 * line_h, 0, 1)  'H6.1.2_2013
        pr_line(g, 12 * chrx, 12 * line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 44 * chrx, 12 * line_h, 44 * chrx, (pr_yw - 1) * line_h, 0, 1)

        ' beam_s_182 moves cur_x and cur_y, and it restores cur_y before returning.
        beam_s_182(g, datf1, datf2, dati1, dati2, dati3(11))      'V4.0.6
        fnt.Dispose()

    End Sub

    Private Sub beam_s_182(ByVal g As Graphics, ByVal wk0() As Single, ByVal wkf(,) As Single, _
                           ByVal wki0() As Integer, ByVal wki1() As Integer, ByVal jaku As Integer)


        ' Draws the load diagram for each of the four load slots side by side below the text
        ' lines. cur_y is restored at the end, while cur_x is left advanced.
        Dim i, k, n As Integer
        Dim lxkz As Single
        Dim wk(5) As Single
        Dim R As Single
        Dim SCX As Integer
        Dim fnt As New Font(pr_font_name, CType(pr_font_size2, Single))

        'パラメータの定義
        SCX = 18
        R = 160

        '各ページごとの描画開始座標の設定
        Dim by_set As Single = cur_y
        ' The scale maps R = 160 drawing units onto SCX = 18 character widths. Each slot after the
        ' first shifts cur_x by pr_scale_x * R, which is 18 characters, even when that slot holds
        ' no load.
        pr_scale_x = CType(SCX * chrx / R, Single)
        pr_scale_y = pr_scale_x

        cur_x += 3 * chrx                      '2.5行および図1行の軀体形状の描画 
        cur_y = CType(cur_y + 2.5 * line_h, Single)
        '1.5行は下段の材名部に用いる

        'スパン長の設定
        wk(0) = wk0(0)
        If jaku > 0 Then
            lxkz = CType(wk(0) / (jaku + 1), Single)
        Else
            lxkz = wk(0)
        End If

        '梁の本数分の出力(横方向配置のみ)
        For i = 0 To Dn + 1

            '形状テーブルと形状の取得
            n = get_cmq_index(wki0(i))

            If i > 0 Then cur_x = CType(cur_x + pr_scale_x * R, Single)

            If n > 0 Then
                'モーメントとスパン長の設定
                For k = 0 To 4
                    wk(k + 1) = wkf(i, k)
                Next k

                'Shapeの描画
                pr_shape_r(g, n, wk, 40, 70)

                ' （両側） marks slots whose dati2 flag is 1, the loads that beam_t_150 doubles.
                If wki1(i) = 1 Then
                    pr_print0(g, fnt, 50, 20, "（両側）")
                End If
            End If
        Next i

        cur_y = by_set
        fnt.Dispose()

    End Sub

    '-------------------------------------------------------------------------------
    'XML出力関数
    '-------------------------------------------------------------------------------
    Public Sub beam_t_190()

        ' Exports every record to the XML file on file number 2, one Record element per record,
        ' then optionally turns the XML into HTML through a stylesheet.
        Dim i As Integer
        Dim datf1(Dn) As Single
        Dim datf2(Dn + 1, 4) As Single
        Dim datf3(7)  As Single, dati1(Dn + 1), dati2(Dn + 1), dati3(11), opt(4) As Integer
        Dim resf(Rn) As Single, title As String
        Dim tag, tag1, prnam As String

        Dim FileName As String = XmlMod.XmlFileName
        prnam = XmlMod.XmlRootName
        FileOpen(2, FileName, OpenMode.Output)
        XmlMod.PutDeclare()
        XmlMod.PutTagOpen(prnam, "", -1)
        For i = 1 To counter
            If beam_t_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, i) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                beam_t_191(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next i
        XmlMod.PutTagClose(prnam, -1)
        FileClose(2)

        If XmlMod.bMakeHtm Then
            'Html 作成
            Dim HtmFile As String = XmlMod.HtmFileName
            If XmlMod.bSampleXsl Then
                ' The sample stylesheet name embeds job_id as two digits; for example, job_id 7
                ' gives Sample_S07.Xsl. If that file is missing under xsl_path, the XML remains
                ' written and no HTML is made.
                tag = "Sample_S" + Format(job_id, "00") + ".Xsl"
                tag1 = xsl_path + "\" + tag
                If Not File.Exists(tag1) Then
                    err_200("スタイルシート " + tag + " が見つかりません", 0) : Return
                End If
            Else
                tag1 = XmlMod.XslFileName
            End If
            XmlMod.ExportHtm(FileName, tag1, HtmFile)
        End If

    End Sub


    Private Sub beam_t_191(ByVal datf1() As Single, ByVal datf2(,) As Single, _
                          ByVal datf3() As Single, _
                          ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal dati3() As Integer, _
                          ByVal opt() As Integer, ByVal resf() As Single, _
                          ByVal title As String)

        ' Writes one record's input and results as child elements. beam_t_201 looks for these
        ' element and attribute names on import, so changing either side breaks the round trip.
        Dim i, j, k, md As Integer
        Dim civ, strProp As String
        Dim datf21(5) As Single

        Dim m_wk(MAX_RESF) As String, dsp_flag(MAX_RESF) As Integer

        XmlMod.PutElement("Name", "", title, 1, 0)

        num_out_32(datf1(0), civ)
        XmlMod.PutElement("L", "", civ, 1, 0)

        strProp = XmlMod.MakeStrProp("Status", CStr(dati3(3)))
        num_out_31(resf(29), civ)           'V9.0
        XmlMod.PutElement("梁自重", strProp, civ, 1, 0)   'V9.0

        'V9.3
        i = DATA_TO_SNUM(dati3(0))
        ' The member type is translated through DATA_TO_SNUM for prn_stl, while the raw type is
        ' kept in the ID attribute.
        prn_stl(i, datf3, -1, civ)

        strProp = XmlMod.MakeStrProp("ID", CStr(dati3(0)))
        XmlMod.PutElement("部材", strProp, civ, 1, 0)

        'V6.1 Modify
        strProp = XmlMod.MakeStrProp("ID", CStr(opt(0)))
        XmlMod.PutElement("鉄骨材料", strProp, stl_c(opt(0)), 1, 0)
        strProp = XmlMod.MakeStrProp("ID", CStr(opt(1)))
        'V9.0 Bugfix
        If opt(1) = 0 Then
            civ = htb_c(opt(2))
        Else
            civ = "中ボルト"
        End If
        XmlMod.PutElement("ボルト材料", strProp, civ, 1, 0)

        ' The friction surface is stored 1-based (opt(3) + 1), and beam_t_201 subtracts 1 on
        ' import. The hole value datf1(2) goes into the 穴径 attribute.
        strProp = XmlMod.MakeStrProp("摩擦面", CStr(opt(3) + 1))
        strProp += XmlMod.MakeStrProp("穴径", Format(datf1(2), "##0.0"))
        civ = Format(dati3(2), "###") + "-" + blt_c(opt(4))
        XmlMod.PutElement("端部ボルト", strProp, civ, 1, 0)

        XmlMod.PutElement("Ix", "", Format(resf(24), "#########.0"), 1, 0)   'V9.3
        XmlMod.PutElement("Iy", "", Format(resf(25), "#########.0"), 1, 0)   'V9.3
        XmlMod.PutElement("Zx", "", Format(resf(26), "#########.0"), 1, 0)   'V9.3
        XmlMod.PutElement("Zy", "", Format(resf(27), "#########.0"), 1, 0)   'V9.3

        num_out_32(datf1(1), civ)                                       'V9.3
        XmlMod.PutElement("lb", "", civ, 1, 0)
        If resf(28) > EPS Then
            num_out_41(100 * datf1(1) / resf(28), civ)
            XmlMod.PutElement("lb_i", "", civ, 1, 0)
        End If

        XmlMod.PutElement("ft", "", num_out_f(resf(22)), 1, 0)
        XmlMod.PutElement("fb", "", num_out_f(resf(23)), 1, 0)

        'ロードタイプの設定
        XmlMod.PutTagOpen("強軸方向", "", 1)
        strProp = XmlMod.MakeStrProp("ID", CStr(dati3(8)))     'V6.1.2
        If dati3(8) = 0 Then
            civ = "常時"
        Else
            civ = "風圧時"
        End If
        XmlMod.PutElement("荷重種別", strProp, civ, 2, 0)
        ' j numbers the loads written in each axis block, starting at 1 for the first slot that
        ' holds a load.
        j = 0
        datf21(0) = datf1(0)            'V9.3
        For k = 0 To 1
            i = get_cmq_index(dati1(k))
            If i > 0 Then
                j += 1
                For md = 0 To 4
                    datf21(md + 1) = datf2(k, md)
                Next md
                PutCmqData(i, datf21, dati2(k), j, 1)
            End If
        Next k

        'V9.3a, 文字定数の変更
        num_out_41(resf(10 * dati3(8)), civ)        'H6.1.2_2013
        XmlMod.PutElement("M", "", civ, 2, 0)
        num_out_41(resf(20), civ)                   'H6.1.2_2013
        XmlMod.PutElement("Q", "", civ, 2, 0)

        XmlMod.PutTagClose("強軸方向", 1)

        XmlMod.PutTagOpen("弱軸方向", "", 1)
        strProp = XmlMod.MakeStrProp("ID", CStr(dati3(11)))   'V6.1.2
        If dati3(11) = 0 Then
            civ = ""
        ElseIf dati3(11) = 1 Then
            civ = "二連梁"
        Else
            civ = "三連梁"
        End If
        XmlMod.PutElement("支点", strProp, civ, 2, 0)
        strProp = XmlMod.MakeStrProp("ID", CStr(dati3(9)))   'V6.1.2
        If dati3(9) = 0 Then
            civ = "常時"
        Else
            civ = "風圧時"
        End If

        XmlMod.PutElement("荷重種別", strProp, civ, 2, 0)
        datf21(0) = datf1(0) / (dati3(11) + 1)  'V9.2
        j = 0                                   'V9.3
        datf21(0) = datf1(0)                    'V9.3
        For k = 2 To Dn + 1
            i = get_cmq_index(dati1(k))
            If i > 0 Then
                j += 1
                For md = 0 To 4
                    datf21(md + 1) = datf2(k, md)
                Next md
                PutCmqData(i, datf21, dati2(k), j, 1)
            End If
        Next k
        'V9.3a, 文字定数の変更
        num_out_41(resf(1 + 10 * dati3(9)), civ)   'H6.1.2_2013
        XmlMod.PutElement("M", "", civ, 2, 0)
        XmlMod.PutTagClose("弱軸方向", 1)

        beam_t_dsp(datf1, dati3, resf, dsp_flag, MAX_RESF)
        For j = 0 To MAX_RESF
            m_wk(j) = m_dsp(j)
        Next j
        ' The results exported are the combined ratios (m_wk 4 and 11), the deflections and span
        ' ratios, and the bolt ratio; beam_t_201 does not read them back.
        XmlMod.PutElement("検定比M-長期", "", m_wk(4), 1, 0)
        XmlMod.PutElement("検定比M-短期", "", m_wk(11), 1, 0)
        num_out_31(10 * resf(8), civ)
        XmlMod.PutElement("δ-長期", "", civ, 1, 0)    'V9.3b
        XmlMod.PutElement("δ_L-長期", "", float_to_int_to_str(resf(9)), 1, 0)    'V9.3
        num_out_31(10 * resf(18), civ)      'V9.3a
        XmlMod.PutElement("δ-短期", "", civ, 1, 0)    'V9.3b
        XmlMod.PutElement("δ_L-短期", "", float_to_int_to_str(resf(19)), 1, 0)   'V9.3
        XmlMod.PutElement("検定比Q", "", Format(resf(21), "#0.00"), 1, 0)      'V9.3

    End Sub

    '-------------------------------------------------------------------------------
    'XMLで記録された梁データの読み取りと入力
    '-------------------------------------------------------------------------------
    Public Function beam_t_200() As Integer

        ' Imports records from the XML file, replacing the working file. Returns the number of
        ' records stored, or 0 after restoring the previous working file when nothing was stored
        ' or parsing failed.
        Dim j As Integer
        Dim datf1(Dn) As Single
        Dim datf2(Dn + 1, 4) As Single
        Dim datf3(7)  As Single, dati1(Dn + 1), dati2(Dn + 1), dati3(11), opt(4) As Integer
        Dim resf(Rn) As Single, title As String


        beam_t_200 = 0
        j = 0

        Dim reader As XmlTextReader
        reader = New XmlTextReader(XmlMod.XmlFileName)
        ' Setting XmlResolver to Nothing stops external resources from being resolved while the
        ' file is read.
        reader.XmlResolver = Nothing
        ' The existing working file is copied to FilTmp and deleted, so beam_t_170 writes into a
        ' fresh file. FilTmp is copied back only when no record was imported, and it is deleted at
        ' the end in every case.
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If
        Try

            Do Until Not reader.Read()
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' Every Record starts from the beam_t_init defaults. Each record
                        ' beam_t_201 completes is written as record j with flag 1, so beam_t_150
                        ' is not run and the stored results are the zeros from beam_t_init.
                        beam_t_init(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title)
                        If beam_t_201(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, reader) > 0 Then


                            j += 1
                            beam_t_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, j, 1)

                        End If
                    End If
                End If
            Loop
        Catch ex As Exception
            ' Any exception, including the one beam_t_201 rethrows, resets the count so that the
            ' backup is restored.
            j = 0
        End Try
        reader.Close()

        If j = 0 Then
            err_100(80, 0)
            If File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        If File.Exists(FilTmp) Then File.Delete(FilTmp)

        Return j

    End Function

    Private Function beam_t_201(ByRef datf1() As Single, ByRef datf2(,) As Single, _
                          ByRef datf3() As Single, _
                          ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef dati3() As Integer, _
                          ByRef opt() As Integer, ByRef resf() As Single, _
                          ByRef title As String, _
                         ByRef reader As Xml.XmlTextReader) As Integer

        ' Reads elements from the current position until the closing Record tag and fills the
        ' arrays. It returns 1 when that tag is reached and 0 when the stream ends first.
        ' Attributes are read on start tags and text on the following text node, keyed by the last
        ' start tag name in itag. On a parse error it shows error 81 and rethrows to beam_t_200.
        Dim i, j, sno, lid, sgno, jdg, snum As Integer
        Dim itag, iv As String
        Dim datf21(5) As Single

        beam_t_201 = 0
        Try
            'Xmlデータから入力データを読み込む
            sgno = 0 : jdg = 0
            Do Until Not reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    itag = reader.Name
                    Select Case itag
                        Case "梁自重"
                            dati3(3) = XmlMod.GetIntAttr(reader, "Status")  'V6.2
                        Case "鉄骨材料"
                            opt(0) = XmlMod.GetIntAttr(reader, "ID")         'V3.9.5
                        Case "ボルト材料"
                            opt(1) = XmlMod.GetIntAttr(reader, "ID")         'V3.9.5
                        Case "端部ボルト"
                            opt(3) = XmlMod.GetIntAttr(reader, "摩擦面") - 1
                            datf1(2) = XmlMod.GetFloatAttr(reader, "穴径")
                        Case "強軸方向"
                            ' sgno records which axis block is open (1 strong, 2 weak, 0 none),
                            ' and lid counts the Load elements in it. At most two per block are
                            ' kept, written to rows sno + lid, which are 0-1 or 2-3.
                            sgno = 1 : lid = 0
                        Case "弱軸方向"
                            sgno = 2 : lid = 0
                        Case "荷重種別"
                            If sgno = 1 Then
                                dati3(8) = XmlMod.GetIntAttr(reader, "ID")
                            ElseIf sgno = 2 Then
                                dati3(9) = XmlMod.GetIntAttr(reader, "ID")     'V3.9.5
                            End If
                        Case "支点"
                            If sgno = 2 Then                           'V9.0
                                dati3(11) = XmlMod.GetIntAttr(reader, "ID")     'V3.9.5
                            End If
                        Case "Load"
                            If sgno > 0 Then
                                If sgno = 1 Then
                                    sno = 0
                                Else
                                    sno = 2
                                End If
                                If lid <= 1 Then
                                    GetCmqData(dati1(sno + lid), datf21, dati2(sno + lid), reader)
                                    For i = 0 To 4
                                        datf2(sno + lid, i) = datf21(i + 1)
                                    Next i
                                    lid += 1
                                End If
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    iv = reader.Value
                    Select Case itag
                        Case "Name"
                            title = iv
                        Case "L"
                            datf1(0) = str_to_float(iv)
                        Case "部材"
                            ' get_stl_memb parses the member text into a shape number snum, a
                            ' catalog number and datf3. The type index is found by searching
                            ' DATA_TO_SNUM, and it keeps the init value 0 when nothing matches.
                            get_stl_memb(iv, snum, j, datf3, 0)
                            dati3(1) = j
                            For i = 0 To 10
                                If snum = DATA_TO_SNUM(i) Then
                                    dati3(0) = i : Exit For
                                End If
                            Next i
                        Case "ボルト材料"
                            ' The ボルト材料 element supplies opt(1) from its ID attribute and opt(2)
                            ' from its text through htb_c; the 端部ボルト text gives the bolt count
                            ' dati3(2) and opt(4).
                            opt(2) = get_list_index(iv, htb_c, 2)
                        Case "端部ボルト"
                            get_bar_data1(iv, blt_c, 4, dati3(2), j, opt(4))
                        Case "lb"
                            datf1(1) = str_to_float(iv)
                    End Select
                Else
                    If reader.NodeType = XmlNodeType.EndElement Then
                        Select Case reader.Name
                            Case "強軸方向"
                                sgno = 0
                            Case "弱軸方向"
                                sgno = 0
                            Case "Record"
                                ' The closing Record tag ends the loop with jdg = 1.
                                jdg = 1 : Exit Do
                        End Select
                    End If
                End If
            Loop
        Catch ex As Exception
            '梁の入力データ中に不具合発見
            err_100(81, 0) : Throw
        End Try

        Return jdg
    End Function

    Public Sub beam_t_pdf()

        ' Renders all pages into the PDF document. Each beam_t_180 call draws one page with g =
        ' Nothing while _pdf = 1, and a new page is added after each call that returns a further
        ' start record. With no rows or columns in the layout, nothing is drawn or saved.
        Dim datf1(Dn) As Single
        Dim datf2(Dn + 1, 4) As Single
        Dim datf3(7)  As Single, dati1(Dn + 1), dati2(Dn + 1), dati3(11), opt(4) As Integer
        Dim resf(Rn) As Single

        pr_page_count = 1 : pr_data_count = 1

        pdf_init()

        'PDFの出力
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0
        Else
            _pdf = 1
            Do
                pr_data_count = beam_t_180(Nothing)
                If pr_data_count = 0 Then
                    pr_page_count = 0

                    Exit Do
                End If
                pr_page_count += 1
                _c1pdf.NewPage()
            Loop

            _pdf = 0

            ' The document is saved once, after the last page. The user is then asked whether to
            ' open it, and if the viewer fails to start only a message is shown.
            _c1pdf.Save(PdfFileName)

            If inf_200("このPDF文書を開きますか？") = 1 Then
                Try
                    System.Diagnostics.Process.Start(PdfFileName)
                Catch ex As Exception
                    err_200("PDF文書が開けません", 0)
                End Try
            End If
        End If

    End Sub


    '-------------------------------------------------------------------------------
    'Printer Setup 関数群
    '-------------------------------------------------------------------------------
    Public Sub load_prn_style()

        ' Each load_ routine below stores the active form's position in cur_left and cur_top,
        ' shows its dialog modally and disposes it. The functions return 1 when the dialog closes
        ' with OK and 0 otherwise.
        Dim frmPrnStyle As frmPrnStyle
        Dim frm As Form = Form.ActiveForm

        frmPrnStyle = New frmPrnStyle
        cur_left = frm.Left : cur_top = frm.Top
        frmPrnStyle.ShowDialog()
        frmPrnStyle.Dispose()

    End Sub

    Public Function load_print_data() As Integer

        Dim frmPrnData As frmPrnData
        Dim frm As Form = Form.ActiveForm

        frmPrnData = New frmPrnData
        cur_left = frm.Left : cur_top = frm.Top
        load_print_data = 0
        If frmPrnData.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If
        frmPrnData.Dispose()

    End Function

    '-------------------------------------------------------------------------------
    'Title の作成関数
    '-------------------------------------------------------------------------------
    Public Function load_title() As Integer

        Dim frmTitle As frmTitle
        Dim frm As Form = Form.ActiveForm

        frmTitle = New frmTitle
        cur_left = frm.Left : cur_top = frm.Top
        load_title = 0
        If frmTitle.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If

        frmTitle.Dispose()

    End Function

    '-------------------------------------------------------------------------------
    'データの削除関数
    '-------------------------------------------------------------------------------
    Public Function load_delete() As Integer

        Dim frmDelete As frmDelete
        Dim frm As Form = Form.ActiveForm

        frmDelete = New frmDelete
        cur_left = frm.Left : cur_top = frm.Top
        load_delete = 0
        If frmDelete.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If

        frmDelete.Dispose()

    End Function

    '-------------------------------------------------------------------------------
    'データのソート
    '-------------------------------------------------------------------------------
    Public Function load_sort() As Integer

        Dim frmSort As frmSort
        Dim frm As Form = Form.ActiveForm

        frmSort = New frmSort
        cur_left = frm.Left : cur_top = frm.Top
        load_sort = 0
        If frmSort.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If
        frmSort.Dispose()

    End Function


    Sub load_jis()
        Dim frmMatJis As frmMatJis
        Dim frm As Form = Form.ActiveForm

        frmMatJis = New frmMatJis
        cur_left = frm.Left : cur_top = frm.Top
        frmMatJis.ShowDialog()
        frmMatJis.Dispose()

    End Sub

    Function load_exp_xml() As Integer

        'XML出力入力画面
        Dim frmExpXml As frmExpXml

        'フレーム設定
        Dim frm As Form = Form.ActiveForm
        'ポインタ設定
        frmExpXml = New frmExpXml
        cur_left = frm.Left : cur_top = frm.Top
        load_exp_xml = 0
        If frmExpXml.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If
        frmExpXml.Dispose()

    End Function

End Module
