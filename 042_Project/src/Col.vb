' Checks and reports reinforced-concrete column sections in two directions, X and Y. Each section
' is held as three parallel arrays: datf (Singles, 14 per direction starting at 0 and 14, shared
' values from 28), dati (integers, groups of 6 per direction plus shared flags from 12) and resf
' (results, 16 per direction plus X-bar results from 32). col_150 scales a record's inputs and
' fills missing bar counts through col_151. It then computes capacities with col_rna/col_rma for
' rectangles or their _en forms for circles, plus col_rqa, and writes check ratios into resf.
' col_170 stores a record and col_ref reads it back in the same field order; printing, XML export
' and import, text import and the dialog helpers all move records through these two calls. Globals
' such as con_use, bar_use, bar_use_s, dt_s and bar_ft are set by col_150 or load_col2 and then
' read by the section routines, so one of those must run first.
Imports System.IO
Imports System.Xml

Module Col
    Public frmMain As frmCol

    ''' <summary>
    ''' Dn, Sn and Rn are per-direction strides: the Y half of datf starts at offset 14, dati groups
    ''' start at 0 and 6 (the code writes the literal 6), and Y results in resf start at 16. Rn is
    ''' also used as the index dati(16), which col_150 and load_col2 test to decide whether Y copies
    ''' X.
    ''' </summary>
    Public Const Dn As Integer = 14
    Public Const Sn As Integer = 6
    Public Const Rn As Integer = 16
    ''' <summary>
    ''' Upper array bounds: datf runs 0..47, dati 0..21 and resf 0..41, matching the loop limits
    ''' used when records are written and read.
    ''' </summary>
    Public Const Dnmax As Integer = 47
    Public Const Snmax As Integer = 21
    Public Const Rnmax As Integer = 41

    ''' <summary>
    ''' MAX_QS serves as datf offset 11 (the inner height hd), as resf offset 11 (the QS capacity)
    ''' and as the last index of the short dati block 0..11 that is stored first in a record.
    ''' </summary>
    Public Const MAX_RESF As Integer = 25
    Public Const MAX_DATF As Integer = 19
    Public Const MAX_DATI As Integer = 5
    Public Const MAX_QS As Integer = 11
    ''' <summary>
    ''' Filled by set_bar_ft1; col_150 reads row kei_mat(bar index), where column 1 is the value
    ''' copied over column 0 when dati(19) asks for short-term values.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    Public bar_at(11) As Single
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    ''' <summary>
    ''' con_use, dt_s, bar_use, bar_use_s and con_mat are copied from the record being processed.
    ''' get_n, bar_dtf, the section routines and col_rqa read them, so they reflect only the last
    ''' record passed to col_150 or load_col2.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single

    Public load_case As Integer
    Public snow_case As Integer
    Public bar_use As Integer
    Public bar_use_s As Integer
    Public dt_s As Single
    Public kei(9) As String
    Public kei_ft(9, 2) As Single
    Public n_qd As Single

    ''' <summary>
    ''' Record sizes assigned to datsize and datsize_old in ext_def; record n starts at byte (n - 1)
    ''' x datsize + 1.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 447
    Private Const DATA_BYTE As Integer = 477

    Public TxtFileName As String

    ''' <summary>
    ''' UNT1 is the threshold below which inputs are treated as zero or absent; UNT2 scales the
    ''' moment results of col_rma and col_rma_en.
    ''' </summary>
    Private Const UNT1 As Single = 0.001
    Private Const UNT2 As Single = 0.00001

    ''' <summary>
    ''' Exchange buffers for dialog forms: load_mat1 puts kei_mat in svi1(0..10), and load_col2 also
    ''' fills svi1(11..14) and svf2 before showing frmCol2.
    ''' </summary>
    Public svi1(Dn) As Integer
    Public svf1(11) As Single

    Public svf2(1, 10) As Single
    Public b_act As Integer

    ''' <summary>
    ''' Lists datf offsets; col_150 and load_col2 take the absolute value at entries 10..17, which
    ''' are offsets 30, 31, 7, 21, 8, 22, 32 and 33.
    ''' </summary>
    Public datf_ind(19) As Integer
    ''' <summary>
    ''' Display strings built by col_dsp, two per result row, X at even and Y at odd indices.
    ''' </summary>
    Public m_dsp(25) As String

    ''' <summary>
    ''' Creates the main form only after get_user_info returns True; otherwise the application exits
    ''' before any form exists.
    ''' </summary>
    Public Sub Main()
        ' 利用権チェック
        If get_user_info() = False Then
            Application.Exit()
            Exit Sub
        End If
        Application.EnableVisualStyles()
        Application.Run(New frmCol)
    End Sub

    ''' <summary>
    ''' Fills the material, bar-size and bar-area tables and resets the shared counters, record
    ''' sizes and form geometry. bar_d_c(k) and bar_at(k) share index k, so index 5 pairs D25 with
    ''' 5.07.
    ''' </summary>
    Public Sub ext_def()
        ' 材料関連

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"

        bar_d_c(0) = "D10"
        bar_d_c(1) = "D13"
        bar_d_c(2) = "D16"
        bar_d_c(3) = "D19"
        bar_d_c(4) = "D22"
        bar_d_c(5) = "D25"
        bar_d_c(6) = "D29"
        bar_d_c(7) = "D32"
        bar_d_c(8) = "D35"
        bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"

        ' bar_at(k) is the per-bar value for bar_d_c(k); bar counts are multiplied by it to get
        ' the totals that are divided by section areas to form reinforcement ratios.
        bar_at(0) = 0.71
        bar_at(1) = 1.27
        bar_at(2) = 1.99
        bar_at(3) = 2.87
        bar_at(4) = 3.87
        bar_at(5) = 5.07
        bar_at(6) = 6.42
        bar_at(7) = 7.94
        bar_at(8) = 9.57
        bar_at(9) = 11.4
        bar_at(10) = 13.4

        datf_ind(0) = 0
        datf_ind(1) = 1
        datf_ind(2) = 14
        datf_ind(3) = 15
        datf_ind(4) = 3
        datf_ind(5) = 17
        datf_ind(6) = 4
        datf_ind(7) = 18
        datf_ind(8) = 5
        datf_ind(9) = 19
        datf_ind(10) = 30
        datf_ind(11) = 31
        datf_ind(12) = 7
        datf_ind(13) = 21
        datf_ind(14) = 8
        datf_ind(15) = 22
        datf_ind(16) = 32
        datf_ind(17) = 33
        datf_ind(18) = 34
        datf_ind(19) = 35

        ' Starting concrete values; col_150 overwrites con_use from each record's offset 28
        ' multiplied by 10.
        con_use = 21.0#
        con_g = 24.0#
        con_mat = 0

        ' 共通関連

        counter = 0
        current = 0
        mode = 0
        t_count = 0

        ' datsize is the size used by every col_170 and col_ref offset calculation.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 88
        pr_yw = 20
        MainFormWidth = 616
        MainFormHeight = 508

        get_file_name()
    End Sub

    ''' <summary>
    ''' Computes one record and returns 1 with resf filled, or 0 after an error message. Work
    ''' happens on a scaled copy, datf, so the caller's entries stay in entered units; only dt, MEd,
    ''' QS and the Y-direction NL are written back. dati and ud change in place: col_151 may fill
    ''' bar counts, and ud codes mean -1 (direction not used), 0 (rectangle), 1 (circle) or -2 (not
    ''' checkable).
    ''' </summary>
    Public Function col_150(ByRef datf0() As Single, ByRef dati() As Integer, _
    ByRef resf() As Single, ByRef ud() As Integer, ByVal kei_mat() As Integer) As Integer

        Const pi As Single = 3.1415927
        Dim i, j, k As Integer
        Dim datf(Dnmax) As Single
        Dim t As Single

        ' When dati(16) is 0 the Y direction mirrors X. For a rectangle, Y width and depth take X
        ' depth and width (swapped); for a circle, the Y diameter takes the X diameter; Y NL takes
        ' X NL. This is done on datf0 so the stored record shows the mirrored values, and again on
        ' the scaled copy below.
        If dati(Rn) = 0 Then
            If dati(15) = 0 Then
                datf0(14) = datf0(1)
                datf0(15) = datf0(0)
            Else
                datf0(15) = datf0(1)
            End If
            datf0(17) = datf0(3)
        End If

        For i = 0 To Dnmax
            datf(i) = datf0(i)
        Next

        ' Offset 28 is multiplied by 10, so 21 becomes 210; that value becomes con_use and is
        ' later divided by 3 or by 1.5 for fc.
        datf(28) = 10.0# * datf(28)

        ' kn_to_t is applied to offsets 3..10 of each direction (NL through beam My bottom) and to
        ' 30..33 (ME and QE). hd, n and the axial factor at 11..13 stay as entered.
        For i = 0 To 1
            For k = 3 To 10
                datf(i * Dn + k) = kn_to_t(datf(i * Dn + k))
            Next
        Next

        For i = 30 To 33
            datf(i) = kn_to_t(datf(i))
        Next

        ' The QS design values at 44 and 45 are rebuilt below; a method path that assigns nothing
        ' leaves them at 0.
        datf(44) = 0.0#
        datf(45) = 0.0#

        ' Signs are dropped for ME, QL, direct QS and QE in both directions, so a negative input
        ' is checked by its magnitude.
        For i = 10 To 17
            datf(datf_ind(i)) = Math.Abs(datf(datf_ind(i)))
        Next

        ' Sizes, the cover at 29 and the X-bar offsets at 40 and 41 are scaled by 0.1: a 600 depth
        ' becomes 60 and a 40 cover becomes 4.
        datf(0) = 0.1 * datf(0)
        datf(1) = 0.1 * datf(1)
        datf(14) = 0.1 * datf(14)
        datf(15) = 0.1 * datf(15)
        datf(29) = 0.1 * datf(29)
        datf(40) = 0.1 * datf(40)
        datf(41) = 0.1 * datf(41)

        ' bar_ft is refilled before any ft lookup, and every result slot is cleared so that
        ' skipped checks read as 0.
        set_bar_ft1(bar_ft, 0)
        For i = 0 To Rnmax
            resf(i) = 0.0#
        Next

        ' These globals must be set before col_dtf and the section routines run, because those
        ' read them through bar_dtf and get_n.
        con_use = datf(28)
        dt_s = datf(29)
        bar_use = dati(12)
        bar_use_s = dati(13)
        con_mat = dati(14)

        ' Face moment MEd = |ME - QE x Lf|. For example, ME 100, QE 20 and Lf 0.5 give 90. Lf at
        ' offsets 34 and 35 is not unit-converted.
        datf(6) = Math.Abs(datf(30) - datf(32) * datf(34))
        datf(20) = Math.Abs(datf(31) - datf(33) * datf(35))

        Dim u1 As Single = 1.0#

        If dati(Rn) = 0 Then
            If dati(15) = 0 Then
                datf(14) = datf(1)
                datf(15) = datf(0)
            Else
                datf(15) = datf(1)
            End If
            datf(17) = datf(3)
        End If

        ' col_dtf replaces both dt values with one computed from cover and bar sizes, so any
        ' entered dt is ignored. col_des then forms NS+, NS- and MS from the scaled loads.
        col_dtf(datf)
        col_des(datf, resf)

        ' b(i, 0..2) hold width, depth and dt for direction i; b(i, 3) later receives the main-bar
        ' ratio.
        Dim b(1, 3) As Single
        For i = 0 To 1
            For j = 0 To 2
                b(i, j) = datf(Dn * i + j)
            Next
        Next

        ' ud(i) becomes -1 when width and depth are both near zero, or when NE, ML and MEd all are
        ' (And binds tighter than Or). A width under 0.1 with a depth over 0.1 marks a circle (ud
        ' 1); otherwise 0 stays for a rectangle.
        For i = 0 To 1
            ud(i) = 0
            If datf(i * Dn) < UNT1 And datf(i * Dn + 1) < UNT1 _
            Or datf(i * Dn + 4) < UNT1 And datf(i * Dn + 5) < UNT1 _
            And datf(i * Dn + 6) < UNT1 Then
                ud(i) = -1
            Else
                If datf(i * Dn) < 0.1 And datf(i * Dn + 1) > 0.1 Then
                    ud(i) = 1
                End If
                ' A depth not above dt, or no concrete strength, stops the whole calculation. The
                ' message depends on the depth: under 10 after scaling (input under 100), depth
                ' not exceeding 2 x dt, or otherwise a concrete strength error.
                If b(i, 1) - b(i, 2) < UNT1 Or con_use < UNT1 Then
                    If b(i, 1) < 10.0# Then
                        Call err_200("断面寸法を100mm以下にすることはできません", 0)
                    ElseIf b(i, 1) - 2.0# * b(i, 2) < UNT1 Then
                        Call err_200("柱の有効せいが確保できません", 0)
                    Else
                        Call err_300("コンクリート強度")
                    End If
                    Return 0
                End If
                ' Method 2 (QL + factor x QE) needs a factor of at least 0.99, and method 1 (shear
                ' from My) needs an inner height hd; either failure returns 0.
                If dati(i * 6 + 3) = 2 And datf(36 + i) < 0.99 Then
                    Call err_300("QEの割増率")
                    Return 0
                End If
                If dati(i * 6 + 3) = 1 And datf(i * Dn + MAX_QS) < UNT1 Then
                    Call err_200("内のり高さを入力して下さい", 0)
                    Return 0
                End If
            End If
        Next

        ' fc(0) = Fc/3 and fc(1) = 2Fc/3, so con_use 210 gives 70 and 140. ft comes from bar_ft
        ' row kei_mat(bar_use).
        Dim fc(1), ft(1) As Single
        fc(0) = con_use / 3.0#
        ft(0) = bar_ft(kei_mat(bar_use), 0)
        ' With user_mat 0 and a main-bar index of 6 or more (D29 upward), ft(0) is fixed at 2000,
        ' or taken from bar_si(6) when both unit flags are nonzero.
        If user_mat = 0 And bar_use >= 6 Then
            If unit_si = 0 Or unit_conv = 0 Then
                ft(0) = 2000.0#
            Else
                ft(0) = bar_si(6)
            End If
        End If
        fc(1) = con_use * 2.0# / 3
        ft(1) = bar_ft(kei_mat(bar_use), 1)
        ' dati(19) = 1 makes the first set of checks use the column-1 strengths as well.
        If dati(19) = 1 Then
            fc(0) = fc(1)
            ft(0) = ft(1)
        End If

        ' col_151 must run after fc and ft exist and before bar counts are read below; it may set
        ' counts and set ud(i) to -2.
        col_151(datf, dati, resf, ud, fc, ft)

        Dim aw(1) As Single
        For i = 0 To 1 : aw(i) = 0.0#
        Next
        Dim tt, tt0, tt1 As Single

        ' X-shaped bars: θ = atan((D - 2dt)/(100h + 2 x offset 40+i)), where h is offset 38+i if
        ' given, else hd. With h 3, offset 40 at 0, D 60 and dt 6.5, θ = atan(47/300) ≈ 0.155.
        ' Circular sections reject X bars entirely.
        If dati(17) + dati(18) > 0 Then
            If ud(0) = 1 Or ud(1) = 1 Then
                Call err_200("円形柱のX形配筋は取り扱えません", 0)
                Return 0
            End If

            For i = 0 To 1
                If dati(17 + i) > 0 Then
                    aw(i) = dati(17 + i) * bar_at(bar_use)
                    If datf(i * Dn + MAX_QS) < UNT1 And datf(38 + i) < UNT1 Then
                        Call err_200("内のり高さ（X形配筋計算用）を入力して下さい", 0)
                        Return 0
                    End If
                    If datf(38 + i) > UNT1 Then
                        tt = 100.0# * datf(38 + i)
                    Else
                        tt = 100.0# * datf(i * Dn + MAX_QS)
                    End If
                    tt1 = tt
                    tt = tt + 2.0# * datf(40 + i)
                    tt0 = datf(i * Dn + 1) - 2.0# * datf(i * Dn + 2)
                    resf(32 + i) = Math.Abs(Math.Atan(tt0 / tt))
                    ' γ is 1 for method 1. Otherwise, an offset 42+i strictly between UNT1 and 1
                    ' is folded to at least 0.5 and γ = 0.5 / that value, so 0.3 gives 0.5/0.7 ≈
                    ' 0.71 and 0.5 gives 1. Outside that range γ stays 0, which makes dQa 0.
                    If dati(i * 6 + 3) = 1 Then
                        resf(34 + i) = 1.0#
                    ElseIf UNT1 < datf(42 + i) And datf(42 + i) < 1 Then
                        tt = datf(42 + i)
                        If tt < 0.5 Then
                            tt = 1.0# - tt
                        End If
                        resf(34 + i) = 0.5 / tt
                    End If
                    ' dQa = 2γ x aw x ft(1) x sinθ / 1000, stored at 36+i and subtracted from the
                    ' design shear below.
                    resf(36 + i) = 2.0# * resf(34 + i) * aw(i) * ft(1) * Math.Sin(resf(32 + i)) / 1000.0#
                End If
            Next
        End If

        Dim bb, at, aw_to, tn, tv As Single
        Dim tw(1) As Single
        For i = 0 To 1
            If ud(i) >= 0 Then
                ' bb is the total for dati(i*6) main bars. A rectangle divides it by width x depth
                ' for the ratio and adds the X-bar component aw x cosθ to the tension amount used
                ' for My.
                bb = dati(i * 6) * bar_at(bar_use)
                If ud(i) = 0 Then
                    b(i, 3) = bb / (b(i, 0) * b(i, 1))
                    at = b(i, 0)
                    aw_to = b(i, 1)
                    If aw(i) > UNT1 Then
                        bb = bb + aw(i) * Math.Cos(resf(32 + i))
                    End If
                Else
                    ' A circle uses the ratio over πD²/4 and the side of an equal-area square for
                    ' both at and aw_to. Only tt bars count in tension: 2 for up to 4 bars, else 2
                    ' + (n - 4)/4, so 12 bars count as 4.
                    b(i, 3) = bb / (pi * b(i, 1) * b(i, 1) / 4.0#)
                    at = Math.Sqrt(pi * b(i, 1) * b(i, 1) / 4.0#)
                    aw_to = at
                    If dati(6 * i) <= 4 Then
                        tt = 2.0#
                    Else
                        tt = 2 + (dati(6 * i) - 4) / 4
                    End If
                    bb = tt * bar_at(bar_use)
                End If
                ' 断面計算

                tn = 1000.0# * (datf(i * Dn + 3) + datf(i * Dn + 13) * Math.Abs(datf(i * Dn + 4)))

                ' tn = 1000 x (NL + axial factor x |NE|). Column My = 0.8·bb·ft·D + 0.5·N·D·(1 -
                ' N/(b·D·Fc)) up to N = 0.4·b·D·Fc, and 0.8·bb·ft·D + 0.12·b·D²·Fc above it. At
                ' the switch both concrete terms equal 0.12·b·D²·Fc, so the curve is continuous.
                If tn <= 0.4 * at * aw_to * con_use Then
                    resf(i * Rn + 15) = 0.8 * bb * ft(1) * aw_to + 0.5 * tn * aw_to * (1.0# - tn / (at * aw_to * con_use))
                Else
                    resf(i * Rn + 15) = 0.8 * bb * ft(1) * aw_to + 0.12 * at * aw_to * aw_to * con_use
                End If

                ' Scaled by 0.00001 to match the col_rma results.
                resf(i * Rn + 15) = resf(i * Rn + 15) * 0.00001

                ' Design shear by method: 0 takes the direct QS input minus dQa, floored at 0; 1
                ' uses the My at both ends; 2 is QL + factor x QE; 3 is QL + QE. With X bars, dQa
                ' is subtracted only from the QE or My part, and only when that part exceeds it;
                ' otherwise 44+i stays 0.
                If dati(i * 6 + 3) = 0 Then
                    datf(44 + i) = datf(i * Dn + 8) - resf(36 + i)
                    If datf(44 + i) < 0.0# Then
                        datf(44 + i) = 0.0#
                    End If
                ElseIf dati(i * 6 + 3) = 1 And datf(i * Dn + MAX_QS) > UNT1 Then
                    t = 0.0#
                    tt = 0.0#
                    ' Each end uses the column My when its flag (dati group offset 4 or 5) is 0,
                    ' else the absolute beam My. Example: 30 at each end, hd 3 and n 1.1 give (30
                    ' + 30)/3 x 1.1 = 22.
                    If dati(i * 6 + 4) = 0 Then
                        t = resf(i * Rn + 15)
                    Else
                        t = Math.Abs(datf(i * Dn + 9))
                    End If
                    If dati(i * 6 + 5) = 0 Then
                        tt = resf(i * Rn + 15)
                    Else
                        tt = Math.Abs(datf(i * Dn + 10))
                    End If
                    t = (t + tt) / datf(i * Dn + MAX_QS)

                    If aw(i) < UNT1 Then
                        datf(44 + i) = datf(i * Dn + 12) * t
                    ElseIf t > resf(36 + i) Then
                        datf(44 + i) = datf(i * Dn + 12) * (t - resf(36 + i))
                    End If
                ElseIf dati(i * 6 + 3) = 2 Then
                    If aw(i) < UNT1 Then
                        datf(44 + i) = datf(i * Dn + 7) + datf(36 + i) * datf(32 + i)
                    ElseIf datf(32 + i) > resf(36 + i) Then
                        datf(44 + i) = datf(i * Dn + 7) + datf(36 + i) * (datf(32 + i) - resf(36 + i))
                    End If
                ElseIf dati(i * 6 + 3) = 3 Then
                    If aw(i) < UNT1 Then
                        datf(44 + i) = datf(i * Dn + 7) + datf(32 + i)
                    ElseIf datf(32 + i) > resf(36 + i) Then
                        datf(44 + i) = datf(i * Dn + 7) + datf(32 + i) - resf(36 + i)
                    End If
                End If
            End If
        Next

        Dim dst, md As Single
        Dim t0, tu, rnc, rnt As Single
        For i = 0 To 1
            If ud(i) >= 0 Then
                ' Long-term bending: capacity at NL with fc(0) and ft(0). col_rma runs only when
                ' NL lies strictly between the tensile and compressive limits from col_rna;
                ' otherwise md stays 0.
                dst = datf(Dn * i + 3) : md = 0.0#

                If ud(i) = 0 Then
                    Call col_rna(b(i, 0), b(i, 1), b(i, 2), fc(0), ft(0), b(i, 3), t0, tu, tv, rnc, rnt)
                    If dst < rnc And dst > rnt Then
                        Call col_rma(b(i, 0), b(i, 1), b(i, 2), fc(0), ft(0), b(i, 3), dst, t0, tu, tv, md)
                    End If
                Else
                    Call col_rna_en(b(i, 1), b(i, 2), fc(0), ft(0), b(i, 3), t0, tu, tv, rnc, rnt, tt)
                    If dst < rnc And dst > rnt Then
                        Call col_rma_en(b(i, 1), b(i, 2), fc(0), ft(0), b(i, 3), dst, t0, tu, tv, tt, md)
                    End If
                End If

                ' 99.999 marks a missing capacity; it also trips the "above 1" display flag in
                ' col_dsp.
                If md > UNT1 Then
                    resf(Rn * i + 3) = md
                    resf(Rn * i + 6) = Math.Abs(datf(Dn * i + 5)) / md
                Else
                    resf(Rn * i + 6) = 99.999
                End If
            End If
        Next

        ' Short-term bending at NS+ (j = 0) and NS- (j = 1) with fc(1) and ft(1); both ratios
        ' divide |MS| by the capacity.
        For i = 0 To 1
            If ud(i) >= 0 Then
                For j = 0 To 1
                    dst = resf(Rn * i + j) : md = 0.0#

                    If ud(i) = 0 Then
                        ' For rectangles the ratio includes the X-bar component cosθ x aw/(b x D);
                        ' circles use b(i, 3) and the angle tt returned by col_rna_en.
                        tw(i) = b(i, 3)
                        If aw(i) > UNT1 Then
                            tw(i) = tw(i) + Math.Cos(resf(32 + i)) * aw(i) / (b(i, 0) * b(i, 1))
                        End If
                        Call col_rna(b(i, 0), b(i, 1), b(i, 2), fc(1), ft(1), tw(i), t0, tu, tv, rnc, rnt)
                        If dst < rnc And dst > rnt Then
                            Call col_rma(b(i, 0), b(i, 1), b(i, 2), fc(1), ft(1), tw(i), dst, t0, tu, tv, md)
                        End If
                    Else
                        Call col_rna_en(b(i, 1), b(i, 2), fc(1), ft(1), b(i, 3), t0, tu, tv, rnc, rnt, tt)
                        If dst < rnc And dst > rnt Then
                            Call col_rma_en(b(i, 1), b(i, 2), fc(1), ft(1), b(i, 3), dst, t0, tu, tv, tt, md)
                        End If
                    End If

                    If md > UNT1 Then
                        resf(Rn * i + 4 + j) = md
                        resf(Rn * i + 7 + j) = Math.Abs(resf(Rn * i + 2)) / md
                    Else
                        resf(Rn * i + 7 + j) = 99.999
                    End If
                Next
            End If
        Next

        Dim hoopsp As Single
        ' Hoop indices above 10 take their value from hi_bar_data(1) instead of bar_at.
        If bar_use_s > 10 Then
            hoopsp = hi_bar_data(1)
        Else
            hoopsp = bar_at(bar_use_s)
        End If

        Dim str As Integer
        For i = 0 To 1
            str = 0
            ' A zero hoop count or pitch sets ud(i) = -2, which skips every later shear step for
            ' that direction.
            If dati(6 * i + 1) = 0 Or dati(6 * i + 2) = 0 Then
                ud(i) = -2
            End If
            If ud(i) >= 0 Then
                ' pw = count x bar value / (0.1 x b x pitch). Two D10 legs (0.71) at pitch 100
                ' with b 60 give 1.42/600 ≈ 0.00237. Circles use the equal-area square side for b.
                If ud(i) = 0 Then
                    resf(Rn * i + 9) = dati(6 * i + 1) * hoopsp / (0.1 * b(i, 0) * dati(6 * i + 2))
                Else
                    at = Math.Sqrt(pi * b(i, 1) * b(i, 1) / 4.0#)
                    resf(Rn * i + 9) = dati(6 * i + 1) * hoopsp / (0.1 * at * dati(6 * i + 2))
                End If
                If resf(Rn * i + 9) < 0.0019 Then
                    str = 1
                End If
            End If
        Next

        Dim fs(1) As Single
        ' con_fs fills fs(0) and fs(1); dati(19) = 1 again substitutes the second value for the
        ' first.
        con_fs(fs)
        If dati(19) = 1 Then
            fs(0) = fs(1)
        End If

        Dim dt As Single
        For i = 0 To 1
            If ud(i) >= 0 Then
                If ud(i) = 0 Then
                    at = b(i, 0)
                    aw_to = b(i, 1)
                Else
                    at = Math.Sqrt(pi * b(i, 1) * b(i, 1) / 4.0#)
                    aw_to = at
                End If
                dt = b(i, 2)

                ' αL = 4 / (M/(Q·d) + 1), clamped to 1.0..1.5, with d = 0.01·(D - dt). Examples
                ' with Q 10 and D - dt = 54: M 20 gives 0.85, raised to 1.0; M 10 gives 1.40; M 4
                ' gives 2.30, cut to 1.5. u1 is reset per direction.
                u1 = 1.0#
                If datf(i * Dn + 7) > UNT1 Then
                    u1 = datf(i * Dn + 5) / (datf(i * Dn + 7) * 0.01 * (aw_to - dt))
                    u1 = 4.0# / (u1 + 1.0#)
                    If u1 < 1.0# Then
                        u1 = 1.0#
                    ElseIf u1 > 1.5 Then
                        u1 = 1.5
                    End If
                End If
                ' QL capacity = 0.001 x b x (D - dt) x 0.875 x αL x fs(0). The ratio is written
                ' only when the capacity exceeds UNT1; otherwise slot 12 keeps its cleared 0.
                resf(Rn * i + 10) = 0.001 * at * (aw_to - dt) * 0.875 * u1 * fs(0)
                If resf(Rn * i + 10) > UNT1 Then
                    resf(Rn * i + 12) = Math.Abs(datf(Dn * i + 7)) / resf(Rn * i + 10)
                End If
                resf(Rn * i + 14) = u1
            End If
        Next

        ' sigy depends on the hoop: for an index above 10, hi_bar_data(3), multiplied by 10 when
        ' both unit flags are nonzero; 3000 for user_mat 0 without that conversion; otherwise
        ' bar_ft column 1 for the hoop material.
        Dim sigy As Single
        If bar_use_s > 10 Then
            If unit_si = 0 Or unit_conv = 0 Then
                sigy = hi_bar_data(3)
            Else
                sigy = 10.0# * hi_bar_data(3)
            End If
        ElseIf user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                sigy = 3000.0#
            Else
                sigy = bar_ft(kei_mat(bar_use_s), 1)
            End If
        Else
            sigy = bar_ft(kei_mat(bar_use_s), 1)
        End If

        For i = 0 To 1
            If ud(i) >= 0 Then
                If ud(i) = 0 Then
                    at = b(i, 0)
                    aw_to = b(i, 1)
                Else
                    at = Math.Sqrt(pi * b(i, 1) * b(i, 1) / 4.0#)
                    aw_to = at
                End If
                dt = b(i, 2)
                str = 0 : tt = 1.0#
                ' Method 3 computes αS from MS and QL + QE with the same 1.0..1.5 clamp. md
                ' holds MS for that ratio. col_rqa uses 0.667·αS when str = 1, and 1.0
                ' otherwise.
                If dati(6 * i + 3) = 3 Then
                    str = 1
                    md = resf(Rn * i + 2)
                    tt0 = datf(i * Dn + 7) + datf(32 + i)
                    If tt0 > 0.001 Then
                        tt = md / (tt0 * 0.01 * (aw_to - dt))
                        tt = 4.0# / (tt + 1.0#)
                        If tt < 1.0# Then
                            tt = 1.0#
                        ElseIf tt > 1.5 Then
                            tt = 1.5
                        End If
                    End If
                End If
                ' col_rqa clamps pw and sigy itself and returns the QS capacity in t0; the QS
                ' ratio is design QS / capacity, and αS is kept at 40+i.
                Call col_rqa(at, aw_to, dt, fs(1), sigy, resf(Rn * i + 9), tt, str, t0)
                If t0 > UNT1 Then
                    resf(Rn * i + MAX_QS) = t0
                    resf(Rn * i + 13) = datf(44 + i) / resf(Rn * i + MAX_QS)
                End If
                resf(40 + i) = tt
            End If
        Next

        ' Required hoop ratio for X-bar columns: 2 x pt x b x D x ft(1) / (b x sigy x h'), floored
        ' at 0.002. h' is tt1, the scaled inner height from the X-bar step.
        For i = 0 To 1
            If ud(i) >= 0 Then
                If aw(i) > UNT1 Then
                    md = b(i, 3) * b(i, 0) * b(i, 1)
                    resf(38 + i) = 2.0# * md * ft(1) / (b(i, 0) * sigy * tt1)
                    If resf(38 + i) < 0.002 Then
                        resf(38 + i) = 0.002
                    End If
                End If
            End If
        Next

        ' Only these values go back to the caller. kn_to_t-converted entries pass through t_to_kn
        ' first; dt returns in scaled units, which is why the printing code multiplies it by 10.
        datf0(2) = datf(2)
        datf0(16) = datf(16)

        datf0(6) = t_to_kn(datf(6))
        datf0(20) = t_to_kn(datf(20))
        datf0(17) = t_to_kn(datf(17))
        datf0(44) = t_to_kn(datf(44))
        datf0(45) = t_to_kn(datf(45))
        Return 1
    End Function

    ''' <summary>
    ''' Fills missing bar counts. Main bars (dati(i*6) ≤ 0) are sized for the largest ratio needed
    ''' over three cases: long-term at NL with |ML|, and short-term at NS+ and NS- with MS. Hoops
    ''' (dati(i*6+1) ≤ 0) are sized from the direct QS input. A failed case sets ud(i) to -2 and the
    ''' main count to 999.
    ''' </summary>
    Private Sub col_151(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef ud() As Integer, _
    ByVal fc() As Single, ByVal ft() As Single)
        Const pi As Single = 3.1415927
        Dim i, j As Integer
        Dim rat(2) As Single
        Dim m As Single
        Dim pwr As Single

        For i = 0 To 1
            If dati(i * 6) <= 0 Then
                If ud(i) >= 0 Then
                    rat(0) = 0.0#
                    rat(1) = 0.0#
                    rat(2) = 0.0#

                    If ud(i) = 0 Then
                        m = col_rat(datf(i * Dn), datf(i * Dn + 1), datf(i * Dn + 2), fc(0), ft(0), datf(i * Dn + 3), Math.Abs(datf(i * Dn + 5)), pwr)
                        If m = 0 Then
                            ud(i) = -2
                        Else
                            rat(0) = pwr
                        End If
                        m = col_rat(datf(i * Dn), datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * Rn), resf(i * Rn + 2), pwr)
                        If m = 0 Then
                            ud(i) = -2
                        Else
                            rat(1) = pwr
                        End If
                        m = col_rat(datf(i * Dn), datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * Rn + 1), resf(i * Rn + 2), pwr)
                        If m = 0 Then
                            ud(i) = -2
                        Else
                            rat(2) = pwr
                        End If
                    Else
                        m = col_rat_en(datf(i * Dn + 1), datf(i * Dn + 2), fc(0), ft(0), datf(i * Dn + 3), Math.Abs(datf(i * Dn + 5)), pwr)
                        If m = 0 Then
                            ud(i) = -2
                        Else
                            rat(0) = pwr
                        End If
                        m = col_rat_en(datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * Rn), resf(i * Rn + 2), pwr)
                        If m = 0 Then
                            ud(i) = -2
                        Else
                            rat(1) = pwr
                        End If
                        m = col_rat_en(datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * Rn + 1), resf(i * Rn + 2), pwr)
                        If m = 0 Then
                            ud(i) = -2
                        Else
                            rat(2) = pwr
                        End If
                    End If

                    If ud(i) = -2 Then
                        dati(i * 6) = 999
                    Else
                        pwr = rat(0)
                        For j = 1 To 2
                            If rat(j) > pwr Then
                                pwr = rat(j)
                            End If
                        Next
                        ' Rectangles multiply the governing ratio by b x D; circles use πD²/4,
                        ' with the ratio raised to at least 0.008.
                        If ud(i) = 0 Then
                            m = pwr * datf(i * Dn) * datf(i * Dn + 1)
                        Else
                            If pwr < 0.008 Then
                                pwr = 0.008
                            End If
                            m = pwr * pi * datf(i * Dn + 1) * datf(i * Dn + 1) / 4.0#
                        End If
                        ' Adds one to the floor: 20.1 over 5.07 is 3.96, giving 4, and an exact
                        ' 10.14 over 5.07 = 2 still gives 3.
                        dati(i * 6) = Int(m / bar_at(bar_use)) + 1
                    End If
                End If
            End If
        Next

        Dim fs(1) As Single
        con_fs(fs)

        Dim d As Single
        Dim dt, Dp As Single
        For i = 0 To 1
            ' With Dp = 7/8 x (D - dt), pw = 2(1000·QS - b·Dp·fs(1))/(b·Dp·3000) + 0.002, floored
            ' at 0.002. This inverts the col_rqa formula with α 1, yield 3000 and β 0.002. Count =
            ' Int(pw·b·0.1·pitch / bar value) + 1, raised to 2 even when there is no QS input.
            If ud(i) >= 0 And dati(i * 6 + 1) <= 0 Then
                If ud(i) = 0 Then
                    dt = datf(i * Dn)
                    Dp = (datf(i * Dn + 1) - datf(i * Dn + 2)) * 7.0# / 8.0#
                Else
                    dt = Math.Sqrt(pi * datf(i * Dn + 1) * datf(i * Dn + 1) / 4.0#)
                    Dp = (dt - datf(i * Dn + 2)) * 7.0# / 8.0#
                End If
                If datf(i * Dn + 8) > UNT1 Then
                    m = 2.0# * (1000.0# * datf(i * Dn + 8) - dt * Dp * fs(1))
                    pwr = m / (dt * Dp * 3000.0#) + 0.002
                    If pwr < 0.002 Then
                        pwr = 0.002
                    End If
                    If bar_use_s > 10 Then
                        d = pwr * dt * 0.1 * dati(i * 6 + 2) / hi_bar_data(1)
                    Else
                        d = pwr * dt * 0.1 * dati(i * 6 + 2) / bar_at(bar_use_s)
                    End If
                    dati(i * 6 + 1) = Int(d) + 1
                End If
                If dati(i * 6 + 1) < 2 Then
                    dati(i * 6 + 1) = 2
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Forms NS+ = NL + NE, NS- = NL - NE and MS = ML + MEd per direction. A direction with NE and
    ''' MEd both under UNT1 is skipped, leaving those slots as they were (0 after col_150 clears
    ''' resf).
    ''' </summary>
    Private Sub col_des(ByRef datf() As Single, ByRef resf() As Single)
        Dim i As Integer

        For i = 0 To 1
            If datf(Dn * i + 4) < UNT1 And datf(Dn * i + 6) < UNT1 Then
            Else
                resf(Rn * i) = datf(Dn * i + 3) + datf(Dn * i + 4)
                resf(Rn * i + 1) = datf(Dn * i + 3) - datf(Dn * i + 4)
                resf(Rn * i + 2) = datf(Dn * i + 5) + datf(Dn * i + 6)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets both directions' dt from one bar_dtf call with no second layer, so X and Y share the
    ''' same dt.
    ''' </summary>
    Private Sub col_dtf(ByRef datf() As Single)
        Dim dt As Single
        bar_dtf(0, 0, dt)
        datf(2) = dt
        datf(16) = dt
    End Sub

    ''' <summary>
    ''' Finds the smallest tension-steel ratio pt for which col_rma's capacity at axial nd exceeds
    ''' md, searching 0..0.02. Returns 1 with pt 0 when no steel is needed. Returns 0 when 0.02
    ''' fails, either because nd is outside col_rna's limits or the capacity is below md. Otherwise
    ''' returns 1 with pt set.
    ''' </summary>
    Public Function col_rat(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
    ByVal ft As Single, ByVal nd As Single, ByVal md As Single, ByRef pt As Single) As Integer
        ' 矩形断面の検定比を求める

        Dim bn1, bn2, bn3, rnc, rnt As Single
        Dim ax, ad As Single
        Dim m As Single
        Dim t As Single

        ax = 0.0#
        ad = 0.02
        t = 0.0001
        pt = 0.0#

        col_rna(b, d, dt, fc, ft, ax, bn1, bn2, bn3, rnc, rnt)
        If nd < rnc And nd > rnt Then
            col_rma(b, d, dt, fc, ft, ax, nd, bn1, bn2, bn3, m)
            If m > md Then
                Return 1
            End If
        End If

        col_rna(b, d, dt, fc, ft, ad, bn1, bn2, bn3, rnc, rnt)
        If nd > rnc Or nd < rnt Then
            Return 0
        End If
        col_rma(b, d, dt, fc, ft, ad, nd, bn1, bn2, bn3, m)
        If m < md Then
            Return 0
        End If

        ' Bisection keeps ad as a passing ratio; a midpoint where nd falls outside the limits
        ' counts as too little steel. The 0.0001 tolerance is reached after 8 halvings from 0.02
        ' (0.02/256 ≈ 0.000078).
        Dim ab As Single
        Do
            ab = (ax + ad) / 2.0#
            col_rna(b, d, dt, fc, ft, ab, bn1, bn2, bn3, rnc, rnt)
            If nd > rnc Or nd < rnt Then
                ax = ab
            Else
                col_rma(b, d, dt, fc, ft, ab, nd, bn1, bn2, bn3, m)
                If m > md Then
                    ad = ab
                Else
                    ax = ab
                End If
            End If
        Loop Until ad - ax <= t
        pt = ad
        Return 1
    End Function

    ''' <summary>
    ''' Circular counterpart of col_rat, searching 0..0.04 for the gross-area ratio pg; from 0.04
    ''' the 0.0001 tolerance needs 9 halvings.
    ''' </summary>
    Public Function col_rat_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
    ByVal ft As Single, ByVal nd As Single, ByVal md As Single, ByRef pg As Single) As Integer

        Dim bn1, bn2, bn3, rnc, rnt As Single
        Dim ttb, m As Single
        Dim ab, ad As Single
        Dim t As Single

        ab = 0.0#
        ad = 0.04
        t = 0.0001
        pg = 0.0#

        col_rna_en(d, dt, fc, ft, ab, bn1, bn2, bn3, rnc, rnt, ttb)
        If nd < rnc And nd > rnt Then
            col_rma_en(d, dt, fc, ft, ab, nd, bn1, bn2, bn3, ttb, m)
            If m > md Then
                Return 1
            End If
        End If

        col_rna_en(d, dt, fc, ft, ad, bn1, bn2, bn3, rnc, rnt, ttb)
        If nd > rnc Or nd < rnt Then
            Return 0
        End If
        col_rma_en(d, dt, fc, ft, ad, nd, bn1, bn2, bn3, ttb, m)
        If m < md Then
            Return 0
        End If

        Dim aw As Single
        Do
            aw = (ab + ad) / 2.0#
            col_rna_en(d, dt, fc, ft, aw, bn1, bn2, bn3, rnc, rnt, ttb)
            If nd > rnc Or nd < rnt Then
                ab = aw
            Else
                col_rma_en(d, dt, fc, ft, aw, nd, bn1, bn2, bn3, ttb, m)
                If m > md Then
                    ad = aw
                Else
                    ab = aw
                End If
            End If
        Loop Until ad - ab <= t
        pg = ad
        Return 1
    End Function

    ''' <summary>
    ''' Moment capacity of a rectangle at axial d1 for ratio pt. d1 and the three balance values
    ''' from col_rna are multiplied by 1000 to undo col_rna's UNT1 scaling. The branch depends on
    ''' whether d1 is above bn1, between bn1 and bn2, between bn2 and bn3, or below bn3. j = dt/d,
    ''' and n comes from get_n(con_use), so con_use must already hold the record's strength.
    ''' </summary>
    Public Sub col_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
    ByVal ft As Single, ByVal pt As Single, ByVal d1 As Single, ByVal b1 As Single, ByVal b2 As Single, _
    ByVal b3 As Single, ByRef rma As Single)
        ' 矩形断面の終局曲げ耐力を求める

        Dim j, a0, i0, d10, b10, b20, b30 As Single
        Dim n, dd, aa As Single
        Dim myo As Single

        n = get_n(con_use)
        d10 = d1 * 1000.0# : b10 = b1 * 1000.0# : b20 = b2 * 1000.0# : b30 = b3 * 1000.0#
        j = dt / d
        a0 = b * d
        i0 = b * d * d

        If d10 > b10 Then           ' 等価圧縮ブロック
            dd = (0.5 + n * pt) / (1.0# + 2.0# * n * pt - d10 / (a0 * fc))
            myo = fc * i0 * (dd * dd - dd + 0.33 + (2.0# * dd * dd - 2.0# * dd + 2.0# * j * j - 2.0# * j + 1.0#) * n * pt) / dd + (0.5 - dd) * d10 * d
        ElseIf d10 > b20 Then       ' 等価コンクリートブロック
            aa = 2.0# * n * pt - d10 / (a0 * fc)
            aa = aa * aa + 2.0# * n * pt
            ' aa is kept at least UNT1 before the square root so the root stays real.
            If aa < 0.001 Then
                aa = UNT1
            End If
            dd = d10 / (a0 * fc) - 2.0# * n * pt + Math.Sqrt(aa)
            myo = fc * i0 * (0.33 * dd * dd * dd + (2.0# * dd * dd - 2.0# * dd + 2.0# * j * j - 2.0# * j + 1.0#) * n * pt) / dd + (0.5 - dd) * d10 * d
        ElseIf d10 > b30 Then       ' 三角形応力度
            aa = 2.0# * n * pt + n * d10 / (a0 * ft)
            aa = aa * aa + 2.0# * (n * pt + 0.9 * n * d10 / (a0 * ft))
            ' Same floor as in the block branch, for the square root below.
            If aa < 0.001 Then
                aa = UNT1
            End If
            dd = -n * d10 / (a0 * ft) - 2.0# * n * pt + Math.Sqrt(aa)
            myo = ft * i0 * (0.33 * dd * dd * dd + (2.0# * dd * dd - 2.0# * dd + 2.0# * j * j - 2.0# * j + 1.0#) * n * pt) / (n * (1.0# - dd - j)) + (0.5 - dd) * d10 * d
        Else                        ' 引っ張り鉄筋降伏時
            ' Lowest branch: no neutral-axis solve; capacity depends only on pt·ft and the axial
            ' term.
            myo = (1.0# - 2.0# * j) * i0 * (pt * ft + 0.5 * d10 / a0)
        End If
        rma = myo * UNT2
    End Sub

    ''' <summary>
    ''' Circular counterpart of col_rma. In the two middle branches the angle is found by bisection,
    ''' between ttb and π or between 0 and ttb, until the axial value for that angle is within ±100
    ''' (scaled) of d10. The moment is then evaluated at that angle.
    ''' </summary>
    Public Sub col_rma_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
    ByVal ft As Single, ByVal pg As Single, ByVal d1 As Single, ByVal b1 As Single, _
    ByVal b2 As Single, ByVal b3 As Single, ByVal ttb As Single, ByRef rma As Single)
        ' 円形断面の終局曲げ耐力を求める

        Dim blk1 As Single
        Dim fsig, cos1 As Single
        Dim sin1, ttb1, ttb2, theta As Single
        Dim r0, j As Single
        Dim d10, b10, b20, b30 As Single
        Const pi As Single = 3.1415927

        ' r0=外周半径

        Dim n As Single
        n = get_n(con_use)
        d10 = d1 * 1000.0# : b10 = b1 * 1000.0# : b20 = b2 * 1000.0# : b30 = b3 * 1000.0#
        r0 = d / 2.0#
        j = (r0 - dt) / r0
        If d10 > b10 Then           ' 等価圧縮ブロック
            fsig = -(1.0# + n * pg) / (d10 / (fc * pi * r0 * r0) - n * pg - 1.0#)
            rma = fc * r0 * r0 * r0 / fsig * (0.25 * pi * (1.0# + 2.0# * n * pg * j * j) + pi * (1.0# + n * pg) * (fsig - 1.0#) * (fsig - 1.0#)) - r0 * d10 * (fsig - 1.0#)
        ElseIf d10 > b20 Then       ' 等価コンクトリートブロック
            ttb1 = ttb
            ttb2 = pi
            Do
                theta = (ttb1 + ttb2) / 2.0#
                cos1 = Math.Cos(theta)
                sin1 = Math.Sin(theta)
                blk1 = fc * r0 * r0 / (1.0# - cos1) * (0.33 * sin1 * (2.0# + cos1 * cos1) - theta * cos1 - n * pg * pi * cos1)
                ' The bracket-width test lets this branch also stop once the interval is narrower
                ' than 0.00001, evaluating the moment at the current angle.
                If d10 - blk1 > 100.0# And ttb2 - ttb1 > 0.00001 Then
                    ttb1 = theta
                ElseIf d10 - blk1 < -100.0# And ttb2 - ttb1 > 0.00001 Then
                    ttb2 = theta
                Else
                    rma = fc * r0 * r0 * r0 / (1.0# - cos1) * (theta * (0.25 + cos1 * cos1) - sin1 * cos1 * (1.08 + 0.17 * cos1 * cos1) + n * pi * pg * (0.5 * j * j + cos1 * cos1)) + d10 * r0 * cos1
                    Exit Do
                End If
            Loop
        ElseIf d10 > b30 Then       ' 三角形応力度
            ttb1 = 0.0#
            ttb2 = ttb
            Do
                theta = (ttb1 + ttb2) / 2.0#
                cos1 = Math.Cos(theta)
                sin1 = Math.Sin(theta)
                blk1 = ft * r0 * r0 / (n * (j + cos1)) * (0.33 * sin1 * (2.0# + cos1 * cos1) - theta * cos1 - n * pg * pi * cos1)
                If d10 - blk1 > 100.0# Then
                    ttb1 = theta
                ElseIf d10 - blk1 < -100.0# Then
                    ttb2 = theta
                Else
                    rma = ft * r0 * r0 * r0 / (n * (j + cos1)) * (theta * (0.25 + cos1 * cos1) - sin1 * cos1 * (1.08 + 0.17 * cos1 * cos1) + n * pi * pg * (0.5 * j * j + cos1 * cos1)) + d10 * r0 * cos1
                    Exit Do
                End If
            Loop
        Else                        ' 引っ張り鉄筋降伏時
            rma = 0.5 * pi * r0 * r0 * r0 * j * (ft * pg + d10 / (pi * r0 * r0))
        End If
        rma = rma * UNT2
    End Sub

    ''' <summary>
    ''' Axial limits and regime points for a rectangle: rnc = a x min(fc, ft/n) with a = b·d·(1 +
    ''' 2n·pt), and rnt = -2·ft·b·d·pt. bn1, bn2 and bn3 are the thresholds col_rma compares
    ''' against. All five are multiplied by UNT1 before returning.
    ''' </summary>
    Public Sub col_rna(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
    ByVal ft As Single, ByVal pt As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single)
        ' 矩形断面の終局軸耐力を求める
        Dim a, n, j, k As Single

        n = get_n(con_use)

        a = b * d * (2.0# * n * pt + 1.0#)
        j = dt / d
        k = (1.0# - j) * n * fc / (ft + n * fc)

        If a * fc < a * ft / n Then
            rnc = a * fc
        Else
            rnc = a * ft / n
        End If
        rnt = -2.0# * ft * b * d * pt

        j = dt / d
        bn1 = fc * b * d * (0.5 + n * pt)
        bn2 = fc * b * d * (0.5 * k * k + n * pt * (2.0# * k - 1.0#)) / k
        bn3 = -ft * pt * b * d / (1.0# - j)

        ' 単位を(tf)に戻す

        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1
    End Sub

    ''' <summary>
    ''' Circular limits: rnc = πr²(fc + pg·ft) and rnt = -πr²·pg·ft. h0 = r0 - (1 - dt/d)·n·fc·d/(ft
    ''' + n·fc). ttb is the angle formed from h0 and sqrt(r0² - h0²), with π/2 added when h0 is not
    ''' positive; it is returned so col_rma_en can bracket its searches.
    ''' </summary>
    Public Sub col_rna_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, _
    ByVal ft As Single, ByVal pg As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single, ByRef ttb As Single)
        ' 円形断面の終局軸耐力を求める

        Dim n, r0, j, cos1, sin1, h0 As Single
        Const pi As Single = 3.1415927

        ' r0=外周半径

        n = get_n(con_use)

        r0 = d / 2.0#
        j = (r0 - dt) / r0
        rnc = pi * r0 * r0 * (fc + pg * ft)
        rnt = -pi * r0 * r0 * pg * ft

        h0 = r0 - (1.0# - dt / d) * n * fc * d / (ft + n * fc)
        sin1 = Math.Sqrt(r0 * r0 - h0 * h0)
        If h0 > 0.0# Then
            ttb = Math.Atan(sin1 / h0)
        Else
            ttb = Math.Atan(-sin1 / h0) + pi / 2
        End If
        cos1 = Math.Cos(ttb)
        sin1 = Math.Sin(ttb)

        bn1 = 0.5 * fc * pi * r0 * r0 * (n * pg + 1.0#)
        bn2 = fc * r0 * r0 / (1.0# - cos1) * (0.33 * sin1 * (2.0# + cos1 * cos1) - ttb * cos1 - n * pg * pi * cos1)
        bn3 = -pi * r0 * r0 * ft * pg / (j + 1.0#)

        ' 単位を(tf)に戻す

        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1
    End Sub

    ''' <summary>
    ''' Shear capacity = 0.001·b·(d - dt)·0.875·(α·fs + 0.5·ft·(pw - β)). Ordinary hoops use β
    ''' 0.002, pw capped at 0.012 and ft capped at 3900; indices above 10 take β from hi_bar_data(4)
    ''' and the cap from 0.01 x hi_bar_data(5). α is 1 when opt1 is 0, else 0.667 x alp. A pw below
    ''' β makes the steel term negative: 0.0019 with ft 3000 gives -0.15.
    ''' </summary>
    Public Sub col_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fs As Single, ByVal ft As Single, ByVal pw As Single, ByVal alp As Single, ByVal opt1 As Integer, ByRef rqa As Single)
        ' 矩形断面のせん断耐力を求める

        Dim beta, pw2 As Single

        If bar_use_s > 10 Then
            beta = hi_bar_data(4)
            pw2 = 0.01 * hi_bar_data(5)
        Else
            beta = 0.002       ' 降伏開始ひずみ
            pw2 = 0.012         ' 上限pw
            If ft > 3900.0# Then
                ft = 3900.0#
            End If
        End If

        If opt1 = 0 Then
            alp = 1.0#
        Else
            alp = 0.667 * alp
        End If

        If pw > pw2 Then
            pw = pw2
        End If

        rqa = 0.001 * b * (d - dt) * 0.875 * (alp * fs + 0.5 * ft * (pw - beta))
    End Sub

    ''' <summary>
    ''' dt = cover + 0.1 x (hoop value + half the main value), using the dn1 table or hi_bar_data(0)
    ''' for hoop indices above 10. With cover 4, hoop index 0 (11) and main index 5 (28): 4 + 0.1 x
    ''' (11 + 14) = 6.5. With n2 &gt; 0, an inner layer at Ds + 0.1 x (max(1.5 x dn2, 31.25) + dn1)
    ''' is averaged in with weights n1 and n2.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single)
        ' 鉄筋の径からかぶり厚を求める

        Dim dn1(10) As Integer
        Dim dn2(10) As Integer

        ' Dn here is a local Single that hides the module constant Dn.
        Dim Ds, Dn As Single

        dn1(0) = 11
        dn1(1) = 14
        dn1(2) = 18
        dn1(3) = 21
        dn1(4) = 25
        dn1(5) = 28
        dn1(6) = 33
        dn1(7) = 36
        dn1(8) = 40
        dn1(9) = 43
        dn1(10) = 47

        dn2(0) = 10
        dn2(1) = 13
        dn2(2) = 16
        dn2(3) = 19
        dn2(4) = 22
        dn2(5) = 25
        dn2(6) = 29
        dn2(7) = 32
        dn2(8) = 35
        dn2(9) = 38
        dn2(10) = 41

        If bar_use_s > 10 Then
            Ds = hi_bar_data(0)
        Else
            Ds = dn1(bar_use_s)
        End If
        Ds = dt_s + 0.1 * (Ds + 0.5 * dn1(bar_use))

        ' 帯筋がある場合

        If n2 > 0 Then
            Dn = 1.5 * dn2(bar_use)
            If Dn < 31.25 Then
                Dn = 31.25
            End If
            Dn = Ds + 0.1 * (Dn + dn1(bar_use))
            Ds = (n1 * Ds + n2 * Dn) / (n1 + n2)
        End If

        dt = Ds
    End Sub

    ''' <summary>
    ''' Stores record n. flag 0 first runs col_150 and stores nothing if it fails; flag 1 stores the
    ''' arrays unchanged, as the import and conversion paths do. Field order: datf 47..28 then
    ''' 0..27, resf 41..32 then 0..31, dati 0..11, kei_mat 0..10, dati 12 and 13, one packed word,
    ''' dati 21..17, then ud 0 and 1. Integers are written as Short, and col_ref must read in
    ''' exactly this order.
    ''' </summary>
    Public Function col_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
    ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer, _
    Optional ByVal flag As Integer = 0) As Integer
        If flag = 0 Then
            If col_150(datf, dati, resf, ud, kei_mat) = 0 Then
                Return 0
            End If
        End If

        ' File number 1 is fixed, so nothing else may hold it open during the call. Record n
        ' starts at (n - 1) x datsize + 1; with 477, record 3 starts at byte 955. The FilePut
        ' calls pass no position, so they continue from wherever title_fil leaves the file
        ' pointer.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        Dim i As Integer
        For i = Dnmax To 28 Step -1  ' datf
            FilePut(1, datf(i))
        Next
        For i = 0 To 27
            FilePut(1, datf(i))
        Next

        For i = Rnmax To 32 Step -1  ' resf
            FilePut(1, resf(i))
        Next
        For i = 0 To 31
            FilePut(1, resf(i))
        Next

        Dim ii As Integer
        For i = 0 To MAX_QS
            ii = dati(i)
            ' CShort raises OverflowException for values outside the Short range; the 999 count
            ' sentinel fits.
            FilePut(1, CShort(ii))
        Next

        For i = 0 To 10
            ii = kei_mat(i)
            FilePut(1, CShort(ii))
        Next

        ii = dati(12)
        FilePut(1, CShort(ii))
        ii = dati(13)
        FilePut(1, CShort(ii))
        ' Packs three flags into one Short: dati(14) 1, dati(15) 0 and dati(16) 1 give 101.
        ' Decoding uses Mod 10 and \ 10, so dati(14) and dati(15) must stay within 0..9.
        ii = dati(14) + 10 * dati(15) + 100 * dati(16)    ' 新規
        FilePut(1, CShort(ii))

        For i = Snmax To 17 Step -1  ' dati
            ii = dati(i)
            FilePut(1, CShort(ii))
        Next

        ii = ud(0)
        FilePut(1, CShort(ii))
        ii = ud(1)
        FilePut(1, CShort(ii))

        FileClose(1)

        Return 1
    End Function

    ''' <summary>
    ''' Reads record n in the same order col_170 writes it, unpacking the combined word: 101 gives
    ''' dati(14) = 101 Mod 10 = 1, dati(15) = (101 Mod 100) \ 10 = 0 and dati(16) = 101 \ 100 = 1.
    ''' Exceptions from the file calls pass to the caller; a completed read returns 1.
    ''' </summary>
    Public Function col_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
    ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) _
    As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        Dim i As Integer
        For i = Dnmax To 28 Step -1  ' datf
            FileGet(1, datf(i))
        Next
        For i = 0 To 27
            FileGet(1, datf(i))
        Next

        For i = Rnmax To 32 Step -1  ' resf
            FileGet(1, resf(i))
        Next
        For i = 0 To 31
            FileGet(1, resf(i))
        Next

        Dim ii As Short
        For i = 0 To MAX_QS
            FileGet(1, ii)
            dati(i) = ii
        Next

        For i = 0 To 10
            FileGet(1, ii)
            kei_mat(i) = ii
        Next

        FileGet(1, ii)
        dati(12) = ii
        FileGet(1, ii)
        dati(13) = ii
        FileGet(1, ii)    ' 新規
        dati(14) = ii Mod 10
        dati(15) = (ii Mod 100) \ 10
        dati(16) = ii \ 100

        For i = Snmax To 17 Step -1  ' dati
            FileGet(1, ii)
            dati(i) = ii
        Next

        FileGet(1, ii)
        ud(0) = ii
        FileGet(1, ii)
        ud(1) = ii

        FileClose(1)

        Return 1
    End Function

    ''' <summary>
    ''' Resets one record to defaults. In datf, offsets 12 and 13 of each direction (n and the axial
    ''' factor) become 1, with Fc 21, cover 40 and QE factors 1.5. In dati, both directions get hoop
    ''' pitch 100 and method 2, the main-bar index is 4 (D22), and everything else is 0. ud is 0 for
    ''' both directions (rectangle).
    ''' </summary>
    Public Sub col_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
    ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer)
        Dim i As Integer

        For i = 0 To 27
            If (i Mod 14) >= 12 Then
                datf(i) = 1.0#
            Else
                datf(i) = 0.0#
            End If
        Next
        For i = 28 To Dnmax
            datf(i) = 0.0#
        Next

        datf(28) = 21.0#
        datf(29) = 40.0#
        datf(36) = 1.5
        datf(37) = 1.5

        For i = 0 To MAX_QS
            If (i Mod 6) = 2 Then
                dati(i) = 100
            ElseIf (i Mod 6) = 3 Then
                dati(i) = 2
            Else
                dati(i) = 0
            End If
        Next

        For i = 12 To 21
            dati(i) = 0
        Next
        dati(12) = 4

        For i = 0 To 1
            ud(i) = 0
        Next

        For i = 0 To Rnmax
            resf(i) = 0.0#
        Next

        title = ""
    End Sub

    ''' <summary>
    ''' Builds m_dsp and dsp_flag for the result grid. Exits with every slot empty when NS+, NS-, MS
    ''' and the ML ratio of both directions add to under 0.001, i.e. the record has not been
    ''' calculated. Slots hold NS+, NS- and MS (0..5), direct QS (6..7), ML and MS ratios (8..13),
    ''' QL and QS ratios (14..17), pw in percent (18..19), column My (20..21) and X-bar dQa and
    ''' required pw (22..25).
    ''' </summary>
    Public Sub col_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal ud() As Integer, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i, j As Integer
        Dim xs As Single

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        xs = 0.0#
        For j = 0 To 1
            For i = 0 To 2
                xs = xs + Math.Abs(resf(j * Rn + i))
            Next
            xs = xs + Math.Abs(resf(j * Rn + 6))
        Next
        If xs < 0.001 Then
            Exit Sub        ' 結果値がない
        End If

        For i = 0 To 1
            If ud(i) >= 0 Then
                For j = 1 To MAX_QS
                    If j <= 3 Then
                        ' Row j goes to slot 2(j - 1) + i; flags mark ratios above 1 and a pw
                        ' under 0.2 percent.
                        m_dsp(2 * (j - 1) + i) = float_to_int_to_str(t_to_kn(resf(i * Rn + j - 1)))
                    ElseIf j = 4 Then
                        m_dsp(6 + i) = float_to_int_to_str(datf(i * Dn + 8))
                    ElseIf j <= 7 Then
                        Call num_out_32(resf(i * Rn + j + 1), m_dsp(2 * (j - 1) + i))
                        If resf(i * Rn + j + 1) > 1.0# Then
                            dsp_flag(2 * (j - 1) + i) = 1
                        End If
                    ElseIf j <= 9 Then
                        Call num_out_32(resf(i * Rn + j + 4), m_dsp(2 * (j - 1) + i))
                        If resf(i * Rn + j + 4) > 1.0# Then
                            dsp_flag(2 * (j - 1) + i) = 1
                        End If
                    ElseIf j = 10 Then
                        Call num_out_32(100.0# * resf(i * Rn + 9), m_dsp(2 * (j - 1) + i))
                        If 100.0# * resf(i * Rn + 9) < 0.2 Then
                            dsp_flag(2 * (j - 1) + i) = 1
                        End If
                    Else
                        m_dsp(2 * (j - 1) + i) = float_to_int_to_str(t_to_kn(resf(i * Rn + 15)))
                    End If
                Next
            End If
            If ud(i) = 0 And dati(17 + i) > 0 Then
                m_dsp(22 + i) = float_to_int_to_str(t_to_kn(resf(36 + i)))
                Call num_out_22(100.0# * resf(38 + i), m_dsp(24 + i))
            End If
        Next
    End Sub

    ' フォームの出力

    Public Function col_180(ByVal g As Graphics) As Integer
        Dim ii As Integer
        Dim datf(Dnmax) As Single
        Dim dati(Snmax) As Integer
        Dim dt, nc As Integer
        Dim resf(Rnmax) As Single
        Dim ud(2) As Integer
        Dim title As String
        Dim kei_mat(10) As Integer

        nc = pr_page_count
        ii = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, nc)

        If nc = 1 Then
            Call pr_caption_print(g)
        End If

        Dim dt1, dt2 As Integer

        ' dt2 is the last record to print: counter when printing everything, or the highest index
        ' marked in onoff.
        If pr_some_data = 0 Then
            dt2 = counter
        Else
            dt2 = 0
            For dt = 1 To counter
                If onoff(dt) = 1 Then
                    dt2 = dt
                End If
            Next
        End If

        dt1 = 0
        Dim n As Integer = 0
        Dim sel As Integer

        For dt = ii To dt2
            sel = 1
            If pr_some_data = 1 Then
                sel = onoff(dt)
            End If
            If sel <> 0 Then
                If col_ref(datf, dati, resf, ud, title, kei_mat, dt) > 0 Then
                    Call col_181(g, datf, dati, resf, ud, title, kei_mat)
                    dt1 = dt1 + 1
                    ' The dt < dt2 test keeps a page from ending right after the last record, so
                    ' no empty page follows.
                    If dt < dt2 And dt1 = pr_yn Then
                        dt1 = 0
                        If pr_xn = 1 Or n = 1 Then
                            Return dt + 1
                        Else
                            n = 1
                        End If
                    End If
                    Call pr_set_info(n, dt1)
                Else
                    Return 0
                End If
            End If
        Next        ' Next count
        Return 0       ' back_Page
    End Function

    ''' <summary>
    ''' Draws one record's block: headings in the first column, X values in the second and Y in the
    ''' third, then notes under the grid. pp advances xs by one before each row, so headings start
    ''' at row 1 and the data rows restart from xs = 1.
    ''' </summary>
    Public Sub col_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        Const pi As Single = 3.1415927
        Dim yp As Single
        Dim i, j As Integer
        Dim xs As Single
        Dim s1 As String
        Dim nd(1, 3) As Single

        Dim xsa(2) As String
        Dim fontx As New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1.0#
        pr_scale_y = 1.0#

        Call pr_title_print(g, title, 0)

        Call pr_box(g, 0.0#, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        xs = 0.0
        Call pr_print2(g, fontx, pp(xs), 16.0#, "X方向", 29.0#, "Y方向")
        Call pr_print1(g, fontx, pp(xs), 1.0#, "断面")
        Call pr_print1(g, fontx, pp(xs), 1.0#, "主筋")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "dt,", 6.0#, "pg(%)")
        Call pr_print1(g, fontx, pp(xs), 1.0#, "HOOP")
        Call pr_print1(g, fontx, pp(xs), 6.0#, "pw(%)")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "NL,", 6.0#, "NE")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "ML", 5.0#, "(検定)")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "NS+,", 6.0#, "NS-")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "ME,", 6.0#, "ME'")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "MS+", 5.0#, "(検定)")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "MS-", 5.0#, "(検定)")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "QL", 5.0#, "(検定)")
        Call pr_print1(g, fontx, pp(xs), 1.0#, "QE")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "QS", 5.0#, "(検定)")
        Call pr_print1(g, fontx, pp(xs), 1.0#, "αL, αS")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "X形筋", 7.0#, "(θ)")
        Call pr_print2(g, fontx, pp(xs), 1.0#, "dQa", 7.0#, "(γ)")

        xs = 1.0#

        For j = 0 To 1
            If ud(j) >= 0 Then
                ' Rectangles print width x depth and circles the diameter with φ; an inactive
                ' direction prints blank.
                If dati(15) = 0 Then
                    xsa(j) = float_to_str(datf(j * Dn), 0)
                    If xsa(j) <> "" Then
                        xsa(j) = xsa(j) & " x " & float_to_str(datf(j * Dn + 1), 0)
                    End If
                Else
                    xsa(j) = float_to_str(datf(j * Dn + 1), 0) & "φ"
                End If
            Else
                xsa(j) = ""
            End If
        Next
        Call pr_print2(g, fontx, pp(xs), 13.0#, xsa(0), 26.0#, xsa(1))

        Dim tn As Integer
        Dim s2 As String
        For j = 0 To 1
            If ud(j) >= 0 Then
                tn = dati(j * 6)
                xsa(j) = tn & "-" & bar_d_c(dati(12))
                s2 = "9999999999"
                ' col_183 right-aligns the text to the 10-character width of s2.
                Call col_183(s2, xsa(j))
            Else
                xsa(j) = ""
            End If
        Next

        Call pr_print2(g, fontx, pp(xs), 13.0#, xsa(0), 26.0#, xsa(1))

        xsa(0) = ""
        xsa(1) = ""

        If dati(15) = 0 Then
            If ud(0) <> -1 Then
                ' dt was stored in scaled units, so multiplying by 10 restores entered units: 6.5
                ' prints as 65.
                Call num_out_60(10.0# * datf(2), xsa(0))
            End If
            If ud(1) <> -1 Then
                Call num_out_60(10.0# * datf(16), xsa(1))
            End If

            If dati(16) = 0 Then
                ' The perimeter count 2(nx + ny) - 4 counts corner bars once, so 4 and 4 give 12.
                ' pg = 10000 x bar total / (B x D) with the X sizes, plus both X-bar sets
                ' projected by cosθ; one value fills both columns. Twelve bars at 5.07 over 600 x
                ' 600 give 1.69.
                tn = 2 * (dati(0) + dati(6)) - 4
                If datf(0) * datf(1) > UNT1 Then
                    yp = tn * bar_at(dati(12))
                    If dati(17) > 0 Then
                        yp = yp + 2.0# * dati(17) * bar_at(dati(12)) * Math.Cos(resf(32))
                    End If
                    If dati(18) > 0 Then
                        yp = yp + 2.0# * dati(18) * bar_at(dati(12)) * Math.Cos(resf(33))
                    End If
                    yp = 10000.0# * yp / (datf(0) * datf(1))
                    Call num_out_22(yp, s1)
                    xsa(0) = xsa(0) & "," & s1
                    xsa(1) = xsa(0)
                End If
            End If
        Else
            For j = 0 To 1
                If ud(j) <> -1 Then
                    Call num_out_60(10.0# * datf(2), xsa(j))
                    yp = pi * datf(j * Dn + 1) * datf(j * Dn + 1) / 4.0#
                    If yp > UNT1 Then
                        Call num_out_22(10000.0# * dati(j * 6) * bar_at(dati(12)) / yp, s1)
                        xsa(j) = xsa(j) & "," & s1
                    End If
                End If
            Next
        End If
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            If ud(j) >= 0 Then
                xsa(j) = dati(j * 6 + 1) & "-"
                If dati(13) <= 10 Then
                    xsa(j) = xsa(j) & bar_d_c(dati(13))
                Else
                    xsa(j) = xsa(j) & hi_bar_name
                End If
                xsa(j) = xsa(j) & "@" & dati(j * 6 + 2)
                s2 = "9999999999"
                Call col_183(s2, xsa(j))
            Else
                xsa(j) = ""
            End If
        Next
        Call pr_print2(g, fontx, pp(xs), 13.0#, xsa(0), 26.0#, xsa(1))

        For j = 0 To 1
            If ud(j) >= 0 Then
                ' Hoop ratio printed in percent: 0.00237 shows as 0.24.
                xsa(j) = Format$(100.0# * resf(j * Rn + 9), "##0.00")
                s2 = "9999999999"
                Call col_183(s2, xsa(j))
            Else
                xsa(j) = ""
            End If
        Next
        Call pr_print2(g, fontx, pp(xs), 13.0#, xsa(0), 26.0#, xsa(1))

        For j = 0 To 1
            If ud(j) >= 0 Then
                Call num_out_60(datf(j * Dn + 3), xsa(j))
                Call num_out_50(datf(j * Dn + 4), s1)
                xsa(j) = xsa(j) & "," & s1
            Else
                xsa(j) = ""
            End If
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            ' Each of these rows prints value(ratio) through col_182, pairing an input or load
            ' with its check ratio from resf.
            xsa(j) = col_182(datf(j * Dn + 5), resf(j * Rn + 6), ud(j))
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            If ud(j) >= 0 Then
                Call num_out_60(t_to_kn(resf(j * Rn)), xsa(j))
                Call num_out_50(t_to_kn(resf(j * Rn + 1)), s1)
                xsa(j) = xsa(j) & "," & s1
            Else
                xsa(j) = ""
            End If
        Next

        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        xsa(0) = ""
        xsa(1) = ""

        If ud(0) >= 0 Then
            ' The ME row pairs entered ME with the face moment MEd that col_150 wrote back to
            ' offsets 6 and 20.
            Call num_out_60(datf(30), xsa(0))
            Call num_out_50(datf(6), s1)
            xsa(0) = xsa(0) & "," & s1
        End If
        If ud(1) >= 0 Then
            Call num_out_60(datf(31), xsa(1))
            Call num_out_50(datf(20), s1)
            xsa(1) = xsa(1) & "," & s1
        End If

        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            xsa(j) = col_182(t_to_kn(resf(j * Rn + 2)), resf(j * Rn + 7), ud(j))
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            xsa(j) = col_182(t_to_kn(resf(j * Rn + 2)), resf(j * Rn + 8), ud(j))
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            xsa(j) = col_182(datf(j * Dn + 7), resf(j * Rn + 12), ud(j))
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            If ud(j) >= 0 Then
                Call num_out_60(datf(32 + j), xsa(j))
            Else
                xsa(j) = ""
            End If
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            xsa(j) = col_182(datf(44 + j), resf(j * Rn + 13), ud(j))
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        For j = 0 To 1
            If ud(j) >= 0 Then
                ' Shows αL from the QL check and αS from the QS check; αS is 1 unless the
                ' direction uses method 3.
                Call num_out_32(resf(j * Rn + 14), xsa(j))
                Call num_out_22(resf(40 + j), s1)
                xsa(j) = xsa(j) & "," & s1
            Else
                xsa(j) = ""
            End If
        Next
        Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

        tn = dati(17) + dati(18)
        If tn > 0 Then
            xsa(0) = ""
            xsa(1) = ""
            For j = 0 To 1
                ' X-bar rows appear only when some direction has X bars; θ is printed in degrees
                ' and γ in brackets after dQa.
                If ud(j) = 0 And dati(17 + j) > 0 Then
                    xsa(j) = dati(17 + j) & "-" & bar_d_c(dati(12))
                    s2 = "999999"
                    Call col_183(s2, xsa(j))
                    Call num_out_22(resf(32 + j) * 180.0# / pi, s1)
                    xsa(j) = xsa(j) & "(" & s1 & ")"
                Else
                    xsa(j) = ""
                End If
            Next
            Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))

            For j = 0 To 1
                If ud(j) = 0 And dati(17 + j) > 0 Then
                    Call num_out_60(t_to_kn(resf(36 + j)), xsa(j))
                    s2 = "999999"
                    Call col_183(s2, xsa(j))
                    Call num_out_22(resf(34 + j), s1)
                    xsa(j) = xsa(j) & "(" & s1 & ")"
                Else
                    xsa(j) = ""
                End If
            Next
            Call pr_print2(g, fontx, pp(xs), 11.0#, xsa(0), 24.0#, xsa(1))
        End If

        Dim yp1 As Single
        yp1 = 39.0#

        xs = 1.0#

        ' nd(j, 0..3) holds beam My top, beam My bottom, hd and n for method 1; only the QE factor
        ' in nd(j, 3) for methods 2 and 3; zeros otherwise.
        For j = 0 To 1
            If dati(j * 6 + 3) = 0 Or ud(j) < 0 Then
                For i = 0 To 3
                    nd(j, i) = 0.0#
                Next
            ElseIf dati(j * 6 + 3) = 1 Then
                For i = 0 To 3
                    nd(j, i) = datf(9 + j * Dn + i)
                Next
            Else
                For i = 0 To 2
                    nd(j, i) = 0.0#
                Next
                nd(j, 3) = datf(36 + j)
            End If
        Next
        If datf(34) > UNT1 Or datf(35) > UNT1 Then
            xsa(0) = "フェイス長 X方向 " & Format$(datf(34), "#0.00")
            xsa(0) = xsa(0) & ", Y方向 " & Format$(datf(35), "#0.00")
            Call pr_print1(g, fontx, pp(xs), yp1, xsa(0))
        End If

        If nd(0, 2) > UNT1 Or nd(1, 2) > UNT1 Then
            xsa(0) = ""
            xsa(1) = ""
            If nd(0, 2) > UNT1 Then
                xsa(0) = " X方向 " & Format$(nd(0, 2), "#0.00")
            End If
            If nd(1, 2) > UNT1 Then
                xsa(1) = " Y方向 " & Format$(nd(1, 2), "#0.00")
            End If
            If xsa(0) <> "" And xsa(1) <> "" Then
                xsa(0) = xsa(0) & ","
            End If
            Call pr_print1(g, fontx, pp(xs), yp1, "内のり長" & xsa(0) & xsa(1))
        End If

        Dim dd As Integer

        For j = 0 To 1
            If ud(j) >= 0 Then
                dd = dati(j * 6 + 3)
                If j = 0 Then
                    xsa(0) = "X方向"
                Else
                    xsa(0) = "Y方向"
                End If
                xsa(0) = xsa(0) & "短期荷重時のせん断力の検討"
                ' Method 0 has no suffix, methods 1 and 2 print one label, and 3 or above print
                ' the other.
                If dd = 0 Then
                    xsa(1) = ""
                ElseIf dd < 3 Then
                    xsa(1) = "：安全性の確保"
                Else
                    xsa(1) = "：損傷制御"
                End If
                Call pr_print1(g, fontx, pp(xs), yp1, xsa(0) & xsa(1))

                If dd = 0 Then
                    Call pr_print1(g, fontx, pp(xs), yp1 + 2, "設計せん断力QSの直接入力による")
                ElseIf dd = 1 Then
                    xsa(0) = "QS = " & Format$(datf(j * Dn + 12), "#0.00") & "ΣMy/h'"
                    Call pr_print1(g, fontx, pp(xs), yp1 + 2, xsa(0))
                    For i = 0 To 1
                        If i = 0 Then
                            xsa(0) = "柱頭 "
                        Else
                            xsa(0) = "柱脚 "
                        End If
                        ' Each end names its My source: the column My from resf when the flag is
                        ' 0, else the entered beam My.
                        If dati(j * 6 + 4 + i) = 0 Then
                            xsa(1) = "柱降伏 My = " & float_to_str(t_to_kn(resf(j * Rn + 15)), 1)
                        Else
                            xsa(1) = "梁降伏 My = " & float_to_str(nd(j, i), 1)
                        End If
                        Call pr_print1(g, fontx, pp(xs), yp1 + 2, xsa(0) & xsa(1))
                    Next i
                ElseIf dd = 2 Then
                    xsa(0) = "QS = QL + " & Format$(nd(j, 3), "#0.00") & "QE"
                    Call pr_print1(g, fontx, pp(xs), yp1 + 2, xsa(0))
                Else
                    xsa(0) = "QS = QL + QE"
                    Call pr_print1(g, fontx, pp(xs), yp1 + 2, xsa(0))
                End If
            End If
        Next

        If dati(14) = 0 Then
            xsa(0) = "Fc"
        Else
            xsa(0) = "Lc"
        End If
        ' UNT1 is added before Int so a value stored as 20.9999 prints as 21.
        xsa(0) = xsa(0) & Format$(Int(datf(28) + UNT1), "####")
        xsa(1) = bar_m_c(kei_mat(dati(12))) & "(主筋)"
        If dati(13) > 10 Then
            xsa(2) = "高強度筋"
        Else
            xsa(2) = bar_m_c(kei_mat(dati(13)))
        End If
        xsa(2) = ", " & xsa(2) & "(HOOP)"
        Call pr_print1(g, fontx, pp(xs), yp1, "使用コンクリート " & xsa(0))
        Call pr_print2(g, fontx, pp(xs), yp1, "使用鉄筋", yp1 + 9, xsa(1) & xsa(2))

        If dati(19) = 1 Then
            Call pr_print1(g, fontx, pp(xs), yp1, "(短期の許容応力度を使用)")
        End If

        ' 罫線

        Call pr_line(g, 0, 2 * line_h, 38 * chrx, 2 * line_h, 0, 1)
        ' These rules, with the one above, split the grid after rows 2, 7, 13 and 17; the
        ' verticals at 12, 25 and 38 character widths separate the three columns.
        Call pr_line(g, 0, 7 * line_h, 38 * chrx, 7 * line_h, 0, 1)
        Call pr_line(g, 0, 13 * line_h, 38 * chrx, 13 * line_h, 0, 1)
        Call pr_line(g, 0, 17 * line_h, 38 * chrx, 17 * line_h, 0, 1)

        Call pr_line(g, 12 * chrx, line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 25 * chrx, line_h, 25 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 38 * chrx, line_h, 38 * chrx, (pr_yw - 1) * line_h, 0, 1)
        fontx.Dispose()
    End Sub

    ''' <summary>
    ''' Formats "value(ratio)" for an active direction; returns empty when id &lt; 0 or the value
    ''' formats to empty.
    ''' </summary>
    Private Function col_182(ByVal v1 As Single, ByVal v2 As Single, ByVal id As Integer) As String
        Dim s1, s2 As String
        s1 = ""
        If id >= 0 Then
            Call num_out_60(v1, s1)
            If s1 <> "" Then
                Call num_out_22(v2, s2)
                s1 = s1 & "(" & s2 & ")"
            End If
        End If
        Return s1
    End Function

    ''' <summary>
    ''' Left-pads str2 with spaces to the length of str1; the content of str1 is not used. "12-D25"
    ''' against a 10-character template gains 4 spaces, and longer strings are left unchanged.
    ''' </summary>
    Private Sub col_183(ByRef str1 As String, ByRef str2 As String)
        Dim l1, l2, i As Integer

        l1 = Len(str1)
        l2 = Len(str2)
        If l1 > l2 Then
            For i = 1 To l1 - l2
                str2 = " " & str2
            Next
        End If
    End Sub

    ''' <summary>
    ''' Increments k through the reference and returns the new value, so pp(xs) with xs at 0 yields
    ''' 1 and leaves xs at 1.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return k
    End Function

    ' 帳票出力

    Public Sub col_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
    ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        ' Writes records 1..counter as Record elements under the root, on file number 2; records
        ' that col_ref cannot read are skipped. When bMakeHtm is set, the XML is turned into HTML
        ' with either the job's sample stylesheet from xsl_path or XslFileName. A missing sample
        ' stylesheet shows an error and stops before conversion.
        Dim i As Integer
        Dim s2, s3 As String

        Dim xmlp = XmlFileName
        Dim xmlroot = XmlRootName

        FileOpen(2, xmlp, OpenMode.Output)

        Call PutDeclare()
        Call PutTagOpen(xmlroot, "", -1)
        For i = 1 To counter
            If col_ref(datf, dati, resf, ud, title, kei_mat, i) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call col_191(datf, dati, resf, ud, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next
        Call PutTagClose(xmlroot, -1)

        FileClose(2)

        If bMakeHtm Then
            Dim fpath = HtmFileName
            If bSampleXsl Then
                s2 = "Sample_R" & Format$(job_id, "00") & ".Xsl"
                s3 = xsl_path & "\" & s2
                If File.Exists(s3) = False Then
                    Call err_200("スタイルシート " & s2 & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                s3 = XslFileName
            End If
            Call ExportHtm(xmlp, s3, fpath)
        End If
    End Sub

    ''' <summary>
    ''' Writes one record's elements, whose names col_201 reads back. Shape ID 0 or 1 follows
    ''' dati(15). The rectangle pg is written only when dati(16) is 0, and a circle writes pg once,
    ''' for the first active direction with a positive area. Each direction becomes a Place with
    ''' Status 1 or 0, and inactive ones get no child values.
    ''' </summary>
    Public Sub col_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
    ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        Const pi As Single = 3.1415927
        Dim i As Integer
        Dim nd(1, 3) As Single
        Dim ts As Single
        Dim s1, s2 As String
        Dim ns As Integer

        Call PutElement("Name", "", title, 1, 0)

        If dati(15) = 0 Then
            s1 = MakeStrProp("ID", "0")
            s2 = "長方形"
        Else
            s1 = MakeStrProp("ID", "1")
            s2 = "円形"
        End If
        Call PutElement("形状", s1, s2, 1, 0)

        If dati(15) = 0 Then
            If dati(16) = 0 Then
                ns = 2 * (dati(0) + dati(6)) - 4
                If datf(0) * datf(1) > UNT1 Then
                    ts = ns * bar_at(dati(12))
                    If dati(17) > 0 Then
                        ts = ts + 2.0# * dati(17) * bar_at(dati(12)) * Math.Cos(resf(32))
                    End If
                    If dati(18) > 0 Then
                        ts = ts + 2.0# * dati(18) * bar_at(dati(12)) * Math.Cos(resf(33))
                    End If
                    ts = 10000.0# * ts / (datf(0) * datf(1))
                    Call num_out_32(ts, s2)
                    Call PutElement("pg", "", s2, 1, 0)
                End If
            End If
        Else
            For i = 0 To 1
                If ud(i) <> -1 Then
                    ts = pi * datf(i * Dn + 1) * datf(i * Dn + 1) / 4.0#
                    If ts > UNT1 Then
                        Call num_out_32(10000.0# * dati(i * 6) * bar_at(dati(12)) / ts, s2)
                        Call PutElement("pg", "", s2, 1, 0)
                        Exit For
                    End If
                End If
            Next
        End If

        s1 = MakeStrProp("ID", dati(19))
        Call PutElement("短期扱い", s1, "", 1, 0)

        s1 = MakeStrProp("ID", dati(14))
        If dati(14) = 0 Then
            s2 = "Fc" & Format$(Int(datf(28) + 0.1), "####")
        Else
            s2 = "Lc" & Format$(Int(datf(28) + 0.1), "####")
        End If
        Call PutElement("コンクリート材料", s1, s2, 1, 0)

        s1 = MakeStrProp("ID", kei_mat(dati(12)))
        Call PutElement("主筋材料", s1, bar_m_c(kei_mat(dati(12))), 1, 0)
        If dati(13) > 10 Then
            ns = 3
            s2 = hi_bar_name
        Else
            ns = kei_mat(dati(13))
            s2 = bar_m_c(kei_mat(dati(13)))
        End If
        s1 = MakeStrProp("ID", ns)
        s1 = s1 & MakeStrProp("かぶり厚", float_to_int_to_str(datf(29)))
        Call PutElement("フープ筋材料", s1, s2, 1, 0)

        For i = 0 To 1
            If ud(i) >= 0 Then
                ns = 1
            Else
                ns = 0
            End If
            s1 = MakeStrProp("Status", ns)

            If i = 0 Then
                s1 = s1 & MakeStrProp("Name", "X")
            Else
                s1 = s1 & MakeStrProp("Name", "Y")
            End If

            Call PutTagOpen("Place", s1, 1)

            If ud(i) >= 0 Then
                If dati(15) = 0 Then
                    Call PutElement("B", "", float_to_int_to_str(datf(i * Dn)), 2, 0)
                End If
                Call PutElement("D", "", float_to_int_to_str(datf(i * Dn + 1)), 2, 0)
                Call PutElement("dt", "", float_to_int_to_str(10.0# * datf(i * Dn + 2)), 2, 0)
                ' 新規
                Call num_out_32(datf(34 + i), s2)
                Call PutElement("Lf", "", s2, 2, 0)

                Call PutElement("NL", "", float_to_int_to_str(datf(i * Dn + 3)), 2, 0)
                Call PutElement("NE", "", float_to_int_to_str(datf(i * Dn + 4)), 2, 0)
                Call PutElement("ML", "", float_to_int_to_str(datf(i * Dn + 5)), 2, 0)
                Call PutElement("ME", "", float_to_int_to_str(datf(30 + i)), 2, 0)
                Call PutElement("MEd", "", float_to_int_to_str(datf(i * Dn + 6)), 2, 0)
                Call PutElement("NS1", "", float_to_int_to_str(t_to_kn(resf(i * Rn))), 2, 0)
                Call PutElement("NS2", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 1))), 2, 0)
                Call PutElement("MS", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 2))), 2, 0)
                Call PutElement("QL", "", float_to_int_to_str(datf(i * Dn + 7)), 2, 0)
                Call PutElement("QE", "", float_to_int_to_str(datf(32 + i)), 2, 0)
                s2 = dati(i * 6) & "-" & bar_d_c(dati(12))
                Call PutElement("主筋", "", s2, 2, 0)

                ' X-bar details, including the required pw from resf(38 + i), are nested inside
                ' their own element so the reader can tell their 主筋 from the main bars.
                If dati(17 + i) > 0 Then
                    Call PutTagOpen("X形配筋", s1, 2)
                    s2 = dati(17 + i) & "-" & bar_d_c(dati(12))
                    Call PutElement("主筋", "", s2, 3, 0)
                    Call PutElement("θ", "", Format$(resf(32 + i) * 180.0# / 3.14159, "#0.0"), 3, 0)
                    Call PutElement("dQA", "", float_to_int_to_str(t_to_kn(resf(36 + i))), 3, 0)
                    Call PutElement("γ", "", Format$(resf(34 + i), "#0.00"), 3, 0)
                    ' 新規
                    Call PutElement("必要pw", "", Format$(100.0# * resf(38 + i), "#0.00"), 3, 0)
                    Call PutTagClose("X形配筋", 2)
                End If

                s2 = dati(i * 6 + 1) & "-" & bar_d_c(dati(13))
                s2 = s2 & "@" & Format$(dati(i * 6 + 2), "###")
                Call PutElement("HOOP", "", s2, 2, 0)
                s2 = Format$(100.0# * resf(i * Rn + 9), "#0.00")
                Call PutElement("pw", "", s2, 2, 0)
                Call PutElement("耐力ML", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 3))), 2, 0)
                Call PutElement("耐力MS1", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 4))), 2, 0)
                Call PutElement("耐力MS2", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 5))), 2, 0)
                Call PutElement("検定比ML", "", Format$(resf(i * Rn + 6), "#0.00"), 2, 0)
                Call PutElement("検定比MS1", "", Format$(resf(i * Rn + 7), "#0.00"), 2, 0)
                Call PutElement("検定比MS2", "", Format$(resf(i * Rn + 8), "#0.00"), 2, 0)
                Call PutElement("耐力QL", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 10))), 2, 0)
                Call PutElement("α", "", Format$(resf(i * Rn + 14), "#0.00"), 2, 0)
                Call PutElement("耐力QS", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 11))), 2, 0)
                Call PutElement("検定比QL", "", Format$(resf(i * Rn + 12), "#0.00"), 2, 0)
                Call PutElement("検定比QS", "", Format$(resf(i * Rn + 13), "#0.00"), 2, 0)
                Call PutElement("柱My", "", float_to_int_to_str(t_to_kn(resf(i * Rn + 15))), 2, 0)

                ' Method is written as an attribute. Method 1 adds only the beam My values whose
                ' flags are set, plus hd, n and the axial factor; method 2 adds its QE factor.
                s1 = MakeStrProp("Method", dati(i * 6 + 3))
                If dati(i * 6 + 3) > 0 Then
                    Call PutTagOpen("短期設計せん断力", s1, 2)
                    If dati(i * 6 + 3) = 1 Then
                        If dati(i * 6 + 4) = 1 Then
                            Call PutElement("梁My上", "", float_to_int_to_str(datf(i * Dn + 9)), 3, 0)
                        End If
                        If dati(i * 6 + 5) = 1 Then
                            Call PutElement("梁My下", "", float_to_int_to_str(datf(i * Dn + 10)), 3, 0)
                        End If
                        Call PutElement("hd", "", Format$(datf(i * Dn + 11), "#0.00"), 3, 0)
                        Call PutElement("n", "", Format$(datf(i * Dn + 12), "#0.00"), 3, 0)
                        ' 新規
                        Call PutElement("軸力割増し", "", Format$(datf(i * Dn + 13), "#0.00"), 3, 0)
                    ElseIf dati(i * 6 + 3) = 2 Then
                        Call PutElement("n", "", Format$(datf(36 + i), "#0.00"), 3, 0)
                    End If
                    Call PutTagClose("短期設計せん断力", 2)
                Else
                    Call PutElement("短期設計せん断力", s1, "", 2, 0)
                End If
                Call PutElement("QS", "", float_to_int_to_str(datf(44 + i)), 2, 0)
            End If
            Call PutTagClose("Place", 1)
        Next
    End Sub

    ''' <summary>
    ''' Imports records from XmlFileName, replacing the work file. The work file is copied to FilTmp
    ''' and deleted first. Each Record is reset with col_init, parsed by col_201 and stored as
    ''' record k by col_170 with flag 1 (no recalculation). With no records or any exception, k is
    ''' 0, an error shows and the backup is copied back; returns the record count.
    ''' </summary>
    Public Function col_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
    ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer) As Integer
        Dim k As Integer

        k = 0

        Dim reader = New XmlTextReader(XmlFileName)  ' XML 読込み用
        ' With no resolver, external resources referenced by the document are not fetched.
        reader.XmlResolver = Nothing

        If File.Exists(FilWrk) Then
            Call FileCopy(FilWrk, FilTmp)
            Call File.Delete(FilWrk)
        End If

        Try
            While (reader.Read())
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        Call col_init(datf, dati, resf, ud, title, kei_mat)
                        If col_201(datf, dati, resf, ud, title, kei_mat, reader) > 0 Then
                            k = k + 1
                            Call col_170(datf, dati, resf, ud, title, kei_mat, k, 1)
                        End If
                    End If
                End If
            End While
        Catch
            k = 0
        End Try
        reader.Close()

        ' Restoring the backup also overwrites any records written before an exception stopped the
        ' import.
        If k = 0 Then
            Call err_100(80, 0)
            If File.Exists(FilTmp) Then
                Call FileCopy(FilTmp, FilWrk)
            End If
        End If

        If File.Exists(FilTmp) Then
            Call File.Delete(FilTmp)
        End If

        Return k
    End Function

    ''' <summary>
    ''' Reads one Record from the reader's position. Returns 1 at its end tag, and 0 when the stream
    ''' ends first. An exception is reported and passed on to col_200.
    ''' </summary>
    Public Function col_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
    ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, _
    ByRef reader As XmlTextReader) As Integer

        ' s1 keeps the name of the last element opened, so each text node is assigned by that
        ' element. kb is 1 inside X形配筋, so its 主筋 text fills dati(17 + ps) instead of the main
        ' count. ps is the current Place (0 X, 1 Y, -1 none); values outside a Place are dropped.
        Dim s1, s2, d1 As String
        Dim ts As Integer
        Dim kb As Integer = 0
        Dim ps As Integer = -1

        Try
            While (reader.Read())
                If reader.NodeType = XmlNodeType.Element Then
                    s1 = reader.Name
                    If s1 = "X形配筋" Then
                        kb = 1
                    End If
                    Select Case s1
                        Case "形状"
                            ' Attribute values are read at the element start, while element text
                            ' arrives as a following Text node handled below.
                            dati(15) = GetIntAttr(reader, "ID")
                        Case "短期扱い"
                            dati(19) = GetIntAttr(reader, "ID")
                        Case "フープ筋材料"
                            ' 新規
                            datf(29) = GetFloatAttr(reader, "かぶり厚")
                        Case "Place"
                            d1 = GetStrAttr(reader, "Name")
                            If d1 = "X" Then
                                ps = 0
                            ElseIf d1 = "Y" Then
                                ps = 1
                            Else
                                ps = -1
                            End If
                        Case "短期設計せん断力"
                            If ps <> -1 Then
                                dati(ps * 6 + 3) = GetIntAttr(reader, "Method")
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    s2 = reader.Value
                    Select Case s1
                        Case "Name"
                            title = s2
                        Case "コンクリート材料"
                            ' Concrete text sets both the concrete type in dati(14) and the
                            ' strength in datf(28).
                            Call get_concrete_data(s2, dati(14), datf(28))
                        Case "B"
                            If ps <> -1 Then
                                datf(ps * Dn) = str_to_float(s2)
                            End If
                        Case "D"
                            If ps <> -1 Then
                                datf(ps * Dn + 1) = str_to_float(s2)
                            End If
                        Case "Lf"
                            If ps <> -1 Then
                                ' 新規
                                datf(34 + ps) = str_to_float(s2)
                            End If
                        Case "NL"
                            If ps <> -1 Then
                                datf(ps * Dn + 3) = str_to_float(s2)
                            End If
                        Case "NE"
                            If ps <> -1 Then
                                datf(ps * Dn + 4) = str_to_float(s2)
                            End If
                        Case "ML"
                            If ps <> -1 Then
                                datf(ps * Dn + 5) = str_to_float(s2)
                            End If
                        Case "ME"
                            If ps <> -1 Then
                                datf(30 + ps) = str_to_float(s2)
                            End If
                        Case "MEd"
                            If ps <> -1 Then
                                datf(ps * Dn + 6) = str_to_float(s2)
                            End If
                        Case "QL"
                            If ps <> -1 Then
                                datf(ps * Dn + 7) = str_to_float(s2)
                            End If
                        Case "QE"
                            If ps <> -1 Then
                                datf(32 + ps) = str_to_float(s2)
                            End If
                        Case "主筋"
                            If ps <> -1 Then
                                If kb = 0 Then
                                    Call get_bar_data1(s2, bar_d_c, MAX_QS, dati(ps * 6), ts, dati(12))
                                Else
                                    Call get_bar_data1(s2, bar_d_c, MAX_QS, dati(17 + ps), ts, dati(12))
                                End If
                            End If
                        Case "HOOP"
                            If ps <> -1 Then
                                ' One HOOP string sets the count and pitch for this direction and
                                ' the shared hoop index dati(13).
                                Call get_bar_data2(s2, bar_d_c, MAX_QS, dati(ps * 6 + 1), dati(13), dati(ps * 6 + 2))
                            End If
                        Case "梁My上"
                            If ps <> -1 Then
                                datf(ps * Dn + 9) = str_to_float(s2)
                                ' A beam My above 0.001 also sets that end's flag, so method 1
                                ' uses it instead of the column My.
                                If datf(ps * Dn + 9) > 0.001 Then
                                    dati(ps * 6 + 4) = 1
                                End If
                            End If
                        Case "梁My下"
                            If ps <> -1 Then
                                datf(ps * Dn + 10) = str_to_float(s2)
                                If datf(ps * Dn + 10) > 0.001 Then
                                    dati(ps * 6 + 5) = 1
                                End If
                            End If
                        Case "hd"
                            If ps <> -1 Then
                                datf(ps * Dn + 11) = str_to_float(s2)
                            End If
                        Case "n"
                            If ps <> -1 Then
                                datf(ps * Dn + 12) = str_to_float(s2)
                            End If
                        Case "軸力割増し"
                            If ps <> -1 Then
                                datf(ps * Dn + 13) = str_to_float(s2)
                            End If
                        Case "QS"
                            If ps <> -1 Then
                                datf(44 + ps) = str_to_float(s2)
                            End If
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    If reader.Name = "X形配筋" Then
                        kb = 0
                    ElseIf reader.Name = "Place" Then
                        ps = -1
                    ElseIf reader.Name = "Record" Then
                        ' Returning at the Record end tag leaves the reader there, so col_200's
                        ' loop continues with the next element.
                        Return 1
                    End If
                End If
            End While
        Catch
            Call err_100(81, 0)
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Imports a text file of three-line records: a title, an X line and a Y line of 8 values each,
    ''' stored with col_170 flag 1. col_init runs once before the loop, so fields a line does not
    ''' set carry over from the previous record. On an error or no records, k is 0 and the copy at
    ''' FilWrk.Tmp is restored.
    ''' </summary>
    Public Function col_300(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
    ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer) As Integer

        Dim s1, s2 As String
        Dim xs() As Single
        Dim ys() As Single
        Dim k As Integer

        Dim didx(7) As Integer
        Dim didy(7) As Integer

        Dim mtid As Integer = 2

        k = 0
        ReDim xs(7)
        ReDim ys(7)

        Dim tmp As String

        tmp = FilWrk & ".Tmp"

        If File.Exists(FilWrk) Then
            Call FileCopy(FilWrk, tmp)
            Call File.Delete(FilWrk)
        End If

        Call col_init(datf, dati, resf, ud, title, kei_mat)

        Try
            FileOpen(mtid, TxtFileName, OpenMode.Input)
            Do Until EOF(mtid)
                title = LineInput(mtid)
                s1 = LineInput(mtid)
                s2 = LineInput(mtid)
                Call line_to_val(s1, 7, xs)
                Call line_to_val(s2, 7, ys)

                '        X, Y 方向

                Dim i As Integer
                For i = 0 To 7
                    didx(i) = -1
                    didy(i) = -1
                Next
                ' X line: value 0 goes to NL X, the larger magnitude of 1 and 2 to ML X (a tie
                ' takes 2), 3 to QL X, 4 to NL Y, the larger of 5 and 6 to ML Y, and 7 to QL Y.
                ' The Y line fills NE, ME and direct QS the same way, at offsets 4, 30, 8 and 18,
                ' 31, 22.
                didx(0) = 3
                If Math.Abs(xs(1)) > Math.Abs(xs(2)) Then
                    didx(1) = 5
                Else
                    didx(2) = 5
                End If
                didx(3) = 7
                didx(4) = 17
                If Math.Abs(xs(5)) > Math.Abs(xs(6)) Then
                    didx(5) = 19
                Else
                    didx(6) = 19
                End If
                didx(7) = 21
                didy(0) = 4
                If Math.Abs(ys(1)) > Math.Abs(ys(2)) Then
                    didy(1) = 30
                Else
                    didy(2) = 30
                End If
                didy(3) = 8
                didy(4) = 18
                If Math.Abs(ys(5)) > Math.Abs(ys(6)) Then
                    didy(5) = 31
                Else
                    didy(6) = 31
                End If
                didy(7) = 22
                For i = 0 To 7
                    If didx(i) <> -1 Then
                        datf(didx(i)) = xs(i)
                    End If
                    If didy(i) <> -1 Then
                        datf(didy(i)) = ys(i)
                    End If
                Next

                k = k + 1
                Call col_170(datf, dati, resf, ud, title, kei_mat, k, 1)
            Loop
            If k = 0 Then
                Call err_100(80, 0)
            End If
        Catch
            Call err_200("ファイル読込み中にエラーが発生しました", 0)
            k = 0
        Finally
            ' File number 2 is closed on both the success and the error path.
            FileClose(mtid)
        End Try

        If k = 0 And File.Exists(tmp) Then     ' テンポラリ　ファイル
            Call FileCopy(tmp, FilWrk)
        End If

        If File.Exists(tmp) Then
            Call File.Delete(tmp)
        End If

        Return k
    End Function

    ''' <summary>
    ''' Renders every page into a PDF. With pr_xn or pr_yn at 0 nothing is laid out and both
    ''' counters reset. col_180(Nothing) runs with _pdf set to 1, and a new page follows each page
    ''' that returns a continuation index. The document is then saved and optionally opened.
    ''' </summary>
    Public Sub col_pdf()
        pr_page_count = 1
        pr_data_count = 1

        Call pdf_init()

        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        Do
            pr_data_count = col_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0

        Call _c1pdf.Save(PdfFileName)
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' kei_mat is copied into svi1 for frmMat1 and copied back only on OK, so Cancel leaves it
    ''' unchanged. Each load_ helper stores the active form's position in cur_left and cur_top
    ''' before showing its dialog, so Form.ActiveForm must not be Nothing at that point.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim i As Integer
        Dim dlg1 As frmMat1
        Dim cform As Form

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next
        cform = Form.ActiveForm
        dlg1 = New frmMat1
        cur_left = cform.Left
        cur_top = cform.Top
        If dlg1.ShowDialog() = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        dlg1.Dispose()
    End Sub

    Public Sub load_mat2()
        Dim dlg2 As frmMat2
        Dim cform As Form

        cform = Form.ActiveForm
        dlg2 = New frmMat2
        cur_left = cform.Left
        cur_top = cform.Top
        dlg2.ShowDialog()
        dlg2.Dispose()
    End Sub

    Public Sub load_mat3()
        Dim dlg2 As frmMat3
        Dim cform As Form

        cform = Form.ActiveForm
        dlg2 = New frmMat3
        cur_left = cform.Left
        cur_top = cform.Top
        dlg2.ShowDialog()
        dlg2.Dispose()
    End Sub

    Public Sub load_prn_style()
        Dim cform As Form
        Dim dlg1 As frmPrnStyle

        cform = Form.ActiveForm
        dlg1 = New frmPrnStyle
        cur_left = cform.Left
        cur_top = cform.Top
        dlg1.ShowDialog()
        dlg1.Dispose()
    End Sub

    ''' <summary>
    ''' Returns 1 on OK and 0 otherwise; load_title, load_delete, load_sort and load_exp_xml follow
    ''' the same pattern with their own forms.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim dlg3 As frmPrnData
        Dim cform As Form
        Dim k As Integer

        cform = Form.ActiveForm
        dlg3 = New frmPrnData
        cur_left = cform.Left
        cur_top = cform.Top
        k = 0
        If dlg3.ShowDialog() = DialogResult.OK Then
            k = 1
        End If
        dlg3.Dispose()
        Return k
    End Function

    Public Function load_title() As Integer
        Dim cform As Form
        Dim dlg4 As frmTitle
        Dim k As Integer

        cform = Form.ActiveForm
        dlg4 = New frmTitle
        cur_left = cform.Left
        cur_top = cform.Top
        k = 0
        If dlg4.ShowDialog() = DialogResult.OK Then
            k = 1
        End If
        dlg4.Dispose()
        Return k
    End Function

    Public Function load_delete() As Integer
        Dim cform As Form
        Dim dlg5 As frmDelete
        Dim k As Integer

        cform = Form.ActiveForm
        dlg5 = New frmDelete
        cur_left = cform.Left
        cur_top = cform.Top
        k = 0
        If dlg5.ShowDialog() = DialogResult.OK Then
            k = 1
        End If
        dlg5.Dispose()
        Return k
    End Function

    Public Function load_sort() As Integer
        Dim cform As Form
        Dim dlg6 As frmSort
        Dim k As Integer

        cform = Form.ActiveForm
        dlg6 = New frmSort
        cur_left = cform.Left
        cur_top = cform.Top
        k = 0
        If dlg6.ShowDialog() = DialogResult.OK Then
            k = 1
        End If
        dlg6.Dispose()
        Return k
    End Function

    Public Function load_exp_xml() As Integer
        Dim cform As Form
        Dim dlg As frmExpXml
        Dim k As Integer

        cform = Form.ActiveForm
        dlg = New frmExpXml
        cur_left = cform.Left
        cur_top = cform.Top
        k = 0
        If dlg.ShowDialog() = DialogResult.OK Then
            k = 1
        End If
        dlg.Dispose()
        Return k
    End Function

    ''' <summary>
    ''' Prepares the graph dialog frmCol2 from a record without recalculating it. Units are
    ''' converted on a copy as in col_150, with kn_to_t on offsets 3..9 of each direction and
    ''' 30..33. svf2(i, 0..10) then gets B, D, dt, NL, NS+, NS-, ML, MS, QL, a QE-based or QS value
    ''' and αL; svi1 carries kei_mat, shape codes and edit flags.
    ''' </summary>
    Public Sub load_col2(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
    ByVal ud() As Integer, ByVal kei_mat() As Integer)
        Dim i, j As Integer
        Dim xs(1) As Single
        Dim t As Single
        Dim cform As Form
        Dim dlg2 As frmCol2           ' ｸﾞﾗﾌ出力設定画面

        '    データを単位変換してから転送する

        Dim datf2(Dnmax) As Single
        For i = 0 To Dnmax
            datf2(i) = datf(i)
        Next
        datf2(28) = 10.0# * datf2(28)
        For i = 0 To 1
            For j = 3 To 9
                datf2(i * 14 + j) = kn_to_t(datf2(i * 14 + j))
            Next
        Next
        For i = 30 To 33
            datf2(i) = kn_to_t(datf2(i))
        Next

        ' The Y sizes at offsets 14 and 15 are scaled here as in col_150.
        datf2(0) = 0.1 * datf2(0)
        datf2(1) = 0.1 * datf2(1)
        datf2(14) = 0.1 * datf2(14)
        datf2(15) = 0.1 * datf2(15)
        datf2(29) = 0.1 * datf2(29)
        datf2(40) = 0.1 * datf2(40)
        datf2(41) = 0.1 * datf2(41)
        For i = 10 To 17
            datf2(datf_ind(i)) = Math.Abs(datf2(datf_ind(i)))
        Next

        '    プロットのパラメータ初期化

        For i = 0 To 1
            For j = 0 To 10
                svf2(i, j) = 0.0#
            Next j
        Next

        '    ﾊﾟﾗﾒｰﾀを変数に読み込む

        con_use = datf2(28)
        dt_s = datf2(29)
        bar_use = dati(12)
        bar_use_s = dati(13)
        con_mat = dati(14)

        datf2(6) = Math.Abs(datf2(30) - datf2(32) * datf2(34))
        datf2(20) = Math.Abs(datf2(31) - datf2(33) * datf2(35))

        Call set_bar_ft1(bar_ft, 0)

        If dati(Rn) = 0 Then
            If dati(15) = 0 Then
                datf2(14) = datf2(1)
                datf2(15) = datf2(0)
            Else
                datf2(15) = datf2(1)
            End If
            datf2(17) = datf2(3)
        End If

        Call col_dtf(datf2)
        Call col_des(datf2, resf)

        For i = 0 To 1
            For j = 0 To 3
                svf2(i, j) = datf2(Dn * i + j)
            Next
            For j = 0 To 1
                svf2(i, 4 + j) = resf(i * Rn + j)
            Next
            svf2(i, 6) = datf2(i * Dn + 5)
            svf2(i, 7) = resf(i * Rn + 2)
            svf2(i, 8) = datf2(i * Dn + 7)

            ' Method 2 passes factor x QE; every other method passes the direct QS input.
            If dati(3 + i * 6) = 2 Then
                svf2(i, 9) = datf2(36 + i) * datf2(32 + i)
            Else
                svf2(i, 9) = datf2(i * Dn + 8)
            End If

            '    断面系パラメータ

            t = 1.0#
            ' αL uses the same 1.0..1.5 clamp as col_150, with D - dt from the scaled copy; with
            ' no QL it stays 1.
            If datf2(i * Dn + 7) > UNT1 Then
                t = datf2(i * Dn + 5) / (datf2(i * Dn + 7) * 0.01 * (datf2(i * Dn + 1) - datf2(i * Dn + 2)))
                t = 4.0# / (t + 1.0#)
                If t < 1.0# Then
                    t = 1.0#
                ElseIf t > 1.5 Then
                    t = 1.5
                End If
            End If
            svf2(i, 10) = t
        Next i

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        '     形状種別の判別

        For i = 0 To 1
            svi1(MAX_QS + i) = 0
            svi1(13 + i) = 0                                    ' 選択窓disable
            ' svi1(11) and svi1(12) follow col_150's ud rules for -1 and 1; svi1(13 + i) is 1 only
            ' for method 3.
            If datf2(i * Dn) < UNT1 And datf2(i * Dn + 1) < UNT1 Or _
            datf2(i * Dn + 4) < UNT1 And datf2(i * Dn + 5) < UNT1 And _
            datf2(i * Dn + 6) < UNT1 Then
                svi1(MAX_QS + i) = -1
            Else
                If datf2(i * Dn) < 0.1 And datf2(i * Dn + 1) > 0.1 Then
                    svi1(MAX_QS + i) = 1
                End If
            End If
            If dati(i * 6 + 3) = 3 Then
                svi1(13 + i) = 1                              ' 選択窓の内容の変異を可能に
            End If
        Next

        ' 必要なDATF

        If svi1(MAX_QS) = -1 And svi1(12) = -1 Or con_use < UNT1 Then
            Call err_200("必要なデータが入力されていません", 0)
            Exit Sub
        End If

        snow_case = dati(19)

        cform = Form.ActiveForm
        dlg2 = New frmCol2
        cur_left = cform.Left
        cur_top = cform.Top
        dlg2.ShowDialog()
        dlg2.Dispose()
    End Sub

    ''' <summary>
    ''' flag 1 copies the work file to FilTmp, then rewrites every record in place after conv_sd490,
    ''' folding method codes above 2 to 1 in both directions (dati 3 and 9). Any other flag restores
    ''' the work file from FilTmp and deletes the copy.
    ''' </summary>
    Public Sub col_old_file(ByVal flag As Integer)
        Dim datf(47) As Single
        Dim dati(21) As Integer
        Dim dt As Integer
        Dim resf(41) As Single
        Dim ud(2) As Integer
        Dim title As String
        Dim kei_mat(10) As Integer

        If flag = 1 Then
            Call FileCopy(FilWrk, FilTmp)
            For dt = 1 To counter
                Call col_ref(datf, dati, resf, ud, title, kei_mat, dt)
                Call conv_sd490(kei_mat)

                If dati(3) > 2 Then
                    dati(3) = 1
                End If
                If dati(9) > 2 Then
                    dati(9) = 1
                End If

                Call col_170(datf, dati, resf, ud, title, kei_mat, dt, 1)
            Next
        Else
            System.IO.File.Delete(FilWrk)
            Call FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        End If
    End Sub
End Module
