' Checks steel beams. For each record it validates the input and derives design moment, shear and
' deflection from up to three load patterns. It then works out section properties, allowable
' stresses and stress ratios into resf, and it also stores records in a fixed-size binary work
' file, exports and imports them as XML, prints them or renders them to PDF, and upgrades older
' file layouts. Each record travels as the parallel arrays datf1, datf2, datf3, dati1, dati2,
' dati3, opt and resf: beam_s_150 validates and calls beam_s_cal (and beam_s_hogo), beam_s_170
' writes record n, and beam_s_ref reads it back for display, printing and export. Much state is
' shared at module or project level (stl_mat, the blt_* bolt settings, counter, datsize, print
' cursors), and the file routines assume FilWrk holds counter records of datsize bytes each.
Option Strict Off
Option Explicit On

Module Beam_s

    ' definitions for 一般記号
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001

    ' common area for shared data 
    ' variable for 共通記号
    Public frmMain As frmBeam_s
    ''' <summary>
    ''' Steel material index, copied from opt(0) by beam_s_cal and beam_s_160 and used to index
    ''' stl_f and stl_40.
    ''' </summary>
    Public stl_mat As Integer
    ''' <summary>
    ''' Bolt settings copied from opt(1) to opt(4) at the start of beam_s_cal; blt_d also indexes
    ''' blt_r when a tension member's bolt holes are deducted.
    ''' </summary>
    Public blt_n, htb_mat, blt_d, blt_p As Integer
    ''' <summary>
    ''' Hole allowance taken from datf1(13); beam_s_cal adds it to blt_r(blt_d) to get the width
    ''' removed per hole from a tension member's area.
    ''' </summary>
    Public blt_h As Single
    ''' <summary>
    ''' Per-material tables indexed by stl_mat: stl_f is divided by 1.5 for long-term allowable
    ''' stress, and stl_40/stl_f scales that stress for thick types 3 and 11; blt_r is indexed by
    ''' bolt size.
    ''' </summary>
    Public stl_f(8), stl_40(8), blt_r(4) As Single
    ''' <summary>
    ''' Label tables used for printing and XML: stl_c by material, blt_c by bolt size opt(4), htb_c
    ''' by opt(2); beam_s_201 also searches htb_c and blt_c to turn imported labels back into
    ''' indexes.
    ''' </summary>
    Public stl_c(8), blt_c(4), htb_c(2) As String
    Public frmOverView As New frmCmqShow

    ' definitions for 専用記号
    Public svf1(14) As Single
    Public svf2(7) As Single
    Public svf3(18) As Single
    Public svi1(13) As Integer
    Public svi2(6) As Integer
    ''' <summary>
    ''' Display strings filled by beam_s_dsp; slot i lines up with dsp_flag(i), so callers read both
    ''' arrays with the same index.
    ''' </summary>
    Public m_dsp(20) As String

    Public Const Dn As Integer = 14
    Public Const Rn As Integer = 18
    ''' <summary>
    ''' Each OLD/NEW pair is the last index of datf1, resf, datf3 or dati3 kept in the older and
    ''' current record layouts; beam_s_170 writes indexes up to OLD first and appends OLD+1 to NEW
    ''' after the name blocks. DATF3_NEW (15) and DATF1_NEW (17) also serve as plain array indexes
    ''' in resf, datf1 and dati3.
    ''' </summary>
    Public Const DATF1_OLD As Integer = 14
    Public Const DATF1_NEW As Integer = 17
    Public Const RESF_OLD As Integer = 18
    Public Const RESF_NEW As Integer = 39
    Public Const DATF3_OLD As Integer = 7
    Public Const DATF3_NEW As Integer = 15
    Public Const DATI3_OLD As Integer = 13
    Public Const DATI3_NEW As Integer = 20

    Public Const MAX_RESF As Integer = 20
    Public Const MAX_PIC As Integer = 2
    Public Const PIC_TOP As Integer = 10
    Public Const PIC_LEFT As Integer = 10
    Public Const MAX_SHAPE As Integer = 13

    ''' <summary>
    ''' Record sizes in bytes. beam_s_170 writes 57 Singles (228 bytes) and 25 Shorts (50 bytes)
    ''' ahead of the names, leaving 51 bytes of the 329-byte original layout for the title; 392 adds
    ''' three 21-byte names; 534 adds 32 Singles and 7 Shorts (142 bytes).
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 329
    Private Const DATA_BYTE_OLD1 As Integer = 392
    Private Const DATA_BYTE As Integer = 534
    ''' <summary>
    ''' Maps a member type code dati3(0), 0 to 13, to the shape number prn_stl takes, e.g. type 8 →
    ''' 12 and type 12 → 6; beam_s_201 searches it in reverse to turn an imported shape number back
    ''' into a type code.
    ''' </summary>
    Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 4, 5, 8, 9, 12, 13, 14, 15, 6, 10}

    ''' <summary>
    ''' The main form runs only when get_user_info succeeds; otherwise the application exits without
    ''' showing any form.
    ''' </summary>
    Sub Main()
        'get user information
        If get_user_info() = False Then
            System.Windows.Forms.Application.Exit()
        Else
            System.Windows.Forms.Application.Run(New frmBeam_s())
        End If
    End Sub

    ''' <summary>
    ''' Clears the record counters and current file name, fixes print and window sizes, sets datsize
    ''' to the current 534-byte layout and datsize_old to the 329-byte one, and then loads the
    ''' steel, shape and load tables.
    ''' </summary>
    Sub ext_def()
        'initialize global variables
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        pr_xw = 84
        pr_yw = 22
        PicScale = 0.686!
        MainFormWidth = 712
        MainFormHeight = 492

        stl_def()
        stl_def_add()
        set_hp_shape()
        set_h_list()
        ext_def_cmq()
        get_file_name()
    End Sub

    ''' <summary>
    ''' Validates one beam record and computes moment, shear and deflection into resf. When a
    ''' section is defined it checks it through beam_s_cal and optionally the lateral-brace check;
    ''' otherwise it hands the record to the frmBeam_s2 dialog through beam_s_160. Returns 1 when
    ''' the data can be stored and 0 when it must be re-entered; each failed check shows its message
    ''' and returns 0 at once. dati3 is changed in place, including the bolt and stud counts
    ''' beam_s_cal may fill in.
    ''' </summary>
    Function beam_s_150(ByRef datf1() As Single, _
        ByRef datf2(,) As Single, ByRef datf3() As Single, _
        ByRef dati1() As Integer, ByRef dati2() As Integer, _
        ByRef dati3() As Integer, ByRef opt() As Integer, _
        ByRef resf() As Single) As Integer

        ' return code 0:INPUT AGAIN,1:INPUT NO PROBLEM
        Dim ret_code As Integer = 0
        Dim udef_flg As Integer
        Dim lf, nst, i, j, lcalf As Integer
        Dim bh, tr, fc As Single
        Dim r0, r1, delmf As Single
        Dim nk(2) As Integer
        Dim sp(5), cipf(4) As Single
        Dim ai(7) As Single

        ' All result slots 0 to 39 start at zero, so results a later step does not compute (for
        ' example resf(27) when eccentric bending is off) stay 0 in the stored record.
        For i = 0 To RESF_NEW
            resf(i) = 0.0#
        Next
        If datf1(0) < EPS Then
            err_300("スパン長")
            Return ret_code
        End If
        ' Material codes above 5 are accepted only together with member type 9.
        If opt(0) > 5 And Not dati3(0) = 9 Then
            err_200("BCP, BCR 材は角形鋼管にしか使えません", 0)
            Return ret_code
        End If
        ' Types 0 to 3 and 11 with both datf1(6) and datf1(7) positive are handled as composite in
        ' beam_s_cal, which then needs a concrete strength datf1(14) and a stud diameter
        ' dati3(12).
        If (dati3(0) <= 3 Or dati3(0) = 11) And datf1(6) > EPS And datf1(7) > EPS Then
            If datf1(14) < EPS Then
                err_300("コンクリート強度")
                Return ret_code
            ElseIf dati3(12) = 0 Then
                err_300("スタッド径")
                Return ret_code
            End If
        End If
        ' dati3(5) holds the type the record was loaded with (beam_s_ref copies dati3(0) into it);
        ' once the type differs, the table shape number dati3(1) no longer fits and is cleared.
        If Not dati3(0) = dati3(5) Then
            dati3(1) = 0
        End If
        ' Types 3, 8, 9 and 10 are built from entered dimensions datf3(0..lf-1): four for types 3
        ' and 9, two for 8 and 10. Each must be positive, except the fourth dimension of type 9,
        ' which may be zero.
        If dati3(0) = 3 Or (8 <= dati3(0) And dati3(0) <= 10) Then

            Select Case dati3(0)
                Case 3, 9
                    lf = 4
                Case 8, 10
                    lf = 2
            End Select
            For i = 0 To 4
                cipf(i) = 0.0#
            Next
            For i = 0 To 7
                ai(i) = 0.0#
            Next
            For i = 0 To lf - 1
                cipf(i) = datf3(i)
                If cipf(i) < EPS Then
                    If dati3(0) = 9 And i = 3 Then
                    Else
                        err_300("部材サイズ")
                        Return ret_code
                    End If
                End If
            Next
            If dati3(0) = 3 Then
                Call bh_ai(cipf, ai)
            ElseIf dati3(0) = 8 Then
                ' Solid rectangle scaled by 0.1: for dimensions 100 and 12, tr = 10 and fc = 1.2
                ' give area 12, inertias 100 and 1.44, moduli 20 and 2.4.
                tr = 0.1 * cipf(0)
                fc = 0.1 * cipf(1)
                ai(0) = fc * tr
                ai(6) = fc * tr
                ai(1) = fc * tr * tr * tr / 12.0#
                ai(2) = tr * fc * fc * fc / 12.0#
                ai(3) = fc * tr * tr / 6.0#
                ai(4) = tr * fc * fc / 6.0#
                ' Dividing tr by 6 does not change the result: sqrt((tr/6)·fc³/12 / ((tr/6)·fc)) =
                ' fc/sqrt(12), about 0.346 for fc = 1.2.
                tr = tr / 6.0#
                ai(5) = tr * fc * fc * fc / 12.0#
                ai(5) = Math.Sqrt(ai(5) / (tr * fc))
            ElseIf dati3(0) = 9 Then
                ' Type 9 needs each of the first two dimensions to exceed twice the third, and a
                ' nonzero fourth dimension to exceed the third.
                If cipf(0) < 2 * cipf(2) + EPS Or cipf(1) < 2 * cipf(2) + EPS Then
                    err_100(27, 0)
                    Return ret_code
                End If
                If cipf(3) > EPS And cipf(3) < cipf(2) + EPS Then
                    err_100(28, 0)
                    Return ret_code
                End If
                Call bx_ai(cipf, ai)
            Else
                ' Type 10 needs the first dimension (diameter) to exceed twice the second (wall
                ' thickness).
                If cipf(0) < 2 * cipf(1) + EPS Then
                    err_400("直径", "板厚")
                    Return ret_code
                End If
                Call pi_ai(cipf, ai)
            End If
            ' ai(6) is the area beam_s_wht uses for self-weight; for built-up types it equals the
            ' section area ai(0).
            ai(6) = ai(0)
        ElseIf dati3(1) > 0 Then
            If Not dati3(0) = 11 Then
                Call stl_shp(dati3(1), cipf, ai)
            Else
                For i = 0 To 4
                    cipf(i) = datf3(i)
                Next
                Call hp_ai(cipf, ai)
            End If
        End If
        For i = 0 To 2
            nk(i) = dati1(i)
        Next
        lcalf = 0
        ' dati3(10) = 1 takes M and Q directly from datf1(3) and datf1(4). Otherwise up to three
        ' load patterns are summed, each given by a code dati1(i) and five parameters datf2(i,
        ' 0..4), with the span in sp(0).
        If dati3(10) = 1 Then
            resf(0) = datf1(3)
            resf(1) = datf1(4)
        Else
            m0_flg = dati3(11)
            sp(0) = datf1(0)
            r0 = 0.0#
            r1 = 0.0#

            For i = 0 To 2

                ' Pattern codes that get_cmq_index maps to 0 or less are skipped; cmq_calc leaves
                ' its results in the shared c0 array and delt_100 leaves the deflection in delta,
                ' so each must be read before the next pattern runs.
                nst = get_cmq_index(dati1(i))
                If nst > 0 Then
                    For j = 0 To 4
                        sp(j + 1) = datf2(i, j)
                    Next
                    Call cmq_calc(nst, sp)

                    ' dati2(i) = 1 doubles the pattern's results; the printout labels this as
                    ' loading on both sides.
                    If dati2(i) = 1 Then
                        For j = 1 To 5
                            c0(j) = 2 * c0(j)
                        Next
                    End If

                    ' The moment taken depends on support type dati3(9): 0 adds c0(3), 1 adds
                    ' three quarters of c0(1) + c0(2) (10 and 6 give 12), and other values add
                    ' c0(1).
                    If dati3(9) = 0 Then
                        resf(0) = resf(0) + c0(3)
                    ElseIf dati3(9) = 1 Then
                        delmf = (c0(1) + c0(2)) * 3 / 4
                        resf(0) = resf(0) + delmf
                    Else
                        resf(0) = resf(0) + c0(1)
                    End If
                    r0 = r0 + c0(4)
                    r1 = r1 + c0(5)

                    Call delt_100(nst, sp)
                    If dati2(i) = 1 Then delta = 2.0# * delta
                    ' For continuous beams the end-moment share delmf reduces this pattern's
                    ' deflection by delmf·L²/16, L being the span datf1(0).
                    If dati3(9) = 1 Then delta = delta - delmf * _
                        datf1(0) * datf1(0) / 16.0#
                    resf(10) = resf(10) + delta
                    lcalf = lcalf + 1
                End If
            Next

            ' Shear is the larger summed reaction for a simple beam, r1 for type 1 and r0 for a
            ' cantilever.
            If dati3(9) = 0 Then
                If r0 > r1 Then
                    resf(1) = r0
                Else
                    resf(1) = r1
                End If
            ElseIf dati3(9) = 1 Then
                resf(1) = r1
            Else
                resf(1) = r0
            End If
            ' Deflection is scaled by 1000·1000 once, after all patterns, and before the
            ' forced-bending term below is subtracted in the same units.
            resf(10) = resf(10) * 1000 * 1000
        End If

        ' Forced end moments datf1(11) and datf1(12) apply only to simple beams. The moment
        ' becomes |M − (left + right)/2|, and the larger absolute end moment governs if it exceeds
        ' that. Example: M = 30, left = −10, right = −20 gives |30 + 15| = 45, above 20. resf(2)
        ' is still zero here; self-weight is added in beam_s_cal.
        bh = Math.Abs(datf1(11))
        tr = Math.Abs(datf1(12))
        If dati3(9) = 0 And bh + tr > EPS Then
            If bh > tr Then
                r1 = bh
            Else
                r1 = tr
            End If
            resf(0) = Math.Abs(resf(0) - (datf1(11) + datf1(12)) / 2.0#)
            If r1 > Math.Abs(resf(0) + resf(2)) Then
                resf(0) = r1
                resf(2) = 0.0#
            End If
            ' The span is scaled by 100, and the end moments reduce deflection by 100·(left +
            ' right)·span²/16.
            bh = datf1(0) * 100
            resf(10) = resf(10) - 100 * (datf1(11) + datf1(12)) * bh * bh / 16.0#
        End If

        ' A section exists (built-up type or table shape): stl_def reloads the material tables,
        ' and beam_s_cal runs with kentei = 1 so it may fill in a missing stud count. Its return
        ' value nst is the internal shape code passed to beam_s_hogo.
        If dati3(0) = 3 Or (8 <= dati3(0) And dati3(0) <= 10) Or dati3(1) > 0 Then
            Call stl_def()
            nst = beam_s_cal(lcalf, cipf, ai, datf1, dati3, opt, resf, 1)
            ' The lateral-brace check (dati3(14) > 0) needs a simple beam, a brace spacing
            ' datf1(15) of at least 0.1, and a girder: a table shape dati3(16) when girder kind
            ' dati3(15) is below 3, or four positive dimensions datf3(8..11) otherwise. A failed
            ' condition shows its message and skips the check, but the record is still accepted.
            If dati3(14) > 0 Then
                udef_flg = 0
                If dati3(9) <> 0 Then
                    err_200("単純梁以外のものについて横補剛材の検証を行うことはできません", 0)
                    udef_flg = 1
                ElseIf datf1(DATF3_NEW) < 0.1 Then
                    err_200("小梁間隔の入力がないので横補剛材の検証を行うことはできません", 0)
                    udef_flg = 1
                ElseIf dati3(DATF3_NEW) < 3 And dati3(16) = 0 Then
                    err_200("大梁部材の指定がないので横補剛材の検証を行うことはできません", 0)
                    udef_flg = 1
                ElseIf dati3(DATF3_NEW) > 2 Then
                    For i = 0 To 3
                        If datf3(8 + i) < 0.1 Then
                            err_200("大梁部材の指定に誤りがあるので横補剛材の検証を行うことはできません", 0)
                            udef_flg = 1
                        End If
                    Next i
                End If

                If udef_flg = 0 Then
                    ' beam_s_cal changed ai in place (an array passed ByVal still shares its
                    ' elements), so beam_s_hogo receives the composite, paired or net-area values
                    ' it left.
                    Call beam_s_hogo(nst, cipf, ai, datf1, datf3, dati3, opt, resf)
                End If
            End If
            ret_code = 1
        Else
            ' Without a section the dialog decides, and its result becomes the return code.
            ret_code = beam_s_160(lcalf, datf1, datf3, dati3, opt, resf)
        End If

        Return ret_code
    End Function

    ''' <summary>
    ''' Computes allowable stresses, self-weight effects, and bending, bolt, axial and deflection
    ''' ratios for one section, stores them in resf, and returns the internal shape code nst. sp
    ''' holds section dimensions and ai the section properties, which are changed in place. dati(2)
    ''' (bolt count) and dati(13) (stud count) may be filled in, and dati(6) receives the case code
    ''' cst_flg that beam_s_181 uses to choose how the bending ratio is printed. lf is the number of
    ''' load patterns; without any, no deflection is computed.
    ''' </summary>
    Function beam_s_cal(ByVal lf As Integer, ByVal sp() As Single, _
       ByVal ai() As Single, ByRef datf() As Single, _
       ByRef dati() As Integer, ByVal opt() As Integer, _
       ByRef resf() As Single, ByVal kentei As Integer) As Integer

        Dim stl_ftt, c_fb1 As Single
        Dim cst_flg, nst, lcalf As Integer
        Dim ftt_rate, ftb_rate, bpt_rate, n_c As Single
        Dim ae, va, qa, fc_c As Single
        Dim k_rat As Single
        Dim sinx, cosx, asnp, disn, wk, aia, alfa_n, alfa_a As Single
        Dim stress_st As Single = 0
        Dim smd(1) As Single

        Call set_young(ae)
        cst_flg = 0
        lcalf = 0
        bpt_rate = 1.0#
        cosx = 1.0#
        sinx = 0.0#
        k_rat = 0.0#

        ' stl_mat indexes stl_f throughout, and blt_d with blt_h give the hole width used for
        ' tension members below.
        stl_mat = opt(0)
        blt_n = opt(1)
        htb_mat = opt(2)
        blt_p = opt(3)
        blt_d = opt(4)
        blt_h = datf(13)

        ' Type codes become internal shape codes: 0–5 unchanged, 6 and 7 → 8 and 9, 8 → 12, 9 →
        ' 14, 10 → 15, 11 → 0, 12 → 6 and 13 → 10; any other code leaves nst at its default 0.
        If dati(0) < 6 Then
            nst = dati(0)
        ElseIf dati(0) < 8 Then
            nst = dati(0) + 2
        ElseIf dati(0) = 8 Then
            nst = 12
        ElseIf dati(0) = 9 Then
            nst = 14
        ElseIf dati(0) = 10 Then
            nst = 15
        ElseIf dati(0) = 11 Then
            nst = 0
        ElseIf dati(0) = 12 Then
            nst = 6
        ElseIf dati(0) = 13 Then
            nst = 10
        End If
        ' The principal-axis angle datf(2) is in degrees, and shape 6 adds 45. Below EPS the
        ' section is treated as unrotated, with cos 1 and sin 0.
        wk = Math.Abs(datf(2))
        If nst = 6 Then
            wk = wk + 45.0#
        End If
        If wk > EPS Then
            wk = wk * PI / 180
            cosx = Math.Cos(wk)
            sinx = Math.Sin(wk)
        End If

        ' dati(3) = 0 adds self-weight: beam_s_wht returns the weight per length stress_st. Moment
        ' and shear are then wL²/8 and wL/2 for simple and continuous beams, or wL²/2 and wL for
        ' cantilevers. They are kept in resf(2) and resf(3), apart from the load values.
        If dati(3) = 0 Then
            wk = 1000 * datf(9)
            Call beam_s_wht(nst, sp, dati(4), wk, ai(6), stress_st)
            aia = datf(0)
            If dati(9) < 2 Then
                resf(2) = stress_st * aia * aia / 8.0#
                resf(3) = stress_st * aia / 2.0#
            Else
                resf(2) = stress_st * aia * aia / 2.0#
                resf(3) = stress_st * aia
            End If
            ' Self-weight deflection uses the span scaled by 100, to the fourth power, with a
            ' separate coefficient for each support type.
            aia = 100 * aia
            If dati(9) = 0 Then
                resf(11) = 0.05 * stress_st * aia * aia * aia * aia / 384.0#
            ElseIf dati(9) = 1 Then
                resf(11) = 0.00005 * stress_st * aia * aia * aia * aia
            Else
                resf(11) = 0.01 * stress_st * aia * aia * aia * aia / 8.0#
            End If
        End If

        ' Composite case: dimensions are scaled by 0.1 and concrete strength by 10 before
        ' beam_s_cpx replaces ai(1) and ai(3). fb is F/1.5 with no buckling reduction, and lcalf
        ' marks that the radius of gyration is not reported.
        If dati(9) < 2 And (dati(0) <= 3 Or dati(0) = 11) And _
            datf(6) > EPS And datf(7) > EPS Then
            wk = datf(14)
            wk = 10 * wk
            Call beam_s_cpx(0.1 * datf(6), 0.1 * datf(7), 0.1 * datf(8), _
                sp(0) / 10, ai, wk, dati(12), dati(13), kentei)
            c_fb1 = stl_f(stl_mat) / 1.5
            lcalf = lcalf + 1
        Else
            ' Cantilever with unbraced length datf(1): wk = (L − lb)/L and the factor 1.75 −
            ' 1.05·wk + 0.3·wk², clamped to 1.0–2.3. Example: L = 4 and lb = 2 give wk = 0.5 and a
            ' factor of 1.3.
            If dati(9) = 2 And datf(1) > EPS Then
                wk = (datf(0) - datf(1)) / datf(0)
                If wk < EPS Then wk = 0.0#
                bpt_rate = 1.75 - 1.05 * wk + 0.3 * wk * wk
                If bpt_rate < 1.0# Then
                    bpt_rate = 1.0!
                ElseIf bpt_rate > 2.3 Then
                    bpt_rate = 2.3!
                End If
                k_rat = wk
            ElseIf dati(9) = 0 And datf(1) > EPS Then
                If Not dati(7) = 0 Then
                    wk = Math.Abs(resf(0) + resf(2))
                    If wk > EPS Then
                        stl_ftt = datf(0) / 2 - datf(1)
                        If stl_ftt < EPS Then stl_ftt = 0.0#
                        ftt_rate = -4 * wk * stl_ftt * stl_ftt / (datf(0) * datf(0))
                        ftt_rate = ftt_rate + 4 * wk * stl_ftt / datf(0)
                        ftb_rate = ftt_rate / wk
                        bpt_rate = 1.75 - 1.05 * ftb_rate + 0.3 * ftb_rate * ftb_rate
                        If bpt_rate < 1.0# Then
                            bpt_rate = 1.0!
                        ElseIf bpt_rate > 2.3 Then
                            bpt_rate = 2.3!
                        End If
                        k_rat = ftb_rate
                    End If
                End If
            End If
            ' stl_fb returns the allowable bending stress c_fb1 from the unbraced length (scaled
            ' by 100), the factor bpt_rate and k_rat.
            Call stl_fb(nst, sp, ai, 100 * datf(1), 0.0#, bpt_rate, c_fb1, k_rat)
        End If
        ' dati(8) = 0 is long-term, with ft = F/1.5; otherwise short-term uses F and raises fb by
        ' 1.5.
        If dati(8) = 0 Then
            stl_ftt = stl_f(stl_mat) / 1.5
        Else
            stl_ftt = stl_f(stl_mat)
            c_fb1 = c_fb1 * 1.5
        End If
        ' Types 3 and 11 with sp(3) above 40 scale ft by stl_40/stl_f.
        If (dati(0) = 3 Or dati(0) = 11) And sp(3) > 40 Then
            stl_ftt = stl_ftt * stl_40(stl_mat) / stl_f(stl_mat)
        End If
        ' Shapes 8, 9 and 10 are paired members: area, inertia and modulus double, and the
        ' weak-axis inertia gains the term ai(5)²·ai(0) before doubling, with its modulus rebuilt
        ' over 0.1·sp(1).
        If nst = 8 Or nst = 9 Then
            ai(2) = 2.0# * (ai(2) + ai(5) * ai(5) * ai(0))
            ai(4) = ai(2) / (0.1 * sp(1))
            ai(0) = 2.0# * ai(0)
            ai(1) = 2.0# * ai(1)
            ai(3) = 2.0# * ai(3)
        ElseIf nst = 10 Then
            ai(2) = 2.0# * (ai(2) + ai(5) * ai(5) * ai(0))
            ai(3) = 2.0# * ai(4)
            ai(4) = ai(1) / (0.1 * sp(1))
            ai(0) = 2.0# * ai(0)
            ai(1) = 2.0# * ai(1)
        End If

        ' The total moment (load plus self-weight) is scaled by 100 and passed through kn_to_t.
        ' The ratio adds the strong-axis part over fb to the weak-axis part over ft.
        asnp = kn_to_t(100 * (resf(0) + resf(2)))
        asnp = Math.Abs(asnp)
        If Not nst = 6 Then
            resf(7) = Math.Abs(cosx * asnp / ai(3) / c_fb1 + _
                sinx * asnp / ai(4) / stl_ftt)
        Else
            ' Shape 6 takes two lever distances, qa and va, from the first dimension, ai(5) and
            ' 1.4142, and checks both axes against ft; cst_flg 7 marks this case.
            qa = 0.1 * sp(0) / 1.4142
            va = qa - ai(5) * 1.4142
            wk = Math.Abs(sinx * asnp / (ai(2) / qa))
            wk = wk + Math.Abs(cosx * asnp / (ai(3) / va))
            resf(7) = wk / stl_ftt
            cst_flg = 7
        End If

        ' Deflection resf(12) is the summed deflection terms resf(10) + resf(11) over E·I. A
        ' rotated section combines both axis components as the root of their sum of squares.
        If lf > 0 Then
            aia = kn_to_t(resf(10) + resf(11))
            If Not nst = 6 Then
                resf(12) = Math.Abs(aia / (ae * ai(1)))
                If datf(2) > EPS Then
                    wk = cosx * resf(12)
                    alfa_n = sinx * aia / (ae * ai(2))
                    resf(12) = Math.Sqrt(wk * wk + alfa_n * alfa_n)
                End If
            Else
                wk = sinx * aia / (ae * ai(2))
                alfa_n = cosx * aia / (ae * ai(3))
                resf(12) = Math.Sqrt(wk * wk + alfa_n * alfa_n)
            End If
        End If
        ' Supported ends (dati(9) < 2) check end bolts against the resultant of shear and axial
        ' force. A missing count becomes Int(force/qa) + 1, so 50 over 20 gives 3, and is written
        ' back into dati(2). Cantilevers set the count to 0.
        If dati(9) < 2 Then
            Call blt_qa(qa)
            If dati(8) = 1 Then qa = 1.5 * qa
            wk = 0.0#
            aia = kn_to_t(resf(1) + resf(3))
            alfa_n = kn_to_t(datf(5))
            aia = aia * aia + alfa_n * alfa_n
            If aia > EPS Then wk = Math.Sqrt(aia)
            If dati(2) = 0 Then
                dati(2) = Int(wk / qa) + 1.0!
            End If
            resf(9) = Math.Abs(wk / (qa * dati(2)))
        Else
            dati(2) = 0
        End If

        ' Compression (positive datf(5)): stl_fc1 gives fc_c. The case code records which check
        ' governs: 5 with no bending, 1 when compression plus bending is larger, 2 when the
        ' tension-side value is larger, and 8 for shape 6 with bending.
        n_c = kn_to_t(datf(5))
        If n_c > EPS Then
            Call stl_fc1(nst, ai, sp(3), 100 * datf(0), 100 * datf(1), _
                fc_c, smd)
            If dati(8) = 1 Then
                fc_c = 1.5 * fc_c
            End If
            ' In case 2, resf(7) is replaced by the bending ratio over ft, so the printed sum
            ' resf(7) + resf(8) is the tension-side check.
            If Not nst = 6 Or resf(7) < EPS Then
                wk = n_c / ai(0) / fc_c + resf(7)
                alfa_n = cosx * asnp / ai(3) / stl_ftt + _
                    sinx * asnp / ai(4) / stl_ftt
                disn = alfa_n - n_c / ai(0) / stl_ftt
                If resf(7) < EPS Then
                    cst_flg = 5
                    resf(6) = fc_c
                    resf(8) = wk
                ElseIf wk > disn Then
                    cst_flg = 1
                    resf(6) = fc_c
                    resf(8) = wk - resf(7)
                Else
                    cst_flg = 2
                    resf(7) = alfa_n
                    resf(8) = n_c / ai(0) / stl_ftt
                End If
            Else
                cst_flg = 8
                qa = 0.1 * sp(0) / 1.4142
                va = qa - ai(5) * 1.4142
                wk = Math.Abs(sinx * asnp / (ai(2) / qa))
                wk = wk + Math.Abs(cosx * asnp / (ai(3) / va))
                resf(6) = fc_c
                resf(7) = wk / stl_ftt
                resf(8) = n_c / ai(0) / fc_c
            End If
        ElseIf n_c < (-1 * EPS) Then
            disn = blt_r(blt_d) + blt_h

            If nst <= 4 Or nst = 6 Or nst = 8 Or nst = 10 Then
                wk = 0.1 * sp(2)
            Else
                wk = 0.1 * sp(3)
            End If
            disn = disn * wk
            If nst >= 8 And nst <= 11 Then disn = 2 * disn
            If disn < ai(0) Then ai(0) = ai(0) - disn
            If resf(7) < EPS Then
                cst_flg = 6
                resf(8) = -1 * n_c / ai(0) / stl_ftt
            ElseIf Not nst = 6 Then
                alfa_n = cosx * asnp / ai(3) / stl_ftt + _
                    sinx * asnp / ai(4) / stl_ftt
                alfa_a = cosx * asnp / ai(3) / c_fb1 + _
                    sinx * asnp / ai(4) / c_fb1
                wk = alfa_n - n_c / ai(0) / stl_ftt
                disn = alfa_a + n_c / ai(0) / c_fb1
                ' Case 3 keeps the tension-side combination over ft and case 4 the
                ' compression-side combination over fb, whichever is larger; 6 is axial only and 9
                ' is shape 6 with bending.
                If wk > disn Then
                    cst_flg = 3
                    resf(7) = alfa_n
                    resf(8) = -1 * n_c / ai(0) / stl_ftt
                Else
                    cst_flg = 4
                    resf(7) = alfa_a
                    resf(8) = -1 * n_c / ai(0) / c_fb1
                End If
            Else
                cst_flg = 9
                resf(8) = -1 * n_c / ai(0) / stl_ftt
            End If
        End If
        ' resf(4) and resf(5) keep ft and fb for display. resf(13) is the span, scaled by 100,
        ' over the deflection, and is computed only when a deflection exists.
        resf(4) = stl_ftt
        resf(5) = c_fb1
        If lf > 0 And resf(12) > EPS Then
            resf(13) = 100 * datf(0) / resf(12)
        End If

        If Not nst = 6 Then
            resf(14) = ai(1)
            resf(DATF3_NEW) = ai(3)
        Else
            resf(14) = ai(2)
            resf(DATF3_NEW) = ai(3)
        End If
        resf(16) = ai(0)

        ' The radius of gyration resf(17) is kept only for non-composite types 0 to 3; beam_s_181
        ' and beam_s_191 print lb/i only when it is positive.
        If dati(0) <= 3 And lcalf = 0 Then
            resf(DATF1_NEW) = ai(5)
        End If

        resf(18) = stress_st
        dati(6) = cst_flg
        beam_s_cal = nst
        Exit Function

    End Function

    ''' <summary>
    ''' Replaces ai(1) and ai(3) with composite inertia and modulus for steel of depth d acting with
    ''' concrete given by b, t and h, using a modular ratio of 15. It also finds the stud count for
    ''' full composite action. With fewer studs, it interpolates between the steel and composite
    ''' values.
    ''' </summary>
    Private Sub beam_s_cpx(ByVal b As Single, ByVal t As Single, _
        ByVal h As Single, _
        ByVal d As Single, ByRef ai() As Single, _
        ByVal fc As Single, ByVal nk As Integer, _
        ByRef np As Integer, ByVal kentei As Integer)

        Const alfa As Single = 15.0#
        Dim ai1, ai3 As Single
        Dim kijyun_y, n1, n2, n3, cpx_wt, pt, wp_limit As Single
        Dim nctp As Integer

        ' kijyun_y = t + h + d/2 is the depth of the steel's mid-depth below the top face; n1 and
        ' n2 are the area and thickness ratios taken against it.
        kijyun_y = d + t + h - d / 2.0#
        n1 = ai(0) / (b * kijyun_y)
        n2 = t / kijyun_y

        ' The branch decides whether the neutral-axis depth pt lies within t, in which case only a
        ' triangular block b·pt³/3/α counts, or below it, where the full thickness counts with its
        ' own inertia and offset.
        If n1 < n2 * n2 / (2 * alfa * (1.0# - n2)) Then
            pt = alfa * n1 * kijyun_y * (Math.Sqrt(1.0# + 2.0# / alfa / n1) - 1.0#)
            n3 = kijyun_y - pt
            ai1 = b * pt * pt * pt / 3.0# / alfa + ai(1) + ai(0) * n3 * n3
        Else
            pt = kijyun_y * (n2 * n2 + 2 * alfa * n1) / (2.0# * (n2 + alfa * n1))
            n3 = kijyun_y - pt
            n1 = pt - t / 2.0#
            ai1 = b * t * (t * t / 12 + n1 * n1) / alfa + ai(1) + ai(0) * n3 * n3
        End If
        ' The modulus divides by the distance from the neutral axis to the bottom face, d + t + h
        ' − pt.
        ai3 = ai1 / (d + t + h - pt)

        ' Per-stud strength cpx_wt = 0.5·A_stud·sqrt(fc·Ec)/1000, with Ec = 210000·sqrt(fc/200)
        ' and A_stud from diameter nk/10. The force to transfer is the smaller of 0.00085·b·t·fc
        ' and steel area times F.
        n3 = 210000 * Math.Sqrt(fc / 200)
        n1 = nk / 10 / 2
        n1 = PI * n1 * n1
        cpx_wt = 0.5 * n1 * Math.Sqrt(fc * n3) / 1000.0#

        n2 = 0.00085 * b * t * fc
        wp_limit = ai(0) * stl_f(stl_mat)
        If n2 < wp_limit Then
            n3 = n2
        Else
            n3 = wp_limit
        End If

        ' nctp is the full-action stud count: twice the force over the per-stud strength,
        ' truncated, plus one.
        nctp = Int(2.0# * (n3 / cpx_wt)) + 1

        ' Full composite values are used when kentei is 0, when no count is given, or when more
        ' studs than nctp are given. With kentei 1 and no count, np is set to nctp and returned to
        ' dati(13). Otherwise the values move from steel toward composite by sqrt(np/nctp); 4 of
        ' 16 studs gives half the difference.
        If kentei = 0 Or np = 0 Or np > nctp Then
            If kentei = 1 And np = 0 Then np = nctp
            ai(1) = ai1
            ai(3) = ai3
        Else
            n3 = Math.Sqrt(np / nctp)
            ai(1) = ai(1) + n3 * (ai1 - ai(1))
            ai(3) = ai(3) + n3 * (ai3 - ai(3))
        End If
    End Sub

    ''' <summary>
    ''' Returns the weight per length wht for shape nst. Steel weight is 7.7·0.001·area, doubled for
    ''' paired shapes 8 to 10. A coating term is added when fst is set and wf is positive, except
    ''' for shape 12. The perimeter sum comes from dimensions sp, using the full-outline formulas
    ''' for fst = 1 or shapes 14 and 15, and a shorter formula otherwise.
    ''' </summary>
    Private Sub beam_s_wht(ByVal nst As Integer, ByVal sp() As Single, _
        ByVal fst As Integer, ByVal wf As Single, ByVal ar As Single, _
        ByRef wht As Single)

        Const ww As Single = 7.7!
        Dim wk As Single
        Dim sum As Single

        wk = 0.001 * ww * ar
        If nst = 8 Or nst = 9 Or nst = 10 Then wk = 2 * wk

        If Not fst = 0 And wf > EPS Then
            If Not nst = 12 Then
                If fst = 1 Or nst >= 14 Then
                    If nst <= 4 Or nst = 8 Then
                        sum = 2.0# * sp(0) + sp(1) + 2.0# * (sp(1) - sp(2))
                    ElseIf nst = 5 Or nst = 9 Then
                        sum = 2.0# * sp(0) + 2.0# * sp(1) + 4.0# * sp(2)
                    ElseIf nst = 6 Or nst = 10 Then
                        sum = 3.0# * sp(0)
                    ElseIf nst = 14 Then
                        sum = 4.0# * sp(0)
                    ElseIf nst = 15 Then
                        sum = PI * sp(0)
                    End If
                Else
                    If nst <= 6 Then
                        sum = 2.0# * sp(0) + sp(1)
                    Else
                        sum = 2.0# * sp(0) + 2.0# * sp(1)
                    End If
                End If
                wk = wk + 0.000001 * sum * wf
            End If
        End If
        wht = wk
    End Sub

    ''' <summary>
    ''' Checks the beam as a lateral brace for a girder. It builds the girder properties from
    ''' dimensions datf3(8..) or table shape dati(16), then fills resf(19) to resf(35) with the
    ''' brace force, eccentric moment, combined ratio, required and provided stiffness, and end-bolt
    ''' forces. It reads ai, resf(5) and resf(7) as beam_s_cal left them, so it must run after it.
    ''' </summary>
    Sub beam_s_hogo(ByVal ns As Integer, ByVal sp() As Single, _
        ByVal ai() As Single, ByRef datf1() As Single, _
        ByRef datf3() As Single, ByRef dati() As Integer, _
        ByVal opt() As Integer, ByRef resf() As Single)

        Dim wp_b(4), wp_s(7) As Single
        Dim i, nst As Integer
        Dim be_ftt, e_shapeD, fc_b, fe, ee, wp_qd, aia, air, va, qt_x, qttx, qtsx, qtsy As Single
        Dim nqt, wk1, bolt_y, bolt_r, ang As Single
        Dim asa() As Single

        If dati(DATF3_NEW) = 3 Then
            For i = 0 To 3
                wp_b(i) = datf3(8 + i)
            Next
            Call bh_ai(wp_b, wp_s)
        ElseIf dati(DATF3_NEW) = 4 Then
            For i = 0 To 4
                wp_b(i) = datf3(8 + i)
            Next
            Call hp_ai(wp_b, wp_s)
        Else
            Call stl_shp(dati(16), wp_b, wp_s)
        End If

        ' The area in wp_s(6) replaces wp_s(0) before the brace force 0.02·A·F/2, scaled by 10, is
        ' taken; bracing from both sides (dati(18) > 0) halves it.
        wp_s(0) = wp_s(6)
        resf(19) = 0.02 * wp_s(0) * stl_f(dati(DATF1_NEW)) / 2
        resf(19) = 10 * resf(19)
        If dati(18) > 0 Then
            resf(19) = 0.5 * resf(19)
        End If

        ' be_ftt is the girder's first dimension minus half the beam's first dimension. dati(19) =
        ' 1 derives the extra moment from it, 2 takes datf1(17) when above 0.1, and 0 leaves
        ' resf(20) at zero.
        be_ftt = wp_b(0) - 0.5 * sp(0)
        If dati(19) = 1 Then
            resf(20) = 0.5 * resf(19) * be_ftt
            resf(20) = 0.001 * resf(20)
        ElseIf dati(19) = 2 Then
            If datf1(DATF1_NEW) > 0.1 Then
                resf(20) = datf1(DATF1_NEW)
            End If
        End If
        ' Long-term fb is raised by 1.5, so this check works at the short-term level; the
        ' long-term bending ratio in resf(23) is likewise divided by 1.5.
        e_shapeD = resf(5)
        If dati(8) = 0 Then e_shapeD = 1.5 * e_shapeD

        ReDim asa(1)
        Call stl_fc1(ns, ai, sp(3), 100 * datf1(0), 100 * datf1(1), _
             fc_b, asa)
        fc_b = 1.5 * fc_b
        fe = stl_f(opt(0))
        resf(21) = e_shapeD
        resf(22) = fc_b
        resf(23) = resf(7)
        If dati(8) = 0 Then resf(23) = resf(23) / 1.5
        wp_qd = 10 * resf(20)
        If ns <> 6 Then
            aia = wp_qd / ai(3) / e_shapeD
            resf(23) = resf(23) + aia
        Else
            air = 0.1 * sp(0) / 1.4142
            va = air - ai(5) * 1.4142
            aia = 0.707 * wp_qd / (ai(2) / air)
            aia = aia + 0.707 * wp_qd / (ai(3) / va)
            resf(23) = resf(23) + aia / fe
        End If
        aia = 0.1 * resf(19) / ai(0)
        resf(24) = aia / fc_b
        resf(25) = resf(23) + resf(24)

        ' Required stiffness resf(26) = 50000·F·A/(2000·spacing). beam_s_dsp and beam_s_181
        ' compare it with the provided stiffness resf(30) = 1000·force/(bending plus axial
        ' deflection).
        resf(26) = 50000 * stl_f(dati(DATF1_NEW)) * wp_s(0) / _
            (2000 * datf1(DATF3_NEW))

        Call set_young(ee)
        ' The bending deflection resf(27) = F·e²·L/(3·E·I) is computed only when eccentricity is
        ' on, and the axial part resf(28) = 100·F·L/(E·A) always.
        If dati(19) > 0 Then
            aia = ee * ai(1)
            wp_qd = resf(19) * be_ftt * be_ftt * datf1(0)
            resf(27) = wp_qd / (3 * aia)
        End If
        aia = ee * ai(0)
        wp_qd = resf(19) * datf1(0)
        resf(28) = 100 * wp_qd / aia
        resf(29) = resf(27) + resf(28)

        resf(30) = 1000 * resf(19) / resf(29)

        ' Without end bolts, the bolt results stay at zero.
        If dati(2) = 0 Then
            Exit Sub
        End If

        Call blt_qa(wk1)
        wk1 = 15 * wk1

        ' Base per-bolt forces: shear (resf(1) + resf(3))/n across, and brace force/n along.
        qtsx = (resf(1) + resf(3)) / dati(2)
        qtsy = resf(19) / dati(2)

        ' The bolt pitch comes from datf1(16) and defaults to 50 + 10·opt(4) when below 0.1;
        ' beam_s_181 prints the same default.
        air = datf1(16)
        If air < 0.1 Then
            air = 50 + 10 * opt(4)
        End If

        qt_x = 2000 * resf(20)
        ' The eccentric moment is spread over the bolts only with two or more bolts and
        ' eccentricity on. For one row, distances start at half a pitch for even counts and one
        ' pitch for odd counts. Four bolts at pitch 60 give 30 and 90, a sum of squares of 9000,
        ' and a divisor of 2·9000/90 = 200.
        If dati(2) > 1 And dati(19) > 0 Then
            If dati(20) = 0 Then
                If dati(2) Mod 2 = 0 Then
                    nqt = 0.5 * air
                Else
                    nqt = air
                End If
                qttx = 0.0#
                For i = 1 To dati(2) \ 2
                    bolt_y = nqt + (i - 1) * air
                    qttx = qttx + bolt_y * bolt_y
                Next
                qttx = 2 * qttx / bolt_y
                qtsy = qtsy + qt_x / qttx

            ElseIf dati(2) = 2 Then
                qtsx = qtsx + 2000 * resf(20) / air

            Else
                ' For two rows, nst is the bolts per row. Each pair sits at radius sqrt((pitch/2)²
                ' + y²), and the outermost pair's angle splits the moment force into across and
                ' along parts.
                nst = dati(2) \ 2
                If nst Mod 2 = 0 Then
                    nqt = 0.5 * air
                Else
                    nqt = air
                End If
                qttx = 0.0#
                For i = 1 To nst \ 2
                    bolt_y = nqt + (i - 1) * air
                    bolt_r = Math.Sqrt(0.25 * air * air + bolt_y * bolt_y)
                    qttx = qttx + 2 * bolt_r * bolt_r
                Next
                qttx = 2 * qttx / bolt_r
                ang = Math.Atan(0.5 * air / bolt_y)
                qtsx = qtsx + Math.Sin(ang) * qt_x / qttx
                qtsy = qtsy + Math.Cos(ang) * qt_x / qttx
            End If
        End If
        ' The resultant per-bolt force resf(33) over 15·qa gives the ratio resf(34); the
        ' eccentricity is stored only when it was computed.
        resf(31) = qtsx
        resf(32) = qtsy
        resf(33) = Math.Sqrt(qtsx * qtsx + qtsy * qtsy)
        resf(34) = resf(33) / wk1
        If dati(19) > 0 Then resf(35) = be_ftt
        Exit Sub
    End Sub

    ''' <summary>
    ''' Sends the record to the frmBeam_s2 dialog through the sv* module arrays. On OK it copies
    ''' back datf3(0..7), resf(0..18) and dati3(0..13) and returns 1; otherwise it returns 0 and
    ''' leaves the arrays unchanged. datf1 and opt are sent but never copied back.
    ''' </summary>
    Function beam_s_160(ByVal nt As Integer, _
        ByRef datf1() As Single, ByRef datf3() As Single, _
          ByRef dati3() As Integer, ByRef opt() As Integer, _
         ByRef resf() As Single) As Integer

        Dim frmSub As frmBeam_s2
        Dim i As Integer

        Call stl_def()

        For i = 0 To 14
            svf1(i) = datf1(i)
        Next i
        For i = 0 To 7
            svf2(i) = datf3(i)
        Next i
        For i = 0 To 18
            svf3(i) = resf(i)
        Next i
        For i = 0 To 13
            svi1(i) = dati3(i)
        Next i
        For i = 0 To 4
            svi2(i) = opt(i)
        Next i
        svi2(5) = nt

        job_flg = 0
        stl_mat = opt(0)
        frmSub = New frmBeam_s2
        If frmSub.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            For i = 0 To 7
                datf3(i) = svf2(i)
            Next i
            For i = 0 To 18
                resf(i) = svf3(i)
            Next i
            For i = 0 To 13
                dati3(i) = svi1(i)
            Next i
            beam_s_160 = 1
        Else
            beam_s_160 = 0
        End If

    End Function

    ''' <summary>
    ''' Builds the on-screen result strings in m_dsp and raises dsp_flag for ratios above 1, a span
    ''' ratio below 250, and required brace stiffness above provided. dsp_flag needs max_dsp + 1
    ''' entries, and max_dsp cannot exceed 20. Everything stays blank when M, Q and the self-weight
    ''' moment total under 0.001.
    ''' </summary>
    Sub beam_s_dsp(ByVal datf() As Single, ByVal dati() As Integer, _
         ByVal resf() As Single, ByRef dsp_flag() As Integer, _
                       ByVal max_dsp As Integer)

        Dim i As Integer

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        If Math.Abs(resf(0)) + Math.Abs(resf(1)) + _
            Math.Abs(resf(2)) < 0.001 Then Exit Sub

        ' Direct-input records show the entered M and Q; computed records show load plus
        ' self-weight.
        If dati(10) > 0 Then
            m_dsp(0) = float_to_str(datf(3), 0)
            m_dsp(1) = float_to_str(datf(4), 0)
        Else
            m_dsp(0) = Format$(resf(0) + resf(2), "#####0.0")
            m_dsp(1) = Format$(resf(1) + resf(3), "#####0.0")
        End If
        If dati(3) = 0 And resf(18) > 0.00001 Then
            m_dsp(2) = Format$(resf(18), "#####0.0")
        End If
        For i = 0 To 2
            m_dsp(3 + i) = num_out_f(resf(4 + i))
        Next i
        Call num_out_22(resf(7), m_dsp(6))
        If resf(7) > 1.0# Then
            dsp_flag(6) = 1
        End If
        Call num_out_22(resf(7) + resf(8), m_dsp(7))
        If resf(7) + resf(8) > 1.0# Then
            dsp_flag(7) = 1
        End If
        Call num_out_22(resf(9), m_dsp(8))
        If resf(9) > 1.0# Then
            dsp_flag(8) = 1
        End If

        ' Deflection shows ×10 beside 1/(span ratio); ratios of 10000 or more show as 1/9999.
        If resf(12) > 0.00001 Then
            m_dsp(9) = Format$(10 * resf(12), "#####0.0")
            If resf(13) < 10000 Then
                m_dsp(10) = "1/" + Format$(Int(resf(13)), "####")
                If resf(13) < 250 Then
                    dsp_flag(10) = 1
                End If
            Else
                m_dsp(10) = "1/9999"
            End If
        End If
        ' The brace results show only when the check was requested and produced a brace force
        ' above 0.1.
        If dati(14) > 0 And resf(19) > 0.1 Then
            m_dsp(11) = Format$(resf(19), "######0.0")
            If dati(19) > 0 Then m_dsp(12) = Format$(resf(20), "######0.0")
            m_dsp(13) = Format$(resf(25), "##0.00")
            If resf(25) > 1.0# Then
                dsp_flag(13) = 1
            End If
            m_dsp(14) = Format$(0.001 * resf(26), "###0.00")
            ' Stiffness values print divided by 1000, with ">" and a flag when required exceeds
            ' provided.
            If resf(26) > resf(30) Then
                m_dsp(14) = m_dsp(14) + " >"
                dsp_flag(14) = 1
            Else
                m_dsp(14) = m_dsp(14) + " <"
            End If
            m_dsp(15) = Format$(0.001 * resf(30), "###0.00")
            m_dsp(16) = Format$(resf(27), "##0.00")
            m_dsp(17) = Format$(resf(28), "##0.00")
            If dati(19) = 1 Then
                m_dsp(18) = Format$(resf(35), "######0")
            End If
            If resf(33) > 0.1 Then
                m_dsp(19) = Format$(resf(34), "##0.00")
                If resf(34) > 1.0# Then
                    dsp_flag(19) = 1
                End If
                m_dsp(20) = Format$(resf(33), "######0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes record n of FilWrk, recomputing first through beam_s_150 unless flag is nonzero;
    ''' import passes 1 to store values as read. Returns 0 when that recomputation rejects the
    ''' input, otherwise 1. The order reproduces the 329-byte original block, then three 21-byte
    ''' names, then the later fields, and beam_s_ref, shape_check, get_user_shape and the converters
    ''' depend on this order. Integers are stored as Short.
    ''' </summary>
    Function beam_s_170(ByVal datf1() As Single, _
        ByVal datf2(,) As Single, ByVal datf3() As Single, _
        ByVal dati1() As Integer, ByVal dati2() As Integer, _
        ByVal dati3() As Integer, ByVal opt() As Integer, _
        ByVal resf() As Single, ByVal dat_name() As String, _
        ByVal title As String, ByVal n As Integer, _
        Optional ByVal flag As Integer = 0) As Integer

        Dim in_data As Integer
        Dim i, j As Integer
        Dim sta As Short

        If flag = 0 Then
            If beam_s_150(datf1, datf2, datf3, dati1, dati2, _
                          dati3, opt, resf) = 0 Then
                beam_s_170 = 0
                Exit Function
            End If
        End If

        in_data = 1
        ' title_fil receives the record's byte position (n − 1)·datsize + 1; each later FilePut
        ' continues from the current file position.
        FileOpen(in_data, FilWrk, OpenMode.Binary, OpenAccess.Write)

        Call title_fil(title, 0, (n - 1) * datsize + 1)
        For i = 0 To 12
            FilePut(in_data, datf1(i))
        Next
        For i = 0 To 2
            For j = 0 To 4
                FilePut(in_data, datf2(i, j))
            Next
        Next
        For i = 0 To 7
            FilePut(in_data, datf3(i))
        Next
        For i = 0 To RESF_OLD
            FilePut(in_data, resf(i))
        Next
        FilePut(in_data, datf1(13))
        FilePut(in_data, datf1(14))
        For i = 0 To 2
            sta = dati1(i)
            FilePut(in_data, sta)
        Next
        For i = 0 To 2
            sta = dati2(i)
            FilePut(in_data, sta)
        Next
        For i = 0 To 7
            sta = dati3(i)
            FilePut(in_data, sta)
        Next
        For i = 8 To 9
            sta = dati3(i)
            FilePut(in_data, sta)
        Next
        For i = 0 To 4
            sta = opt(i)
            FilePut(in_data, sta)
        Next
        ' Indexes 13 down to 10 are written in reverse, and beam_s_ref reads them in the same
        ' reverse order.
        For i = DATI3_OLD To 10 Step -1
            sta = dati3(i)
            FilePut(in_data, sta)
        Next

        For i = 0 To 2
            Call name_fil(dat_name(i), 0, 21)
        Next
        ' Fields added after the OLD limits: datf1 15–17, datf3 8–15, resf 19–39 and dati3 14–20,
        ' 142 bytes in total.
        For i = DATF3_NEW To DATF1_NEW
            FilePut(in_data, datf1(i))
        Next
        For i = 8 To DATF3_NEW
            FilePut(in_data, datf3(i))
        Next
        For i = RESF_OLD + 1 To RESF_NEW
            FilePut(in_data, resf(i))
        Next
        For i = DATI3_OLD + 1 To DATI3_NEW
            sta = dati3(i)
            FilePut(in_data, sta)
        Next

        Dim FileNumber() As Integer = {1}
        FileClose(FileNumber)
        beam_s_170 = 1

    End Function

    ''' <summary>
    ''' Reads record n back into the arrays in exactly the order beam_s_170 writes it. It then
    ''' copies dati3(0) into dati3(5), so beam_s_150 can detect a later change of member type.
    ''' Always returns 1.
    ''' </summary>
    Function beam_s_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, _
        ByRef datf3() As Single, _
        ByRef dati1() As Integer, ByRef dati2() As Integer, _
        ByRef dati3() As Integer, ByRef opt() As Integer, _
        ByRef resf() As Single, ByRef dat_name() As String, _
        ByRef title As String, ByVal n As Integer) As Integer

        Dim in_data, i, j As Integer
        Dim sta As Short

        in_data = 1
        FileOpen(in_data, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To 12
            FileGet(in_data, datf1(i))
        Next
        For i = 0 To 2
            For j = 0 To 4
                FileGet(in_data, datf2(i, j))
            Next
        Next
        For i = 0 To 7
            FileGet(in_data, datf3(i))
        Next
        For i = 0 To RESF_OLD
            FileGet(in_data, resf(i))
        Next
        FileGet(in_data, datf1(13))
        FileGet(in_data, datf1(14))
        For i = 0 To 2
            FileGet(in_data, sta)
            dati1(i) = sta
        Next
        For i = 0 To 2
            FileGet(in_data, sta)
            dati2(i) = sta
        Next
        For i = 0 To 7
            FileGet(in_data, sta)
            dati3(i) = sta
        Next
        For i = 8 To 9
            FileGet(in_data, sta)
            dati3(i) = sta
        Next
        For i = 0 To 4
            FileGet(in_data, sta)
            opt(i) = sta
        Next
        For i = DATI3_OLD To 10 Step -1
            FileGet(in_data, sta)
            dati3(i) = sta
        Next
        For i = 0 To 2
            Call name_fil(dat_name(i), 1, 21)
        Next

        For i = DATF3_NEW To DATF1_NEW
            FileGet(in_data, datf1(i))
        Next
        For i = 8 To DATF3_NEW
            FileGet(in_data, datf3(i))
        Next
        For i = RESF_OLD + 1 To RESF_NEW
            FileGet(in_data, resf(i))
        Next
        For i = DATI3_OLD + 1 To DATI3_NEW
            FileGet(in_data, sta)
            dati3(i) = sta
        Next

        Dim FileNumber() As Integer = {1}
        FileClose(FileNumber)
        dati3(5) = dati3(0)
        beam_s_ref = 1

    End Function

    ''' <summary>
    ''' Sets the defaults for a new record: every value zero except datf1(10) = 1, hole allowance 2,
    ''' concrete strength 21, stud diameter 16, opt(2) = 1 and opt(4) = 2. beam_s_200 calls it
    ''' before each imported record so missing elements keep these values.
    ''' </summary>
    Sub beam_s_init(ByRef datf1() As Single, ByRef datf2(,) As Single, _
        ByRef datf3() As Single, _
          ByRef dati1() As Integer, ByRef dati2() As Integer, _
        ByRef dati3() As Integer, ByRef opt() As Integer, _
        ByRef resf() As Single, ByRef title As String)

        Dim i, j As Integer

        For i = 0 To DATF1_NEW
            datf1(i) = 0.0#
        Next
        datf1(10) = 1.0#
        datf1(13) = 2.0#
        datf1(14) = 21.0#
        For i = 0 To 2
            For j = 0 To 4
                datf2(i, j) = 0.0#
            Next
        Next
        For i = 0 To DATF3_NEW
            datf3(i) = 0.0#
        Next
        For i = 0 To 2
            dati1(i) = 0
            dati2(i) = 0
        Next
        For i = 0 To 20
            dati3(i) = 0
        Next
        dati3(12) = 16
        For i = 0 To 4
            opt(i) = 0
        Next
        opt(2) = 1
        opt(4) = 2
        For i = 0 To RESF_NEW
            resf(i) = 0.0#
        Next
        title = ""

    End Sub

    ''' <summary>
    ''' Scans every record in FilWrk and rewrites shape selections that fall outside the ranges now
    ''' available (85 plus w_pat, 114 plus c_pat, h_pat, and 73 plus h_pat for the girder). It
    ''' counts each change and shows message 52 if any were made.
    ''' </summary>
    Sub shape_check()

        Dim NumData, i, NumError As Integer
        Dim Pos As Integer
        Dim DataFileNumber As Integer
        Dim sta1, sta2 As Short

        NumError = 0
        DataFileNumber = 1
        FileOpen(DataFileNumber, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For NumData = 1 To counter
            i = 0
            ' 51 + 240 bytes in: the title, 228 bytes of Singles and six Shorts for dati1 and
            ' dati2 come first, so sta1 and sta2 are dati3(0) and dati3(1), the member type and
            ' table shape number.
            Pos = ((NumData - 1) * datsize + 1)
            Pos = Pos + 51 + 240
            FileGet(DataFileNumber, sta1, Pos)
            FileGet(DataFileNumber, sta2)
            ' Types 4/6 and 5/7 fall back to the last fixed shape, 85 or 114. Type 11 clamps to
            ' h_pat, and when h_pat is 0 a shape of 0 or less turns the record into type 2 with
            ' shape 73.
            If sta1 = 4 Or sta1 = 6 Then
                If Not sta2 <= 85 + w_pat Then
                    i = 1
                    sta2 = 85
                End If
            ElseIf sta1 = 5 Or sta1 = 7 Then
                If Not sta2 <= 114 + c_pat Then
                    i = 1
                    sta2 = 114
                End If
            ElseIf sta1 = 11 Then
                If Not sta2 <= h_pat Then
                    i = 1
                    sta2 = h_pat
                ElseIf h_pat = 0 Then
                    i = 1
                    sta1 = 2
                    sta2 = 73
                End If
            End If
            If i > 0 Then
                FilePut(DataFileNumber, sta1, Pos)
                FilePut(DataFileNumber, sta2)
            End If
            NumError = NumError + i
            ' 392 + 130 bytes in: after the names come 128 bytes of Singles and dati3(14), so sta1
            ' and sta2 are the girder kind dati3(15) and its shape dati3(16). Kind 4 becomes 3
            ' when h_pat is 0 or its shape lies out of range.
            Pos = ((NumData - 1) * datsize + DATA_BYTE_OLD1 + 131)
            FileGet(DataFileNumber, sta1, Pos)
            FileGet(DataFileNumber, sta2)
            If sta1 = 4 AndAlso (h_pat = 0 Or Not sta2 <= 73 + h_pat) Then
                sta1 = 3
                FilePut(DataFileNumber, sta1, Pos)
                NumError = NumError + 1
            End If
        Next
        Dim FileNumber() As Integer = {1}
        FileClose(FileNumber)
        If NumError > 0 Then
            err_100(52, 0)
        End If
    End Sub

    ''' <summary>
    ''' Counts records whose shape number lies beyond the fixed ranges (above 85, 114 or 141 for the
    ''' type groups), or whose type is 11. It reads the same two Shorts as shape_check.
    ''' </summary>
    Function get_user_shape() As Integer

        Dim NumData, sh_old As Integer
        Dim Pos As Integer
        Dim DataFileNumber As Integer
        Dim sta1, sta2 As Short

        sh_old = 0
        DataFileNumber = 1
        FileOpen(DataFileNumber, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For NumData = 1 To counter
            Pos = ((NumData - 1) * datsize + 1)
            Pos = Pos + 51 + 240
            FileGet(DataFileNumber, sta1, Pos)
            FileGet(DataFileNumber, sta2)
            If sta1 = 4 Or sta1 = 6 Then
                If sta2 > 85 Then
                    sh_old = sh_old + 1
                End If
            ElseIf sta1 = 5 Or sta1 = 7 Then
                If sta2 > 114 Then
                    sh_old = sh_old + 1
                End If
            ElseIf sta1 = 11 Then
                sh_old = sh_old + 1
            ElseIf sta1 >= 12 Then
                If sta2 > 141 Then
                    sh_old = sh_old + 1
                End If
            End If
        Next
        Dim FileNumber() As Integer = {1}
        FileClose(FileNumber)
        get_user_shape = sh_old
    End Function

    ''' <summary>
    ''' Returns True, after showing the message, when any record has type 12 or above, which the
    ''' older save format cannot hold.
    ''' </summary>
    Function use_angle() As Boolean

        Dim NumData, NumError As Integer
        Dim Pos As Integer
        Dim DataFileNumber As Integer
        Dim sta1 As Short

        NumError = 0
        DataFileNumber = 1
        FileOpen(DataFileNumber, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For NumData = 1 To counter
            Pos = ((NumData - 1) * datsize + 1)
            Pos = Pos + 51 + 240
            FileGet(DataFileNumber, sta1, Pos)
            If sta1 >= 12 Then
                NumError = NumError + 1
            End If
        Next
        Dim FileNumber() As Integer = {1}
        FileClose(FileNumber)
        If NumError > 0 Then
            err_200("このデータにアングル材が使用されているため旧版の形式で保存することはできません", 0)
            use_angle = True
            Exit Function
        Else
            use_angle = False
        End If
    End Function

    ''' <summary>
    ''' Prints one page starting at record pr_data_count. Returns the number of the record that did
    ''' not fit, so the next page starts there, or 0 when all selected records are done. With
    ''' pr_some_data = 1, only records whose onoff flag is 1 print, and LastData stops at the last
    ''' of them. When pr_xn is not 1, the first overflow moves to the second section at section_x,
    ''' and only a second overflow ends the page.
    ''' </summary>
    Function beam_s_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim line_title() As String
        Dim i, j, page_num, data_num As Integer
        Dim datf1(17), datf2(2, 4), datf3(15), resf(39) As Single
        Dim dati1(2), dati2(2), dati3(20), prn_select(4) As Integer

        ReDim line_title(2)
        page_num = pr_page_count
        data_num = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, page_num)
        If page_num = 1 Then
            Call pr_caption_print(g)
        End If

        Dim title As String
        Dim over_flg, flag, LastData As Integer

        over_flg = 0
        flag = 0
        If pr_some_data = 0 Then
            LastData = counter
        Else
            LastData = 0
            For i = 1 To counter
                If onoff(i) = 1 Then LastData = i
            Next
        End If
        For i = data_num To LastData
            j = 1
            If pr_some_data = 1 Then j = onoff(i)
            If j = 0 Then
                Continue For
            End If
            If beam_s_ref(datf1, datf2, datf3, dati1, dati2, _
                dati3, prn_select, resf, line_title, title, i) = 0 Then
                Return 0
            End If

            ' A record takes 22 lines with the brace check and 16 otherwise; the height test also
            ' keeps four character rows free.
            If dati3(14) > 0 And resf(19) > 0.1 Then
                pr_yw = 22
            Else
                pr_yw = 16
            End If

            If cur_y + pr_yw * line_h + 4 * chry > output_height Then
                If pr_xn = 1 Or over_flg = 1 Then
                    Return i
                Else
                    cur_x = section_x
                    cur_y = origin_y
                    over_flg = 1
                End If
            End If
            beam_s_181(g, datf1, datf2, datf3, dati1, dati2, _
                       dati3, prn_select, resf, line_title, title)
            If over_flg = 1 Then cur_x = section_x Else cur_x = origin_x
            cur_y = cur_y + pr_yw * line_h
        Next
        Return 0

    End Function

    ''' <summary>
    ''' Prints one record in a box of pr_yw lines: span and supports, forces and forced end moments,
    ''' member and bolts, section properties, composite data, allowable stresses, ratios, deflection
    ''' and, when present, the brace check. It then calls beam_s_182 for the load diagrams. The row
    ''' numbers given to pr_print1 are fixed line positions inside the box.
    ''' </summary>
    Private Sub beam_s_181(ByVal g As System.Drawing.Graphics, _
        ByVal datf1() As Single, ByVal datf2(,) As Single, _
          ByVal datf3() As Single, ByVal dati1() As Integer, _
          ByVal dati2() As Integer, ByVal dati3() As Integer, _
          ByVal opt() As Integer, ByVal resf() As Single, _
          ByVal dat_name() As String, ByVal title As String)

        Dim aia As String
        Dim ncpb As Single
        Dim tmp_frm As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim wk_short As String
        Dim ip As Integer

        pr_scale_x = 1.0#
        pr_scale_y = 1.0#
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0.0#, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        If dati3(9) < 2 Then
            aia = "スパン長: "
        Else
            aia = "出の長さ: "
        End If
        Call num_out_32(datf1(0), wk_short)
        aia = aia + Trim(wk_short) + "m"

        aia = aia + ", 支持条件: "
        If dati3(9) = 0 Then
            aia = aia + "単純梁"
        ElseIf dati3(9) = 1 Then
            aia = aia + "二連梁"
        ElseIf dati3(9) = 2 Then
            aia = aia + "片持梁"
        End If
        aia = aia + ", 荷重種別: "
        If dati3(8) = 0 Then
            aia = aia + "長期"
        Else
            aia = aia + "短期"
        End If
        If dati3(3) = 0 Then
            aia = aia + ", 梁自重: "
            aia = aia + Format$(resf(18), "###0.00") + "kN/m"
        End If
        Call pr_print1(g, tmp_frm, 1, 2, aia)

        If dati1(0) = 0 Then
            If dati3(3) = 1 Then
                Call pr_print1(g, tmp_frm, 5, 9, "応力は直接入力による")
            Else
                Call pr_print1(g, tmp_frm, 5, 9, "自重以外の応力は直接入力による")
            End If
        End If
        Call num_out_51(resf(0) + resf(2), wk_short)
        aia = "応力   M = " + Trim(wk_short)
        Call num_out_51(resf(1) + resf(3), wk_short)
        aia = aia + ", Q = " + Trim(wk_short)
        Call num_out_51(datf1(5), wk_short)
        If wk_short = "" Then wk_short = "0.0"
        aia = aia + ", N = " + Trim(wk_short)
        If Math.Abs(datf1(11)) > EPS Or Math.Abs(datf1(12)) > EPS Then
            aia = aia + " (強制曲げ"
            If Math.Abs(datf1(11)) > EPS Then
                aia = aia + " 左 " + float_to_str(datf1(11), 0)
                If Math.Abs(datf1(12)) > EPS Then
                    aia = aia + ","
                End If
            End If
            If Math.Abs(datf1(12)) > EPS Then
                aia = aia + " 右 " + float_to_str(datf1(12), 0)
            End If
            aia = aia + ")"
        End If
        Call pr_print1(g, tmp_frm, 8, 2, aia)
        aia = "部材 "

        ' DATA_TO_SNUM turns the member type into the shape number prn_stl expects.
        Dim snum As Integer = DATA_TO_SNUM(dati3(0))
        Call prn_stl(snum, datf3, opt(0), wk_short)
        aia = aia + wk_short

        If dati3(9) < 2 Then
            aia = aia + ", 端部ボルト "
            aia = aia + CStr(dati3(2)) + "-" + blt_c(opt(4))
            If opt(1) = 0 Then
                aia = aia + " (H.T.B. " + htb_c(opt(2))
            Else
                aia = aia + " (中ボルト"
            End If
            If opt(3) = 0 Then
                aia = aia + " 一面)"
            Else
                aia = aia + " 二面)"
            End If
        End If
        Call pr_print1(g, tmp_frm, 9, 2, aia)
        If resf(16) > 100000.0# Then
            aia = "A = " + float_to_str(resf(16), 1)
        Else
            aia = "A = " + Format$(resf(16), "#####.0")
        End If

        If dati3(0) <> 12 Then
            If resf(14) > 10000000.0# Then
                aia = aia + ", I = " + float_to_str(resf(14), 1)
            Else
                aia = aia + ", I = " + Format$(resf(14), "#######.0")
            End If

            If resf(DATF3_NEW) > 1000000.0# Then
                aia = aia + ", Z = " + float_to_str(resf(DATF3_NEW), 1)
            Else
                aia = aia + ", Z = " + Format$(resf(DATF3_NEW), "######.0")
            End If
        Else
            aia = aia + ", Iu = " + Format$(resf(14), "#######.0")
            aia = aia + ", Iv = " + Format$(resf(DATF3_NEW), "#######.0")
        End If

        If datf1(1) > EPS Then
            Call num_out_32(datf1(1), wk_short)
            aia = aia + ", lb = " + Trim(wk_short) + "m"
            ' resf(17) is positive only for non-composite types 0 to 3, so lb/i prints only for
            ' them.
            If resf(DATF1_NEW) > EPS Then
                Call num_out_41(100 * datf1(1) / resf(DATF1_NEW), wk_short)
                aia = aia + ", lb/i = " + Trim(wk_short)
            End If
        End If
        Call pr_print1(g, tmp_frm, 10, 9, aia)

        If (dati3(0) < 4 Or dati3(0) = 11) And datf1(6) > EPS And _
            datf1(7) > EPS Then
            aia = "合成梁の条件   B = " + float_to_str(datf1(6), 0)
            aia = aia + ", t = " + float_to_str(datf1(7), 0)
            aia = aia + ", t' = " + float_to_str(datf1(8), 0)
            aia = aia + "mm, スタッド本数 "
            aia = aia + CStr(dati3(13))
            aia = aia + "-" + CStr(dati3(12)) + "φ"
            Call pr_print1(g, tmp_frm, 11, 2, aia)
        End If

        ' ncpb is 1, so stresses print as stored in resf.
        ncpb = 1.0#
        aia = "許容応力度"
        If dati3(8) = 1 Then
            aia = aia + "(短期)"
        End If
        wk_short = num_out_f(resf(4) / ncpb)
        aia = aia + "  ft = " + wk_short
        If resf(5) > EPS Then
            wk_short = num_out_f(resf(5) / ncpb)
            aia = aia + ", fb = " + wk_short
        End If
        If resf(6) > EPS Then
            wk_short = num_out_f(resf(6) / ncpb)
            aia = aia + ", fc = " + wk_short
        End If
        If datf1(2) > EPS Then
            wk_short = float_to_str(datf1(2), 0)
            aia = aia + ", 主軸の傾斜角: " + wk_short + "゜"
        End If
        Call pr_print1(g, tmp_frm, 12, 2, aia)

        aia = "曲げ検定比 "
        Call prn_arg(dati3(6), wk_short)
        aia = aia + wk_short
        ' Case codes 0, 5, 6 and 7 print a single ratio; the others print the bending and axial
        ' parts and their sum.
        If dati3(6) = 0 Or dati3(6) = 5 Or dati3(6) = 6 Or dati3(6) = 7 Then
            Call num_out_22(resf(7) + resf(8), wk_short)
            aia = aia + wk_short
        Else
            Call num_out_22(resf(7), wk_short)
            aia = aia + wk_short + " +"
            Call num_out_22(resf(8), wk_short)
            aia = aia + wk_short + " ="
            Call num_out_22(resf(7) + resf(8), wk_short)
            aia = aia + wk_short
        End If
        If dati3(9) < 2 And (resf(1) + resf(3)) > EPS And resf(9) > EPS Then
            Call num_out_22(resf(9), wk_short)
            aia = aia + ", 端部ボルトの検定比" + wk_short
        End If
        Call pr_print1(g, tmp_frm, 13, 2, aia)

        ' Deflection prints only between 0.00001 and 1000, shown ×10, with span ratios above 9999
        ' capped at 9999.
        If resf(12) > 0.00001 And resf(12) < 1000.0# Then
            Call num_out_41(10 * resf(12), wk_short)
            aia = "変位量 δ = " + Trim(wk_short) + "mm = 1/ "
            If resf(13) > 9999 Then
                aia = aia + "9999"
            Else
                aia = aia + Format$(Int(resf(13)), "####")
            End If
            Call pr_print1(g, tmp_frm, 14, 2, aia)
        End If


        Call pr_line(g, 0.0#, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        Call pr_line(g, 0.0#, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)

        If dati3(14) > 0 And resf(19) > 0.1 Then
            Call pr_print1(g, tmp_frm, 15, 2, "横補剛材としての検証")
            aia = "補剛材の間隔: " + Format$(datf1(DATF3_NEW), "##0.00") + "m"
            aia = aia + ", 補剛材の取付き: "
            If dati3(18) = 0 Then
                aia = aia + "大梁の片側"
            Else
                aia = aia + "大梁の両側"
            End If
            aia = aia + ", 偏心による付加曲げ: "
            If dati3(19) = 0 Then
                aia = aia + "無視"
            ElseIf dati3(19) = 1 Then
                aia = aia + "考慮"
            Else
                aia = aia + "直接入力"
            End If
            Call pr_print1(g, tmp_frm, 16, 2, aia)

            Dim wAi(7), wSp(7) As Single
            Dim nst As Integer
            Dim be_ftt As Single
            ' A table girder (kind below 3) writes its stl_shp dimensions into datf3(12..15) of
            ' the caller's array, which beam_s_ref reloads for each record, so wAi holds
            ' datf3(8..15) either way. Kinds 4 and above print as shape 15.
            If dati3(DATF3_NEW) < 3 Then
                Call stl_shp(dati3(16), wAi, wSp)
                For ip = 0 To 3
                    datf3(12 + ip) = wAi(ip)
                Next
            End If
            For ip = 0 To 7
                wAi(ip) = datf3(8 + ip)
            Next
            If dati3(DATF3_NEW) < 4 Then
                nst = dati3(DATF3_NEW)
            Else
                nst = DATF3_NEW
            End If

            Call prn_stl(nst, wAi, dati3(DATF1_NEW), aia)
            aia = "大梁断面 " + Trim(aia) + " → F = " + Format$(resf(19), "#####0.0")
            If dati3(19) = 1 Then
                aia = aia + ", e = " + Format$(resf(35), "####0") + ", ⊿M = " + Format$(resf(20), "#####0.0")
            ElseIf dati3(19) = 2 Then
                aia = aia + ", ⊿M = " + Format$(resf(20), "#####0.0")
            End If
            Call pr_print1(g, tmp_frm, 17, 2, aia)

            aia = "曲げ検定比 σb/fb+σc/fc = " + Format$(resf(23), "##0.00") + " + " + Format$(resf(24), "##0.00")
            aia = aia + " = " + Format$(resf(25), "##0.00")

            aia = aia + " ( fb = " + num_out_f(resf(21)) + ", fc = " + num_out_f(resf(22)) + " )"

            Call pr_print1(g, tmp_frm, 18, 2, aia)
            aia = "端部ボルトの検定比 " + Format$(resf(34), "##0.00") + " ( Qv = " + Format$(resf(31), "#####0.0")
            aia = aia + ", Qn = " + Format$(resf(32), "#####0.0") + ", Qd = " + Format$(resf(33), "#####0.0") + " )"
            aia = aia + "( "
            If dati3(20) = 0 Then
                aia = aia + "1列・"
            Else
                aia = aia + "2列・"
            End If

            ' Same default pitch as beam_s_hogo, so the printed pitch matches the one used in the
            ' bolt check.
            be_ftt = datf1(16)
            If be_ftt < 0.1 Then
                be_ftt = 50 + 10 * opt(4)
            End If
            aia = aia + "ピッチ " + Format$(be_ftt, "####0") + " )"

            Call pr_print1(g, tmp_frm, 19, 2, aia)
            aia = "必要剛性 " + Format$(0.001 * resf(26), "###0.00") + "kN/mm"
            If resf(26) < resf(30) Then
                aia = aia + " < "
            Else
                aia = aia + " > "
            End If
            aia = aia + "K = " + Format$(0.001 * resf(30), "###0.00")
            aia = aia + " ( δ = δm + δc = " + Format$(resf(27), "##0.00")
            aia = aia + " + " + Format$(resf(28), "##0.00")
            aia = aia + " = " + Format$(resf(29), "##0.00") + "mm )"

            Call pr_print1(g, tmp_frm, 20, 2, aia)
            Call pr_line(g, 0.0#, 15 * line_h, pr_xw * chrx, _
                15 * line_h, 0, 1)
        End If
        ' 図の書き込み
        Call beam_s_182(g, datf1, datf2, dati1, dati2, dat_name)
        tmp_frm.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Draws up to three load-pattern diagrams side by side, each pic_h wide at scale pr_scale_x,
    ''' labelled with the pattern name cut to np characters and a both-sides note when wki1 is 1. A
    ''' name of "-" means none. cur_y is restored afterwards, but cur_x stays moved, which
    ''' beam_s_180 resets.
    ''' </summary>
    Private Sub beam_s_182(ByVal g As System.Drawing.Graphics, _
        ByVal wk0() As Single, ByVal wkf(,) As Single, _
            ByVal wki0() As Integer, ByVal wki1() As Integer, _
            ByVal name_buf() As String)

        Dim ip, jp, np, data_num, pic_num As Integer
        Dim wk_data(5) As Single
        Dim ziku, pic_h As Single

        Dim pic_w As Integer = 23
        Dim frmd As New Font(pr_font_name, pr_font_size2)
        pic_h = 160
        ziku = cur_y

        pr_scale_x = pic_w * chrx / pic_h
        pr_scale_y = pr_scale_x

        cur_x = cur_x + 5 * chrx
        cur_y = cur_y + line_h
        ' np is how many small-font characters fit across one diagram, less 3.
        np = Int(pr_scale_x * pic_h / (chrx * pr_font_size2 / pr_font_size1)) - 3
        wk_data(0) = wk0(0)
        pic_num = 0
        For ip = 0 To 2
            data_num = get_cmq_index(wki0(ip))
            If data_num > 0 Then
                If pic_num > 0 Then
                    cur_x = cur_x + pr_scale_x * pic_h
                End If
                pic_num = pic_num + 1
                For jp = 0 To 4
                    wk_data(jp + 1) = wkf(ip, jp)
                Next
                Call pr_shape_r(g, data_num, wk_data, 35, 80)
                If name_buf(ip) <> "-" Then
                    Call pr_print0(g, frmd, 35, 20, get_short_str(name_buf(ip), _
                        np))
                    If wki1(ip) = 1 Then
                        Call pr_print0(g, frmd, 35, 20 + chry, "（両側）")
                    End If
                Else
                    If wki1(ip) = 1 Then
                        Call pr_print0(g, frmd, 35, 20, "（両側）")
                    End If
                End If
            End If

        Next
        cur_y = ziku
        frmd.Dispose()
    End Sub

    ''' <summary>
    ''' Exports every readable record as a Record element in XmlFileName, then optionally turns the
    ''' XML into HTML with a stylesheet.
    ''' </summary>
    Sub beam_s_190()

        Dim line_title() As String
        Dim data_num As Integer
        Dim datf1(17), datf2(2, 4), datf3(15), resf(39) As Single
        Dim dati1(2), dati2(2), dati3(20), prn_select(4) As Integer

        Dim FileNumber As Integer
        Dim str_buf, Xmlf, Xsl, Xmlt, Htm As String

        ReDim line_title(2)

        Xmlf = XmlFileName
        Xmlt = XmlRootName

        FileNumber = 2
        FileOpen(FileNumber, Xmlf, OpenMode.Output)

        Call PutDeclare()
        Call PutTagOpen(Xmlt, "", -1)

        Dim title As String
        For data_num = 1 To counter
            If beam_s_ref(datf1, datf2, datf3, dati1, dati2, _
                          dati3, prn_select, resf, line_title, title, data_num) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call beam_s_191(datf1, datf2, datf3, dati1, dati2, _
                          dati3, prn_select, resf, title)
                Call PutTagClose("Record", 0)
            End If
        Next

        Call PutTagClose(Xmlt, -1)
        Dim FileNumber3() As Integer = {2}
        FileClose(FileNumber3)
        ' The sample stylesheet name is "Sample_S" plus job_id as two digits; if that file is
        ' missing, the message is shown and no HTML is made.
        If bMakeHtm = True Then
            Htm = HtmFileName
            If bSampleXsl Then
                Xsl = "Sample_S" + Format$(job_id, "00") + ".Xsl"
                str_buf = xsl_path + "\" + Xsl
                If Not System.IO.File.Exists(str_buf) Then
                    err_200("スタイルシート " + Xsl + " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                str_buf = XslFileName
            End If

            Call ExportHtm(Xmlf, str_buf, Htm)
        End If

    End Sub

    ''' <summary>
    ''' Writes one Record's elements. ID and the other attributes carry the codes that beam_s_201
    ''' reads back, while the text is the readable label or number.
    ''' </summary>
    Private Sub beam_s_191(ByVal datf1() As Single, ByVal datf2(,) As Single, _
        ByVal datf3() As Single, _
          ByVal dati1() As Integer, ByVal dati2() As Integer, _
          ByVal dati3() As Integer, ByVal opt() As Integer, _
          ByVal resf() As Single, ByVal title As String)

        Dim astr, str_buf As String
        Dim n_code, i, j, lf As Integer
        Dim wb_s(5) As Single


        Call PutElement("Name", "", title, 1, 0)
        Call num_out_32(datf1(0), str_buf)
        Call PutElement("L", "", str_buf, 1, 0)


        astr = MakeStrProp("ID", CStr(dati3(9)))
        If dati3(9) = 0 Then
            str_buf = "単純梁"
        ElseIf dati3(9) = 1 Then
            str_buf = "二連梁"
        ElseIf dati3(9) = 2 Then
            str_buf = "片持梁"
        End If
        Call PutElement("支持条件", astr, str_buf, 1, 0)

        astr = MakeStrProp("ID", CStr(dati3(8)))
        If dati3(8) = 0 Then
            str_buf = "長期"
        Else
            str_buf = "短期"
        End If
        Call PutElement("荷重種別", astr, str_buf, 1, 0)

        Dim snum As Integer = DATA_TO_SNUM(dati3(0))
        Call prn_stl(snum, datf3, -1, str_buf)
        astr = MakeStrProp("ID", CStr(dati3(0)))
        Call PutElement("部材", astr, str_buf, 1, 0)

        astr = MakeStrProp("ID", CStr(opt(0)))
        Call PutElement("鉄骨材料", astr, stl_c(opt(0)), 1, 0)

        astr = MakeStrProp("ID", CStr(opt(1)))
        If opt(1) = 0 Then
            str_buf = htb_c(opt(2))
        Else
            str_buf = "中ボルト"
        End If
        Call PutElement("ボルト材料", astr, str_buf, 1, 0)

        ' The 摩擦面 attribute stores opt(3) + 1; import subtracts 1 and clamps the result at 0.
        astr = MakeStrProp("摩擦面", CStr(opt(3) + 1))
        astr = astr + MakeStrProp("穴径", Format$(datf1(13), "##0.0"))
        str_buf = Format$(dati3(2), "###") + "-" + blt_c(opt(4))
        Call PutElement("端部ボルト", astr, str_buf, 1, 0)

        astr = MakeStrProp("Status", CStr(dati3(4)))
        Call num_out_32(datf1(9), str_buf)
        Call PutElement("耐火被覆", astr, str_buf, 1, 0)

        If (dati3(0) < 4 Or dati3(0) = 11) And datf1(6) > EPS And _
            datf1(7) > EPS Then
            Call PutTagOpen("合成梁", "", 1)
            Call PutElement("B", "", Format$(datf1(6), "###0"), 2, 0)
            Call PutElement("t", "", Format$(datf1(7), "###0"), 2, 0)
            Call PutElement("td", "", Format$(datf1(8), "###0"), 2, 0)
            str_buf = Format$(dati3(13), "###0") + "-" + _
                Format$(dati3(12), "##0") + "φ"
            Call PutElement("スタッドボルト", "", str_buf, 2, 0)
            Call PutElement("コンクリート材料", "", "Fc" + Format$(Int(datf1(14) + EPS), "###"), 2, 0)
            Call PutTagClose("合成梁", 1)
        End If

        Call num_out_31(datf1(2), str_buf)
        Call PutElement("主軸の傾斜角", "", str_buf, 1, 0)
        Call num_out_41(resf(18), str_buf)
        Call PutElement("梁自重", "", str_buf, 1, 0)

        If dati3(10) = 0 Then
            str_buf = "自動計算"
        Else
            str_buf = "直接入力"
        End If
        Call PutElement("応力の値", MakeStrProp("ID", CStr(dati3(10))), _
            str_buf, 1, 0)
        Call num_out_41(resf(0) + resf(2), str_buf)
        Call PutElement("M", "", str_buf, 1, 0)
        Call num_out_41(resf(1) + resf(3), str_buf)
        Call PutElement("Q", "", str_buf, 1, 0)
        Call num_out_41(datf1(5), str_buf)
        Call PutElement("N", "", str_buf, 1, 0)

        Call num_out_41(datf1(11), str_buf)
        Call PutElement("強制曲げ-左", "", str_buf, 1, 0)
        Call num_out_41(datf1(12), str_buf)
        Call PutElement("強制曲げ-右", "", str_buf, 1, 0)

        Call PutElement("I", "", Format$(resf(14), "#########.0"), 1, 0)
        Call PutElement("Z", "", Format$(resf(DATF3_NEW), "#########.0"), 1, 0)
        Call PutElement("A", "", Format$(resf(16), "#########.0"), 1, 0)

        Call num_out_32(datf1(1), str_buf)
        Call PutElement("lb", "", str_buf, 1, 0)
        If datf1(1) > EPS And resf(DATF1_NEW) > EPS Then
            Call num_out_41(100 * datf1(1) / resf(DATF1_NEW), str_buf)
            Call PutElement("lb_i", "", str_buf, 1, 0)
        End If

        Call PutElement("ft", "", num_out_f(resf(4)), 1, 0)
        Call PutElement("fb", "", num_out_f(resf(5)), 1, 0)
        Call PutElement("fc", "", num_out_f(resf(6)), 1, 0)
        Call prn_arg(dati3(6), str_buf)
        astr = MakeStrProp("ID", CStr(dati3(6)))
        astr = astr + MakeStrProp("Name", str_buf)
        Call num_out_22(resf(7) + resf(8), str_buf)
        Call PutElement("検定比M", astr, str_buf, 1, 0)
        Call num_out_22(resf(9), str_buf)
        Call PutElement("検定比Q", "", str_buf, 1, 0)
        Call num_out_41(10 * resf(12), str_buf)
        Call PutElement("δ", "", str_buf, 1, 0)
        Call PutElement("δ_L", "", _
            float_to_int_to_str(resf(13)), 1, 0)

        ' Only patterns with a valid code are written, numbered from 1 in order.
        lf = 0
        wb_s(0) = datf1(0)
        For i = 0 To 2
            n_code = get_cmq_index(dati1(i))
            If n_code > 0 Then
                lf = lf + 1
                For j = 0 To 4
                    wb_s(j + 1) = datf2(i, j)
                Next
                Call PutCmqData(n_code, wb_s, dati2(i), lf, 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Imports records from XmlFileName into a new work file. The current FilWrk is copied to
    ''' FilTmp and removed. Each Record is reset by beam_s_init, parsed by beam_s_201, and written
    ''' without recomputation (flag 1) as record 1, 2 and so on. An exception or zero records shows
    ''' message 80 and restores the old file; FilTmp is deleted at the end. Returns the number
    ''' written.
    ''' </summary>
    Function beam_s_200() As Integer

        Dim line_title() As String
        Dim i, data_num As Integer
        Dim datf1(17), datf2(2, 4), datf3(15), resf(39) As Single
        Dim dati1(2), dati2(2), dati3(20), prn_select(4) As Integer
        Dim Reader As System.Xml.XmlTextReader

        data_num = 0
        ReDim line_title(2)

        Reader = New System.Xml.XmlTextReader(XmlFileName)
        ' With no resolver, external DTDs and entities referenced by the XML are not fetched.
        Reader.XmlResolver = Nothing

        For i = 0 To 2
            ' "-" marks an empty pattern name, as load_name and beam_s_182 expect.
            line_title(i) = "-"
        Next

        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        Dim title As String

        Try
            While Reader.Read()
                If Reader.NodeType = System.Xml.XmlNodeType.Element Then
                    If Reader.Name = "Record" Then
                        Call beam_s_init(datf1, datf2, datf3, dati1, dati2, dati3, prn_select, resf, title)
                        If beam_s_201(datf1, datf2, datf3, dati1, dati2, _
                            dati3, prn_select, resf, title, Reader) > 0 Then
                            data_num = data_num + 1
                            Call beam_s_170(datf1, datf2, datf3, dati1, dati2, _
                                dati3, prn_select, resf, line_title, title, _
                                data_num, 1)
                        End If
                    End If
                End If
            End While
        Catch
            data_num = 0
        End Try

        Reader.Close()
        If data_num = 0 Then
            err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If
        beam_s_200 = data_num
    End Function

    ''' <summary>
    ''' Text goes to the most recently opened element name. Returns 1 at the end of Record, 0 at end
    ''' of input. An error is reported (message 81) and passed on. Only the first three Load elements
    ''' are read into patterns.
    ''' </summary>
    Private Function beam_s_201(ByRef datf1() As Single, ByRef datf2(,) As Single, _
        ByRef datf3() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, _
        ByRef dati3() As Integer, ByRef opt() As Integer, ByRef resf() As Single, _
        ByRef title As String, ByRef reader As System.Xml.XmlTextReader) As Integer

        Dim pro, save_pro, str1, str2, asgn As String
        Dim i, n, f_stl, f_bolt As Integer
        Dim wb_s(5) As Single

        Try
            n = 0
            While reader.Read()
                If reader.NodeType = System.Xml.XmlNodeType.Element Then
                    save_pro = reader.Name
                    pro = save_pro
                    Select Case pro
                        Case "支持条件"
                            dati3(9) = GetIntAttr(reader, "ID")
                        Case "荷重種別"
                            dati3(8) = GetIntAttr(reader, "ID")
                        Case "鉄骨材料"
                            opt(0) = GetIntAttr(reader, "ID")
                        Case "ボルト材料"
                            opt(1) = GetIntAttr(reader, "ID")
                        Case "端部ボルト"
                            ' Attribute 摩擦面 is one-based in the XML; values below 1 clamp to 0.
                            opt(3) = GetIntAttr(reader, "摩擦面") - 1
                            If opt(3) < 0 Then opt(3) = 0
                            datf1(13) = GetFloatAttr(reader, "穴径")
                            ' A missing or tiny hole value falls back to 2, the same default
                            ' beam_s_init sets.
                            If datf1(13) < 0.1 Then
                                datf1(13) = 2.0#
                            End If
                        Case "耐火被覆"
                            dati3(4) = GetIntAttr(reader, "Status")
                        Case "応力の値"
                            dati3(10) = GetIntAttr(reader, "ID")
                        Case "Load"
                            ' Only the first three Load elements are stored; n indexes dati1,
                            ' dati2 and the rows of datf2.
                            If n <= 2 Then
                                Call GetCmqData(dati1(n), wb_s, dati2(n), reader)
                                For i = 0 To 4
                                    datf2(n, i) = wb_s(i + 1)
                                Next
                                n = n + 1
                            End If
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
                    asgn = reader.Value
                    Select Case save_pro
                        Case "Name"
                            title = asgn
                        Case "L"
                            datf1(0) = str_to_float(asgn)
                        Case "部材"
                            ' The member text gives a shape number f_stl and a table flag f_bolt;
                            ' the type code is found by searching DATA_TO_SNUM (13 → 7) and stays
                            ' 0 when nothing matches.
                            Call get_stl_memb(asgn, f_stl, f_bolt, datf3, 0)
                            dati3(1) = f_bolt
                            For i = 0 To 13
                                If f_stl = DATA_TO_SNUM(i) Then
                                    dati3(0) = i
                                    Exit For
                                End If
                            Next
                        Case "ボルト材料"
                            opt(2) = get_list_index(asgn, htb_c, 2)
                        Case "端部ボルト"
                            Call get_bar_data1(asgn, blt_c, 4, dati3(2), f_bolt, opt(4))
                        Case "耐火被覆"
                            datf1(9) = str_to_float(asgn)
                        Case "B"
                            datf1(6) = str_to_float(asgn)
                        Case "t"
                            datf1(7) = str_to_float(asgn)
                        Case "td"
                            datf1(8) = str_to_float(asgn)
                        Case "スタッドボルト"
                            ' Stud text has the form count-diameterφ; each part is stored only
                            ' when its separator is found.
                            Call get_sub_string(asgn, "-", str1, str2, f_stl)
                            If f_stl > 0 Then
                                dati3(13) = str_to_int(str1, 0)
                                asgn = str2
                                Call get_sub_string(asgn, "φ", str1, str2, f_bolt)
                                If f_bolt > 0 Then
                                    dati3(12) = str_to_int(str1, 0)
                                End If
                            End If
                        Case "コンクリート材料"
                            Call get_concrete_data(asgn, f_stl, datf1(14))
                        Case "主軸の傾斜角"
                            datf1(2) = str_to_float(asgn)
                        Case "M"
                            datf1(3) = str_to_float(asgn)
                        Case "Q"
                            datf1(4) = str_to_float(asgn)
                        Case "N"
                            datf1(5) = str_to_float(asgn)
                        Case "強制曲げ-左"
                            datf1(11) = str_to_float(asgn)
                        Case "強制曲げ-右"
                            datf1(12) = str_to_float(asgn)
                        Case "lb"
                            datf1(1) = str_to_float(asgn)
                    End Select
                ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        beam_s_201 = 1
                        Exit Function
                    End If
                End If
            End While

        Catch
            err_100(81, 0)
            Throw
        End Try

        Return (0)
    End Function

    ''' <summary>
    ''' Renders all records to PDF. While _pdf is 1 it calls beam_s_180 once per page with no
    ''' Graphics, adding a page whenever a record number to resume from comes back. It stops at 0,
    ''' saves to PdfFileName and offers to open the file. If pdf_init leaves no columns or rows,
    ''' nothing is produced.
    ''' </summary>
    Sub beam_s_pdf()
        pr_page_count = 1
        pr_data_count = 1

        Call pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        While True

            pr_data_count = beam_s_180(Nothing)

            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If

            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        End While
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Upgrades a work file from the 329-byte layout. Each record is copied byte by byte and
    ''' followed by three "-" names of 21 bytes (giving 392), then beam_s_convert1 extends it to
    ''' 534. Input records are read back to back, so the old file must hold counter records of
    ''' exactly 329 bytes.
    ''' </summary>
    Sub beam_s_convert()

        Dim bif1, bif2, j, i, FileNumber As Integer
        Dim pre_opt(2) As String
        Dim ibf As Byte

        For i = 0 To 2
            pre_opt(i) = "-"
        Next

        FileNumber = 2
        FileOpen(FileNumber, FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileNumber = 1
        FileOpen(FileNumber, FilTmp, OpenMode.Binary, OpenAccess.Write)

        For bif1 = 1 To counter
            For bif2 = 1 To DATA_BYTE_OLD
                FileGet(2, ibf)
                FilePut(1, ibf)
            Next

            For j = 0 To 2
                Call name_fil(pre_opt(j), 0, 21)
            Next
        Next

        Dim FileNumber1() As Integer = {1}
        FileClose(FileNumber1)
        Dim FileNumber2() As Integer = {2}
        FileClose(FileNumber2)


        ' The converted copy replaces FilWrk, and FilTmp is removed before the second step reuses
        ' that name.
        System.IO.File.Delete(FilWrk)
        FileCopy(FilTmp, FilWrk)
        System.IO.File.Delete(FilTmp)

        Call beam_s_convert1()

    End Sub

    ''' <summary>
    ''' Extends each 392-byte record to 534 by appending zeros for datf1 15–17, datf3 8–15 and resf
    ''' 19–39 (32 Singles) and dati3 14–20 (7 Shorts), matching the tail beam_s_170 writes.
    ''' </summary>
    Sub beam_s_convert1()

        Dim i, j As Integer
        Dim ibf As Byte
        Dim dumy As Single = 0
        Dim tx As Short = 0

        FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Read)
        FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Write)

        For i = 1 To counter
            For j = 1 To DATA_BYTE_OLD1
                FileGet(2, ibf)
                FilePut(1, ibf)
            Next
            For j = DATF3_NEW To DATF1_NEW
                FilePut(1, dumy)
            Next
            For j = 8 To DATF3_NEW
                FilePut(1, dumy)
            Next
            For j = RESF_OLD + 1 To RESF_NEW
                FilePut(1, dumy)
            Next
            For j = DATI3_OLD + 1 To DATI3_NEW
                FilePut(1, tx)
            Next
        Next

        Dim FileNumber1() As Integer = {1}
        FileClose(FileNumber1)
        Dim FileNumber2() As Integer = {2}
        FileClose(FileNumber2)
        System.IO.File.Delete(FilWrk)
        FileCopy(FilTmp, FilWrk)
        System.IO.File.Delete(FilTmp)

    End Sub

    ''' <summary>
    ''' Shows the print-style dialog modally, after storing the active form's position in cur_left
    ''' and cur_top; the form is disposed afterwards.
    ''' </summary>
    Sub load_prn_style()
        Dim frmSub As frmPrnStyle
        Dim frmP As Form

        frmP = Form.ActiveForm()
        frmSub = New frmPrnStyle

        cur_left = frmP.Left
        cur_top = frmP.Top
        frmSub.ShowDialog()
        frmSub.Dispose()
    End Sub

    ''' <summary>
    ''' Returns 1 when the print-data dialog closes with OK, 0 otherwise; the active form's position
    ''' is stored first and the dialog is disposed either way.
    ''' </summary>
    Function load_print_data() As Integer
        Dim frmSub As frmPrnData
        Dim frmP As Form

        frmP = Form.ActiveForm()
        frmSub = New frmPrnData

        cur_left = frmP.Left
        cur_top = frmP.Top
        load_print_data = 0
        If frmSub.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_print_data = 1
        End If
        frmSub.Dispose()
    End Function

    ''' <summary>
    ''' Same pattern as load_print_data for the title dialog: 1 on OK, 0 otherwise.
    ''' </summary>
    Function load_title() As Integer
        Dim frmSub As frmTitle
        Dim frmP As Form

        frmP = Form.ActiveForm()
        frmSub = New frmTitle

        cur_left = frmP.Left
        cur_top = frmP.Top
        load_title = 0
        If frmSub.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_title = 1
        End If
        frmSub.Dispose()
    End Function

    ''' <summary>
    ''' Same pattern for the delete dialog: 1 on OK, 0 otherwise.
    ''' </summary>
    Function load_delete() As Integer
        Dim frmSub As frmDelete
        Dim frmP As Form

        frmP = Form.ActiveForm()
        frmSub = New frmDelete

        cur_left = frmP.Left
        cur_top = frmP.Top
        load_delete = 0
        If frmSub.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_delete = 1
        End If
        frmSub.Dispose()
    End Function

    ''' <summary>
    ''' Same pattern for the sort dialog: 1 on OK, 0 otherwise.
    ''' </summary>
    Function load_sort() As Integer
        Dim frmSub As frmSort
        Dim frmP As Form

        frmP = Form.ActiveForm()
        frmSub = New frmSort
        cur_left = frmP.Left
        cur_top = frmP.Top
        load_sort = 0
        If frmSub.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_sort = 1
        End If
        frmSub.Dispose()
    End Function

    Sub load_jis()
        Dim frmSub As frmMatJis
        Dim frmP As Form

        frmP = Form.ActiveForm()
        frmSub = New frmMatJis

        cur_left = frmP.Left
        cur_top = frmP.Top
        frmSub.ShowDialog()
        frmSub.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern for the XML export dialog: 1 on OK, 0 otherwise.
    ''' </summary>
    Function load_exp_xml() As Integer
        Dim frmSub As frmExpXml
        Dim frmP As Form

        frmP = Form.ActiveForm()
        frmSub = New frmExpXml

        cur_left = frmP.Left
        cur_top = frmP.Top
        load_exp_xml = 0
        If frmSub.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            load_exp_xml = 1
        End If
        frmSub.Dispose()
    End Function

    ''' <summary>
    ''' Edits a pattern name in place and returns 1 on OK, 0 otherwise.
    ''' </summary>
    Function load_name(ByRef strBuf As String) As Integer

        Dim frmSub As frmName
        Dim frmP As Form

        frmP = Form.ActiveForm()
        cur_left = frmP.Left
        cur_top = frmP.Top
        frmSub = New frmName
        ' "-" stands for an empty name in stored data: it is shown blank, and an empty result is
        ' stored back as "-".
        If (strBuf = "-") Then
            strBuf = ""
        End If
        frmSub.strName = strBuf
        frmSub.SetName()
        load_name = 0
        If (frmSub.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            strBuf = frmSub.strName
            If (strBuf = "") Then
                strBuf = "-"
            End If
            load_name = 1
        End If
        frmSub.Dispose()
    End Function

    ''' <summary>
    ''' Converts a list index to a member type code: 0–5 unchanged, 6 → 12, 7–8 → 6–7, 9 → 13, and
    ''' above 9 subtract 2 (10 → 8).
    ''' </summary>
    Function ShapeIndexToData(ByVal nIndex As Integer) As Integer
        Dim nData As Integer
        If (nIndex <= 5) Then
            nData = nIndex
        ElseIf (nIndex = 6) Then
            nData = 12
        ElseIf (nIndex <= 8) Then
            nData = nIndex - 1
        ElseIf (nIndex = 9) Then
            nData = 13
        Else
            nData = nIndex - 2
        End If
        Return (nData)
    End Function

    ''' <summary>
    ''' Inverse of ShapeIndexToData for codes 0 to 13, e.g. 12 → 6 and 8 → 10; codes above 13 return
    ''' 0.
    ''' </summary>
    Function DataToShapeIndex(ByVal nData As Integer) As Integer
        Dim nIndex As Integer
        If (nData <= 5) Then
            nIndex = nData
        ElseIf (nData <= 7) Then
            nIndex = nData + 1
        ElseIf (nData <= 11) Then
            nIndex = nData + 2
        ElseIf (nData = 12) Then
            nIndex = 6
        ElseIf (nData = 13) Then
            nIndex = 9
        End If
        Return (nIndex)
    End Function

End Module
