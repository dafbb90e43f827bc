''' <summary>
''' 地下外壁の設計 (R09): the basement wall under earth, water and surcharge pressure, as a plate
''' (bounds 0-2, the plate tables of RC7W.TBL) or a vertical strip (bounds 3-6). The record and the
''' printed page are those Chart Print reads (002_Project/src/PWall.vb).
''' </summary>
Module Wall
    ''' <summary>
    ''' datw holds Dn + 1 = 8 values, indices 0 to 7. The record loops run 0 to Dn, so changing Dn
    ''' changes the record layout.
    ''' </summary>
    Public Const Dn As Integer = 7
    ''' <summary>
    ''' m_dsp and the result labels run 0 to MAX_RESF; index MAX_RESF holds the τmax text.
    ''' </summary>
    Public Const MAX_RESF As Integer = 30
    ''' <summary>
    ''' KeiErr and PitchErr are the indices of the blank entries appended after the 9 kei and the 11
    ''' pitches in the bar combos. A cell with no bar shows them.
    ''' </summary>
    Public Const KeiErr As Integer = 9
    Public Const PitchErr As Integer = 11
    ''' <summary>
    ''' Record sizes in bytes: ext_def puts them in datsize and datsize_old, and record n starts at
    ''' (n - 1) · datsize + 1.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 255
    Private Const DATA_BYTE As Integer = 285
    ''' <summary>15 Int16 bar defaults in rc_usr: per cell a kei index, the smallest and the largest pitch index.</summary>
    Public Const BAR_DEF As Integer = 5149
    ''' <summary>The plate tables of bounds 0-2 in rc_tbl (tables/rc7w.py, wall).</summary>
    Private Const WALL_TBL_POS As Integer = 5941

    Public frmMain As frmWall
    ''' <summary>
    ''' set_bar_ft1 fills bar_ft; bar_310 reads its row by material and its column, 0 or 1, by load
    ''' term.
    ''' </summary>
    Public bar_ft(3, 2) As Single
    ''' <summary>
    ''' bar_at holds the areas of bar_d_c(0) to bar_d_c(10); bar_d_c(11) stays empty.
    ''' </summary>
    Public bar_at(11) As Single
    ''' <summary>
    ''' kei_ft(kei, term) is bar_ft / 1000 for the lower material of the kei's sizes. bar_310 sets
    ''' it before any at is computed.
    ''' </summary>
    Public kei_ft(9, 2) As Single
    Public kei(9) As String
    Public at_n(11) As String
    Public bar_m_c(3) As String
    Public bar_d_c(11) As String
    ''' <summary>
    ''' atf(kei, pitch) is the bar area per metre width. It is used both to pick a pitch and as the
    ''' check ratio's denominator.
    ''' </summary>
    Public atf(8, 10) As Single
    Public bound_name(6) As String
    Public cell_name(4) As String
    ''' <summary>
    ''' These are exchange buffers for the dialogs. wall_bar_list puts three values per cell in svi1
    ''' and the areas in svf1 and svf3; load_mat1 uses svi1(0) to svi1(10) for kei_mat.
    ''' </summary>
    Public svi1(14) As Integer
    Public svf1(4) As Single
    Public svf2(4) As Single
    Public svf3(4) As Single
    Public m_dsp(MAX_RESF) As String
    ''' <summary>The bar slot of each cell: row 0 outer, row 1 inner bars (-1 none).</summary>
    Public bar_sort(1, 4) As Integer
    ''' <summary>
    ''' wall_dsp resets con_use to 10 · Fc before con_fs; load_case takes opt0(0) in wall_bar_list.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer
    Public con_g As Single
    Public load_case As Integer

    <STAThread()> _
    Sub Main()
        ' No form is shown when get_user_info fails.
        If Not get_user_info() Then
            Application.Exit()
            Return
        End If
        ' Visual styles are enabled before the first form is created; Application.Run returns only
        ' when frmWall closes.
        Application.EnableVisualStyles()
        Application.Run(New frmWall())
    End Sub

    ''' <summary>
    ''' Fills the lookup tables and resets the shared case state: counter, current, t_count and the
    ''' file names. Calling it again forgets the open cases.
    ''' </summary>
    Sub ext_def()
        Dim ii, jj As Integer
        Dim dwk(8) As Single

        ' bar_d_c gets eleven names, D10 to D41, matching bar_at one for one.
        bar_m_c(0) = "SD295" : bar_m_c(1) = "SD345" : bar_m_c(2) = "SD390" : bar_m_c(3) = "SD490"
        bar_d_c(0) = "D10" : bar_d_c(1) = "D13" : bar_d_c(2) = "D16" : bar_d_c(3) = "D19"
        bar_d_c(4) = "D22" : bar_d_c(5) = "D25" : bar_d_c(6) = "D29" : bar_d_c(7) = "D32"
        bar_d_c(8) = "D35" : bar_d_c(9) = "D38" : bar_d_c(10) = "D41"
        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99 : bar_at(3) = 2.87
        bar_at(4) = 3.87 : bar_at(5) = 5.07 : bar_at(6) = 6.42 : bar_at(7) = 7.94
        bar_at(8) = 9.57 : bar_at(9) = 11.4 : bar_at(10) = 13.4

        ' The kei names are padded to six characters so plain and two-size entries line up in the
        ' combos and printouts.
        kei(0) = "   D10" : kei(1) = "D10D13" : kei(2) = "   D13" : kei(3) = "D13D16"
        kei(4) = "   D16" : kei(5) = "D16D19" : kei(6) = "   D19" : kei(7) = "   D22" : kei(8) = "   D25"
        ' The pitches run from 50 to 300 mm in steps of 25, the same 50 + 25 · jj that atf divides
        ' by.
        at_n(0) = "@50 " : at_n(1) = "@75 " : at_n(2) = "@100" : at_n(3) = "@125" : at_n(4) = "@150"
        at_n(5) = "@175" : at_n(6) = "@200" : at_n(7) = "@225" : at_n(8) = "@250" : at_n(9) = "@275"
        at_n(10) = "@300"

        bound_name(0) = "四辺固定"
        bound_name(1) = "三辺固定上辺ピン"
        bound_name(2) = "三辺固定上辺自由"
        bound_name(3) = "上下辺固定"
        bound_name(4) = "上辺ピン下辺固定"
        bound_name(5) = "上下辺ピン"
        bound_name(6) = "上辺自由下辺固定"
        cell_name(0) = "縦筋上部" : cell_name(1) = "縦筋中央" : cell_name(2) = "縦筋下部"
        cell_name(3) = "横筋端部" : cell_name(4) = "横筋中央"

        ' For example, outer cell 4 shows slot 3 (the horizontal end bar) and outer cell 1 shows
        ' none; every inner vertical cell shows slot 1.
        bar_sort(0, 0) = 0 : bar_sort(0, 1) = -1 : bar_sort(0, 2) = 2 : bar_sort(0, 3) = 3 : bar_sort(0, 4) = 3
        bar_sort(1, 0) = 1 : bar_sort(1, 1) = 1 : bar_sort(1, 2) = 1 : bar_sort(1, 3) = 4 : bar_sort(1, 4) = 4

        con_use = 21.0
        con_g = 24.0
        con_mat = 0
        load_case = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' pr_xw and pr_yw are the width in characters and the height in lines of the per-case box
        ' that wall_181 draws.
        pr_xw = 77
        pr_yw = 17

        MainFormWidth = 652
        MainFormHeight = 436

        ' Areas per metre of each kei entry at the pitches of at_n (mixed sizes averaged), as 040's.
        dwk(0) = 0.71 : dwk(2) = 1.27 : dwk(4) = 1.99 : dwk(6) = 2.87 : dwk(7) = 3.87 : dwk(8) = 5.07
        ' A two-size kei takes the mean of its sizes: dwk(1) = (0.71 + 1.27) / 2 = 0.99.
        dwk(1) = (dwk(0) + dwk(2)) / 2 : dwk(3) = (dwk(2) + dwk(4)) / 2 : dwk(5) = (dwk(4) + dwk(6)) / 2
        For jj = 0 To 10
            For ii = 0 To 8
                ' For example, atf(2, 2) = 1.27 · 1000 / 100 = 12.7 and atf(8, 0) = 5.07 · 1000 /
                ' 50 = 101.4.
                atf(ii, jj) = dwk(ii) * 1000 / (50 + 25 * jj)
            Next ii
        Next jj

        get_file_name()
    End Sub

    ''' <summary>kei_ft from bar_ft and the materials of kei_mat (a mixed pair takes the lower).</summary>
    Public Sub bar_310(ByVal kei_mat() As Integer)
        ' Each row of m names the two kei_mat slots of a kei: kei 1 (D10D13) reads slots 0 and 1,
        ' and kei 7 (D22) reads slot 4 twice. With kei_mat(0) = 1 and kei_mat(1) = 0, kei 1 takes
        ' material 0.
        Dim m(,) As Integer = {{0, 0}, {0, 1}, {1, 1}, {1, 2}, {2, 2}, {2, 3}, {3, 3}, {4, 4}, {5, 5}}
        Dim kt, im, ibo As Integer
        For kt = 0 To 8
            im = Math.Min(kei_mat(m(kt, 0)), kei_mat(m(kt, 1)))
            For ibo = 0 To 1
                ' Only columns 0 and 1 of bar_ft are read, and each is divided by 1000.
                kei_ft(kt, ibo) = bar_ft(im, ibo) / 1000
            Next ibo
        Next kt
    End Sub

    ''' <summary>
    ''' The pressure diagram from the input, in t/m²: direct top and bottom values (ltp 0), or K·q
    ''' from the ground surface down plus K·γ·depth, with water pressure (1 t/m³, soil γ - 1 below
    ''' it) under the water level when chkWater. rsw3: 0 the pressure where the load starts, 1 at
    ''' the bottom, 2 and 3 the heights below and above the kink, 4 the pressure at the kink; ltp:
    ''' 0 a straight line over the height, 1 unloaded above the ground, 2 a kink at the water level,
    ''' 3 both (the drawing of PWall.vb wall_182).
    ''' </summary>
    Private Sub wall_load(ByVal datw() As Single, ByVal opt0() As Integer, ByVal opt2() As Single, _
                          ByRef rsw3() As Single, ByRef ltp As Integer)
        Dim h, g, k, q, zg, zw As Single
        Dim i As Integer
        ' All five slots start at 0, so the direct-load case leaves the heights and the kink
        ' pressure at 0.
        For i = 0 To 4
            rsw3(i) = 0
        Next
        h = datw(0)
        If opt0(1) = 0 Then
            ltp = 0
            rsw3(0) = kn_to_t(datw(2))
            rsw3(1) = kn_to_t(datw(3))
            Return
        End If
        ' kn_to_t converts the soil weight and the surcharge; K has no unit and the depths stay in
        ' metres.
        g = kn_to_t(opt2(0)) : k = opt2(1) : q = kn_to_t(opt2(2))
        ' A ground deeper than H is treated as lying at the bottom.
        zg = Math.Min(opt2(3), h)
        ' the soil above the top (a negative depth to the ground) loads it as a surcharge
        If zg < 0 Then
            q = q + g * (-zg)
            zg = 0
        End If
        zw = h
        ' The water depth is kept between the ground and the bottom. Without water zw = h, so the
        ' water term below vanishes.
        If opt0(2) = 1 Then zw = Math.Max(Math.Min(opt2(4), h), zg)
        ' Example with h 3, g 2, K 0.5, q 1, ground at 0 and water at 1: rsw3(0) = 0.5, rsw3(4) =
        ' 0.5 · (1 + 2 · 1) = 1.5 and rsw3(1) = 1.5 + (0.5 · 1 + 1) · 2 = 4.5. The kink lies
        ' inside, so rsw3(2) = 2, rsw3(3) = 1 and ltp is 2.
        rsw3(0) = k * q
        rsw3(4) = k * (q + g * (zw - zg))
        rsw3(1) = rsw3(4) + (k * (g - 1) + 1) * (h - zw)
        If zw < h - 0.001 And zw > zg + 0.001 Then
            rsw3(2) = h - zw
            rsw3(3) = zw - zg
            ltp = If(zg > 0.001, 3, 2)
        Else
            ' With no kink inside the height, rsw3(1) already holds the right bottom value,
            ' because the water term is 0 or spans the whole loaded part. The kink pressure is
            ' cleared.
            rsw3(2) = h - zg
            rsw3(4) = 0
            ltp = If(zg > 0.001, 1, 0)
        End If
    End Sub

    ''' <summary>The pressure at depth z below the top, from the diagram of wall_load.</summary>
    Private Function wall_p(ByVal z As Single, ByVal h As Single, ByVal rsw3() As Single, ByVal ltp As Integer) As Single
        Dim z0, zk As Single
        Select Case ltp
            Case 0
                ' A straight line from rsw3(0) at the top to rsw3(1) at z = h.
                Return rsw3(0) + (rsw3(1) - rsw3(0)) * z / h
            Case 1
                ' Zero above the ground at h - rsw3(2), then a straight line down to the bottom.
                z0 = h - rsw3(2)
                If z < z0 Then Return 0
                Return rsw3(0) + (rsw3(1) - rsw3(0)) * (z - z0) / rsw3(2)
            Case Else
                ' Two lines meeting at the kink. With the wall_load example, z 0.5 gives 0.5 + 1.0
                ' · 0.5 = 1.0 and z 2 gives 1.5 + 3.0 · 1 / 2 = 3.0.
                z0 = h - rsw3(2) - rsw3(3)
                zk = h - rsw3(2)
                If z < z0 Then Return 0
                If z < zk Then Return rsw3(0) + (rsw3(4) - rsw3(0)) * (z - z0) / rsw3(3)
                Return rsw3(4) + (rsw3(1) - rsw3(4)) * (z - zk) / rsw3(2)
        End Select
    End Function

    ''' <summary>
    ''' A vertical strip of span h under the diagram: the end moments (fixed ends: ∫M·(1 - ξ) = 0,
    ''' ∫M·ξ = 0 on M = M0 - MA·(1 - ξ) - MB·ξ), the largest span moment and the end reactions.
    ''' bound 3 both ends fixed, 4 the top pinned, 5 both pinned, 6 the top free (a cantilever).
    ''' </summary>
    Private Sub wall_strip(ByVal h As Single, ByVal rsw3() As Single, ByVal ltp As Integer, ByVal bound As Integer, _
                           ByRef m_top As Single, ByRef m_mid As Single, ByRef m_bot As Single, _
                           ByRef q_top As Single, ByRef q_bot As Single)
        ' The height is split into 400 equal intervals; p holds the pressure at each of the 401
        ' points.
        Const N As Integer = 400
        Dim p(N), m0(N), z As Single
        Dim i As Integer
        Dim dz As Single = h / N
        Dim tot, mom, r0, s1, s2, s3, s0, ma, mb, m As Single
        For i = 0 To N
            p(i) = wall_p(i * dz, h, rsw3, ltp)
        Next
        ' total load and its moment about the top, trapezoidal rule
        For i = 1 To N
            tot = tot + (p(i - 1) + p(i)) / 2 * dz
            ' mom is ∫p·z dz, with z = i · dz at each end of an interval.
            mom = mom + (p(i - 1) * (i - 1) + p(i) * i) / 2 * dz * dz
        Next
        m_top = 0 : m_mid = 0 : m_bot = 0
        If bound = 6 Then
            ' A cantilever fixed at the bottom carries the whole load there: M = ∫p·(h - z) dz = h
            ' · tot - mom.
            m_bot = h * tot - mom
            q_top = 0 : q_bot = tot
            Return
        End If
        ' simply supported moment M0(z) = R0·z - ∫0..z p(s)(z - s) ds
        r0 = (h * tot - mom) / h
        Dim f As Single = 0, fm As Single = 0
        m0(0) = 0
        For i = 1 To N
            z = i * dz
            ' f and fm are the running ∫p and ∫p·s up to z, so ∫p·(z - s) = z · f - fm.
            f = f + (p(i - 1) + p(i)) / 2 * dz
            fm = fm + (p(i - 1) * (i - 1) + p(i) * i) / 2 * dz * dz
            m0(i) = r0 * z - (z * f - fm)
        Next
        For i = 0 To N
            ' Trapezoid weights, half at both ends.
            Dim w As Single = If(i = 0 Or i = N, 0.5, 1.0)
            s1 = s1 + w * m0(i) * (1 - i / N) * dz
            s2 = s2 + w * m0(i) * (i / N) * dz
        Next
        ' ∫(1 - ξ)² dz = h/3 and ∫ξ(1 - ξ) dz = h/6. For a uniform p with both ends fixed, s1 = s2
        ' = p·h³/24, giving ma = mb = p·h²/12 and a largest span moment of p·h²/8 - p·h²/12 =
        ' p·h²/24.
        s0 = h / 3 : s3 = h / 6
        ma = 0 : mb = 0
        If bound = 3 Then
            ' [h/3 h/6; h/6 h/3] [ma mb] = [s1 s2]
            ma = (s1 * s0 - s2 * s3) / (s0 * s0 - s3 * s3)
            mb = (s2 * s0 - s1 * s3) / (s0 * s0 - s3 * s3)
        ElseIf bound = 4 Then
            ' With the top pinned, ma stays 0 and the second equation alone gives mb; for bound 5
            ' both stay 0.
            mb = s2 / s0
        End If
        For i = 0 To N
            m = m0(i) - ma * (1 - i / N) - mb * i / N
            ' m_mid starts at 0, so only positive span moments are kept.
            If m > m_mid Then m_mid = m
        Next
        m_top = ma : m_bot = mb
        ' The end moments shift the simple reaction by (ma - mb)/h. For equal end moments, as in
        ' the uniform case, q_top = r0 = p·h/2.
        q_top = r0 + (ma - mb) / h
        q_bot = tot - q_top
    End Sub

    ''' <summary>One value of the wall plate tables: row of support bound and load f at L/H (0.5-2.0).</summary>
    Private Function wall_tbl(ByVal bound As Integer, ByVal f As Integer, ByVal row As Integer, ByVal r As Single) As Single
        Dim c As Integer
        Dim w As Single
        Dim v0, v1 As Short
        ' L/H is clamped to 0.5–2.0. Column c steps by 0.1 and w is the fraction towards the next
        ' column, so r 1.23 gives c 7 and w 0.3.
        r = Math.Max(0.5!, Math.Min(2.0!, r))
        c = Int((r - 0.5) * 10 + 0.00001)
        ' At r 2.0, c is 15 and is lowered to 14 with w 1.0, so the value of column 15 is
        ' returned.
        If c >= 15 Then c = 14
        w = (r - 0.5 - 0.1 * c) * 10
        ' The table file is opened and closed on each call, so file number 1 must not be open
        ' elsewhere while it runs.
        FileOpen(1, rc_tbl, OpenMode.Binary, OpenAccess.Read)
        ' The values are Int16, 2 bytes each: 256 per bound, 128 per load form, 16 per row and one
        ' per column. The position is 1-based.
        FileGet(1, v0, WALL_TBL_POS + 2 * (256 * bound + 128 * f + 16 * row + c))
        FileGet(1, v1)
        FileClose(1)
        ' Linear interpolation between the two columns, with the stored integers divided by 10000.
        Return (v0 + (v1 - v0) * w) / 10000
    End Function

    ''' <summary>
    ''' Calculates one wall. datw: 0 H, 1 L (m), 2 and 3 the direct loads at the top and the
    ''' bottom (kN/m²), 4 t, 5 dt (mm), 6 Fc, 7 τmax (set here, kgf/cm²); opt0: 0 long/short-term,
    ''' 1 direct/automatic load, 2 water; opt1: the bar defaults (cell·3: kei, least and largest
    ''' pitch); opt2: soil weight, K, surcharge, depth to the ground, to the water. Fills rsw1 (0-4
    ''' M, 5-9 at, 10-14 check ratio), rsw2 (0-4 Q), rsw3 and ltp, and picks the bars of bar_plw
    ''' (slot j: flag, 5 + j kei, 10 + j pitch) for the cells that have none. Returns 1, or 0 when an
    ''' input is refused.
    ''' </summary>
    Public Function wall_150(ByRef datw() As Single, ByRef rsw1() As Single, ByRef rsw2() As Single, _
                             ByRef rsw3() As Single, ByRef bar_plw() As Integer, ByVal opt0() As Integer, _
                             ByVal opt1() As Integer, ByVal opt2() As Single, ByVal kei_mat() As Integer, _
                             ByVal bound As Integer, ByRef ltp As Integer) As Integer
        Dim h, d, pt, pb, r, ft, q As Single
        Dim i, j As Integer

        ' Inputs are checked in order and the first failure is reported before anything is
        ' computed.
        If datw(0) < 0.001 Then
            err_300("H") : Return 0
        ElseIf bound <= 2 And datw(1) < 0.001 Then
            err_300("L") : Return 0
        ElseIf datw(4) - datw(5) < 0.001 Or datw(5) < 0.001 Then
            err_400("t", "dt") : Return 0
        ElseIf datw(6) < 0.001 Then
            err_300("Fc") : Return 0
        ElseIf opt0(1) = 1 And (opt2(0) < 0.001 Or opt2(1) < 0.001) Then
            err_400("土の重量", "土圧係数") : Return 0
        End If
        Call wall_load(datw, opt0, opt2, rsw3, ltp)
        ' The computed diagram must not start below 0 and must end above 0 at the bottom.
        If rsw3(0) < -0.001 Or rsw3(1) < 0.001 Then
            err_400("壁上辺", "壁下辺") : Return 0
        End If

        For i = 0 To 14
            rsw1(i) = 0
        Next
        For i = 0 To 9
            rsw2(i) = 0
        Next
        h = datw(0)
        If bound <= 2 Then
            ' uniform p_top plus triangular (p_bottom - p_top), a straight line over the height
            pt = wall_p(0, h, rsw3, ltp)
            pb = rsw3(1)
            r = datw(1) / h
            For j = 0 To 4
                ' The plate tables give unit-load coefficients per cell, with f 0 for the uniform
                ' load and f 1 for the triangular one. Rows 0–4 are scaled by h² for M, and rows
                ' 5–7 by h for Q into rsw2(0), (2) and (3).
                rsw1(j) = (wall_tbl(bound, 0, j, r) * pt + wall_tbl(bound, 1, j, r) * (pb - pt)) * h * h
            Next
            rsw2(0) = (wall_tbl(bound, 0, 5, r) * pt + wall_tbl(bound, 1, 5, r) * (pb - pt)) * h
            rsw2(2) = (wall_tbl(bound, 0, 6, r) * pt + wall_tbl(bound, 1, 6, r) * (pb - pt)) * h
            rsw2(3) = (wall_tbl(bound, 0, 7, r) * pt + wall_tbl(bound, 1, 7, r) * (pb - pt)) * h
        Else
            ' A strip fills only the vertical cells: M at the top, middle and bottom, and Q at the
            ' top and bottom. Cells 3 and 4 stay 0.
            Call wall_strip(h, rsw3, ltp, bound, rsw1(0), rsw1(1), rsw1(2), rsw2(0), rsw2(2))
        End If

        ' at = 100·M / (ft·j), j = 7/8·(t - dt) in cm
        d = 0.1 * (datw(4) - datw(5))
        ' bar_ft must be set before bar_310 derives kei_ft from it.
        set_bar_ft1(bar_ft, 0)
        bar_310(kei_mat)
        For j = 0 To 4
            If rsw1(j) > 0.001 Then
                ' A cell already holding a bar (flag above 0) is checked with its own kei;
                ' otherwise the default kei opt1(3·j) is used.
                If bar_plw(j) > 0 Then
                    ft = kei_ft(bar_plw(5 + j), opt0(0))
                Else
                    ft = kei_ft(opt1(3 * j), opt0(0))
                End If
                ' Example: M 1.5, ft 2.0 and d 14 give 100 · 1.5 / (2.0 · 14 · 7/8) ≈ 6.12.
                rsw1(5 + j) = 100 * rsw1(j) / (ft * d * 7 / 8)
                If bar_plw(j) = 0 Then
                    ' the widest pitch within the defaults that still carries it; -1 when none does
                    If rsw1(5 + j) > atf(opt1(3 * j), opt1(3 * j + 1)) Then
                        bar_plw(j) = -1
                    Else
                        ' Each passing pitch overwrites the last, so the widest one in the range
                        ' wins. An at exactly equal to the densest capacity passes the test above
                        ' but fails every pitch here, so the flag stays 0.
                        For i = opt1(3 * j + 1) To opt1(3 * j + 2)
                            If rsw1(5 + j) < atf(opt1(3 * j), i) Then
                                bar_plw(j) = 1
                                bar_plw(5 + j) = opt1(3 * j)
                                bar_plw(10 + j) = i
                            End If
                        Next
                    End If
                End If
                ' The check ratio is required over provided: 6.12 over atf(2, 4) = 1.27 · 1000 /
                ' 150 ≈ 8.47 gives about 0.72.
                If bar_plw(j) > 0 Then rsw1(10 + j) = rsw1(5 + j) / atf(bar_plw(5 + j), bar_plw(10 + j))
            End If
        Next
        ' τmax = Q / (b·j), b 100 cm
        q = 0
        For j = 0 To 4
            q = Math.Max(q, rsw2(j))
        Next
        ' Only rsw2(0) to rsw2(4) are compared. The largest Q in t, times 1000, is divided by 100
        ' · j, so Q 3 with d 14 gives 3000 / 1225 ≈ 2.45.
        datw(7) = 1000 * q / (100 * d * 7 / 8)
        Return 1
    End Function

    ''' <summary>Calculates (flag 0) and writes record n; 0 when the calculation refuses the input.</summary>
    Public Function wall_170(ByRef datw() As Single, ByRef rsw1() As Single, ByRef rsw2() As Single, _
                             ByRef rsw3() As Single, ByRef bar_plw() As Integer, ByVal opt0() As Integer, _
                             ByVal opt1() As Integer, ByVal opt2() As Single, ByVal title As String, _
                             ByVal kei_mat() As Integer, ByVal bound As Integer, ByRef ltp As Integer, _
                             ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        Dim j As Integer
        Dim s As Short
        ' Any other flag writes the arrays as given. wall_200 and wall_old_file pass 1 with opt1
        ' as Nothing, which only wall_150 reads.
        If flag = 0 Then
            If wall_150(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, opt2, kei_mat, bound, ltp) = 0 Then Return 0
        End If
        ' the layout wall_ref (and Chart Print's PWall.vb) reads: title, 43 Singles, 31 Shorts
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
        Try
        ' title_fil receives the record's 1-based start, and the FilePut calls without a position
        ' continue from where it leaves the file.
        title_fil(title, 0, (n - 1) * datsize + 1)
        For j = 0 To Dn
            FilePut(1, datw(j))
        Next
        For j = 0 To 14
            FilePut(1, rsw1(j))
        Next
        For j = 0 To 9
            FilePut(1, rsw2(j))
        Next
        For j = 0 To 4
            FilePut(1, rsw3(j))
        Next
        For j = 0 To 4
            FilePut(1, opt2(j))
        Next
        For j = 0 To 14
            s = CShort(bar_plw(j)) : FilePut(1, s)
        Next
        For j = 0 To 2
            s = CShort(opt0(j)) : FilePut(1, s)
        Next
        For j = 0 To 10
            s = CShort(kei_mat(j)) : FilePut(1, s)
        Next
        s = CShort(bound) : FilePut(1, s)
        s = CShort(ltp) : FilePut(1, s)
        Finally
            ' The work file is closed even when a write throws.
            FileClose(1)
        End Try
        Return 1
    End Function

    Public Function wall_ref(ByRef datw() As Single, ByRef rsw1() As Single, ByRef rsw2() As Single, _
                             ByRef rsw3() As Single, ByRef bar_plw() As Integer, ByRef opt0() As Integer, _
                             ByRef opt2() As Single, ByRef title As String, ByRef kei_mat() As Integer, _
                             ByRef bound As Integer, ByRef ltp As Integer, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim s As Short
        ' A number outside 1 to counter returns 0 before the file is opened.
        If n < 1 Or n > counter Then Return 0
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Fields are read in the exact order wall_170 writes them, and the Shorts are widened back
        ' into the Integer arrays.
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datw(i))
        Next
        For i = 0 To 14
            FileGet(1, rsw1(i))
        Next
        For i = 0 To 9
            FileGet(1, rsw2(i))
        Next
        For i = 0 To 4
            FileGet(1, rsw3(i))
        Next
        For i = 0 To 4
            FileGet(1, opt2(i))
        Next
        For i = 0 To 14
            FileGet(1, s) : bar_plw(i) = s
        Next
        For i = 0 To 2
            FileGet(1, s) : opt0(i) = s
        Next
        For i = 0 To 10
            FileGet(1, s) : kei_mat(i) = s
        Next
        FileGet(1, s) : bound = s
        FileGet(1, s) : ltp = s
        FileClose(1)
        Return 1
    End Function

    ''' <summary>A new case: H and L empty, t 200, dt 60, Fc 21, long-term direct loads, four edges fixed.</summary>
    Public Sub wall_init(ByRef datw() As Single, ByRef rsw1() As Single, ByRef rsw2() As Single, _
                         ByRef rsw3() As Single, ByRef bar_plw() As Integer, ByRef opt0() As Integer, _
                         ByRef opt2() As Single, ByRef title As String, ByRef kei_mat() As Integer, _
                         ByRef bound As Integer, ByRef ltp As Integer)
        Dim i As Integer
        For i = 0 To Dn : datw(i) = 0 : Next
        For i = 0 To 14 : rsw1(i) = 0 : bar_plw(i) = 0 : Next
        For i = 0 To 9 : rsw2(i) = 0 : Next
        For i = 0 To 4 : rsw3(i) = 0 : opt2(i) = 0 : Next
        For i = 0 To 2 : opt0(i) = 0 : Next
        datw(4) = 200 : datw(5) = 60 : datw(6) = 21
        ' The materials come from get_kei_mat, the current default set.
        get_kei_mat(kei_mat)
        title = ""
        bound = 0
        ltp = 0
    End Sub

    ''' <summary>
    ''' Fills m_dsp: 0 to 4 moments, 5 to 9 at, 10 to 14 shear, 15 to 24 bars (outer, inner), 25
    ''' to 29 ratios and MAX_RESF τmax; dsp_flag marks ratios over 1.0 and τ over the limit.
    ''' </summary>
    Public Sub wall_dsp(ByVal datw() As Single, ByVal rsw1() As Single, ByVal rsw2() As Single, _
                        ByVal bar_plw() As Integer, ByVal opt0() As Integer, ByRef dsp_flag() As Integer, _
                        ByVal max_dsp As Integer, Optional ByVal nPrint As Integer = 0)
        Dim i, j, k, m As Integer
        Dim str As String = ""
        Dim nm(2) As Single
        Dim sum As Single

        ' con_fs fills nm, which is indexed below by opt0(0) as the τ limit, in the same units as
        ' datw(7).
        con_use = 10.0 * datw(6)
        Call con_fs(nm)
        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        For i = 0 To 4
            sum = sum + rsw1(i)
        Next
        ' With no moment in any cell, every text stays empty and every flag stays 0.
        If sum < 0.001 Then Exit Sub

        For i = 0 To 9
            If rsw1(i) > 0.001 Then
                If i <= 4 Then
                    Call num_out_41(t_to_kn(rsw1(i)), str)
                Else
                    ' at is shown times 100, converting cm² to mm².
                    Call num_out_50(100.0 * rsw1(i), str)
                End If
                m_dsp(i) = str
            End If
            ' Shears go only into slots 10 to 14, taken from rsw2(0) to rsw2(4).
            If i <= 4 AndAlso rsw2(i) > 0.001 Then
                Call num_out_41(t_to_kn(rsw2(i)), str)
                m_dsp(10 + i) = str
            End If
        Next
        For i = 0 To 4
            If rsw1(10 + i) > 0.001 Then
                Call num_out_22(rsw1(10 + i), str)
                m_dsp(25 + i) = str
                If rsw1(10 + i) > 1.0 Then dsp_flag(25 + i) = 1
            End If
        Next
        m = 14
        ' m runs from 15 to 19 for the outer row and from 20 to 24 for the inner row.
        For i = 0 To 1
            For j = 0 To 4
                m = m + 1
                k = bar_sort(i, j)
                If k >= 0 Then
                    ' "*" appears only in the cell whose own slot failed. If slot 3 is -1, outer
                    ' cell 3 shows "*" while outer cell 4, which borrows slot 3, stays blank.
                    If bar_plw(k) < 0 And k = j Then
                        m_dsp(m) = "*"
                    ElseIf bar_plw(k) > 0 Then
                        ' nPrint 0 (the result labels) puts the pitch on a second line; print and
                        ' XML keep one line.
                        If nPrint = 0 Then
                            m_dsp(m) = kei(bar_plw(5 + k)) & vbLf & at_n(bar_plw(10 + k))
                        Else
                            m_dsp(m) = kei(bar_plw(5 + k)) & at_n(bar_plw(10 + k))
                        End If
                    End If
                End If
            Next
        Next
        If datw(7) > 0.001 Then
            ' τmax is shown in N/mm² and the limit as 0.1 · nm, but the comparison itself uses the
            ' unconverted values.
            Call num_out_22(kgcm2_to_nmm2(datw(7)), m_dsp(MAX_RESF))
            Call num_out_22(0.1 * nm(opt0(0)), str)
            ' nPrint 2, the XML export, keeps the value alone and sets no flag.
            If nPrint <> 2 Then
                If datw(7) < nm(opt0(0)) Then
                    m_dsp(MAX_RESF) = m_dsp(MAX_RESF) & " < " & str
                Else
                    m_dsp(MAX_RESF) = m_dsp(MAX_RESF) & " > " & str
                    dsp_flag(MAX_RESF) = 1
                End If
            End If
        End If
    End Sub

    ' ---- the input and result boxes, named alike on frmWall and frmWall0 ----------------

    Private Function box(ByVal f As Form, ByVal name As String) As Control
        ' Find searches nested containers, and a missing control name makes (0) throw.
        Return f.Controls.Find(name, True)(0)
    End Function

    ' the title: txtTitle on frmWall, cboTitle on frmWall0
    Private Function title_box(ByVal f As Form) As Control
        Dim c() As Control = f.Controls.Find("txtTitle", True)
        Return If(c.Length > 0, c(0), box(f, "cboTitle"))
    End Function

    Public Sub wall_get_val(ByVal f As Form, ByRef datw() As Single, ByRef opt0() As Integer, ByRef opt2() As Single, _
                            ByRef bound As Integer, ByRef title As String)
        Dim i As Integer
        For i = 0 To 5
            ' datw(7) is not read here; wall_150 sets it.
            datw(i) = str_to_float(box(f, "txtDatw" & i).Text)
        Next
        datw(6) = str_to_float(box(f, "cboFc").Text)
        For i = 0 To 4
            opt2(i) = str_to_float(box(f, "txtOpt2" & i).Text)
        Next
        ' A combo with nothing selected gives -1.
        opt0(0) = CType(box(f, "cboLoad"), ComboBox).SelectedIndex
        opt0(1) = CType(box(f, "cboEarth"), ComboBox).SelectedIndex
        opt0(2) = bool_to_int(CType(box(f, "chkWater"), CheckBox).Checked)
        bound = CType(box(f, "cboBound"), ComboBox).SelectedIndex
        title = title_box(f).Text
    End Sub

    Public Sub wall_show_dat(ByVal f As Form, ByVal datw() As Single, ByVal opt0() As Integer, ByVal opt2() As Single, _
                             ByVal bound As Integer, ByVal title As String)
        Dim i As Integer
        ' frm_act is 1 while the controls are filled.
        frm_act = 1
        For i = 0 To 5
            box(f, "txtDatw" & i).Text = float_to_str(datw(i), 0)
        Next
        box(f, "cboFc").Text = float_to_str(datw(6), 0)
        For i = 0 To 4
            box(f, "txtOpt2" & i).Text = float_to_str(opt2(i), 0)
        Next
        ' Assigning an index outside a combo's items throws.
        CType(box(f, "cboLoad"), ComboBox).SelectedIndex = opt0(0)
        CType(box(f, "cboEarth"), ComboBox).SelectedIndex = opt0(1)
        CType(box(f, "chkWater"), CheckBox).Checked = int_to_bool(opt0(2))
        CType(box(f, "cboBound"), ComboBox).SelectedIndex = bound
        title_box(f).Text = title
        frm_act = 0
    End Sub

    ''' <summary>L only for the plates (bounds 0-2); the direct or the automatic load; the water depth with chkWater.</summary>
    Public Sub wall_set_ctr(ByVal f As Form)
        Dim plate As Boolean = CType(box(f, "cboBound"), ComboBox).SelectedIndex <= 2
        Dim auto As Boolean = CType(box(f, "cboEarth"), ComboBox).SelectedIndex = 1
        Dim water As Boolean = CType(box(f, "chkWater"), CheckBox).Checked
        box(f, "txtDatw1").Enabled = plate
        box(f, "lblDatw1").Enabled = plate
        ' A strip's L is cleared, so wall_get_val reads it as 0 and wall_150 requires L only for
        ' plates.
        If Not plate Then box(f, "txtDatw1").Text = ""
        box(f, "GroupBox1").Enabled = Not auto
        box(f, "GroupBox2").Enabled = auto
        box(f, "txtOpt24").Enabled = auto And water
        box(f, "lblEarth4").Enabled = auto And water
    End Sub

    Public Sub wall_show_res(ByVal f As Form, ByVal datw() As Single, ByVal rsw1() As Single, ByVal rsw2() As Single, _
                             ByVal bar_plw() As Integer, ByVal opt0() As Integer)
        Dim flag(MAX_RESF) As Integer
        Dim i As Integer
        Call wall_dsp(datw, rsw1, rsw2, bar_plw, opt0, flag, MAX_RESF)
        For i = 0 To MAX_RESF
            box(f, "lblResf" & i).Text = m_dsp(i)
            box(f, "lblResf" & i).ForeColor = If(flag(i) = 0, System.Drawing.Color.Black, System.Drawing.Color.Red)
        Next
        For i = 0 To 4
            ' A cell with no bar (0) or a failed one (-1) shows the blank entries.
            CType(box(f, "cboBarKei" & i), ComboBox).SelectedIndex = If(bar_plw(i) <= 0, KeiErr, bar_plw(5 + i))
            CType(box(f, "cboBarPitch" & i), ComboBox).SelectedIndex = If(bar_plw(i) <= 0, PitchErr, bar_plw(10 + i))
        Next
    End Sub

    ''' <summary>The start of both windows: result labels empty, bar boxes, Fc, supports and load kinds.</summary>
    Public Sub wall_form_init(ByVal f As Form)
        Dim i, j As Integer
        For i = 0 To MAX_RESF
            box(f, "lblResf" & i).Text = ""
        Next
        For i = 0 To 4
            Dim k = CType(box(f, "cboBarKei" & i), ComboBox), p = CType(box(f, "cboBarPitch" & i), ComboBox)
            k.Items.Clear() : p.Items.Clear()
            For j = 0 To 8
                k.Items.Add(kei(j))
            Next
            ' The blank entries land at KeiErr (9) and PitchErr (11), right after the real ones.
            k.Items.Add("      ")
            For j = 0 To 10
                p.Items.Add(at_n(j))
            Next
            p.Items.Add("    ")
            k.SelectedIndex = KeiErr : p.SelectedIndex = PitchErr
        Next
        Dim fc = CType(box(f, "cboFc"), ComboBox)
        fc.Items.Clear()
        ' Fc runs from 18 to 36 here; wall_get_val reads the Text, so typed values also work.
        For Each v In {"18", "21", "24", "27", "30", "33", "36"}
            fc.Items.Add(v)
        Next
        Dim bd = CType(box(f, "cboBound"), ComboBox)
        bd.Items.Clear()
        For i = 0 To 6
            bd.Items.Add(bound_name(i))
        Next
        ' The defaults are written with frm_act at 1, and wall_set_ctr runs after it is reset so
        ' the controls match the defaults.
        frm_act = 1
        For i = 0 To 5
            box(f, "txtDatw" & i).Text = ""
        Next
        For i = 0 To 4
            box(f, "txtOpt2" & i).Text = ""
        Next
        box(f, "txtDatw4").Text = "200"
        box(f, "txtDatw5").Text = "60"
        fc.Text = "21"
        bd.SelectedIndex = 0
        CType(box(f, "cboLoad"), ComboBox).SelectedIndex = 0
        CType(box(f, "cboEarth"), ComboBox).SelectedIndex = 0
        frm_act = 0
        wall_set_ctr(f)
        ' PanelBar is laid over picLoad and hidden, and both bar links start disabled.
        Dim bar = box(f, "PanelBar")
        bar.BringToFront()
        bar.Left = box(f, "picLoad").Left
        bar.Top = box(f, "picLoad").Top
        bar.Visible = False
        box(f, "LinkBar1").Enabled = False
        box(f, "LinkBar2").Enabled = False
    End Sub

    ''' <summary>LinkBar1: the five cells into svi1/svf1-3, frmWall2, and back; 1 when OK.</summary>
    Public Function wall_bar_list(ByRef rsw1() As Single, ByRef bar_plw() As Integer, ByVal kei_mat() As Integer, _
                                  ByVal opt0() As Integer) As Integer
        Dim i, j As Integer
        For i = 0 To 4
            For j = 0 To 2
                ' bar_plw keeps flags in 0–4, kei in 5–9 and pitches in 10–14, while svi1 holds
                ' them per cell. For cell 2, svi1(6), (7) and (8) take bar_plw(2), (7) and (12).
                svi1(3 * i + j) = bar_plw(5 * j + i)
            Next
            svf1(i) = rsw1(5 + i)
            svf2(i) = 0
            svf3(i) = rsw1(10 + i)
        Next
        ' With no required area in any cell, err_100(31) is shown and the dialog is not opened.
        If svf1(0) + svf1(1) + svf1(2) + svf1(3) + svf1(4) < 0.001 Then
            err_100(31, 0)
            Return 0
        End If
        ' load_case, bar_ft and kei_ft are set before the dialog opens.
        load_case = opt0(0)
        set_bar_ft1(bar_ft, 0)
        bar_310(kei_mat)
        If load_bar1() <= 0 Then Return 0
        ' The bars and check ratios are copied back only on OK; the required areas are left as
        ' they were.
        For i = 0 To 4
            For j = 0 To 2
                bar_plw(5 * j + i) = svi1(3 * i + j)
            Next
            rsw1(10 + i) = svf3(i)
        Next
        Return 1
    End Function

    ''' <summary>PanelBar's choices into bar_plw (a cell left blank keeps its bar); 1 when one was chosen.</summary>
    Public Function wall_bar_panel(ByVal f As Form, ByRef bar_plw() As Integer) As Integer
        Dim i, n As Integer
        For i = 0 To 4
            Dim k = CType(box(f, "cboBarKei" & i), ComboBox).SelectedIndex
            Dim p = CType(box(f, "cboBarPitch" & i), ComboBox).SelectedIndex
            ' Both boxes must hold a real entry, neither blank nor -1, for the cell to change.
            If k >= 0 And k < KeiErr And p >= 0 And p < PitchErr Then
                bar_plw(i) = 1 : bar_plw(5 + i) = k : bar_plw(10 + i) = p
                n = n + 1
            End If
        Next
        Return If(n > 0, 1, 0)
    End Function

    ''' <summary>The pressure diagram of a case in a box of the given size (picLoad).</summary>
    Public Sub wall_draw(ByVal g As System.Drawing.Graphics, ByVal wd As Integer, ByVal ht As Integer, _
                         ByVal datw() As Single, ByVal rsw3() As Single, ByVal ltp As Integer)
        Dim h As Single = datw(0)
        ' The guard also keeps the divisions by rsw3(1) below from dividing by 0.
        If h < 0.001 Or rsw3(1) < 0.001 Then Exit Sub
        Dim x0 As Single = 10, y0 As Single = 10, lb As Single = wd - 70, lh As Single = ht - 30
        Dim pts As New List(Of System.Drawing.PointF)
        Dim i As Integer
        Dim f As New System.Drawing.Font("MS UI Gothic", 8)
        Dim str As String = ""
        For i = 0 To 40
            Dim z As Single = h * i / 40
            ' The pressure is scaled so the bottom value spans lb, with 41 points from top to
            ' bottom.
            pts.Add(New System.Drawing.PointF(x0 + lb * wall_p(z, h, rsw3, ltp) / rsw3(1), y0 + lh * i / 40))
        Next
        g.DrawLine(System.Drawing.Pens.Black, x0, y0, x0, y0 + lh)
        g.DrawLine(System.Drawing.Pens.Black, x0, y0 + lh, x0 + lb, y0 + lh)
        g.DrawLines(System.Drawing.Pens.Blue, pts.ToArray())
        Call num_out_41(t_to_kn(rsw3(1)), str)
        g.DrawString(str.Trim(), f, System.Drawing.Brushes.Black, x0 + lb + 2, y0 + lh - 12)
        If rsw3(0) > 0.001 Then
            Call num_out_41(t_to_kn(rsw3(0)), str)
            ' at the top of the loaded part: the wall top (ltp 0, 2) or the ground surface (1, 3)
            Dim z0 As Single = If(ltp = 1, h - rsw3(2), If(ltp = 3, h - rsw3(2) - rsw3(3), 0))
            g.DrawString(str.Trim(), f, System.Drawing.Brushes.Black, x0 + lb * rsw3(0) / rsw3(1) + 2, y0 + lh * z0 / h)
        End If
        f.Dispose()
    End Sub

    ''' <summary>Prints one page from record pr_data_count; returns the next record, or 0 at the end.</summary>
    Public Function wall_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim datw(Dn) As Single, rsw1(14), rsw2(9), rsw3(4), opt2(4) As Single
        Dim bar_plw(14), opt0(2), kei_mat(10) As Integer
        Dim bound, ltp, j, cou, page_no, ls_print, pr_cou, pr_ls, pr_first As Integer
        Dim title As String = ""

        ' pr_page_count is the page about to be drawn, and pr_data_count is the first record for
        ' it.
        pr_cou = pr_page_count : pr_first = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        pr_page(g, pr_cou)
        If pr_cou = 1 Then pr_caption_print(g)
        pr_ls = 0 : pr_cou = 0
        ' Without a data selection every case up to counter prints. With one, printing stops at
        ' the last case marked in onoff.
        If pr_some_data = 0 Then
            ls_print = counter
        Else
            ls_print = 0
            For j = 1 To counter
                If onoff(j) = 1 Then ls_print = j
            Next j
        End If
        For cou = pr_first To ls_print
            page_no = 1
            ' With a selection, an onoff value of 0 skips the case.
            If pr_some_data = 1 Then page_no = onoff(cou)
            If page_no <> 0 Then
                If wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt2, title, kei_mat, bound, ltp, cou) > 0 Then
                    wall_181(g, datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt2, title, kei_mat, bound, ltp)
                    pr_ls = pr_ls + 1
                    ' pr_yn cases fill a column. With pr_xn 1 the page ends there and the next
                    ' record is returned; otherwise pr_cou 1 moves to a second column first. With
                    ' pr_yn 2, pr_xn 1 and five cases, the first page prints 1 and 2 and returns
                    ' 3.
                    If cou < ls_print And pr_ls = pr_yn Then
                        pr_ls = 0
                        If pr_xn = 1 Or pr_cou = 1 Then
                            Return cou + 1
                        Else
                            pr_cou = 1
                        End If
                    End If
                    pr_set_info(pr_cou, pr_ls)
                Else
                    ' A record that cannot be read ends the job.
                    Return 0
                End If
            End If
        Next cou
        Return 0
    End Function

    ''' <summary>One wall on the page: its data, the table of M (at), Q, bars and check ratios, τmax and the diagram.</summary>
    Private Sub wall_181(ByVal g As System.Drawing.Graphics, ByVal datw() As Single, ByVal rsw1() As Single, _
                         ByVal rsw2() As Single, ByVal rsw3() As Single, ByVal bar_plw() As Integer, _
                         ByVal opt0() As Integer, ByVal opt2() As Single, ByVal title As String, _
                         ByVal kei_mat() As Integer, ByVal bound As Integer, ByVal ltp As Integer)
        Dim str(MAX_RESF + 5) As String
        Dim get_dsp(MAX_RESF) As Integer
        Dim f0 As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim i As Integer
        Dim num_str As String = ""

        ' Both scales are reset to 1.
        pr_scale_x = 1
        pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Call pr_print4(g, f0, 9, 14, cell_name(0), 27, cell_name(1), 40, cell_name(2), 53, cell_name(3))
        Call pr_print1(g, f0, 9, 66, cell_name(4))
        Call pr_print1(g, f0, 10, 1, "M   ( at )")
        Call pr_print1(g, f0, 11, 1, "Q")
        Call pr_print1(g, f0, 12, 1, "配筋  外側")
        Call pr_print1(g, f0, 13, 1, "配筋  内側")
        Call pr_print1(g, f0, 14, 1, "    検定比")
        ' All 36 strings start empty, so lines for unused options print blank.
        For i = 0 To str.Length - 1
            str(i) = ""
        Next
        Call num_out_32(datw(0), num_str)
        str(0) = "H = " & Trim(num_str)
        If datw(1) > 0.001 Then
            Call num_out_32(datw(1), num_str)
            str(1) = ",  L = " & Trim(num_str)
        End If
        str(2) = ", t = " & float_to_str(datw(4), 0) & ", dt = " & float_to_str(datw(5), 0)
        str(4) = If(opt0(0) = 0, "作用荷重: 長期", "作用荷重: 短期")
        Call pr_print2(g, f0, 1, 2, str(0) & str(1) & str(2), 52, str(4))
        Call pr_print1(g, f0, 3, 2, "荷重の計算条件")
        If opt0(1) = 0 Then
            str(5) = "直接入力"
        Else
            Call num_out_41(opt2(0), num_str)
            str(5) = "土の重量" & num_str
            Call num_out_32(opt2(1), num_str)
            str(5) = str(5) & ",  土圧係数" & num_str
            Call num_out_41(opt2(2), num_str)
            ' A zero surcharge prints "0.0" directly.
            str(6) = "表面載荷" & If(opt2(2) < 0.001, "   0.0", num_str) & ",  水圧考慮  " & If(opt0(2) = 0, "無し", "有り")
            Call num_out_32(opt2(3), num_str)
            str(7) = "壁上辺から地表面までの距離 " & If(Math.Abs(opt2(3)) < 0.001, "  0.00", num_str)
            If opt0(2) = 1 Then
                Call num_out_32(opt2(4), num_str)
                str(8) = "壁上辺から水位面までの距離 " & If(Math.Abs(opt2(4)) < 0.001, "  0.00", num_str)
            End If
        End If
        Call pr_print1(g, f0, 4, 2, str(5))
        Call pr_print1(g, f0, 5, 2, str(6))
        Call pr_print1(g, f0, 6, 2, str(7))
        Call pr_print1(g, f0, 7, 2, str(8))
        Call pr_print1(g, f0, 8, 2, "支持条件: " & bound_name(bound) & ", 使用材料: Fc" & Format(Int(datw(6) + 0.001), "###"))

        Call wall_dsp(datw, rsw1, rsw2, bar_plw, opt0, get_dsp, MAX_RESF, 1)
        For i = 0 To MAX_RESF
            str(i) = m_dsp(i)
        Next
        For i = 0 To 4
            ' Each moment gets its at in brackets, as in "12.3(456)".
            If str(i) <> "" Then str(i) = str(i) & "(" & str(i + 5) & ")"
        Next
        Call pr_print5(g, f0, 10, 11, str(0), 24, str(1), 37, str(2), 50, str(3), 63, str(4))
        Call pr_print5(g, f0, 11, 11, str(10), 24, str(11), 37, str(12), 50, str(13), 63, str(14))
        Call pr_print5(g, f0, 12, 13, str(15), 26, str(16), 39, str(17), 52, str(18), 65, str(19))
        Call pr_print5(g, f0, 13, 13, str(20), 26, str(21), 39, str(22), 52, str(23), 65, str(24))
        Call pr_print5(g, f0, 14, 18, str(25), 31, str(26), 44, str(27), 57, str(28), 70, str(29))
        Call pr_print1(g, f0, 15, 1, "τmax " & str(MAX_RESF))
        Call pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        Call pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 0, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, 0, 15 * line_h, pr_xw * chrx, 15 * line_h, 0, 1)
        Call pr_line(g, 12 * chrx, 14 * line_h, pr_xw * chrx, 14 * line_h, 0, 1)
        For i = 0 To 4
            ' Five vertical rules, 13 characters apart from column 12, split the cell columns.
            Call pr_line(g, (12 + 13 * i) * chrx, 9 * line_h, (12 + 13 * i) * chrx, 15 * line_h, 0, 1)
        Next
        Call wall_182(g, datw, rsw3, ltp)
        f0.Dispose()
    End Sub

    ''' <summary>The pressure diagram on the page, 56 characters right and 3 lines down of the wall's box.</summary>
    Private Sub wall_182(ByVal g As System.Drawing.Graphics, ByVal datw() As Single, ByVal rsw3() As Single, ByVal ltp As Integer)
        Dim f0 As New System.Drawing.Font(pr_font_name, pr_font_size1)
        ' The diagram sits 56 characters in and 3 lines down, and is 5 characters wide and 5 lines
        ' high.
        Dim x0 As Single = 56 * chrx, y0 As Single = 3 * line_h
        Dim lb As Single = 5 * chrx, lh As Single = 5 * line_h
        Dim h As Single = datw(0)
        Dim i As Integer
        Dim str As String = ""
        ' Exits like wall_draw when there is nothing to scale by, freeing the font first.
        If h < 0.001 Or rsw3(1) < 0.001 Then f0.Dispose() : Exit Sub
        Call pr_line(g, x0, y0, x0, y0 + lh, 0, 1)
        Call pr_line(g, x0, y0 + lh, x0 + lb, y0 + lh, 0, 1)
        For i = 1 To 20
            ' 20 straight segments trace the pressure line, so a kink falling between two points
            ' is drawn as a chord.
            Call pr_line(g, x0 + lb * wall_p(h * (i - 1) / 20, h, rsw3, ltp) / rsw3(1), y0 + lh * (i - 1) / 20, _
                         x0 + lb * wall_p(h * i / 20, h, rsw3, ltp) / rsw3(1), y0 + lh * i / 20, 0, 1)
        Next
        Call num_out_41(t_to_kn(rsw3(1)), str)
        Call pr_print0(g, f0, x0 + lb, y0 + lh - chry / 2, str & "(kN/m2)")
        Call num_out_32(h, str)
        ' The height label is placed left of the axis, shifted by its own length.
        Call pr_print0(g, f0, x0 - 2 * chrx - Len(str) * chrx, y0 + lh / 2 - chry / 2, str)
        f0.Dispose()
    End Sub

    Public Sub wall_pdf()
        ' The counters work as in printing. wall_180 is called with no Graphics while _pdf is 1,
        ' and a new PDF page follows each page that reports more records.
        pr_page_count = 1
        pr_data_count = 1
        pdf_init()
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0 : Exit Sub
        End If
        _pdf = 1
        Do
            pr_data_count = wall_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            _c1pdf.NewPage()
        Loop
        _pdf = 0
        _c1pdf.Save(PdfFileName)
        ' Answering 1 opens the file with its associated program; a failure there shows err_200.
        If inf_200("このPDF文書を開きますか？") = 1 Then
            Try
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub

    ''' <summary>The XML export (and the HTML from it): one Record a case, its input and its results.</summary>
    Public Sub wall_190()
        Dim datw(Dn) As Single, rsw1(14), rsw2(9), rsw3(4), opt2(4) As Single
        Dim bar_plw(14), opt0(2), kei_mat(10) As Integer
        Dim bound, ltp, i As Integer
        Dim title As String = ""
        Dim fname As String = XmlMod.XmlFileName

        ' File number 2 is used because wall_ref opens and closes number 1 for each record inside
        ' the loop.
        FileOpen(2, fname, OpenMode.Output)
        XmlMod.PutDeclare()
        XmlMod.PutTagOpen(XmlMod.XmlRootName, "", -1)
        ' A case that cannot be read is left out.
        For i = 1 To counter
            If wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt2, title, kei_mat, bound, ltp, i) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                wall_191(datw, rsw1, rsw2, bar_plw, opt0, opt2, title, bound)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next
        XmlMod.PutTagClose(XmlMod.XmlRootName, -1)
        FileClose(2)
        If XmlMod.bMakeHtm Then
            Dim XslFile As String
            If XmlMod.bSampleXsl Then
                ' The sample stylesheet is looked up by job number, for example Sample_R09.Xsl
                ' when job_id is 9. If it is missing, no HTML is made.
                XslFile = xsl_path & "\Sample_R" & Format(job_id, "00") & ".Xsl"
                If Not File.Exists(XslFile) Then
                    err_200("スタイルシート Sample_R" & Format(job_id, "00") & ".Xsl が見つかりません", 0)
                    Exit Sub
                End If
            Else
                XslFile = XmlMod.XslFileName
            End If
            XmlMod.ExportHtm(fname, XslFile, XmlMod.HtmFileName)
        End If
    End Sub

    Private Sub wall_191(ByVal datw() As Single, ByVal rsw1() As Single, ByVal rsw2() As Single, _
                         ByVal bar_plw() As Integer, ByVal opt0() As Integer, ByVal opt2() As Single, _
                         ByVal title As String, ByVal bound As Integer)
        Dim get_dsp(MAX_RESF) As Integer
        Dim i As Integer
        XmlMod.PutElement("Name", "", title, 1)
        XmlMod.PutElement("H", "", Format(datw(0), "0.00"), 1)
        ' L is written only for plates; on import it otherwise stays at wall_init's 0.
        If bound <= 2 Then XmlMod.PutElement("L", "", Format(datw(1), "0.00"), 1)
        XmlMod.PutElement("t", "", float_to_str(datw(4), 0), 1)
        XmlMod.PutElement("dt", "", float_to_str(datw(5), 0), 1)
        XmlMod.PutElement("Fc", "", float_to_str(datw(6), 0), 1)
        ' The ID attribute carries the index that wall_200 reads back; the text beside it is only
        ' for display.
        XmlMod.PutElement("荷重種別", XmlMod.MakeStrProp("ID", CStr(opt0(0))), If(opt0(0) = 0, "長期", "短期"), 1)
        XmlMod.PutElement("支持条件", XmlMod.MakeStrProp("ID", CStr(bound)), bound_name(bound), 1)
        XmlMod.PutElement("荷重の計算", XmlMod.MakeStrProp("ID", CStr(opt0(1))), If(opt0(1) = 0, "直接入力", "自動計算"), 1)
        If opt0(1) = 0 Then
            XmlMod.PutElement("壁上辺", "", float_to_str(datw(2), 1), 1)
            XmlMod.PutElement("壁下辺", "", float_to_str(datw(3), 1), 1)
        Else
            XmlMod.PutElement("土の重量", "", float_to_str(opt2(0), 1), 1)
            XmlMod.PutElement("土圧係数", "", Format(opt2(1), "0.00"), 1)
            XmlMod.PutElement("表面載荷", "", float_to_str(opt2(2), 1), 1)
            XmlMod.PutElement("地表面まで", "", Format(opt2(3), "0.00"), 1)
            XmlMod.PutElement("水圧", XmlMod.MakeStrProp("ID", CStr(opt0(2))), If(opt0(2) = 0, "無し", "有り"), 1)
            If opt0(2) = 1 Then XmlMod.PutElement("水位面まで", "", Format(opt2(4), "0.00"), 1)
        End If
        ' nPrint 2: the values alone (τmax without its "<" comparison, which XML text cannot hold)
        Call wall_dsp(datw, rsw1, rsw2, bar_plw, opt0, get_dsp, MAX_RESF, 2)
        For i = 0 To 4
            XmlMod.PutTagOpen("Place", XmlMod.MakeStrProp("Name", cell_name(i)), 1)
            XmlMod.PutElement("M", "", Trim(m_dsp(i)), 2)
            XmlMod.PutElement("Q", "", Trim(m_dsp(10 + i)), 2)
            XmlMod.PutElement("at", "", Trim(m_dsp(5 + i)), 2)
            XmlMod.PutElement("外側", "", Trim(m_dsp(15 + i)), 2)
            XmlMod.PutElement("内側", "", Trim(m_dsp(20 + i)), 2)
            XmlMod.PutElement("検定比", "", Trim(m_dsp(25 + i)), 2)
            XmlMod.PutTagClose("Place", 1)
        Next
        XmlMod.PutElement("τmax", "", Trim(m_dsp(MAX_RESF)), 1)
    End Sub

    ''' <summary>The XML import: the input of each Record, stored uncalculated; the count read, 0 when none.</summary>
    Public Function wall_200() As Integer
        Dim datw(Dn) As Single, rsw1(14), rsw2(9), rsw3(4), opt2(4) As Single
        Dim bar_plw(14), opt0(2), kei_mat(10) As Integer
        Dim bound, ltp, n As Integer
        Dim title As String = ""
        Dim tag As String = ""
        Dim reader As XmlTextReader = Nothing

        ' The work file is set aside as FilTmp, so the import writes records from 1 into a fresh
        ' file and a failure can restore the old one.
        If File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            File.Delete(FilWrk)
        End If
        n = 0
        Try
            reader = New XmlTextReader(XmlMod.XmlFileName)
            ' With no resolver, external entities and DTDs are not fetched.
            reader.XmlResolver = Nothing
            While reader.Read
                If reader.NodeType = XmlNodeType.Element Then
                    ' The element name is remembered so the next text node goes to the right
                    ' field. EndElement clears it, so text after a closing tag is ignored.
                    tag = reader.Name
                    Select Case tag
                        Case "Record"
                            ' Each Record starts from wall_init's defaults, so a missing element
                            ' keeps t 200, dt 60, Fc 21 and zero elsewhere.
                            wall_init(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt2, title, kei_mat, bound, ltp)
                        Case "荷重種別" : opt0(0) = XmlMod.GetIntAttr(reader, "ID")
                        Case "支持条件" : bound = XmlMod.GetIntAttr(reader, "ID")
                        Case "荷重の計算" : opt0(1) = XmlMod.GetIntAttr(reader, "ID")
                        Case "水圧" : opt0(2) = XmlMod.GetIntAttr(reader, "ID")
                    End Select
                ElseIf reader.NodeType = XmlNodeType.Text Then
                    Select Case tag
                        Case "Name" : title = reader.Value
                        Case "H" : datw(0) = str_to_float(reader.Value)
                        Case "L" : datw(1) = str_to_float(reader.Value)
                        Case "壁上辺" : datw(2) = str_to_float(reader.Value)
                        Case "壁下辺" : datw(3) = str_to_float(reader.Value)
                        Case "t" : datw(4) = str_to_float(reader.Value)
                        Case "dt" : datw(5) = str_to_float(reader.Value)
                        Case "Fc" : datw(6) = str_to_float(reader.Value)
                        Case "土の重量" : opt2(0) = str_to_float(reader.Value)
                        Case "土圧係数" : opt2(1) = str_to_float(reader.Value)
                        Case "表面載荷" : opt2(2) = str_to_float(reader.Value)
                        Case "地表面まで" : opt2(3) = str_to_float(reader.Value)
                        Case "水位面まで" : opt2(4) = str_to_float(reader.Value)
                    End Select
                ElseIf reader.NodeType = XmlNodeType.EndElement Then
                    tag = ""
                    If reader.Name = "Record" Then
                        n = n + 1
                        ' The record is written uncalculated (flag 1), so its results stay zero
                        ' until the case is recalculated; opt1 Nothing is never read on this path.
                        wall_170(datw, rsw1, rsw2, rsw3, bar_plw, opt0, Nothing, opt2, title, kei_mat, bound, ltp, n, 1)
                    End If
                End If
            End While
        Catch
            ' Any exception discards the count, even if some records were already written.
            n = 0
        End Try
        If reader IsNot Nothing Then reader.Close()
        If n = 0 Then
            err_100(80, 0)
            ' With nothing imported, the previous work file is copied back; the backup is deleted
            ' either way.
            If File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
        End If
        If File.Exists(FilTmp) Then File.Delete(FilTmp)
        Return n
    End Function

    ''' <summary>Before (1) and after (2) an old-format save: the work file's materials converted, then put back.</summary>
    Public Sub wall_old_file(ByVal flag As Integer)
        Dim datw(Dn) As Single, rsw1(14), rsw2(9), rsw3(4), opt2(4) As Single
        Dim bar_plw(14), opt0(2), kei_mat(10) As Integer
        Dim bound, ltp, i As Integer
        Dim title As String = ""
        If flag = 1 Then
            ' The work file is copied to FilTmp first. Each case is then converted with conv_sd490
            ' and rewritten in place without recalculation.
            FileCopy(FilWrk, FilTmp)
            For i = 1 To counter
                wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt2, title, kei_mat, bound, ltp, i)
                conv_sd490(kei_mat)
                wall_170(datw, rsw1, rsw2, rsw3, bar_plw, opt0, Nothing, opt2, title, kei_mat, bound, ltp, i, 1)
            Next
        Else
            ' Flag 2 restores the unconverted work file from the backup.
            File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            File.Delete(FilTmp)
        End If
    End Sub

    Private Function load_dialog(ByVal frm As Form) As Integer
        ' The active window's position is kept in cur_left and cur_top before the dialog opens.
        Dim f1 As Form = Form.ActiveForm
        If f1 IsNot Nothing Then
            cur_left = f1.Left : cur_top = f1.Top
        End If
        ' Returns 1 only for DialogResult.OK. The dialog is disposed either way, so its results
        ' must come back through shared fields such as svi1 or job_flg.
        load_dialog = If(frm.ShowDialog() = DialogResult.OK, 1, 0)
        frm.Dispose()
    End Function

    Public Function load_title() As Integer
        Return load_dialog(New frmTitle())
    End Function

    Public Function load_delete() As Integer
        Return load_dialog(New frmDelete())
    End Function

    Public Function load_sort() As Integer
        Return load_dialog(New frmSort())
    End Function

    Public Function load_exp_xml() As Integer
        Return load_dialog(New frmExpXml())
    End Function

    Public Function load_print_data() As Integer
        Return load_dialog(New frmPrnData())
    End Function

    Public Sub load_prn_style()
        load_dialog(New frmPrnStyle())
    End Sub

    Public Sub load_mat2()
        load_dialog(New frmMat2())
    End Sub

    Public Function load_bar1() As Integer
        Return load_dialog(New frmWall2())
    End Function

    Public Sub load_mat1(ByRef kei_mat() As Integer)
        ' The materials go into svi1 and come back only when the dialog ends with OK.
        Dim i As Integer
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next
        If load_dialog(New frmMat1()) > 0 Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next
        End If
    End Sub
End Module
