' Holds the shared tables, constants and global state for a concrete column check, and the
' routines that compute, store, print, export and import its records. Each record is four parallel
' arrays: datf (15 singles of section input), dati (20 integer choices), resf (70 computed
' results) and kei_mat (11 material indices, one per bar size). col_150 validates a record and
' fills resf; col_170 writes a record into a fixed-size slot of the binary work file and col_ref
' reads one back, and the print, export and import paths all go through these two. col_180/col_181
' and col_pdf lay records out on pages, col_190/col_191 export them to XML and optional HTML, and
' col_200/col_201 rebuild the work file from XML. col_150 sets the globals gbar, ybar, bar_ft,
' dt_s, bar_use and bar_use_s before bar_dtf reads them, so that order of calls matters.
Option Strict Off
Option Explicit On 

Imports System.Xml

Public Module ColGen

    Public frmMain As frmColGen

    '<<<<< 最大入力列数					>>>>>
    Public Const Dn As Integer = 14
    '<<<<< 最大結果列数					>>>>>
    Public Const Rn As Integer = 69
    '<<<<< 最大整数入力列数				>>>>>
    Public Const Sn As Integer = 19

    '<<<<< 結果表示列							>>>>>
    Public Const MAX_RESF = 16
    '<<<<< 最大データサイズ					>>>>>
    Private Const DATA_BYTE_OLD As Integer = 453
    ''' <summary>
    ''' Slot length that places record n at byte (n - 1) * datsize + 1. The fields col_170 writes
    ''' after the title come to 402 bytes (15 singles = 60, 20 shorts = 40, 70 singles = 280, 11
    ''' shorts = 22), so growing Dn, Sn or Rn without raising this value makes neighbouring slots
    ''' overlap.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 453
    '<<<<< 鉄筋名の最大長						>>>>>
    Private Const POS_GAP As Integer = 11
    '<<<<< コンクリート使用量					>>>>>
    Public con_use As Single
    Public con_mat As Integer
    '<<<<< フープのかぶり厚					>>>>>
    Public con_g As Single
    '<<<<< 鉄筋使用量							>>>>>
    Public bar_use As Integer
    '<<<<< 高強度筋使用量						>>>>>
    Public bar_use_s As Integer
    '<<<<< すみぐりかぶり厚					>>>>>
    Public dt_s As Single
    '<<<<< 鉄筋強度							>>>>>
    Public bar_ft(3, 2) As Single
    '<<<<< 鉄筋断面積							>>>>>
    Public bar_at(11) As Single
    '<<<<< 鉄筋強度２							>>>>>
    Public kei_ft(9, 2) As Single
    '<<<<< 鋼材名前							>>>>>
    Public kei(9) As String
    '<<<<< 鉄筋の断面積名前					>>>>>
    Public at_n(11) As String
    '<<<<< 鉄筋の材料名						>>>>>
    Public bar_m_c(3) As String
    '<<<<< 鉄筋の径名							>>>>>
    Public bar_d_c(11) As String
    ''' <summary>
    ''' Exchange buffer for load_mat1: it receives kei_mat(0..10) before frmMat1 opens and is copied
    ''' back only on OK; entries 11 to 13 are not touched there.
    ''' </summary>
    Public svi1(13) As Integer
    '<<<<< 鉄筋の断面積						>>>>>
    Public svf1(11) As Single
    '<<<<< 鉄筋の径							>>>>>
    Public gbar(10) As Integer
    ''' <summary>
    ''' gbar and ybar are refilled by each col_150 call and use the same bar-size index as bar_d_c
    ''' (0..10). ybar(k) equals the number in bar_d_c(k), for example 22 for D22, while gbar(k) is
    ''' the larger per-size value that bar_dtf and the hoop offset add.
    ''' </summary>
    Public ybar(10) As Integer
    '<<<<< 表示文字列							>>>>>
    Public m_dsp(16) As String

    ''' <summary>
    ''' Startup stops before any form exists when get_user_info returns False; otherwise frmColGen
    ''' runs as the message-loop form until it closes.
    ''' </summary>
    Sub Main()
        If get_user_info() = False Then
            Application.Exit()
            Exit Sub
        End If

        Application.EnableVisualStyles()
        Application.Run(New frmColGen)
    End Sub

    '----- 標準値設定                                 
    Public Sub ext_def()

        '*****5 : 鉄筋径名 *****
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

        '*****3 : 鉄筋本数面積 *****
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

        ' con_use starts at 21, the same value col_init puts into datf(9); col_150 overwrites it
        ' from datf(9) on every run.
        con_use = 21
        con_g = 24.0
        con_mat = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize is the slot stride used by col_170 and col_ref, so it must be set before any
        ' record is read or written.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 72
        pr_yw = 14
        MainFormWidth = 620
        MainFormHeight = 524

        get_file_name()

    End Sub

    '*****4 : 入力データのチェック *****
    Public Function col_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat() As Integer) As Integer
        ' Returns 0 after reporting the first failed check, or 1 once resf is filled. The checks
        ' before the resf reset leave earlier results untouched, but the effective-depth check
        ' comes after the reset, so a failure there leaves resf all zero. The call also rewrites
        ' the globals gbar, ybar, bar_ft, con_use, dt_s, bar_use and bar_use_s.
        Dim b, d, dt, d1, d_p, fit, fy As Single
        Dim Ao, Cu, T_bu, rp_u, gp_u, pt, lamda, Vb, Vf, Vc As Single
        Dim Vu1, Vu2, Tb, tanθ As Single
        Dim pg As Single
        Dim i, j As Integer
        Dim gbar1 As Single
        Dim ast, pw, fi As Single

        ' Preset so that each Exit Function below returns 0.
        col_150 = 0

        ' Minimums: B and D at least 10, Fc and H above 0.001, at least 2 first-layer bars, 4 main
        ' bars in all, at least 2 hoop legs dati(2) (Cu divides by dati(2) - 1) and a nonzero hoop
        ' spacing dati(3), which divides pw.
        If datf(0) < 10 Or datf(1) < 10 Then
            err_400("B", "D")
            Exit Function
        End If

        If datf(9) < 0.001 Then
            err_300("コンクリート強度")
            Exit Function
        End If

        If datf(2) < 0.001 Then
            err_300("内のり高さ")
            Exit Function
        End If

        If dati(0) < 2 Then
            err_300("主筋本数")
            Exit Function
        End If

        If dati(4) < 4 Then
            err_300("主筋の全本数")
            Exit Function
        End If

        If dati(2) < 2 Then
            err_300("フープ本数")
            Exit Function
        End If

        If dati(3) = 0 Then
            err_300("フープ間隔")
            Exit Function
        End If

        ' Only the custom drift mode needs datf(6), because rp_u later becomes 1 / datf(6); modes
        ' 0 and 1 use fixed values.
        If dati(8) = 2 And datf(6) < 0.1 Then
            err_300("Rp")
            Exit Function
        End If

        ' Hoop indices above 10 select the hi_bar_data values instead of the 0..10 tables, which
        ' is allowed only when hi_bar is nonzero.
        If dati(6) > 10 And hi_bar = 0 Then
            err_100(70, 0)
            Exit Function
        End If

        ' gbar(0) is tied to POS_GAP, so both hold 11.
        gbar(0) = POS_GAP
        gbar(1) = 14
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
        ybar(3) = 19
        ybar(4) = 22
        ybar(5) = 25
        ybar(6) = 29
        ybar(7) = 32
        ybar(8) = 35
        ybar(9) = 38
        ybar(10) = 41

        ' The 0.1 factor applies to what set_bar_ft1 has just written, so these two steps must
        ' stay in this order and together.
        set_bar_ft1(bar_ft, 0)

        For i = 0 To 3
            For j = 0 To 1
                bar_ft(i, j) = 0.1 * bar_ft(i, j)
            Next
        Next

        ' bar_dtf reads dt_s, bar_use and bar_use_s as globals, so they must be copied from the
        ' input before it is called below.
        con_use = datf(9)
        dt_s = datf(7)
        bar_use = dati(5)
        bar_use_s = dati(6)

        ' Entries not computed in a given case, such as the second layer when dati(1) = 0 or
        ' resf(54) when Q is near zero, read as 0 afterwards.
        For i = 0 To Rn
            resf(i) = 0.0
        Next

        ' pg is a factor on the hoop strength (1.0 or 1.1 from dati(11)), applied after the hoop
        ' fit is picked; the variable is reused twice later for unrelated values.
        If dati(11) = 0 Then
            pg = 1.0
        Else
            pg = 1.1
        End If

        ' b is the clear height datf(2) times 1000, not a width; ast is B and d is D. With H =
        ' 3.0, b = 3000.
        b = 1000 * datf(2)
        ast = datf(0)
        d = datf(1)

        '----- fct

        fy = bar_ft(kei_mat(bar_use), 1)

        ' Material index 0 gets 1.3 * fy and the others 1.25 * fy; for fy = 34.5 that gives 44.85
        ' or 43.125.
        If kei_mat(bar_use) = 0 Then
            fit = 1.3 * fy
        Else
            fit = 1.25 * fy
        End If

        ' Argument order maps bar_dtf's outputs as d_p = bar centroid, dt = first-layer distance
        ' and d1 = second-layer distance; dt is used for the first-layer geometry below and then
        ' reused for the hoop.
        bar_dtf(dati(0), dati(1), d_p, dt, d1)

        ' D minus the centroid distance is the effective depth; anything under 0.1 stops the run
        ' with resf already cleared.
        If d - d_p < 0.1 Then
            err_200("梁の有効せいが確保できません", 0)
            Exit Function
        End If

        ' POS_GAP is also the stride between the two bar layers in resf: layer i's value k sits at
        ' k + 11 * i, so the effective depth is at resf(1) and resf(12) and τbu/τf at resf(10) and
        ' resf(21).
        resf(1) = d - d_p
        resf(POS_GAP + 1) = d - d_p

        ' dati(7) is the hinge-location choice (0 both ends, 1 one end, else none, as labelled in
        ' col_181). With fit = 1.3 * fy and dati(7) = 0, layer 1 gets 2.6 * fy and layer 2 gets
        ' 1.95 * fy.
        If dati(7) = 0 Then
            resf(0) = 2.0 * fit
            resf(POS_GAP) = 1.5 * fit
        ElseIf dati(7) = 1 Then
            resf(0) = fit + fy
            resf(POS_GAP) = fit + 0.5 * fy
        Else
            resf(0) = 2.0 * fy
            resf(POS_GAP) = 1.5 * fy
        End If

        ' Only layers with bars are filled. Example: ybar 22, resf(0) = 100, b = 3000, resf(1) =
        ' 500 gives 22 * 100 / (4 * 2500) = 0.22. A layer left at 0 here later skips the resf(10)
        ' ratio.
        For i = 0 To 1
            If dati(i) > 0 Then
                resf(2 + i * POS_GAP) = (ybar(bar_use) * resf(i * POS_GAP)) / (4.0 * (b - resf(1 + i * POS_GAP)))
            End If
        Next

        ' Since 4 + POS_GAP = 15, the product resf(3 + 11i) * resf(4 + 11i) used below is 1.0 for
        ' the first layer and 0.6 for the second.
        resf(3) = 1.0
        resf(POS_GAP + 3) = 1.0
        resf(4) = 1.0
        resf(15) = 0.6

        ' A high-strength hoop takes its value from hi_bar_data(1) instead of bar_at; either way
        ' it is scaled by 100 next.
        If bar_use_s > 10 Then
            fi = hi_bar_data(1)
        Else
            fi = bar_at(bar_use_s)
        End If

        fi = 100 * fi

        ' pw = legs * fi / (B * spacing), with the spacing guaranteed nonzero by the checks.
        ' Example: 2 legs, fi = 71, B = 600, spacing 100 gives 142 / 60000 ≈ 0.00237.
        pw = (dati(2) * fi) / (ast * dati(3))

        For i = 0 To 1
            If i = 0 Then
                ' The first layer always exists (at least 2 bars), so both ratios are computed and
                ' the smaller goes to resf(7); the kst formula in resf(8) follows whichever was
                ' smaller. Example for resf(5): B = 600 and 4 bars of ybar 22 give (600 - 88) / 88
                ' ≈ 5.82.
                resf(5 + i * POS_GAP) = (datf(0) - dati(i) * ybar(bar_use)) / (dati(i) * ybar(bar_use))
                resf(6 + i * POS_GAP) = ((1.4142 * (dt + dt)) - ybar(bar_use)) / ybar(bar_use)

                If resf(6 + i * POS_GAP) > resf(5 + i * POS_GAP) Then
                    resf(7 + i * POS_GAP) = resf(5 + i * POS_GAP)
                    resf(8 + i * POS_GAP) = (56 + (47 * dati(2)) / dati(i)) * (resf(5 + i * POS_GAP) + 1.0) * pw
                Else
                    resf(7 + i * POS_GAP) = resf(6 + i * POS_GAP)
                    resf(8 + i * POS_GAP) = (146 * fi) / (ybar(bar_use) * dati(3))
                End If
            ElseIf dati(i) > 0 Then
                ' The second layer gets no resf(6); resf(7) always takes resf(5), and the print
                ' and XML code show the resf(6) column only for the first layer.
                resf(5 + i * POS_GAP) = (datf(0) - dati(i) * ybar(bar_use)) / (dati(i) * ybar(bar_use))
                resf(7 + i * POS_GAP) = resf(5 + i * POS_GAP)
                resf(8 + i * POS_GAP) = 103 * (resf(5 + i * POS_GAP) + 1.0) * pw
            End If

            If dati(i) > 0 Then
                ' Cu is only a temporary here; it is reassigned as the hoop leg spacing and later
                ' as the third strength bound.
                Cu = (0.086 * resf(7 + i * POS_GAP) + 0.11) * Math.Sqrt(con_use) + resf(8 + i * POS_GAP)
                resf(9 + i * POS_GAP) = resf(3 + i * POS_GAP) * resf(4 + i * POS_GAP) * Cu

                ' Skipped when resf(2) is at most 0.001, leaving the ratio at 0, which col_dsp
                ' then flags as below 1.
                If resf(2 + i * POS_GAP) > 0.001 Then
                    resf(10 + i * POS_GAP) = resf(9 + i * POS_GAP) / resf(2 + i * POS_GAP)
                End If
            End If
        Next

        '----- ﾎﾞﾝﾄﾞ

        If bar_use_s > 10 Then
            ' From here dt and fit are reused for the hoop: its thickness and strength come from
            ' hi_bar_data for indices above 10, otherwise from gbar and bar_ft through the hoop's
            ' own material index.
            dt = hi_bar_data(0)
            fit = hi_bar_data(3)
        Else
            dt = gbar(bar_use_s)
            fit = bar_ft(kei_mat(bar_use_s), 1)
        End If

        fit = pg * fit

        ' dt becomes cover plus hoop, and both sides lose it twice. Example: B = 600, cover 40,
        ' hoop gbar 11: dt = 51, Ao = 498, and pt = pw * 600 / 498.
        dt = dt_s + dt
        Ao = ast - dt - dt
        T_bu = d - dt - dt
        pt = (pw * ast) / Ao

        ' Leg spacing is Ao for 2 legs and Ao / (legs - 1) otherwise, so 4 legs over Ao = 498 give
        ' 166; the minimum of 2 legs keeps the divisor nonzero.
        If dati(2) = 2 Then
            Cu = Ao
        Else
            Cu = Ao / (dati(2) - 1)
        End If

        '----- ﾎﾞﾝﾄﾞ応力度

        If dati(8) = 0 Then
            ' dati(8) selects the drift: 0 gives 0, 1 gives 1/50, otherwise 1 / datf(6), whose
            ' floor of 0.1 is checked at the start.
            rp_u = 0.0
        ElseIf dati(8) = 1 Then
            rp_u = (1 / 50)
        Else
            rp_u = 1 / datf(6)
        End If

        ' With rp_u = 1/50, gp_u = 2 - 0.4 = 1.6; it is clamped at 0 once rp_u reaches 1/10.
        gp_u = 2 - 20 * rp_u

        If gp_u < 0 Then
            gp_u = 0.0
        End If

        ' With Fc = 21, Vf = 0.7 - 0.105 = 0.595, and with rp_u = 1/50, Vb = 0.6 * 0.595 = 0.357;
        ' Vb is clamped at 0 like gp_u.
        Vf = 0.7 - (con_use / 200)
        Vb = (1 - 20 * rp_u) * Vf

        If Vb < 0 Then
            Vb = 0.0
        End If

        '----- λ

        lamda = 1 - (dati(3) / (2 * T_bu)) - Cu / (4 * T_bu)

        '----- ｔanθ

        If b / d > 1.5 Then
            ' Above a height-to-depth ratio of 1.5 the simpler form is used: b = 3000, d = 600
            ' gives 0.9 * 600 / 6000 = 0.09.
            tanθ = 0.9 * d / (2.0 * b)
        Else
            tanθ = (Math.Sqrt(b * b + d * d) - b) / d
        End If

        ' When the long-term axial force minus |Nmt| falls below -0.1, tanθ is forced to 0,
        ' removing the second term of Vu1.
        If datf(3) - Math.Abs(datf(4)) < -0.1 Then
            tanθ = 0.0
        End If

        Vu1 = gp_u * pt * fit * Ao * T_bu + (Vb * con_use - 5 * pt * fit / lamda) * ast * d * tanθ / 2
        Vu2 = (lamda * Vb * con_use + pt * fit) * Ao * T_bu / 3
        Cu = lamda * Vb * con_use * Ao * T_bu / 2

        ' With bond failure considered (dati(10) = 1), Tb sums each layer's resf(9) times 30 + 10
        ' * bar_use and the bar count, is reduced by (1 - 10 * rp_u) in modes 0 and 1, and Vu2 is
        ' set equal to Vu1 so only Vu1 and Cu compete.
        If dati(10) = 1 Then
            fi = 30 + 10 * bar_use
            Tb = resf(9) * fi * dati(0) + resf(9 + POS_GAP) * fi * dati(1)

            If dati(8) < 2 Then
                Tb = (1 - 10 * rp_u) * Tb
            End If

            Vu1 = Tb * T_bu + (Vb * con_use - 2 * Tb / (lamda * Ao)) * ast * d * tanθ / 2
            Vu2 = Vu1
        End If

        ' Intermediate values are stored at fixed indices 44 to 52, which col_dsp, col_181 and
        ' col_191 read directly.
        resf(44) = pt
        resf(45) = gp_u
        resf(46) = Vf
        resf(47) = Vb
        resf(48) = lamda
        resf(49) = tanθ
        resf(50) = Vu1
        resf(51) = Vu2
        resf(52) = Cu
        
        '----- Vc

        If Vu1 < Vu2 Then
            ' The branches pick the smallest of Vu1, Vu2 and Cu; a negative result is then raised
            ' to 0 and scaled by 0.001 into resf(53).
            If (Vu1 < Cu) Then
                Vc = Vu1
            Else
                Vc = Cu
            End If
        ElseIf Vu2 < Cu Then
            Vc = Vu2
        Else
            Vc = Cu
        End If

        If Vc < 0.0 Then
            Vc = 0.0
        End If

        Vc = 0.001 * Vc
        resf(53) = Vc

        'Vu / Q

        If Math.Abs(datf(8)) > 0.01 Then
            ' Uses |Q|, so a negative Q still gives a ratio; below 0.01 the ratio stays 0 and
            ' col_dsp flags it.
            resf(54) = Vc / Math.Abs(datf(8))
        End If

        '軸力

        resf(58) = datf(3) - Math.Abs(datf(4))
        ' resf(58) is NL - |Nmt| (negative means net tension) and resf(59) is NL + |Nmc|; both
        ' feed the axial limit checks in the display and print.
        resf(59) = datf(3) + Math.Abs(datf(5))

        '----- Vc

        pg = 1000 * resf(58) / (ast * d)
        ' pg now holds 1000 * resf(58) / (B * D). resf(55) is computed only when 1 + pg > 0.1, so
        ' strong net tension leaves it 0.
        gbar1 = 0.33 * Math.Sqrt(con_use)

        If 1 + pg > 0.1 Then
            Vc = Math.Sqrt(gbar1 * gbar1 + gbar1 * pg) * ast * d / 1.5

            Vc = 0.001 * Vc
            resf(55) = Vc
        End If

        ' The tension limit is negative by construction: all main bars dati(4) times 100 * bar_at
        ' of the main size times fy, scaled by 0.001.
        Vc = 0 - dati(4) * 100.0 * bar_at(bar_use) * fy
        Vc = 0.001 * Vc

        resf(60) = Vc
        Vc = ast * d * con_use

        ' k1 is 2/3 for dati(9) = 0, else 1/3. Example: B = D = 600, Fc = 21: 7,560,000 * 2/3 *
        ' 0.001 = 5040.
        If dati(9) = 0 Then
            pg = 2.0
        Else
            pg = 1.0
        End If

        pg = pg / 3

        Vc = 0.001 * pg * Vc
        resf(61) = Vc

        col_150 = 1

    End Function

    ''' <summary>
    ''' Gives the first-layer distance d1, the second-layer distance d2 and their bar-count-weighted
    ''' centroid dt. Example: cover 40, hoop gbar 11, main index 4 (gbar 25, ybar 22): d1 = 63.5, d2
    ''' = 63.5 + 33 + 25 = 121.5, and 4 plus 2 bars give (254 + 243) / 6 ≈ 82.8.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)

        Dim gbar1 As Single

        If bar_use_s > 10 Then
            gbar1 = hi_bar_data(0)
        Else
            gbar1 = gbar(bar_use_s)
        End If

        d1 = dt_s + gbar1 + 0.5 * gbar(bar_use)

        d2 = 1.5 * ybar(bar_use)

        ' The gap between layers is at least 31.25; 1.5 * ybar governs only from ybar 22 upward
        ' (1.5 * 19 = 28.5 is raised).
        If d2 < 31.25 Then
            d2 = 31.25
        End If

        d2 = d1 + d2 + gbar(bar_use)

        ' With no second layer the centroid is the first layer itself; n1 is at least 2 after
        ' col_150's checks, so the divisor is nonzero.
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If

    End Sub

    ''' <summary>
    ''' With flag 0 the record is recomputed and nothing is written if col_150 fails; col_200 passes
    ''' flag 1 to store the arrays exactly as read. The write order must match col_ref field for
    ''' field.
    ''' </summary>
    Public Function col_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, _
                                ByVal kei_mat() As Integer, ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer

        Dim p1 As Integer
        Dim n1 As Integer

        col_170 = 0

        If flag = 0 Then
            p1 = col_150(datf, dati, resf, kei_mat)

            If p1 = 0 Then
                Exit Function
            End If
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        ' title_fil gets the 1-based byte offset of slot n; the FilePut calls that follow carry no
        ' position, so they continue from where file 1 was left.
        title_fil(title, 0, (n - 1) * datsize + 1)

        For n1 = 0 To Dn
            FilePut(1, datf(n1))
        Next

        For n1 = 0 To Sn
            ' CShort raises an overflow error for values outside the Short range, so dati and
            ' kei_mat entries must stay within it.
            FilePut(1, CShort(dati(n1)))
        Next

        For n1 = 0 To Rn
            FilePut(1, resf(n1))
        Next

        For n1 = 0 To 10
            FilePut(1, CShort(kei_mat(n1)))
        Next

        FileClose(1)
        col_170 = 1

    End Function

    ''' <summary>
    ''' Mirror of col_170's layout. It has no path that returns 0, so callers testing &gt; 0 see 1
    ''' whenever it completes.
    ''' </summary>
    Public Function col_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
                                ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim n1 As Integer
        Dim wrk16 As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        title_fil(title, 1, (n - 1) * datsize + 1)

        For n1 = 0 To Dn
            FileGet(1, datf(n1))
        Next

        For n1 = 0 To Sn
            ' Short fields pass through wrk16 because dati and kei_mat are Integer arrays while
            ' the file stores 2 bytes per entry.
            FileGet(1, wrk16)
            dati(n1) = wrk16
        Next

        For n1 = 0 To Rn
            FileGet(1, resf(n1))
        Next

        For n1 = 0 To 10
            FileGet(1, wrk16)
            kei_mat(n1) = wrk16
        Next

        FileClose(1)
        col_ref = 1

    End Function

    ''' <summary>
    ''' B and D stay 0, so col_150 rejects a freshly initialised record until they are entered; the
    ''' other defaults (2 bars, 2 legs at 100, 4 main bars in all) already meet its minimums.
    ''' kei_mat is left as passed in.
    ''' </summary>
    Public Sub col_init(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, _
                            ByRef kei_mat() As Integer)
        Dim n As Integer

        For n = 0 To Dn
            datf(n) = 0.0
        Next

        datf(7) = 40.0
        datf(9) = 21.0

        For n = 0 To Sn
            If n = 0 Or n = 2 Then
                dati(n) = 2
            Else
                dati(n) = 0
            End If
        Next

        dati(3) = 100
        dati(4) = 4
        dati(5) = 1

        For n = 0 To Rn
            resf(n) = 0.0
        Next

        title = ""

    End Sub

    ''' <summary>
    ''' Fills display cells m_dsp(0..16) and sets dsp_flag to 1 where a value fails its check.
    ''' max_dsp must not exceed 16 or the size of dsp_flag.
    ''' </summary>
    Public Sub col_dsp(ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim n As Integer

        For n = 0 To max_dsp
            m_dsp(n) = ""
            dsp_flag(n) = 0
        Next

        ' After col_init, or when col_150 failed after the reset, both values are 0 and every cell
        ' stays blank.
        If resf(0) < 0.001 And resf(22) < 0.001 Then
            Exit Sub
        End If

        ' Cells 0 to 3 belong to the first layer and 4 to 7 to the second; each pairs two resf
        ' values on separate lines, and the τbu/τf cell is flagged below 1.
        For n = 0 To 1
            If dati(n) > 0 Then
                m_dsp(0 + n * 4) = Format(resf(2 + n * POS_GAP), "##0.000") & vbLf & Format(resf(n * POS_GAP), "####0")
                m_dsp(1 + n * 4) = Format(resf(9 + n * POS_GAP), "##0.000") & vbLf & Format(resf(3 + n * POS_GAP), "##0.000")
                m_dsp(2 + n * 4) = Format(resf(7 + n * POS_GAP), "##0.000") & vbLf & Format(resf(8 + n * POS_GAP), "##0.000")
                m_dsp(3 + n * 4) = Format(resf(10 + n * POS_GAP), "##0.00")

                If resf(10 + n * POS_GAP) < 1 Then
                    dsp_flag(3 + n * 4) = 1
                End If
            End If
        Next

        m_dsp(8) = Format(resf(45), "##0.000") & vbLf & Format(resf(47), "##0.000")
        m_dsp(9) = Format(resf(48), "##0.000") & vbLf & Format(resf(49), "##0.000")
        m_dsp(10) = Format(resf(53), "######0")
        m_dsp(11) = Format(resf(55), "######0")
        m_dsp(12) = Format(resf(54), "##0.00")

        If resf(54) < 1.0 Then
            dsp_flag(12) = 1
        End If

        m_dsp(13) = float_to_int_to_str(resf(60))
        m_dsp(15) = float_to_int_to_str(resf(61))

        ' The tension cell appears only under net tension; it is flagged when the limit resf(60)
        ' is not below resf(58).
        If resf(58) < -0.01 Then
            If resf(60) < resf(58) Then
                m_dsp(14) = " < " & float_to_str(resf(58), 0)
            Else
                m_dsp(14) = " > " & float_to_str(resf(58), 0)
                dsp_flag(14) = 1
            End If
        End If

        ' The compression cell is flagged when the limit resf(61) does not exceed resf(59).
        If resf(61) > resf(59) Then
            m_dsp(16) = " > " & float_to_str(resf(59), 0)
        Else
            m_dsp(16) = " < " & float_to_str(resf(59), 0)
            dsp_flag(16) = 1
        End If

    End Sub

    ''' <summary>
    ''' Prints one page starting at record pr_data_count, and returns the index of the first record
    ''' for the next page, or 0 when none remain or col_ref fails. Up to pr_yn records go in a
    ''' column and at most two columns are used (the second only when pr_xn is not 1). Example:
    ''' pr_xn = 2, pr_yn = 3 puts records 1 to 3 in the first column and 4 to 6 in the second, then
    ''' returns 7.
    ''' </summary>
    Public Function col_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim n As Integer
        Dim kt1 As Integer
        Dim kt2 As Integer
        Dim datf(14) As Single
        Dim dati(19) As Integer
        Dim pg_no As Integer
        Dim resf(69) As Single
        Dim kei_mat(10) As Integer
        Dim title As String
        Dim kp1 As Integer
        Dim kp2 As Integer
        Dim flag As Integer

        col_180 = 0
        pg_no = pr_page_count
        n = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, pg_no)

        If pg_no = 1 Then
            pr_caption_print(g)
        End If

        kp1 = 0
        kp2 = 0

        ' With selective printing, kt1 is the highest selected index; if none is selected it stays
        ' 0 and the loop below does not run.
        If pr_some_data = 0 Then
            kt1 = counter
        Else
            kt1 = 0

            For kt2 = 1 To counter

                If onoff(kt2) = 1 Then
                    kt1 = kt2
                End If

            Next

        End If

        For kt2 = n To kt1

            flag = 1

            If pr_some_data = 1 Then
                flag = onoff(kt2)
            End If

            If flag Then

                If col_ref(datf, dati, resf, title, kei_mat, kt2) > 0 Then

                    col_181(g, datf, dati, resf, title, kei_mat)

                    kp2 = kp2 + 1

                    ' The kt2 < kt1 test keeps a page full of exactly the last records from
                    ' returning an extra empty page.
                    If kt2 < kt1 And kp2 = pr_yn Then

                        kp2 = 0

                        If pr_xn = 1 Or kp1 = 1 Then
                            col_180 = kt2 + 1
                            Exit Function
                        Else
                            kp1 = 1
                        End If

                    End If

                    pr_set_info(kp1, kp2)

                Else
                    col_180 = 0
                    Exit Function
                End If

            End If

        Next

    End Function

    ''' <summary>
    ''' Draws one record: the frame, four lines of input text, a two-row bond table between rows 5
    ''' and 8, and the shear and axial results in rows 8 to 12.
    ''' </summary>
    Private Sub col_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim n As Integer
        Dim kt2 As Integer
        Dim wk As String
        Dim strdata(9) As String
        Dim fontStd1 As New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1.0
        pr_scale_y = 1.0
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        strdata(0) = "柱断面( B x D ): " & float_to_str(datf(0), 0) & " x " & float_to_str(datf(1), 0)
        strdata(1) = ", 内のり高さ: " & Format(datf(2), "##0.00") & "m"

        ' strdata(2) is still unassigned here and concatenates as an empty string.
        pr_print1(g, fontStd1, 1, 2, strdata(0) & strdata(1) & strdata(2))

        ' The material looked up is kei_mat at the bar's size index, so each size carries its own
        ' material; hoop indices above 10 print the high-strength label instead.
        wk = bar_d_c(dati(5))
        strdata(0) = dati(0)

        If dati(1) > 0 Then
            strdata(0) = strdata(0) & "/" & dati(1)
        End If

        strdata(0) = strdata(0) & "-" & wk

        If dati(6) > 10 Then
            wk = hi_bar_name
        Else
            wk = bar_d_c(dati(6))
        End If

        strdata(1) = dati(2) & "-" & wk & "@" & dati(3)
        strdata(2) = dati(4) & "-" & bar_d_c(dati(5))

        pr_print1(g, fontStd1, 2, 2, "主筋 " & strdata(0) & ", HOOP " & strdata(1) & ", 全主筋 " & strdata(2))

        strdata(0) = "Fc" & float_to_str(datf(9), 0)
        strdata(1) = bar_m_c(kei_mat(dati(5))) & "(主筋)"
        If dati(6) > 10 Then
            wk = "高強度筋"
        Else
            wk = bar_m_c(kei_mat(dati(6)))
        End If

        strdata(2) = wk & "(HOOP)"

        strdata(0) = "コンクリート " & strdata(0) & ", 鉄筋 " & strdata(1) & ", " & strdata(2)
        pr_print1(g, fontStd1, 3, 2, strdata(0))

        strdata(0) = " ( 降伏ヒンジの位置: "

        If dati(7) = 0 Then
            strdata(1) = "両端"
        ElseIf dati(7) = 1 Then
            strdata(1) = "一端のみ"
        Else
            strdata(1) = "なし"
        End If

        strdata(1) = strdata(1) & " )"

        pr_print1(g, fontStd1, 4, 2, "付着強度(N/mm2)" & strdata(0) & strdata(1))
        pr_print4(g, fontStd1, 5, 12, "d", 16, "⊿σ", 22, "τf", 30, "bsi")
        pr_print4(g, fontStd1, 5, 37, "bci", 44, "kst", 50, "αt", 57, "τbu")
        pr_print1(g, fontStd1, 5, 63, "τbu/τf")

        For n = 0 To 1
            If n = 0 Then
                strdata(0) = "一段筋"
            Else
                strdata(0) = "二段筋"
            End If

            For kt2 = 1 To 9
                strdata(kt2) = ""
            Next

            If dati(n) > 0 Then
                num_out_50(resf(1 + n * POS_GAP), strdata(1))
                num_out_60(resf(0 + n * POS_GAP), strdata(2))
                num_out_33(resf(2 + n * POS_GAP), strdata(3))
                num_out_33(resf(5 + n * POS_GAP), strdata(4))

                ' n is only ever 0 or 1, so bci is printed for the first layer only, matching
                ' col_150, which computes resf(6) only there.
                If n = 0 Or n = 2 Then
                    num_out_33(resf(6 + n * POS_GAP), strdata(5))
                End If

                num_out_33(resf(8 + n * POS_GAP), strdata(6))
                num_out_33(resf(3 + n * POS_GAP), strdata(7))
                num_out_33(resf(9 + n * POS_GAP), strdata(8))
                num_out_32(resf(10 + n * POS_GAP), strdata(9))
            End If

            pr_print4(g, fontStd1, 6 + n, 2, strdata(0), 9, strdata(1), 14, strdata(2), 20, strdata(3))
            pr_print4(g, fontStd1, 6 + n, 27, strdata(4), 34, strdata(5), 41, strdata(6), 48, strdata(7))
            pr_print2(g, fontStd1, 6 + n, 55, strdata(8), 64, strdata(9))
        Next

        strdata(0) = "せん断ひび割れ強度(kN) Vc = " & float_to_int_to_str(resf(55))

        pr_print1(g, fontStd1, 8, 2, strdata(0))

        If dati(10) = 0 Then
            strdata(0) = "せん断強度"
        Else
            strdata(0) = "付着破壊を考慮したせん断強度"
        End If

        strdata(0) = strdata(0) & "(kN) Vu = "
        strdata(0) = strdata(0) & float_to_int_to_str(resf(53))

        If datf(8) > 0.01 Then
            strdata(1) = ", Q = " & float_to_int_to_str(datf(8))
            strdata(1) = strdata(1) & ", Vu/Q = " & Format(resf(54), "##0.00")
        Else
            strdata(1) = ""
        End If

        pr_print1(g, fontStd1, 9, 2, strdata(0) & strdata(1))

        If dati(8) = 0 Then
            strdata(0) = "Rp = 0"
        ElseIf dati(8) = 1 Then
            strdata(0) = "Rp = 1/50"
        Else
            strdata(0) = "Rp = 1/" & float_to_str(datf(6), 0)
        End If

        strdata(1) = ", μ = " & Format(resf(45), "##0.000")
        strdata(2) = ", ν = " & Format(resf(47), "##0.000")
        strdata(3) = ", λ = " & Format(resf(48), "##0.000")
        strdata(4) = ", tanθ = " & Format(resf(49), "##0.000")

        pr_print1(g, fontStd1, 10, 2, "( " & strdata(0) & strdata(1) & strdata(2) & strdata(3) & strdata(4) & " )")

        num_out_60(resf(60), strdata(0))

        If resf(58) < -0.1 Then
            If resf(60) < resf(58) Then
                strdata(1) = " < "
            Else
                strdata(1) = " > "
            End If

            strdata(1) = strdata(1) & "N = " & float_to_str(resf(58), 0)
        Else
            strdata(1) = ""
        End If

        pr_print3(g, fontStd1, 11, 2, "軸力の制限値(kN)", 20, "引張側", 27, strdata(0) & strdata(1))

        num_out_60(resf(61), strdata(0))

        If resf(61) < resf(59) Then
            strdata(1) = " < "
        Else
            strdata(1) = " > "
        End If

        strdata(1) = strdata(1) & "N = " & float_to_str(resf(59), 0)

        If dati(9) = 0 Then
            strdata(2) = " ( k1 = 2/3 )"
        Else
            strdata(2) = " ( k1 = 1/3 )"
        End If

        pr_print2(g, fontStd1, 12, 20, "圧縮側", 27, strdata(0) & strdata(1) & strdata(2))

        ' The four horizontal rules and the column dividers fall at rows 5 to 8 and at the x
        ' positions just before each column start used by pr_print4/pr_print2 above.
        For n = 0 To 3
            pr_line(g, 0, (5 + n) * line_h, pr_xw * chrx, (5 + n) * line_h, 0, 1)
        Next

        pr_line(g, 10 * chrx, 5 * line_h, 10 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 5 * line_h, 15 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 21 * chrx, 5 * line_h, 21 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 28 * chrx, 5 * line_h, 28 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 35 * chrx, 5 * line_h, 35 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 42 * chrx, 5 * line_h, 42 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 49 * chrx, 5 * line_h, 49 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 56 * chrx, 5 * line_h, 56 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 63 * chrx, 5 * line_h, 63 * chrx, 8 * line_h, 0, 1)
        fontStd1.Dispose()

    End Sub

    ''' <summary>
    ''' Writes records 1 to counter as Record elements to XmlFileName, then optionally renders HTML.
    ''' The arrays are the caller's objects, so after the call they hold the last record read.
    ''' </summary>
    Public Sub col_190(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim n As Integer
        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim xmlfd As String
        Dim xmlrt As String

        xmlfd = XmlFileName
        xmlrt = XmlRootName

        ' File number 2 is used so that col_ref, which opens and closes number 1 for each record,
        ' does not clash with the open XML output.
        FileOpen(2, xmlfd, OpenMode.Output)
        PutDeclare()
        PutTagOpen(xmlrt, "", -1)

        For n = 1 To counter
            If col_ref(datf, dati, resf, title, kei_mat, n) > 0 Then
                PutTagOpen("Record", "", 0)
                col_191(datf, dati, resf, title, kei_mat)
                PutTagClose("Record", 0)
            End If
        Next

        PutTagClose(xmlrt, -1)
        FileClose(2)

        ' The XML is already complete before this point, so a missing sample stylesheet stops only
        ' the HTML step.
        If XmlMod.bMakeHtm = True Then

            str2 = XmlMod.HtmFileName

            ' The sample stylesheet name embeds job_id as two digits, for example Sample_R05.Xsl
            ' for job 5, and is looked up under xsl_path.
            If XmlMod.bSampleXsl = True Then
                str1 = "Sample_R" & Format(job_id, "00") & ".Xsl"
                str3 = xsl_path & "\" & str1
                If System.IO.File.Exists(str3) = False Then
                    err_200("スタイルシート " & str1 & " が見つかりません", 0)
                    Exit Sub
                End If
            Else
                str3 = XmlMod.XslFileName
            End If

            XmlMod.ExportHtm(xmlfd, str3, str2)
            
        End If


    End Sub

    ''' <summary>
    ''' Writes one record's elements; col_201 reads back only Name, B, D, H, NL, Nmt, Nmc, Q, Rp,
    ''' 主筋, 全主筋, HOOP, コンクリート材料 and the ID attributes of the hinge and bond elements, and ignores
    ''' the rest on import.
    ''' </summary>
    Private Sub col_191(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim kt2 As Integer
        Dim kt1 As Integer
        Dim n As Integer
        Dim v1 As Integer
        Dim wk As String
        Dim id As String
        Dim strdata(17) As String
        Dim strXml As String
        Dim r_tags(1) As String

        r_tags(0) = "一段筋"
        r_tags(1) = "二段筋"

        PutElement("Name", "", title, 1, 0)
        PutElement("B", "", float_to_int_to_str(datf(0)), 1, 0)
        PutElement("D", "", float_to_int_to_str(datf(1)), 1, 0)
        PutElement("H", "", Format(datf(2), "##0.00"), 1, 0)

        ' NL and Q are written only when above 0.1, and Nmt and Nmc only when their magnitude
        ' exceeds 0.1; an omitted element imports as col_init's 0.
        If datf(3) > 0.1 Then
            PutElement("NL", "", float_to_int_to_str(datf(3)), 1, 0)
        End If

        If Math.Abs(datf(4)) > 0.1 Then
            PutElement("Nmt", "", float_to_int_to_str(datf(4)), 1, 0)
        End If

        If Math.Abs(datf(5)) > 0.1 Then
            PutElement("Nmc", "", float_to_int_to_str(datf(5)), 1, 0)
        End If

        If datf(8) > 0.1 Then
            PutElement("Q", "", float_to_int_to_str(datf(8)), 1, 0)
        End If

        ' The three forms match col_201's parser. A custom drift of 50 that renders as 1/50 reads
        ' back as mode 1, giving the same drift value of 1/50.
        If dati(8) = 0 Then
            wk = "0"
        ElseIf dati(8) = 1 Then
            wk = "1/50"
        Else
            wk = "1/" & float_to_str(datf(6), 0)
        End If

        PutElement("Rp", "", wk, 1, 0)

        'bar1
        wk = bar_d_c(dati(5))
        strdata(0) = dati(0)
        If dati(1) > 0 Then strdata(0) = strdata(0) & "/" & dati(1)
        strdata(0) = strdata(0) & "-" & wk

        strdata(1) = dati(4) & "-" & bar_d_c(dati(5))
        PutElement("主筋", "", strdata(0), 1, 0)
        PutElement("全主筋", "", strdata(1), 1, 0)

        If dati(6) > 10 Then
            wk = hi_bar_name
        Else
            wk = bar_d_c(dati(6))
        End If

        strdata(0) = dati(2) & "-" & wk & "@" & dati(3)
        PutElement("HOOP", "", strdata(0), 1, 0)

        If dati(7) = 0 Then
            wk = "両端"
        ElseIf dati(7) = 1 Then
            wk = "一端"
        Else
            wk = "なし"
        End If

        id = MakeStrProp("ID", dati(7))
        PutElement("降伏ヒンジの位置", id, wk, 1, 0)

        If dati(9) = 0 Then
            wk = "2/3"
        Else
            wk = "1/3"
        End If

        PutElement("k1", "", wk, 1, 0)

        If dati(10) = 0 Then
            wk = "なし"
        Else
            wk = "あり"
        End If

        id = MakeStrProp("ID", dati(10))
        PutElement("付着破壊の考慮", id, wk, 1, 0)

        'con-mat
        wk = "Fc" & Format(Int(datf(9) + 0.1), "####")

        ' Only the integer part of Fc + 0.1 is kept, so 23.5 exports as Fc23 and a fractional
        ' strength does not survive a round trip.
        PutElement("コンクリート材料", "", wk, 1, 0)

        Dim i As String
        i = MakeStrProp("ID", kei_mat(dati(5)))
        PutElement("主筋材料", i, bar_m_c(kei_mat(dati(5))), 1, 0)

        Dim kei2 As Integer

        If dati(6) > 10 Then
            ' A high-strength hoop is written with material ID 3 and hi_bar_name instead of a
            ' bar_m_c entry.
            kei2 = 3
            wk = hi_bar_name
        Else
            kei2 = kei_mat(dati(6))
            wk = bar_m_c(kei2)
        End If

        id = MakeStrProp("ID", kei2)
        id = id + MakeStrProp("かぶり厚", float_to_int_to_str(datf(7)))
        PutElement("フープ筋材料", id, wk, 1, 0)

        ' strdata(0..8) holds the first layer and strdata(9..17) the second; a layer without bars
        ' keeps empty strings and later gets Status 0 with no children.
        For kt1 = 0 To 1
            v1 = 9 * kt1

            For kt2 = 0 To 8
                strdata(v1 + kt2) = ""
            Next

            If dati(kt1) > 0 Then
                strdata(v1 + 0) = Format(resf(1 + kt1 * POS_GAP), "######0")
                strdata(v1 + 1) = Format(resf(0 + kt1 * POS_GAP), "######0")
                strdata(v1 + 2) = Format(resf(2 + kt1 * POS_GAP), "###0.000")
                strdata(v1 + 3) = Format(resf(5 + kt1 * POS_GAP), "###0.000")

                ' kt1 is only 0 or 1, so bci is filled for the first layer only, and the empty
                ' string makes the Place block skip that element for the second.
                If kt1 = 0 Or kt1 = 2 Then
                    strdata(v1 + 4) = Format(resf(6 + kt1 * POS_GAP), "###0.000")
                End If

                strdata(v1 + 5) = Format(resf(8 + kt1 * POS_GAP), "###0.000")
                strdata(v1 + 6) = Format(resf(3 + kt1 * POS_GAP), "###0.000")
                strdata(v1 + 7) = Format(resf(9 + kt1 * POS_GAP), "###0.000")
                strdata(v1 + 8) = Format(resf(10 + kt1 * POS_GAP), "###0.00")
            End If

        Next

        For n = 0 To 1

            If dati(n) > 0 Then
                id = "1"
            Else
                id = "0"
            End If

            strXml = MakeStrProp("Status", id)
            strXml = strXml + MakeStrProp("Name", r_tags(n))

            PutTagOpen("Place", strXml, 1)

            If id = "1" Then

                v1 = 9 * n

                PutElement("d", "", strdata(v1 + 0), 2, 0)
                PutElement("dσ", "", strdata(v1 + 1), 2, 0)
                PutElement("τf", "", strdata(v1 + 2), 2, 0)
                PutElement("bsi", "", strdata(v1 + 3), 2, 0)

                If strdata(v1 + 4) <> "" Then PutElement("bci", "", strdata(v1 + 4), 2, 0)

                PutElement("kst", "", strdata(v1 + 5), 2, 0)
                PutElement("αt", "", strdata(v1 + 6), 2, 0)
                PutElement("τbu", "", strdata(v1 + 7), 2, 0)
                PutElement("τbu_τf", "", strdata(v1 + 8), 2, 0)

            End If

            PutTagClose("Place", 1)

        Next

        strdata(0) = Format(resf(55), "#######0")
        strdata(1) = Format(resf(53), "#######0")
        strdata(2) = Format(resf(54), "###0.00")
        strdata(3) = Format(resf(45), "###0.000")
        strdata(4) = Format(resf(47), "###0.000")
        strdata(5) = Format(resf(48), "###0.000")
        strdata(6) = Format(resf(49), "###0.000")
        strdata(7) = Format(resf(60), "#######0")
        strdata(8) = Format(resf(61), "#######0")
        strdata(9) = Format(resf(58), "#######0")
        strdata(10) = Format(resf(59), "#######0")

        PutElement("Vc", "", strdata(0), 1, 0)
        PutElement("Vu", "", strdata(1), 1, 0)
        PutElement("Vu_Q", "", strdata(2), 1, 0)
        PutElement("μ", "", strdata(3), 1, 0)
        PutElement("ν", "", strdata(4), 1, 0)
        PutElement("λ", "", strdata(5), 1, 0)
        PutElement("tanθ", "", strdata(6), 1, 0)
        PutElement("Nt", "", strdata(7), 1, 0)
        PutElement("Nc", "", strdata(8), 1, 0)

        ' Status 1 marks the case col_dsp leaves unflagged, here the limit resf(60) below
        ' resf(58); the element is written only when resf(58) < 0.1.
        If resf(58) < 0.1 Then

            If resf(60) < resf(58) Then
                id = "1"
            Else
                id = "0"
            End If

            strXml = MakeStrProp("Status", id)

            PutElement("引張側N", strXml, strdata(9), 1, 0)
        End If

        ' Status 1 again matches col_dsp's unflagged case, where the compression limit exceeds
        ' resf(59).
        If resf(61) > resf(59) Then
            id = "1"
        Else
            id = "0"
        End If

        strXml = MakeStrProp("Status", id)

        PutElement("圧縮側N", strXml, strdata(10), 1, 0)
    End Sub
    ''' <summary>
    ''' Rebuilds the work file from XmlFileName and returns the number of records stored, or 0. Each
    ''' Record is reset by col_init, parsed by col_201 and written to the next slot without
    ''' recomputation. Any parse error zeroes the count, and the old work file is then copied back
    ''' from FilTmp.
    ''' </summary>
    Public Function col_200(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer) As Integer
        Dim col_ovr As Integer
        col_200 = 0

        Dim reader As New XmlTextReader(XmlFileName)
        ' With no resolver the reader does not fetch external resources such as DTDs named in the
        ' document.
        reader.XmlResolver = Nothing

        ' The old work file is moved aside so imported records start again at slot 1; FilTmp is
        ' the only copy until the end of this function.
        If System.IO.File.Exists(FilWrk) = True Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        Try
            Do While reader.Read()

                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then
                        col_init(datf, dati, resf, title, kei_mat)

                        col_ovr = col_201(datf, dati, resf, title, kei_mat, reader)

                        If col_ovr > 0 Then
                            col_200 = col_200 + 1
                            ' col_200 already holds the new count, so it doubles as the 1-based
                            ' slot number, and flag 1 skips col_150.
                            col_170(datf, dati, resf, title, kei_mat, col_200, 1)
                        End If
                    End If
                End If

            Loop

        Catch
            ' col_201 rethrows after its own message, so any failure inside a record also lands
            ' here and discards the partial import.
            col_200 = 0
        End Try

        reader.Close()

        ' A file with no Record elements also ends with 0, so the old work file is restored in
        ' that case too.
        If col_200 = 0 Then
            err_100(80, 0)

            If System.IO.File.Exists(FilTmp) = True Then
                FileCopy(FilTmp, FilWrk)
            End If

        End If

        If System.IO.File.Exists(FilTmp) = True Then
            System.IO.File.Delete(FilTmp)
        End If

        Return col_200

    End Function
    ''' <summary>
    ''' Reads fields up to the matching end of Record and returns 1. Returns 0 if the stream ends
    ''' first; an error is reported and passed on to col_200. Text is assigned to the last element
    ''' name seen, held in wtmp.
    ''' </summary>
    Private Function col_201(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByRef reader As XmlTextReader) As Integer

        Dim ival As Integer, wtmp As String, tmp As String
        Dim i As Integer
        Try

            Do While reader.Read()

                If reader.NodeType = XmlNodeType.Element Then

                    ' wtmp keeps the most recent element name, so a text node is applied to the
                    ' element that opened just before it.
                    wtmp = reader.Name

                    Select Case wtmp

                        Case "降伏ヒンジの位置"
                            ' The IDs come from attributes, which are read on the element node
                            ' itself, not from its text.
                            dati(7) = GetIntAttr(reader, "ID")

                        Case "付着破壊の考慮"
                            dati(10) = GetIntAttr(reader, "ID")

                    End Select


                ElseIf reader.NodeType = XmlNodeType.Text Then

                    tmp = reader.Value

                    Select Case wtmp

                        Case "Name"
                            title = tmp
                        Case "B"
                            datf(0) = str_to_float(tmp)
                        Case "D"
                            datf(1) = str_to_float(tmp)
                        Case "H"
                            datf(2) = str_to_float(tmp)
                        Case "NL"
                            datf(3) = str_to_float(tmp)
                        Case "Nmt"
                            datf(4) = str_to_float(tmp)
                        Case "Nmc"
                            datf(5) = str_to_float(tmp)
                        Case "Q"
                            datf(8) = str_to_float(tmp)
                        Case "Rp"

                            If tmp = "0" Then
                                dati(8) = 0
                            ElseIf tmp = "1/50" Then
                                dati(8) = 1
                            Else
                                ' Text without a slash, or one that starts with it, leaves dati(8)
                                ' at col_init's 0; otherwise the part after the slash becomes
                                ' datf(6) and mode 2.
                                i = tmp.IndexOf("/")
                                If i > 0 Then
                                    tmp = tmp.Substring(i + 1)
                                    datf(6) = str_to_float(tmp)
                                    dati(8) = 2
                                End If
                            End If

                        Case "k1"

                            ' Any other k1 text leaves dati(9) at 0, which means 2/3.
                            If tmp = "2/3" Then
                                dati(9) = 0
                            ElseIf tmp = "1/3" Then
                                dati(9) = 1
                            End If
                        Case "主筋"
                            ' Both bar elements pass dati(5) as the size output, so whichever of
                            ' them is read last sets the main bar size; ival receives the unused
                            ' second count for 全主筋.
                            get_bar_data1(tmp, bar_d_c, POS_GAP, dati(0), dati(1), dati(5))
                        Case "全主筋"
                            get_bar_data1(tmp, bar_d_c, POS_GAP, dati(4), ival, dati(5))
                        Case "HOOP"
                            get_bar_data2(tmp, bar_d_c, POS_GAP, dati(2), dati(6), dati(3))
                        Case "コンクリート材料"
                            get_concrete_data(tmp, ival, datf(9))

                    End Select

                ElseIf reader.NodeType = XmlNodeType.EndElement Then

                    If reader.Name = "Record" Then
                        col_201 = 1
                        Exit Function
                    End If

                End If

            Loop
        Catch
            ' The rethrow passes control on to col_200's handler after the message.
            err_100(81, 0)
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Builds a PDF of all records by calling col_180 once per page with no Graphics; each nonzero
    ''' return gives the next starting record and opens a new page, and the return of 0 ends the
    ''' loop after the last page.
    ''' </summary>
    Public Sub col_pdf()
        '-----------------------------------------------------------------
        ' pr_page_count - 現在のページ位置
        ' pr_data_count - 現在まで印刷(入力)を終わった数
        '-----------------------------------------------------------------

        pr_page_count = 1
        pr_data_count = 1

        pdf_init()

        ' With zero columns or rows there is no layout to fill, so both counters are reset and
        ' nothing is saved.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0
            pr_data_count = 0
            Exit Sub
        End If

        _pdf = 1

        ' NewPage is called only when col_180 reports more records, so no blank page trails the
        ' last one.
        Do
            pr_data_count = col_180(Nothing)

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

        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                ' Any failure to open the saved file is caught and shown as a message, the PDF
                ' having already been saved.
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Lets the user edit the per-size materials through svi1; kei_mat changes only when the dialog
    ''' returns OK, so Cancel keeps the caller's values.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)

        Dim i As Integer
        Dim frm As frmMat1
        Dim parentForm As System.Windows.Forms.Form

        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next

        parentForm = System.Windows.Forms.Form.ActiveForm
        frm = New frmMat1()
        cur_left = parentForm.Left
        cur_top = parentForm.Top

        ' The dialog is expected to write its edits into svi1, since only those entries are copied
        ' back here.
        If frm.ShowDialog() = DialogResult.OK Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If

        frm.Dispose()

    End Sub


    ''' <summary>
    ''' Same pattern as the other loaders: the active form's position goes into cur_left and cur_top
    ''' before the modal dialog opens, and the dialog is disposed after it closes.
    ''' </summary>
    Public Sub load_mat3()
        Dim frm3 As frmMat3
        Dim parentForm As System.Windows.Forms.Form

        parentForm = System.Windows.Forms.Form.ActiveForm
        frm3 = New frmMat3()

        cur_left = parentForm.Left
        cur_top = parentForm.Top

        frm3.ShowDialog()
        frm3.Dispose()

    End Sub

    Public Sub load_prn_style()
        Dim frm4 As frmPrnStyle
        Dim parentForm As System.Windows.Forms.Form

        parentForm = System.Windows.Forms.Form.ActiveForm
        frm4 = New frmPrnStyle()

        cur_left = parentForm.Left
        cur_top = parentForm.Top

        frm4.ShowDialog()
        frm4.Dispose()

    End Sub


    ''' <summary>
    ''' This and the following loaders return 1 only when their dialog closes with OK, else 0.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim dlgPrn As frmPrnData
        Dim parentForm As System.Windows.Forms.Form

        parentForm = System.Windows.Forms.Form.ActiveForm
        dlgPrn = New frmPrnData()

        cur_left = parentForm.Left
        cur_top = parentForm.Top

        load_print_data = 0

        If dlgPrn.ShowDialog() = DialogResult.OK Then
            load_print_data = 1
        End If

        dlgPrn.Dispose()

    End Function
    Public Function load_title() As Integer

        Dim dlgTitle As frmTitle
        Dim parent As System.Windows.Forms.Form

        parent = System.Windows.Forms.Form.ActiveForm
        dlgTitle = New frmTitle()

        cur_left = parent.Left
        cur_top = parent.Top

        load_title = 0

        If dlgTitle.ShowDialog() = DialogResult.OK Then
            load_title = 1
        End If

        dlgTitle.Dispose()

    End Function

    Public Function load_delete() As Integer

        Dim dlg As frmDelete
        Dim parent As System.Windows.Forms.Form

        parent = System.Windows.Forms.Form.ActiveForm
        dlg = New frmDelete()

        cur_left = parent.Left
        cur_top = parent.Top

        load_delete = 0

        If dlg.ShowDialog() = DialogResult.OK Then
            load_delete = 1
        End If

        dlg.Dispose()

    End Function

    Public Function load_sort() As Integer

        Dim dlg As frmSort
        Dim parent As System.Windows.Forms.Form

        parent = System.Windows.Forms.Form.ActiveForm
        dlg = New frmSort()

        cur_left = parent.Left
        cur_top = parent.Top

        load_sort = 0

        If dlg.ShowDialog() = DialogResult.OK Then
            load_sort = 1
        End If

        dlg.Dispose()

    End Function

    Public Function load_exp_xml() As Integer

        Dim dlg As frmExpXml
        Dim parent As System.Windows.Forms.Form

        parent = System.Windows.Forms.Form.ActiveForm
        dlg = New frmExpXml()

        cur_left = parent.Left
        cur_top = parent.Top

        load_exp_xml = 0

        If dlg.ShowDialog() = DialogResult.OK Then
            load_exp_xml = 1
        End If

        dlg.Dispose()

    End Function


End Module
