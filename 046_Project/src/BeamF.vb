' Checks the cutoff and continuous end bars of reinforced-concrete beams and keeps those checks as
' fixed-length records in the work file FilWrk. beam_150 validates one record's inputs (datf,
' dati, kei_mat) and fills the result arrays resf and resi. beam_170 and beam_ref write and read
' record n at byte (n-1)*datsize+1. beam_dsp builds screen strings from the results, beam_180 and
' beam_181 lay records out on printed or PDF pages, and beam_190/beam_191 and beam_200/beam_201
' export to and import from XML. The helpers bar_dtf, bar_pitch, get_c, get_w and get_ks read
' module fields (bar_use, bar_use_s, dt_s, gbar, ybar) that beam_150 sets first, so they are only
' meaningful when called from inside it.
Option Strict Off
Option Explicit On

Public Module BeamF

    Public frmMain As frmBeamF
    ''' <summary>
    ''' Per-material table that set_bar_ft1 rebuilds on every beam_150 call. Row 0 to 3 is the
    ''' material index taken from kei_mat, and column 1 supplies the bar stress lt used in all bond
    ''' and yield formulas.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    Public kei_ft(9, 2) As Single
    ''' <summary>
    ''' Per-bar areas in the same index order as bar_d_c (0 = D10 … 10 = D41). beam_150 multiplies
    ''' them by 100 to get ast, and get_w does the same for stirrup area.
    ''' </summary>
    Public bar_at(11) As Single
    ''' <summary>
    ''' Set to 21 by ext_def, then overwritten with ten times datf(10) in beam_150 just before
    ''' con_fa is called.
    ''' </summary>
    Public con_use As Single
    ''' <summary>
    ''' Dn, Sn, Rn and Rni are the upper bounds of datf, dati, resf and resi (14, 24, 59, 19). They
    ''' are also used as plain index numbers elsewhere (resf(Dn) is resf(14), ybar(3) = Rni is 19),
    ''' so changing one moves those indices and the file layout too.
    ''' </summary>
    Public Const Dn As Integer = 14
    Public Const Sn As Integer = 24
    Public Const Rn As Integer = 59
    Public Const Rni As Integer = 19
    ''' <summary>
    ''' Cover thickness, copied from datf(9) by beam_150; bar_dtf and bar_pitch read it from here
    ''' rather than from datf.
    ''' </summary>
    Public dt_s As Single
    ''' <summary>
    ''' Index of the main bar size (dati(16)) into bar_d_c, bar_at, gbar and ybar.
    ''' </summary>
    Public bar_use As Integer
    ''' <summary>
    ''' Index of the stirrup size (dati(17)); values above 10 select the high-strength bar whose
    ''' data comes from hi_bar_data and hi_bar_name instead of the tables.
    ''' </summary>
    Public bar_use_s As Integer
    ''' <summary>
    ''' Index 23 of resf, holding 0.8 times fa, and also the last slot of m_dsp and of the print
    ''' string array.
    ''' </summary>
    Public Const MAX_RESF As Integer = 23
    Public Const MAX_DISP As Integer = 59
    ''' <summary>
    ''' Record length in bytes. What beam_170 writes after the title adds up to 424 bytes (17
    ''' Singles, 27 Shorts, 60 Singles, 20 Shorts, 11 Shorts), which leaves 51 of the 475 for what
    ''' title_fil writes. Any change to a loop bound in beam_170/beam_ref changes this layout and
    ''' breaks existing files.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 475
    Private Const DATA_BYTE As Integer = 475
    Public kei(9) As String
    Public at_n(11) As String
    ''' <summary>
    ''' Material names, indexed by the values stored in kei_mat (0 to 3).
    ''' </summary>
    Public bar_m_c(3) As String
    ''' <summary>
    ''' Bar size names, indexed by dati(16) and dati(17) when these are 10 or less.
    ''' </summary>
    Public bar_d_c(11) As String
    ''' <summary>
    ''' Concrete type from dati(15): 0 prints as "Fc", any other value as "Lc".
    ''' </summary>
    Public con_mat As Integer
    Public con_g As Single
    ''' <summary>
    ''' Transfer buffer for load_mat1: kei_mat(0..10) is copied in before frmMat1 opens and copied
    ''' back only on OK.
    ''' </summary>
    Public svi1(13) As Integer
    Public svf1(11) As Single
    ''' <summary>
    ''' Size tables indexed like bar_d_c, refilled on every beam_150 call. ybar supplies the bar
    ''' size d used in the ld and K formulas, and gbar the size used for cover and layer offsets.
    ''' </summary>
    Public gbar(10) As Integer
    Public ybar(10) As Integer
    ''' <summary>
    ''' Display strings filled by beam_dsp; slots 0 to 12 belong to the damage-control check and 13
    ''' to 23 to the safety check.
    ''' </summary>
    Public m_dsp(23) As String

    <STAThread()> _
    Sub Main()
        ' The main form is created only when get_user_info returns True; otherwise the program
        ' ends before any window exists.
        If get_user_info() = False Then
            Application.Exit()
            Exit Sub
        End If
        Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New frmBeamF)

    End Sub

    ''' <summary>
    ''' Fills the name and area tables and resets counters, file names and form sizes before
    ''' get_file_name runs. beam_170 and beam_ref compute byte offsets from datsize, so this must
    ''' run before any record is read or written.
    ''' </summary>
    Sub ext_def()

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

        ' con_use and con_g are only starting values here; beam_150 recomputes con_use from the
        ' record's concrete input.
        con_use = 21.0
        con_g = 24.0
        con_mat = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' Both sizes are 475 bytes; record n starts at byte (n-1)*475+1, so record 3 starts at
        ' 951.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 102
        pr_yw = 16
        MainFormWidth = 644
        MainFormHeight = 500
        Call get_file_name()

    End Sub

    ''' <summary>
    ''' Returns 1 after filling resf(0..59) and resi(0..19), or 0 when any input check fails. An
    ''' early Exit Function leaves the return value at its Integer default of 0. Inputs by index:
    ''' datf(0) B, datf(1) D, datf(2)/datf(4) end ML/ME, datf(3) center ML, datf(5) span in m,
    ''' datf(6) direct cutoff length, datf(9) cover, datf(10) concrete strength, datf(11) My factor.
    ''' dati(0..5) and dati(6..11) are the end and center bar and stirrup counts and pitches,
    ''' dati(13) the cutoff-length mode, dati(15) concrete type, dati(16)/dati(17) bar sizes,
    ''' dati(18)/dati(19) the two check switches.
    ''' </summary>
    Function beam_150(ByRef datf() As Single, ByRef dati() As Integer, _
                         ByRef resf() As Single, ByRef resi() As Integer, _
                         ByVal kei_mat() As Integer) As Integer
        Dim xt(1) As Single
        Dim i As Integer

        Dim lt As Single
        Dim pg As Single
        Dim ln_ As Single
        Dim dt As Single
        Dim Cbf, Dbf, dtf As Single
        Dim l_s, m_s, n_s As Single
        Dim ynd As Single
        Dim v_cut As Single
        Dim loff As Single
        Dim ast As Single
        Dim sig_s As Single
        Dim Lb As Single
        Dim tau_a As Single
        Dim my_l As Single
        Dim c_off As Single
        Dim Mys As Single

        Dim ans As Integer
        Dim j As Integer

        ans = 0

        ' Beam width and depth must each be at least 10 before any geometry is derived from them.
        If datf(0) < 10 Or datf(1) < 10 Then
            err_400("B", "D")
            Exit Function
        End If

        If datf(10) < 0.001 Then
            err_300("コンクリート強度")
            Exit Function
        End If

        If datf(5) < 0.001 Then
            err_300("内のり長さ")
            Exit Function
        End If

        ' The first-layer top and bottom counts at both the end (dati(0), dati(2)) and the center
        ' (dati(6), dati(8)) must be nonzero. dati(0)+dati(1) is used as a divisor later, so this
        ' check keeps that sum above zero.
        If dati(0) = 0 Or dati(2) = 0 _
        Or dati(6) = 0 Or dati(8) = 0 Then
            err_300("主筋本数")
            Exit Function
        End If

        ' At least two stirrup legs are required at both the end and the center; get_w uses the
        ' end count dati(4) directly.
        If dati(4) < 2 Or dati(10) < 2 Then
            err_300("スタラップ本数")
            Exit Function
        End If

        ' The end stirrup pitch is the divisor in get_w, so zero is rejected here.
        If dati(5) = 0 Then
            err_300("スタラップ間隔")
            Exit Function
        End If

        ' dati(13) = 0 means the cutoff length is typed in as datf(6) instead of being computed as
        ' L/4+15d.
        If dati(13) = 0 And datf(6) < 0.001 Then
            err_300("端部カットオフ筋の長さ")
            Exit Function
        End If

        ' At least one of the damage-control check (dati(18)) and the safety check (dati(19)) must
        ' be switched on.
        If dati(18) + dati(Rni) = 0 Then
            err_200("「損傷制御」または「安全性の確保」のいずれかを選択してください", 0)
            Exit Function
        End If

        ' The damage-control check needs an end ME of at least 0.1.
        If dati(18) = 1 Then
            If datf(4) < 0.1 Then
                err_300("ME")
                Exit Function
            End If
        End If

        ' The safety check needs an My factor of at least 0.99; values up to 1 leave My unscaled
        ' later.
        If dati(Rni) = 1 Then
            If datf(11) < 0.99 Then
                err_300("Myの割増率")
                Exit Function
            End If
        End If

        ' Results are cleared only after validation, so a record that fails a check keeps its
        ' previous resf and resi untouched.
        For j = 0 To 59
            resf(j) = 0
        Next
        For j = 0 To Rni
            resi(j) = 0
        Next

        ' Dn (14) and Rni (19) serve here only as their numeric values.
        gbar(0) = 11
        gbar(1) = Dn
        gbar(2) = 18
        gbar(3) = 21
        gbar(4) = 25
        gbar(5) = 28
        gbar(6) = 33
        gbar(7) = 36
        gbar(8) = 40
        gbar(9) = 43
        gbar(10) = 47
        ybar(0) = 10
        ybar(1) = 13
        ybar(2) = 16
        ybar(3) = Rni
        ybar(4) = 22
        ybar(5) = 25
        ybar(6) = 29
        ybar(7) = 32
        ybar(8) = 35
        ybar(9) = 38
        ybar(10) = 41

        ' set_bar_ft1 fills bar_ft first, then rows 0 to 3 and columns 0 to 1 are scaled by 0.1 in
        ' place. lt reads column 1 of the row that kei_mat(bar_use) selects.
        set_bar_ft1(bar_ft, 0)
        For j = 0 To 3
            For i = 0 To 1
                bar_ft(j, i) = 0.1 * bar_ft(j, i)
            Next
        Next

        ' These module fields must be set before bar_dtf, bar_pitch, get_c, get_w and get_ks run
        ' below, since those helpers read them rather than parameters.
        dt_s = datf(9)
        bar_use = dati(16)
        bar_use_s = dati(17)

        con_use = 10.0 * datf(10)
        con_mat = dati(15)
        ' con_fa fills xt; only xt(1) is used, scaled by 0.1 into fa.
        con_fa(xt, 1)

        resf(22) = 0.1 * xt(1)      'コンクリートの短期fa
        ' For example fa = 1.5 gives 1.2 here; all damage-control bond stresses are compared
        ' against this value.
        resf(MAX_RESF) = 0.8 * resf(22)

        '*************************************
        lt = bar_ft(kei_mat(bar_use), 1)
        ' Span in metres times 1000; for example 6.0 gives pg = 6000.
        pg = 1000.0 * datf(5)
        ' resi(0) = 1 when the end top first layer has more bars than the center, meaning some
        ' first-layer bars are cut off.
        If dati(0) > dati(6) Then resi(0) = 1
        ' resi(1): -1 = no second layer at the end, 1 = the end second layer has more bars than
        ' the center (cutoff bars exist). resi(2) = 1 when second-layer bars continue to the
        ' center. For example end 2 / center 2 gives resi(1)=0, resi(2)=1; end 3 / center 2 gives
        ' 1 and 1; end 2 / center 0 gives 1 and 0; end 1 / center 2 leaves both 0.
        If dati(1) = 0 Then
            resi(1) = -1
        ElseIf dati(1) = dati(7) Then
            resi(2) = 1
        ElseIf dati(1) > dati(7) Then
            resi(1) = 1
            If dati(7) <> 0 Then resi(2) = 1
        End If

        ' Stirrup size from the high-strength bar data when its index is above 10, otherwise from
        ' gbar.
        If bar_use_s > 10 Then
            ln_ = hi_bar_data(0)
        Else
            ln_ = gbar(bar_use_s)
        End If

        ' Temporary value (cover plus stirrup) that get_c reads as dmin at resf(31) and resf(34);
        ' it is replaced with the plain cover at the end.
        resf(0) = dt_s + ln_
        ' bar_dtf returns the depth from the top face to the first layer (Cbf), the second layer
        ' (Dbf) and their bar-count weighted centroid (dt). Subtracting these from D gives
        ' effective depths, and 0.875 times each is the lever arm. For example D = 700 and Cbf =
        ' 63.5 give 636.5 and l_s = 556.9.
        bar_dtf(dati(0), dati(1), dt, Cbf, Dbf)
        Cbf = datf(1) - Cbf     '内側
        l_s = 0.875 * Cbf
        Dbf = datf(1) - Dbf     '内側
        m_s = 0.875 * Dbf
        dtf = datf(1) - dt      '内側
        n_s = 0.875 * dtf

        ' Nothing of this record is kept after this exit; resi(14) stays 0, so display and print
        ' skip the record.
        If Cbf < 0.001 Or Dbf < 0.001 Then
            err_200("端部の有効せいが確保できません", 0)
            Exit Function
        End If

        ' Clear gap between bars of each layer across width B; a negative value means the bars do
        ' not fit. resf(6) is computed only when a second layer exists and otherwise stays 0 from
        ' the clearing loop.
        resf(5) = bar_pitch(datf(0), dati(0))

        If resi(1) <> -1 Then
            resf(6) = bar_pitch(datf(0), dati(1))
        End If
        If resf(5) < -0.001 Or resf(6) < -0.001 Then
            err_200("端部の鉄筋間隔が確保できません", 0)
            Exit Function
        End If

        ynd = ybar(bar_use)

        ' End design moment as the sum of the absolute end ML and ME.
        v_cut = Math.Abs(datf(2)) + Math.Abs(datf(4))
        ' For example pg = 6000 and d = 22 give loff = 1500 + 330 = 1830.
        If dati(13) = 0 Then
            loff = datf(6)
        Else
            loff = pg / 4 + 15 * ynd
        End If
        ' Total end top steel of both layers; for example 4+2 bars of area 3.87 give 6 × 387 =
        ' 2322.
        ast = (dati(0) + dati(1)) * bar_at(bar_use) * 100

        ' Bar stress of the end bars from v_cut over lever arm times ast, then bond stress over
        ' the anchorage length loff - dtf as σ·d/(4·length). Both layers use the same total ast
        ' and differ only in the lever arm. For example v_cut = 300, m_s = 551, ast = 2322 give
        ' sig_s ≈ 234.5; with d = 22, loff = 1830 and dtf = 630, Lb ≈ 234.5·22/4800 ≈ 1.07.
        If resi(1) = 1 Then
            sig_s = 1000000 * v_cut / (m_s * ast)
            Lb = sig_s * ynd / (4 * (loff - dtf))
            resf(10) = sig_s
            resf(12) = Lb
        End If

        If resi(0) = 1 Then
            sig_s = 1000000 * v_cut / (l_s * ast)
            Lb = sig_s * ynd / (4 * (loff - dtf))
            resf(9) = sig_s
            resf(11) = Lb
        End If
        resf(8) = loff

        ' Moment the continuous center top bars (dati(6), dati(7)) can carry at stress lt, in the
        ' same scale as v_cut: count × area × 100 × lt × lever arm × 1e-6.
        tau_a = 0
        tau_a = 0.0001 * dati(6) * bar_at(bar_use) * lt * l_s
        tau_a = tau_a + 0.0001 * dati(7) * bar_at(bar_use) * lt * m_s
        ' Only when the continuous bars cannot carry the full end moment is a cutoff point found.
        ' The end moment falls linearly to zero at my_l, split by the end and center moments, and
        ' c_off is where it has dropped to tau_a. For example pg = 6000, v_cut = 300, center ML =
        ' 150 give my_l = 2000; tau_a = 200 gives c_off ≈ 666.7. Otherwise resf(14) stays 0.
        If tau_a > 0.1 And v_cut > tau_a Then
            my_l = pg / 2
            my_l = my_l * v_cut / (v_cut + datf(3))
            c_off = my_l - my_l * tau_a / v_cut
            resf(Dn) = c_off
        End If
        resf(13) = tau_a
        ' Required cutoff-bar length is the cutoff point plus the first-layer effective depth.
        ' resf(16) is the anchorage length used for the continuous bars: with c_off 666.7, pg 6000
        ' and Cbf 630 it is 2981.7, and resf(18) is the bond stress over 2981.7 - 630.
        resf(15) = resf(Dn) + Cbf
        resf(16) = (pg - resf(Dn) + Cbf) / 2
        resf(17) = lt
        resf(18) = lt * ynd / (4 * (resf(16) - Cbf))

        ' Same continuous-bar length and bond stress for the second layer, measured with its own
        ' effective depth Dbf.
        If resi(2) = 1 Then
            resf(Rni) = (pg - resf(Dn) + Dbf) / 2
            resf(20) = lt
            resf(21) = lt * ynd / (4 * (resf(Rni) - Dbf))
        End If

        ' Safety check per layer: C is the smallest of bar gap, 3× (cover + stirrup) and 5d; W
        ' comes from the end stirrups; K is derived from both.
        resf(31) = get_c(resf(5), resf(0))
        resf(32) = get_w(dati(4), dati(5), dati(0))
        resf(33) = get_ks(resf(31), resf(32))

        If resi(1) <> -1 Then
            resf(34) = get_c(resf(6), resf(0))
            resf(35) = get_w(dati(4), dati(5), dati(1))
            resf(36) = get_ks(resf(34), resf(35))
        End If

        ' fb uses the raw strength datf(10), not con_use; for example 21 gives 0.8 × 1.425 = 1.14,
        ' and the second layer gets 0.6 × that, 0.684.
        resf(37) = 0.8 * (0.9 + datf(10) / 40)
        resf(38) = 0.6 * resf(37)

        ' These bond stresses use the stress lt instead of sig_s, over the same anchorage length
        ' loff - dtf as above.
        If resi(1) = 1 Then resf(40) = lt * ynd / (4 * (loff - dtf))
        If resi(0) = 1 Then resf(39) = lt * ynd / (4 * (loff - dtf))

        ' Allowable bond stress per layer as K times fb; resf(36) is 0 when there is no second
        ' layer, so resf(42) is 0 too.
        resf(41) = resf(33) * resf(37)
        resf(42) = resf(36) * resf(38)

        ' My of the end top bars at 0.9 × effective depth, scaled to the v_cut units. datf(11)
        ' scales it only when above 1, so factors between 0.99 and 1 have no effect.
        Mys = 0.9 * ast * lt * dtf
        resf(43) = 0.000001 * Mys
        If datf(11) > 1 Then resf(43) = datf(11) * resf(43)

        ' Bottom My is the top My scaled by the end bottom to end top bar-count ratio; 4 top and 3
        ' bottom bars give 0.75 × resf(43).
        resf(44) = resf(43) * (dati(2) + dati(3)) / (dati(0) + dati(1))

        resf(45) = resf(13)
        ' Here the zero-moment point divides the span in the ratio of top to bottom My, and there
        ' is no check that tau_a is below My. With pg 6000, My 400 and 300, my_l ≈ 3428.6; tau_a
        ' 200 gives resf(46) ≈ 1714.3, and it goes negative if tau_a exceeds resf(43).
        If resf(45) > 0.1 Then
            my_l = pg * resf(43) / (resf(43) + resf(44))
            c_off = my_l - my_l * resf(45) / resf(43)
            resf(46) = c_off
        End If

        resf(47) = resf(46) + Cbf
        ' The continuous-bar length for the safety check reuses resf(16), which is based on the
        ' damage-control cutoff point resf(14), not on resf(46).
        resf(48) = resf(16)
        resf(49) = lt * ynd / (4 * (resf(48) - Cbf))

        If resi(2) = 1 Then
            resf(50) = resf(Rni)
            resf(51) = lt * ynd / (4 * (resf(50) - Dbf))
        End If

        ' resf(0) goes back to the plain cover once get_c has used the cover-plus-stirrup value;
        ' resf(1..3) hold the effective depths for printing.
        resf(0) = dt_s
        resf(1) = Cbf
        resf(2) = Dbf
        resf(3) = dtf

        ' resi(14) = 1 marks a completed calculation; beam_dsp, beam_180 and beam_191 read it as
        ' resi(Dn) and skip records without it.
        resi(14) = 1
        ans = 1
        beam_150 = ans

    End Function

    ''' <summary>
    ''' Depths from the top face to the bar centers. d1 is cover + stirrup + half a main bar; d2
    ''' adds the larger of 1.5d and 31.25 plus one main bar; dt is their count-weighted mean. For
    ''' example cover 40, stirrup 11, main gbar 25 and ybar 22 give d1 = 63.5 and d2 = 63.5 + 33 +
    ''' 25 = 121.5; with 4 and 2 bars, dt = (254 + 243)/6 ≈ 82.8.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, _
                        ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        Dim ln_ As Single

        If bar_use_s > 10 Then
            ln_ = hi_bar_data(0)
        Else
            ln_ = gbar(bar_use_s)
        End If

        d1 = dt_s + ln_ + 0.5 * gbar(bar_use)
        d2 = 1.5 * ybar(bar_use)
        If d2 < 31.25 Then d2 = 31.25
        d2 = d1 + d2 + gbar(bar_use)
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If

    End Sub

    ''' <summary>
    ''' Clear spacing of n bars across width b after taking off cover, stirrup and half a bar at
    ''' each side (dt). One bar leaves b - 2dt. More bars share b - 2dt over n - 1 gaps less one bar
    ''' size: b = 400, dt = 63.5, n = 4 and ybar 22 give 91 - 22 = 69. Callers pass only n of 1 or
    ''' more.
    ''' </summary>
    Private Function bar_pitch(ByVal b As Single, ByVal n As Integer) As Single
        Dim gap As Single
        Dim dt As Single
        Dim dbar As Single
        Dim ln_ As Single

        dbar = gbar(bar_use)

        If bar_use_s > 10 Then
            ln_ = hi_bar_data(0)
        Else
            ln_ = gbar(bar_use_s)
        End If

        dt = dt_s + ln_ + 0.5 * dbar
        If n = 1 Then
            gap = b - dt - dt_s - ln_ - 0.5 * dbar
        Else
            gap = (b - 2 * dt) / (n - 1)
            gap = gap - ybar(bar_use)
        End If
        bar_pitch = gap
    End Function

    ''' <summary>
    ''' Smallest of the bar gap, 3 × dmin and 5d; for example gap 69, dmin 51 (→153) and d = 22
    ''' (→110) give 69.
    ''' </summary>
    Private Function get_c(ByVal gap As Single, ByVal dmin As Single) As Single
        Dim ans As Single
        Dim m As Single
        Dim cmin As Single

        m = 3 * dmin
        cmin = 5 * ybar(bar_use)

        ans = gap

        If m < ans Then ans = m
        If cmin < ans Then ans = cmin
        get_c = ans
    End Function

    ''' <summary>
    ''' Stirrup term 80 × legs × stirrup area × 100 / (pitch × bars), capped at 2.5d. For example 2
    ''' legs of area 0.71 at pitch 100 with 4 bars give 11360/400 = 28.4, below the cap of 55 for d
    ''' = 22.
    ''' </summary>
    Private Function get_w(ByVal ns As Integer, _
                           ByVal pitch As Integer, _
                           ByVal nm As Integer) As Single
        Dim ans As Single
        Dim ast As Single
        Dim ymax As Single

        If bar_use_s > 10 Then
            ast = hi_bar_data(1)
        Else
            ast = bar_at(bar_use_s)
        End If

        ans = 80 * ns * ast * 100 / (pitch * nm)
        ymax = 2.5 * ybar(bar_use)
        If ans < ymax Then
            get_w = ans
        Else
            get_w = ymax
        End If
    End Function

    ''' <summary>
    ''' K from C alone, 0.3·c/d + 0.4, capped at 2.5.
    ''' </summary>
    Private Function get_kl(ByVal c As Single) As Single
        Dim ans As Single

        ans = 0.3 * c / ybar(bar_use) + 0.4
        If ans > 2.5 Then ans = 2.5
        get_kl = ans
    End Function

    ''' <summary>
    ''' K = 0.3·(C + W)/d + 0.4, capped at 2.5; C = 69, W = 28.4 and d = 22 give 0.3 × 4.43 + 0.4 ≈
    ''' 1.73.
    ''' </summary>
    Private Function get_ks(ByVal c As Single, ByVal w As Single) As Single
        Dim ans As Single

        ans = 0.3 * (c + w) / ybar(bar_use) + 0.4
        If ans > 2.5 Then ans = 2.5
        get_ks = ans

    End Function

    ''' <summary>
    ''' Length as stress × area divided by K, fb and phi.
    ''' </summary>
    Private Function get_ldb(ByVal st As Single, ByVal at As Single, ByVal k As Single, _
                             ByVal fb As Single, ByVal phi As Single) As Single
        Dim ans As Single
        ans = st * at / (k * fb * phi)
        get_ldb = ans
    End Function

    ''' <summary>
    ''' Writes record n to FilWrk, first recalculating it with beam_150 unless flag is nonzero; a
    ''' failed calculation returns 0 and writes nothing. The arrays are reference types, so results
    ''' beam_150 writes into resf and resi are the ones saved and are also seen by the caller.
    ''' </summary>
    Public Function beam_170(ByVal datf() As Single, _
                               ByVal dati() As Integer, _
                               ByVal resf() As Single, _
                               ByVal resi() As Integer, _
                               ByVal title As String, _
                               ByVal kei_mat() As Integer, _
                               ByVal n As Integer, _
                               Optional ByVal flag As Integer = 0) As Integer
        Dim i As Integer
        Dim n1 As Single = 0

        If flag = 0 Then
            If beam_150(datf, dati, resf, resi, kei_mat) = 0 Then
                beam_170 = 0
                Exit Function
            End If
        End If

        ' File number 1 is used; it must not already be open elsewhere while this runs.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        ' title_fil gets the 1-based start byte of record n; the FilePut calls below carry no
        ' position, so they continue from wherever title_fil leaves the file.
        Call title_fil(title, 0, (n - 1) * datsize + 1)

        ' Cover and concrete strength are written ahead of the datf block as well as inside it;
        ' beam_ref restores them from these leading copies.
        FilePut(1, datf(9))
        FilePut(1, datf(10))

        For i = 0 To Dn
            FilePut(1, datf(i))
        Next

        Dim st As Short

        ' Bar size indices are written as 16-bit values ahead of the dati block, stirrup first;
        ' beam_ref reads them back in the same order.
        st = dati(17)       'スタラップの径
        FilePut(1, st)
        st = dati(16)
        FilePut(1, st)

        For i = 0 To Sn
            st = dati(i)
            FilePut(1, st)
        Next

        For i = 0 To Rn
            FilePut(1, resf(i))
        Next

        For i = 0 To Rni
            st = resi(i)
            FilePut(1, st)
        Next

        ' kei_mat(0..10) is saved with each record, so every record keeps its own bar material
        ' choice.
        For i = 0 To 10
            st = kei_mat(i)
            FilePut(1, st)
        Next

        FileClose(1)

        beam_170 = 1
    End Function

    ''' <summary>
    ''' Reads record n back in exactly the order beam_170 writes it and returns 1; file errors are
    ''' not caught here and reach the caller.
    ''' </summary>
    Public Function beam_ref(ByRef datf() As Single, _
                               ByRef dati() As Integer, _
                               ByRef resf() As Single, _
                               ByRef resi() As Integer, _
                               ByRef title As String, _
                               ByRef kei_mat() As Integer, _
                               ByVal n As Integer) As Integer
        Dim sq As Short

        Dim s_dt As Single = 0
        Dim s_Fc As Single = 0
        Dim ans As Integer
        Dim k As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Call title_fil(title, 1, (n - 1) * datsize + 1)

        FileGet(1, s_dt)            'イルミで読み込んだ時追加
        FileGet(1, s_Fc)            'イルミで読み込んだ時追加

        ' datf(9) and datf(10) from this block are overwritten below by the leading copies.
        For k = 0 To Dn
            FileGet(1, datf(k))
        Next

        Dim st As Short
        Dim sdt As Short
        Dim sFc As Short

        ' sdt is the stirrup size and sFc the main bar size, matching the order beam_170 writes
        ' dati(17) then dati(16).
        FileGet(1, sdt)
        FileGet(1, sFc)

        For k = 0 To Sn
            FileGet(1, st)
            dati(k) = st
        Next

        ' Leading copies win over the values inside the datf and dati blocks.
        datf(9) = s_dt
        datf(10) = s_Fc
        dati(17) = sdt
        dati(16) = sFc

        For k = 0 To Rn
            FileGet(1, resf(k))
        Next


        For k = 0 To Rni
            FileGet(1, sq)
            resi(k) = sq
        Next


        For k = 0 To 10
            FileGet(1, st)
            kei_mat(k) = st
        Next

        FileClose(1)

        ans = 1

        beam_ref = ans

    End Function

    ''' <summary>
    ''' Defaults for a new record: cover 40, strength 21, My factor 1.1, two stirrup legs at end and
    ''' center, cutoff length by L/4+15d, main bar D22 (index 4) and the safety check on. These pass
    ''' the stirrup and My-factor checks in beam_150. kei_mat is left unchanged.
    ''' </summary>
    Sub beam_init(ByRef datf() As Single, _
                   ByRef dati() As Integer, _
                   ByRef resf() As Single, _
                   ByRef resi() As Integer, _
                   ByRef title As String, _
                   ByRef kei_mat() As Integer)
        Dim i As Integer

        For i = 0 To Dn
            datf(i) = 0
        Next
        datf(9) = 40
        datf(10) = 21
        datf(11) = 1.1

        For i = 0 To Sn
            If i = 4 Or i = 10 Then
                dati(i) = 2
            Else
                dati(i) = 0
            End If
        Next
        dati(13) = 1
        dati(16) = 4
        dati(Rni) = 1

        For i = 0 To Rn
            resf(i) = 0
        Next

        For i = 0 To Rni
            resi(i) = 0
        Next

        title = ""
    End Sub

    ''' <summary>
    ''' Fills m_dsp with values and "a &lt; b" comparisons and sets dsp_flag(i) = 1 where the first
    ''' value is not smaller. Equal values take the "&gt;" branch and are flagged. m_dsp has 24
    ''' slots, so max_dsp must not exceed 23, and dsp_flag must be at least that long.
    ''' </summary>
    Sub beam_dsp(ByVal dati() As Integer, _
                  ByVal resf() As Single, _
                  ByVal resi() As Integer, _
                  ByRef dsp_flag() As Integer, _
                  ByVal max_dsp As Integer)
        Dim i As Integer
        Dim str1 As String
        Dim str2 As String

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        ' Uncalculated records (resi(14) = 0) leave every slot empty and unflagged.
        If resi(Dn) = 0 Then Return

        ' Damage-control slots: 0-2 first-layer cutoff (stress, τ vs 0.8fa, required vs given
        ' length), 3-5 first-layer continuous, 6-8 second-layer cutoff, 9-11 second-layer
        ' continuous, 12 cutoff point.
        If dati(18) = 1 Then
            If resi(0) = 1 Then
                num_out_00(resf(9), m_dsp(0))
                num_out_22(resf(11), str1)
                num_out_22(resf(MAX_RESF), str2)
                If resf(11) < resf(MAX_RESF) Then
                    m_dsp(1) = str1 + " < " + str2
                Else
                    m_dsp(1) = str1 + " > " + str2
                    dsp_flag(1) = 1
                End If
                num_out_00(resf(15), str1)
                num_out_00(resf(8), str2)
                If resf(15) < resf(8) Then
                    m_dsp(2) = str1 + " < " + str2
                Else
                    m_dsp(2) = str1 + " > " + str2
                    dsp_flag(2) = 1
                End If
            End If

            ' Continuous first-layer values are shown whether or not first-layer cutoff bars
            ' exist.
            num_out_00(resf(17), m_dsp(3))
            num_out_00(resf(16), m_dsp(4))
            num_out_22(resf(18), str1)
            num_out_22(resf(MAX_RESF), str2)
            If resf(18) < resf(MAX_RESF) Then
                m_dsp(5) = str1 + " < " + str2
            Else
                m_dsp(5) = str1 + " > " + str2
                dsp_flag(5) = 1
            End If

            If resi(1) = 1 Then
                num_out_00(resf(10), m_dsp(6))
                num_out_22(resf(12), str1)
                num_out_22(resf(MAX_RESF), str2)
                If resf(12) < resf(MAX_RESF) Then
                    m_dsp(7) = str1 + " < " + str2
                Else
                    m_dsp(7) = str1 + " > " + str2
                    dsp_flag(7) = 1
                End If
                num_out_00(resf(15), str1)
                num_out_00(resf(8), str2)
                If resf(15) < resf(8) Then
                    m_dsp(8) = str1 + " < " + str2
                Else
                    m_dsp(8) = str1 + " > " + str2
                    dsp_flag(8) = 1
                End If
            End If

            If resi(2) = 1 Then
                num_out_00(resf(20), m_dsp(9))
                num_out_00(resf(Rni), m_dsp(10))
                num_out_22(resf(21), str1)
                num_out_22(resf(MAX_RESF), str2)
                If resf(21) < resf(MAX_RESF) Then
                    m_dsp(11) = str1 + " < " + str2
                Else
                    m_dsp(11) = str1 + " > " + str2
                    dsp_flag(11) = 1
                End If
            End If

            num_out_00(resf(Dn), m_dsp(12))

        End If

        ' Safety slots: 13 and 18 are K per layer, 14-15 first-layer cutoff, 16-17 first-layer
        ' continuous, 19-20 second-layer cutoff, 21-22 second-layer continuous, 23 cutoff point.
        ' Slots 14, 19 and 23 are written as Dn, Rni and MAX_RESF.
        If dati(Rni) = 1 Then

            num_out_22(resf(33), m_dsp(13))
            If resi(1) <> -1 Then
                num_out_22(resf(36), m_dsp(18))
            End If

            If resi(0) = 1 Then
                num_out_22(resf(39), str1)
                num_out_22(resf(41), str2)
                If resf(39) < resf(41) Then
                    m_dsp(Dn) = str1 + " < " + str2
                Else
                    m_dsp(Dn) = str1 + " > " + str2
                    dsp_flag(Dn) = 1
                End If
                ' Both layers compare the same required length resf(47) with the given cutoff
                ' length resf(8).
                num_out_00(resf(47), str1)
                num_out_00(resf(8), str2)
                If resf(47) < resf(8) Then
                    m_dsp(15) = str1 + " < " + str2
                Else
                    m_dsp(15) = str1 + " > " + str2
                    dsp_flag(15) = 1
                End If
            End If

            num_out_00(resf(48), m_dsp(16))
            num_out_22(resf(49), str1)
            num_out_22(resf(41), str2)
            If resf(49) < resf(41) Then
                m_dsp(17) = str1 + " < " + str2
            Else
                m_dsp(17) = str1 + " > " + str2
                dsp_flag(17) = 1
            End If

            If resi(1) = 1 Then
                num_out_22(resf(40), str1)
                num_out_22(resf(42), str2)
                If resf(40) < resf(42) Then
                    m_dsp(Rni) = str1 + " < " + str2
                Else
                    m_dsp(Rni) = str1 + " > " + str2
                    dsp_flag(Rni) = 1
                End If
                num_out_00(resf(47), str1)
                num_out_00(resf(8), str2)
                If resf(47) < resf(8) Then
                    m_dsp(20) = str1 + " < " + str2
                Else
                    m_dsp(20) = str1 + " > " + str2
                    dsp_flag(20) = 1
                End If
            End If

            If resi(2) = 1 Then
                num_out_00(resf(50), m_dsp(21))
                num_out_22(resf(51), str1)
                num_out_22(resf(42), str2)
                If resf(51) < resf(42) Then
                    m_dsp(22) = str1 + " < " + str2
                Else
                    m_dsp(22) = str1 + " > " + str2
                    dsp_flag(22) = 1
                End If
            End If

            num_out_00(resf(46), m_dsp(MAX_RESF))
        End If

    End Sub

    ''' <summary>
    ''' Returns ld and l on two lines, with l shown as "0" and flag 0 when l is 0.1 or less.
    ''' </summary>
    Private Sub get_ld_str(ByVal ld As Single, ByVal l As Single, _
                           ByRef str_ld As String, ByRef flag As Integer)
        Dim str_l As String

        num_out_00(ld, str_ld)
        If l > 0.1 Then
            num_out_00(l, str_l)
            flag = 1
        Else
            str_l = "0"
            flag = 0
        End If
        str_ld = str_ld + vbLf + str_l

    End Sub

    ''' <summary>
    ''' Prints one page starting at record pr_data_count on page pr_page_count. It returns the
    ''' record that starts the next page, or 0 when all records are done or a read fails. A page
    ''' holds pr_yn rows in one column, or two columns when pr_xn is above 1. g is Nothing when
    ''' drawing to PDF.
    ''' </summary>
    Function beam_180(ByVal g As Graphics) As Integer
        Dim ans As Integer
        Dim i As Integer, j As Integer

        Dim datf(14) As Single
        Dim dati(24) As Integer
        Dim resf(59) As Single
        Dim resi(19) As Integer

        Dim page As Integer
        Dim p_count As Integer
        Dim p_flag As Integer
        Dim pr_col, pr_row As Integer
        Dim kei_mat(10) As Integer
        Dim title As String

        page = pr_page_count
        p_count = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, page)

        If page = 1 Then Call pr_caption_print(g)

        pr_col = 0
        pr_row = 0
        ' j is the last record to print: the record count, or the highest record marked in onoff
        ' when only selected records are printed.
        If pr_some_data = 0 Then
            j = counter
        Else
            j = 0
            For i = 1 To counter
                If onoff(i) = 1 Then j = i
            Next
        End If

        For i = p_count To j
            p_flag = 1
            If pr_some_data = 1 Then p_flag = onoff(i)
            If p_flag = 0 Then Continue For

            If beam_ref(datf, dati, resf, resi, title, kei_mat, i) > 0 Then
                ' Uncalculated records are skipped without using a row.
                If resi(Dn) = 0 Then Continue For
                Call beam_181(g, datf, dati, resf, resi, title, kei_mat)
                pr_row = pr_row + 1
                ' No break is taken at record j, so filling the last row there returns 0
                ' rather than starting an empty page.
                If i < j Then
                    If pr_row = pr_yn Then
                        pr_row = 0
                        If pr_xn = 1 Or pr_col = 1 Then
                            ans = i + 1
                            beam_180 = ans
                            Exit Function
                        Else
                            pr_col = 1
                        End If
                    End If
                End If
                ' Advances the print position for the next record after the row and column have
                ' been updated.
                Call pr_set_info(pr_col, pr_row)
            Else
                beam_180 = 0
                Exit Function
            End If

        Next

        beam_180 = 0

    End Function

    ''' <summary>
    ''' Draws one record's box: text lines on the left at rows pp(ns) (1, 2, 3, …) and a results
    ''' table from column 58, with labels at fixed rows 1 to 14 and values in columns 74 and 88. The
    ''' fonts created here are disposed at the end.
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, _
                  ByVal datf() As Single, _
                  ByVal dati() As Integer, _
                  ByVal resf() As Single, _
                  ByVal resi() As Integer, _
                  ByVal title As String, _
                  ByVal kei_mat() As Integer)
        Dim st(23) As String
        Dim i As Integer
        Dim str1 As String
        Dim str2 As String
        Dim ns As Single = 0
        Dim font_h1 As New Font(pr_font_name, pr_font_size1)
        Dim font_h2 As New Font("ＭＳ ゴシック", pr_font_size1)

        pr_scale_x = 1.0
        pr_scale_y = 1.0

        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        st(0) = "梁断面: " + float_to_str(datf(0), 0) + " x " + _
                    float_to_str(datf(1), 0)
        st(1) = ", 内のり長さ: " + Format(datf(5), "##0.00") + "m"
        If datf(8) > 0.001 Then
            st(2) = ", 端部の検定位置: " + Format(datf(8), "##0.00") + "m"
        Else
            st(2) = ""
        End If
        Call pr_print1(g, font_h1, pp(ns), 2, st(0) + st(1) + st(2))

        ' Builds bar strings for the end (i = 0, dati 0-5) and center (i = 1, dati 6-11):
        ' "4/2-D22" for 4 first-layer and 2 second-layer bars, and "2-D10@100" for stirrups.
        str2 = bar_d_c(dati(16))
        For i = 0 To 1
            st(3 * i) = CStr(dati(6 * i))
            If dati(6 * i + 1) > 0 Then
                st(3 * i) = st(3 * i) + "/" + CStr(dati(6 * i + 1))
            End If
            st(3 * i) = st(3 * i) + "-" + str2
            st(3 * i + 1) = CStr(dati(6 * i + 2))
            If dati(6 * i + 3) > 0 Then
                st(3 * i + 1) = st(3 * i + 1) + "/" + CStr(dati(6 * i + 3))
            End If
            st(3 * i + 1) = st(3 * i + 1) + "-" + str2
            st(3 * i + 2) = CStr(dati(6 * i + 4))
            If dati(17) > 10 Then
                st(3 * i + 2) = st(3 * i + 2) + "-" + hi_bar_name + "@" + CStr(dati(6 * i + 5))
            Else
                st(3 * i + 2) = st(3 * i + 2) + "-" + bar_d_c(dati(17)) + "@" + CStr(dati(6 * i + 5))
            End If
        Next

        ' Pads the shorter of the end and center strings so the two lines align; for example
        ' "3-D22" becomes "  3-D22" next to "4/2-D22".
        Call beam_182(st(0), st(3))
        Call beam_182(st(1), st(4))

        Call pr_print1(g, font_h1, pp(ns), 2, "端部配筋  上端 " + st(0) + ", 下端 " + _
            st(1) + ", ST. " + st(2))
        Call pr_print1(g, font_h1, pp(ns), 2, "中央配筋  上端 " + st(3) + ", 下端 " + _
            st(4) + ", ST. " + st(5))

        If dati(15) = 0 Then
            st(0) = "Fc"
        Else
            st(0) = "Lc"
        End If
        st(0) = st(0) + float_to_str(datf(10), 0)
        ' Material names come through kei_mat, so the bar size picks the material row;
        ' high-strength stirrups get a fixed label instead.
        st(1) = bar_m_c(kei_mat(dati(16))) + "(主筋)"
        If dati(17) > 10 Then
            st(2) = "高強度筋"
        Else
            st(2) = bar_m_c(kei_mat(dati(17)))
        End If
        st(2) = st(2) + "(ST.)"
        st(0) = "コンクリート " + st(0) + ", 鉄筋 " + st(1) + ", " + st(2)
        Call pr_print1(g, font_h1, pp(ns), 2, st(0))

        st(0) = "端部のカットオフ筋の長さ " + CStr(CInt(resf(8)))

        If dati(13) = 0 Then
            st(0) = st(0) + " (直接入力による)"
        Else
            st(0) = st(0) + " (L/4+15d による)"
        End If
        Call pr_print1(g, font_h1, pp(ns), 2, st(0))

        ' CInt rounds to the nearest integer, with halves going to the even number.
        st(0) = "梁の有効せい " + CStr(CInt(resf(1))) + "(一段筋)"
        If resi(1) <> -1 Then
            st(0) = st(0) + ", " + CStr(CInt(resf(2))) + "(二段筋)"
        End If
        st(0) = st(0) + ", " + CStr(CInt(resf(3))) + "(全断面)"

        Call pr_print1(g, font_h1, pp(ns), 2, st(0))
        If dati(18) = 1 Then
            Call pr_print1(g, font_h2, pp(ns), 2, "損傷制御の検討")
            st(0) = "存在応力  端部 ML = " + float_to_str(datf(2), 0)
            st(0) = st(0) + ", ME = " + float_to_str(datf(4), 0)
            st(0) = st(0) + ", 中央 ML = " + float_to_str(datf(3), 0)
            Call pr_print1(g, font_h1, pp(ns), 2, st(0))
            If resf(Dn) > 0.1 Then
                st(0) = "カットオフ筋が不要になる位置 " + CStr(CInt(resf(Dn)))
                Call pr_print1(g, font_h1, pp(ns), 2, st(0))
            End If
            st(0) = "fa = " + Format(resf(22), "##0.00")
            st(0) = st(0) + " → 0.8fa = " + Format(resf(MAX_RESF), "##0.00")
            Call pr_print1(g, font_h1, pp(ns), 2, st(0))
        Else
            Call pr_print1(g, font_h2, pp(ns), 2, "損傷制御の検討: 行わない")
        End If

        If dati(Rni) = 1 Then
            Call pr_print1(g, font_h2, pp(ns), 2, "安全性の確保の検討")
            st(0) = "My = " + CStr(CInt(resf(43))) + "(上引張時)"
            st(0) = st(0) + ", " + CStr(CInt(resf(44))) + "(下引張時)"
            st(0) = st(0) + " 割増係数 " + Format(datf(11), "##0.00")
            Call pr_print1(g, font_h1, pp(ns), 2, st(0))
            If resf(46) > 0.1 Then
                st(0) = "カットオフ筋が不要になる位置 " + CStr(CInt(resf(46)))
                Call pr_print1(g, font_h1, pp(ns), 2, st(0))
            End If
            st(0) = "fb = " + Format(resf(37), "##0.00") + "(一段筋)"
            If resi(1) <> -1 Then
                st(0) = st(0) + ", " + Format(resf(38), "##0.00") + "(二段筋)"
            End If
            Call pr_print1(g, font_h1, pp(ns), 2, st(0))
        Else
            Call pr_print1(g, font_h2, pp(ns), 2, "安全性の確保の検討: 行わない")
        End If

        ' Table labels are printed at fixed row and column positions whether or not either check
        ' is enabled.
        Call pr_print1(g, font_h2, 1, 59, "損傷制御")
        Call pr_print2(g, font_h1, 1, 75, "端部一段筋", 89, "端部二段筋")
        Call pr_print2(g, font_h1, 2, 59, "カット", 67, "σt")
        Call pr_print2(g, font_h1, 3, 59, "オフ筋", 67, "τa2")
        Call pr_print1(g, font_h1, 4, 67, "必要ld")
        Call pr_print2(g, font_h1, 5, 59, "通し筋", 67, "σt")
        Call pr_print1(g, font_h1, 6, 68, "ld")
        Call pr_print1(g, font_h1, 7, 67, "τa2")

        Call pr_print1(g, font_h2, 8, 59, "安全性の確保")
        Call pr_print2(g, font_h1, 8, 75, "端部一段筋", 89, "端部二段筋")
        Call pr_print1(g, font_h1, 9, 68, "C, W")
        Call pr_print1(g, font_h1, 10, 68, "K")
        Call pr_print2(g, font_h1, 11, 59, "カット", 67, "τy")
        Call pr_print2(g, font_h1, 12, 59, "オフ筋", 67, "必要ld")
        Call pr_print2(g, font_h1, 13, 59, "通し筋", 68, "ld")
        Call pr_print1(g, font_h1, 14, 67, "τy")

        ' st is reused here as 24 value cells; cells of a disabled check stay empty.
        For i = 0 To MAX_RESF
            st(i) = ""
        Next

        If dati(18) = 1 Then        '損傷制御
            If resi(0) = 1 Then     '一段筋
                num_out_00(resf(9), st(0))
                num_out_22(resf(11), str1)
                num_out_22(resf(MAX_RESF), str2)
                If resf(11) < resf(MAX_RESF) Then
                    st(1) = str1 + " <" + str2
                Else
                    st(1) = str1 + " >" + str2
                End If
                num_out_00(resf(15), str1)
                num_out_00(resf(8), str2)
                If resf(15) < resf(8) Then
                    st(2) = str1 + " < " + str2
                Else
                    st(2) = str1 + " > " + str2
                End If
            End If
            num_out_00(resf(17), st(3))
            num_out_00(resf(16), st(4))
            num_out_22(resf(18), str1)
            num_out_22(resf(MAX_RESF), str2)
            If resf(18) < resf(MAX_RESF) Then
                st(5) = str1 + " <" + str2
            Else
                st(5) = str1 + " >" + str2
            End If
            If resi(1) = 1 Then     '二段筋
                num_out_00(resf(10), st(6))
                num_out_22(resf(12), str1)
                num_out_22(resf(MAX_RESF), str2)
                If resf(12) < resf(MAX_RESF) Then
                    st(7) = str1 + " <" + str2
                Else
                    st(7) = str1 + " >" + str2
                End If
                num_out_00(resf(15), str1)
                num_out_00(resf(8), str2)
                If resf(15) < resf(8) Then
                    st(8) = str1 + " < " + str2
                Else
                    st(8) = str1 + " > " + str2
                End If
            End If
            If resi(2) = 1 Then
                num_out_00(resf(20), st(9))
                num_out_00(resf(Rni), st(10))
                num_out_22(resf(21), str1)
                num_out_22(resf(MAX_RESF), str2)
                If resf(21) < resf(MAX_RESF) Then
                    st(11) = str1 + " <" + str2
                Else
                    st(11) = str1 + " >" + str2
                End If
            End If
            num_out_00(resf(Dn), st(12))

            ' Left-pads each cell to 12 characters so values line up on the right within their
            ' column.
            For i = 0 To 11
                Call beam_184(12, st(i))
            Next

            Call pr_print2(g, font_h1, 2, 74, st(0), 88, st(6))
            Call pr_print2(g, font_h1, 3, 74, st(1), 88, st(7))
            Call pr_print2(g, font_h1, 4, 74, st(2), 88, st(8))
            Call pr_print2(g, font_h1, 5, 74, st(3), 88, st(9))
            Call pr_print2(g, font_h1, 6, 74, st(4), 88, st(10))
            Call pr_print2(g, font_h1, 7, 74, st(5), 88, st(11))
        End If

        ' Safety cells 12-23 map to table rows 9 to 14 in the same order that the pr_print2 calls
        ' below read them.
        If dati(Rni) = 1 Then
            num_out_31(resf(31), str1)
            num_out_31(resf(32), str2)
            st(12) = str1 + ", " + Trim(str2)
            st(13) = Format(resf(33), "##0.00")
            If resi(1) <> -1 Then
                num_out_31(resf(34), str1)
                num_out_31(resf(35), str2)
                st(18) = str1 + ", " + Trim(str2)
                st(Rni) = Format(resf(36), "##0.00")
            End If
            If resi(0) = 1 Then     '一段筋
                num_out_22(resf(39), str1)
                num_out_22(resf(41), str2)
                If resf(39) < resf(41) Then
                    st(Dn) = str1 + " <" + str2
                Else
                    st(Dn) = str1 + " >" + str2
                End If
                num_out_00(resf(47), str1)
                num_out_00(resf(8), str2)
                If resf(47) < resf(8) Then
                    st(15) = str1 + " < " + str2
                Else
                    st(15) = str1 + " > " + str2
                End If
            End If
            num_out_00(resf(48), st(16))
            num_out_22(resf(49), str1)
            num_out_22(resf(41), str2)
            If resf(49) < resf(41) Then
                st(17) = str1 + " <" + str2
            Else
                st(17) = str1 + " >" + str2
            End If
            If resi(1) = 1 Then     '二段筋
                num_out_22(resf(40), str1)
                num_out_22(resf(42), str2)
                If resf(40) < resf(42) Then
                    st(20) = str1 + " <" + str2
                Else
                    st(20) = str1 + " >" + str2
                End If
                num_out_00(resf(47), str1)
                num_out_00(resf(8), str2)
                If resf(47) < resf(8) Then
                    st(21) = str1 + " < " + str2
                Else
                    st(21) = str1 + " > " + str2
                End If
            End If
            If resi(2) = 1 Then
                num_out_00(resf(50), st(22))
                num_out_22(resf(51), str1)
                num_out_22(resf(42), str2)
                If resf(51) < resf(42) Then
                    st(23) = str1 + " <" + str2
                Else
                    st(23) = str1 + " >" + str2
                End If
            End If

            For i = 12 To MAX_RESF
                Call beam_184(12, st(i))
            Next

            Call pr_print2(g, font_h1, 9, 74, st(12), 88, st(18))
            Call pr_print2(g, font_h1, 10, 74, st(13), 88, st(Rni))
            Call pr_print2(g, font_h1, 11, 74, st(Dn), 88, st(20))
            Call pr_print2(g, font_h1, 12, 74, st(15), 88, st(21))
            Call pr_print2(g, font_h1, 13, 74, st(16), 88, st(22))
            Call pr_print2(g, font_h1, 14, 74, st(17), 88, st(23))
        End If

        ' Grid: vertical lines at columns 58, 74 and 88, with the last two broken between rows 8
        ' and 9 where the safety heading sits, and horizontal lines at rows 2, 5, 8, 9, 11 and 13.
        Call pr_line(g, 58 * chrx, line_h, 58 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 74 * chrx, line_h, 74 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 74 * chrx, 9 * line_h, 74 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 88 * chrx, line_h, 88 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 88 * chrx, 9 * line_h, 88 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 11 * line_h, pr_xw * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        font_h1.Dispose()
        font_h2.Dispose()

    End Sub

    ''' <summary>
    ''' Left-pads whichever string is shorter with spaces until both have the same length.
    ''' </summary>
    Private Sub beam_182(ByRef str1 As String, ByRef str2 As String)
        Dim i As Integer, l1 As Integer, l2 As Integer
        l1 = Len(str1)
        l2 = Len(str2)
        If l1 <> l2 Then
            If l1 > l2 Then
                For i = 1 To l1 - l2
                    str2 = " " + str2
                Next
            Else
                For i = 1 To l2 - l1
                    str1 = " " + str1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pads only str2, and only when it is shorter than str1.
    ''' </summary>
    Private Sub beam_183(ByRef str1 As String, ByRef str2 As String)
        Dim i As Integer, l1 As Integer, l2 As Integer
        l1 = Len(str1)
        l2 = Len(str2)
        If l1 <> l2 Then
            If l1 > l2 Then
                For i = 1 To l1 - l2
                    str2 = " " + str2
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left-pads str2 to at least n1 characters; longer strings are left as they are.
    ''' </summary>
    Private Sub beam_184(ByVal n1 As Integer, ByRef str2 As String)
        Dim i As Integer, l2 As Integer
        l2 = Len(str2)
        If n1 > l2 Then
            For i = 1 To n1 - l2
                str2 = " " + str2
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes every record 1 to counter into XmlFileName (file number 2), each inside a Record
    ''' element, then optionally turns the XML into HTML through a stylesheet. The XML file is
    ''' complete before the stylesheet is looked for.
    ''' </summary>
    Sub beam_190(ByVal datf() As Single, _
                  ByVal dati() As Integer, _
                  ByVal resf() As Single, _
                  ByVal resi() As Integer, _
                  ByVal title As String, _
                  ByVal kei_mat() As Integer)

        Dim xsl_name As String
        Dim lpath As String
        Dim i As Integer
        Dim xml_n As String
        Dim htm_n As String
        Dim root_n As String

        xml_n = XmlFileName
        root_n = XmlRootName

        FileOpen(2, xml_n, OpenMode.Output)

        Call PutDeclare()
        Call PutTagOpen(root_n, "", -1)

        For i = 1 To counter
            If beam_ref(datf, dati, resf, resi, title, kei_mat, i) > 0 Then
                Call PutTagOpen("Record", "", 0)
                Call beam_191(datf, dati, resf, resi, title, kei_mat)
                Call PutTagClose("Record", 0)
            End If
        Next

        Call PutTagClose(root_n, -1)
        FileClose(2)

        If bMakeHtm = True Then
            htm_n = HtmFileName
            If bSampleXsl = True Then
                ' The sample stylesheet name depends on job_id; job_id 7 gives "Sample_R07.Xsl".
                ' If it is missing, the HTML step is skipped with a message.
                xsl_name = "Sample_R" + Format(job_id, "00") + ".Xsl"
                lpath = xsl_path + "\" + xsl_name
                If Not (System.IO.File.Exists(lpath)) Then
                    err_200("スタイルシート " + xsl_name + " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                lpath = XslFileName
            End If
            Call ExportHtm(xml_n, lpath, htm_n)
        End If

    End Sub

    ''' <summary>
    ''' Writes one record's elements: input data first, then the two check sections only when they
    ''' are enabled and resi(14) is 1. Import reads back only the input elements, so result and
    ''' material elements are for the stylesheet only.
    ''' </summary>
    Private Sub beam_191(ByVal datf() As Single, _
                  ByVal dati() As Integer, _
                  ByVal resf() As Single, _
                  ByVal resi() As Integer, _
                  ByVal title As String, _
                  ByVal kei_mat() As Integer)

        Dim st(26) As String
        Dim i As Integer
        Dim j As Integer
        Dim str1 As String
        Dim rebar(3) As String
        Dim prop As String

        rebar(0) = "一段カットオフ筋"
        rebar(1) = "一段通し筋"
        rebar(2) = "二段カットオフ筋"
        rebar(3) = "二段通し筋"

        Call PutElement("Name", "", title, 1, 0)
        Call PutElement("B", "", float_to_int_to_str(datf(0)), 1, 0)
        Call PutElement("D", "", float_to_int_to_str(datf(1)), 1, 0)
        Call PutElement("L", "", Format(datf(5), "##0.00"), 1, 0)

        If dati(18) = 1 Then
            Call PutTagOpen("設計応力", "", 1)
            Call PutElement("端部ML", "", float_to_int_to_str(datf(2)), 2, 0)
            Call PutElement("端部ME", "", float_to_int_to_str(datf(4)), 2, 0)
            Call PutElement("中央ML", "", float_to_int_to_str(datf(3)), 2, 0)
            Call PutTagClose("設計応力", 1)
        End If
        ' The cutoff length is exported only when it was typed in (dati(13) = 0).
        If dati(13) = 0 Then
            Call PutElement("端部ld", "", float_to_int_to_str(datf(6)), 1, 0)
        End If

        str1 = bar_d_c(dati(16))
        For i = 0 To 1
            st(3 * i) = CStr(dati(6 * i))
            If dati(6 * i + 1) > 0 Then
                st(3 * i) = st(3 * i) + "/" + CStr(dati(6 * i + 1))
            End If
            st(3 * i) = st(3 * i) + "-" + str1
            st(3 * i + 1) = CStr(dati(6 * i + 2))
            If dati(6 * i + 3) > 0 Then
                st(3 * i + 1) = st(3 * i + 1) + "/" + CStr(dati(6 * i + 3))
            End If
            st(3 * i + 1) = st(3 * i + 1) + "-" + str1
            st(3 * i + 2) = CStr(dati(6 * i + 4))
            If dati(17) > 10 Then
                st(3 * i + 2) = st(3 * i + 2) + "-" + hi_bar_name + "@" + CStr(dati(6 * i + 5))
            Else
                st(3 * i + 2) = st(3 * i + 2) + "-" + bar_d_c(dati(17)) + "@" + CStr(dati(6 * i + 5))
            End If
        Next

        Call PutElement("端部上端主筋", "", st(0), 1, 0)
        Call PutElement("端部下端主筋", "", st(1), 1, 0)
        Call PutElement("端部ST", "", st(2), 1, 0)
        Call PutElement("中央上端主筋", "", st(3), 1, 0)
        Call PutElement("中央下端主筋", "", st(4), 1, 0)
        Call PutElement("中央ST", "", st(5), 1, 0)

        prop = MakeStrProp("ID", CStr(dati(15)))
        If dati(15) = 0 Then
            str1 = "Fc"
        Else
            str1 = "Lc"
        End If
        ' Adding 0.1 before Int keeps values such as 20.95 at 21 instead of dropping to 20.
        str1 = str1 + Format(Int(datf(10) + 0.1), "####")
        Call PutElement("コンクリート材料", prop, str1, 1, 0)

        prop = MakeStrProp("ID", CStr(kei_mat(dati(16))))
        Call PutElement("主筋材料", prop, bar_m_c(kei_mat(dati(16))), 1, 0)

        If dati(17) > 10 Then
            prop = ""
            str1 = "高強度筋"
        Else
            prop = MakeStrProp("ID", CStr(kei_mat(dati(17))))
            str1 = bar_m_c(kei_mat(dati(17)))
        End If
        prop = prop + MakeStrProp("かぶり厚", float_to_int_to_str(datf(9)))
        Call PutElement("スタラップ筋材料", prop, str1, 1, 0)

        ' Uncalculated records end after the input and material elements.
        If resi(Dn) = 0 Then Return
        If dati(18) = 1 Then        '損傷制御
            ' Cells 0-4 are first-layer cutoff, 5-8 first-layer continuous, 9-13 second-layer
            ' cutoff, 14-17 second-layer continuous, 18 the cutoff point. A group is written only
            ' when its first cell is set; cell 5 is always set, so the first-layer continuous
            ' group always appears.
            For i = 0 To 17
                st(i) = ""
            Next

            If resi(0) = 1 Then     '一段筋
                st(0) = float_to_int_to_str(resf(9))
                st(1) = Format(resf(11), "##0.00")
                st(2) = Format(resf(22), "##0.00")
                st(3) = float_to_int_to_str(resf(15))
                st(4) = float_to_int_to_str(resf(8))

            End If

            st(5) = float_to_int_to_str(resf(17))
            st(6) = float_to_int_to_str(resf(16))
            st(7) = Format(resf(18), "##0.00")
            ' The exported fa is resf(22) itself, not the 0.8fa that beam_dsp and the print
            ' compare against.
            st(8) = Format(resf(22), "##0.00")

            If resi(1) = 1 Then     '二段筋
                st(9) = float_to_int_to_str(resf(10))
                st(10) = Format(resf(12), "##0.00")
                st(11) = Format(resf(22), "##0.00")
                st(12) = float_to_int_to_str(resf(15))
                st(13) = float_to_int_to_str(resf(8))
            End If

            If resi(2) = 1 Then
                st(Dn) = float_to_int_to_str(resf(20))
                st(15) = float_to_int_to_str(resf(Rni))
                st(16) = Format(resf(21), "##0.00")
                st(17) = Format(resf(22), "##0.00")
            End If

            st(18) = float_to_int_to_str(resf(Dn))

            Call PutTagOpen("損傷制御", "", 1)

            For i = 0 To 3
                If i = 0 Then
                    j = 0
                ElseIf i = 1 Then
                    j = 5
                ElseIf i = 2 Then
                    j = 9
                Else
                    j = Dn
                End If

                If st(j) = "" Then
                    Continue For
                End If

                Call PutTagOpen(rebar(i), "", 2)
                If i = 0 Or i = 2 Then      'カットオフ筋
                    Call PutElement("σt", "", st(j), 3, 0)
                    Call PutElement("τa2", "", st(j + 1), 3, 0)
                    Call PutElement("fa", "", st(j + 2), 3, 0)
                    Call PutElement("必要ld", "", st(j + 3), 3, 0)
                    Call PutElement("ld", "", st(j + 4), 3, 0)
                Else                        '通し筋
                    Call PutElement("σt", "", st(j), 3, 0)
                    Call PutElement("ld", "", st(j + 1), 3, 0)
                    Call PutElement("τa2", "", st(j + 2), 3, 0)
                    Call PutElement("fa", "", st(j + 3), 3, 0)
                End If
                Call PutTagClose(rebar(i), 2)
            Next

            Call PutElement("カットオフ筋が不要になる位置", "", st(18), 2, 0)
            Call PutTagClose("損傷制御", 1)
        End If

        If dati(Rni) = 1 Then       '安全性の確保
            ' Cells 0-6 are first-layer cutoff, 7-12 first-layer continuous, 13-19 second-layer
            ' cutoff, 20-25 second-layer continuous, 26 the cutoff point. Each group's element
            ' order below follows this cell order.
            For i = 0 To 26
                st(i) = ""
            Next

            If resi(0) = 1 Then     '一段筋
                st(0) = float_to_int_to_str(resf(31))
                st(1) = Format(resf(32), "###0.00")
                st(2) = Format(resf(33), "###0.00")
                st(3) = Format(resf(39), "###0.00")
                st(4) = Format(resf(37), "###0.00")
                st(5) = float_to_int_to_str(resf(47))
                st(6) = float_to_int_to_str(resf(8))
            End If

            st(7) = float_to_int_to_str(resf(31))
            st(8) = Format(resf(32), "###0.00")
            st(9) = Format(resf(33), "###0.00")
            st(10) = float_to_int_to_str(resf(48))
            st(11) = Format(resf(49), "###0.00")
            st(12) = Format(resf(37), "###0.00")

            If resi(1) = 1 Then     '二段筋
                st(13) = float_to_int_to_str(resf(34))
                st(Dn) = Format(resf(35), "###0.00")
                st(15) = Format(resf(36), "###0.00")
                st(16) = Format(resf(40), "###0.00")
                st(17) = Format(resf(38), "###0.00")
                st(18) = float_to_int_to_str(resf(47))
                st(Rni) = float_to_int_to_str(resf(8))
            End If

            ' Second-layer continuous bars reuse the second-layer C, W and K (resf(34..36)) and
            ' the second-layer fb.
            If resi(2) = 1 Then
                st(20) = float_to_int_to_str(resf(34))
                st(21) = Format(resf(35), "###0.00")
                st(22) = Format(resf(36), "###0.00")
                st(MAX_RESF) = float_to_int_to_str(resf(50))
                st(Sn) = Format(resf(51), "###0.00")
                st(25) = Format(resf(38), "###0.00")
            End If

            st(26) = float_to_int_to_str(resf(46))

            Call PutTagOpen("安全性の確保", "", 1)

            For i = 0 To 3
                If i = 0 Then
                    j = 0
                ElseIf i = 1 Then
                    j = 7
                ElseIf i = 2 Then
                    j = 13
                Else
                    j = 20
                End If

                If st(j) = "" Then Continue For

                Call PutTagOpen(rebar(i), "", 2)
                If i = 0 Or i = 2 Then      'カットオフ筋
                    Call PutElement("C", "", st(j), 3, 0)
                    Call PutElement("W", "", st(j + 1), 3, 0)
                    Call PutElement("K", "", st(j + 2), 3, 0)
                    Call PutElement("τy", "", st(j + 3), 3, 0)
                    Call PutElement("fb", "", st(j + 4), 3, 0)
                    Call PutElement("必要ld", "", st(j + 5), 3, 0)
                    Call PutElement("ld", "", st(j + 6), 3, 0)
                Else                        '通し筋
                    Call PutElement("C", "", st(j), 3, 0)
                    Call PutElement("W", "", st(j + 1), 3, 0)
                    Call PutElement("K", "", st(j + 2), 3, 0)
                    Call PutElement("ld", "", st(j + 3), 3, 0)
                    Call PutElement("τy", "", st(j + 4), 3, 0)
                    Call PutElement("fb", "", st(j + 5), 3, 0)
                End If
                Call PutTagClose(rebar(i), 2)
            Next

            Call PutElement("カットオフ筋が不要になる位置", "", st(26), 2, 0)
            Call PutTagClose("安全性の確保", 1)
        End If

    End Sub

    ''' <summary>
    ''' Replaces all records with those read from XmlFileName and returns how many were imported.
    ''' FilWrk is moved to FilTmp first; if the import yields nothing or throws, FilTmp is copied
    ''' back. Any exception sets the count to 0, so a partly written import is discarded. FilTmp is
    ''' deleted in every case.
    ''' </summary>
    Function beam_200(ByVal datf() As Single, _
                  ByVal dati() As Integer, _
                  ByVal resf() As Single, _
                  ByVal resi() As Integer, _
                  ByVal title As String, _
                  ByVal kei_mat() As Integer) As Integer

        Dim ans As Integer
        Dim reader As New Xml.XmlTextReader(XmlFileName)
        ' With no resolver, external DTDs and entities named in the file are not fetched.
        reader.XmlResolver = Nothing

        ans = 0

        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read()
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        ' Each Record starts from beam_init defaults, so elements missing from the
                        ' XML keep those defaults. kei_mat is neither reset nor read from XML, so
                        ' each record keeps whatever the passed array already held.
                        Call beam_init(datf, dati, resf, resi, title, kei_mat)
                        If beam_201(datf, dati, resf, resi, title, kei_mat, reader) > 0 Then
                            ans = ans + 1
                            ' flag 1 skips beam_150, so imported records are stored with cleared
                            ' results and resi(14) = 0 until recalculated.
                            Call beam_170(datf, dati, resf, resi, title, kei_mat, ans, 1)
                        End If
                    End If
                End If
            Loop
        Catch
            ans = 0
        End Try


        reader.Close()
        If ans = 0 Then
            err_100(80, 0)
            If System.IO.File.Exists(RC6Mod.FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If
        End If
        If System.IO.File.Exists(RC6Mod.FilTmp) Then
            System.IO.File.Delete(RC6Mod.FilTmp)
        End If
        beam_200 = ans
    End Function

    ''' <summary>
    ''' Reads one Record. Each text node is stored under the name of the last element opened, and
    ''' unknown names are ignored. Returns 1 at the closing Record tag, and 0 if the stream ends
    ''' first; an error is reported and passed on to beam_200. dati(16) and dati(17) are set by
    ''' every bar element, so the last one read wins.
    ''' </summary>
    Private Function beam_201(ByRef datf() As Single, _
                  ByRef dati() As Integer, _
                  ByRef resf() As Single, _
                  ByRef resi() As Integer, _
                  ByRef title As String, _
                  ByRef kei_mat() As Integer, _
                  ByRef reader As Xml.XmlTextReader) As Integer

        Dim v As String
        Dim tag As String
        Try
            Do While reader.Read()
                If reader.NodeType = Xml.XmlNodeType.Element Then
                    tag = reader.Name
                ElseIf reader.NodeType = Xml.XmlNodeType.Text Then
                    v = reader.Value
                    Select Case tag
                        Case "Name" : title = v
                        Case "B" : datf(0) = str_to_float(v)
                        Case "D" : datf(1) = str_to_float(v)
                        Case "L" : datf(5) = str_to_float(v)
                        Case "端部ML" : datf(2) = str_to_float(v)
                        Case "端部ME" : datf(4) = str_to_float(v)
                        Case "中央ML" : datf(3) = str_to_float(v)
                        Case "端部ld" : datf(6) = str_to_float(v)
                        Case "端部上端主筋" : get_bar_data1(v, bar_d_c, 11, dati(0), dati(1), dati(16))
                        Case "端部下端主筋" : get_bar_data1(v, bar_d_c, 11, dati(2), dati(3), dati(16))
                        Case "中央上端主筋" : get_bar_data1(v, bar_d_c, 11, dati(6), dati(7), dati(16))
                        Case "中央下端主筋" : get_bar_data1(v, bar_d_c, 11, dati(8), dati(9), dati(16))
                        Case "端部ST" : get_bar_data2(v, bar_d_c, 11, dati(4), dati(17), dati(5))
                        Case "中央ST" : get_bar_data2(v, bar_d_c, 11, dati(10), dati(17), dati(11))
                        ' Sets both the concrete type dati(15) and the strength datf(10) from one
                        ' text value.
                        Case "コンクリート材料" : get_concrete_data(v, dati(15), datf(10))
                    End Select
                ElseIf reader.NodeType = Xml.XmlNodeType.EndElement Then
                    If reader.Name = "Record" Then
                        Return 1
                    End If
                End If
            Loop
        Catch
            err_100(81, 0)
            ' The error is reported here and rethrown, so beam_200's Catch then discards the
            ' import and reports its own error as well.
            Throw
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Renders every page into a PDF by calling beam_180 repeatedly with no Graphics. Each nonzero
    ''' return is the first record of the next page and adds a page; 0 ends the loop. _pdf is 1 only
    ''' while pages are being drawn.
    ''' </summary>
    Sub beam_pdf()

        Dim a As Integer

        pr_page_count = 1
        pr_data_count = 1
        Call pdf_init()

        ' A layout with zero columns or rows would place nothing, so no PDF is made.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1
        Do
            pr_data_count = beam_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop

        _pdf = 0
        _c1pdf.Save(PdfFileName)

        ' The PDF is opened only when the user answers 1; a failure to start it shows a message
        ' instead of an error.
        a = inf_200("このPDF文書を開きますか？")
        If a = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Edits kei_mat through frmMat1 via svi1; on any result other than OK, kei_mat keeps its old
    ''' values. A form must be active, because its position is read into cur_left and cur_top before
    ''' the dialog opens.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)
        Dim f As Form
        Dim f1 As frmMat1
        Dim i As Integer

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        f = Form.ActiveForm
        f1 = New frmMat1()
        cur_left = f.Left
        cur_top = f.Top
        If f1.ShowDialog() = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
        f1.Dispose()
    End Sub

    ''' <summary>
    ''' Shows frmMat3 modally after recording the active form's position; nothing is returned.
    ''' </summary>
    Public Sub load_mat3()
        Dim f As Form
        Dim f1 As frmMat3

        f = Form.ActiveForm
        f1 = New frmMat3()
        cur_left = f.Left
        cur_top = f.Top
        f1.ShowDialog()
        f1.Dispose()
    End Sub

    Public Sub load_prn_style()
        Dim f As Form
        Dim f1 As frmPrnStyle

        f = Form.ActiveForm
        f1 = New frmPrnStyle()
        cur_left = f.Left
        cur_top = f.Top
        f1.ShowDialog()
        f1.Dispose()
    End Sub

    ''' <summary>
    ''' Returns 1 when the dialog closes with OK and 0 otherwise; the other load_ functions below
    ''' follow the same pattern with their own dialogs.
    ''' </summary>
    Public Function load_print_data() As Integer

        Dim ans As Integer
        Dim f As Form
        Dim f1 As frmPrnData

        f = Form.ActiveForm
        f1 = New frmPrnData()
        cur_left = f.Left
        cur_top = f.Top
        ans = 0

        If f1.ShowDialog() = DialogResult.OK Then
            ans = 1
        End If
        f1.Dispose()

        load_print_data = ans

    End Function

    Public Function load_title() As Integer

        Dim ans As Integer
        Dim f As Form
        Dim f1 As frmTitle

        f = Form.ActiveForm
        f1 = New frmTitle()
        cur_left = f.Left
        cur_top = f.Top
        ans = 0

        If f1.ShowDialog() = DialogResult.OK Then
            ans = 1
        End If
        f1.Dispose()

        load_title = ans

    End Function

    Public Function load_delete() As Integer

        Dim ans As Integer
        Dim f As Form
        Dim f1 As frmDelete

        f = Form.ActiveForm
        f1 = New frmDelete()
        cur_left = f.Left
        cur_top = f.Top
        ans = 0

        If f1.ShowDialog() = DialogResult.OK Then
            ans = 1
        End If
        f1.Dispose()

        load_delete = ans

    End Function

    Public Function load_sort() As Integer

        Dim ans As Integer
        Dim f As Form
        Dim f1 As frmSort

        f = Form.ActiveForm
        f1 = New frmSort()
        cur_left = f.Left
        cur_top = f.Top
        ans = 0

        If f1.ShowDialog() = DialogResult.OK Then
            ans = 1
        End If
        f1.Dispose()

        load_sort = ans

    End Function

    Public Function load_exp_xml() As Integer

        Dim ans As Integer
        Dim f As Form
        Dim f1 As frmExpXml

        f = Form.ActiveForm
        f1 = New frmExpXml()
        cur_left = f.Left
        cur_top = f.Top
        ans = 0

        If f1.ShowDialog() = DialogResult.OK Then
            ans = 1
        End If
        f1.Dispose()

        load_exp_xml = ans

    End Function

    ''' <summary>
    ''' Increments the row counter in place and returns it, so each pr_print1(…, pp(ns), …) call in
    ''' beam_181 lands on the next row starting at 1.
    ''' </summary>
    Private Function pp(ByRef s As Single) As Single
        s += 1
        Return s
    End Function

    ''' <summary>
    ''' flag 1 rewrites every record in place: material indices are converted by conv_sd490,
    ''' datf(9..14), dati(16..24) and all results are cleared, dati(14) is set to 1, and each record
    ''' is saved without recalculation. FilWrk is copied to FilTmp first. Any other flag puts FilTmp
    ''' back over FilWrk and deletes FilTmp. Converted records need cover, strength, bar size and
    ''' check switches entered again before they calculate.
    ''' </summary>
    Sub beam_old_file(ByVal flag As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim datf(14) As Single
        Dim dati(24) As Integer
        Dim resf(59) As Single
        Dim resi(19) As Integer
        Dim kei_mat(10) As Integer
        Dim title As String

        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)
            For i = 1 To counter
                beam_ref(datf, dati, resf, resi, title, kei_mat, i)
                Call conv_sd490(kei_mat)

                For j = 9 To 14
                    datf(j) = 0
                Next
                dati(14) = 1
                For j = 16 To 24
                    dati(j) = 0
                Next
                For j = 0 To 59
                    resf(j) = 0
                Next
                For j = 0 To 19
                    resi(j) = 0
                Next
                Call beam_170(datf, dati, resf, resi, title, kei_mat, i, 1)
            Next
        Else
            System.IO.File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        End If

    End Sub

End Module
