' Designs rectangular reinforced-concrete slabs and handles their records. ext_def fills the
' shared bar, pitch and capacity tables. The pipeline slab_170 → slab_150 → slab_str (with
' plat_100 for table-driven supports) → slab_dlt → bar selection → slab_bar turns one record's
' inputs into moments, shears, required steel, chosen bars and a deflection estimate. Each record
' is a fixed-size block at (n-1)*datsize+1 in the work file; slab_170 writes it and slab_ref reads
' it back in the same field order. Printing (slab_180/181), PDF output, XML export (slab_190/191)
' and import (slab_200/201) reload records with slab_ref and format them through slab_dsp, which
' leaves its text in the shared m_dsp array.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml

Module Slab
    ''' <summary>
    ''' Dn and Rn are inclusive upper bounds, so datf arrays hold 12 values and resf arrays hold 21.
    ''' slab_170 and slab_ref loop over exactly these ranges when storing and loading a record.
    ''' </summary>
    Public Const Dn As Integer = 11 'FILING DATA ARRAY
    Public Const Rn As Integer = 20 'RESULT DATA ARRAY
    ''' <summary>
    ''' MAX_RESF is the last index of m_dsp and of every dsp_flag array, which gives 28 display
    ''' slots. Slot 27 holds the deflection text, and slab_181 reads it as ax(MAX_RESF).
    ''' </summary>
    Public Const MAX_RESF As Integer = 27
    Public Const KeiErr As Integer = 9
    Public Const PitchErr As Integer = 11

    ''' <summary>
    ''' ext_def copies these record sizes into datsize and datsize_old. The fields slab_170 writes
    ''' after the title take 234 bytes: 12+21 Singles and 24+14+1+11+1 Shorts.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = &HFF 'open時のdatsize
    Private Const DATA_BYTE As Integer = &H11D 'open時のdatsize

    Public frmMain As frmSlab ''Form オブジェクト
    ''' <summary>
    ''' bar_ft is filled by set_bar_ft1 in slab_150. bar_310 then reads its columns 0 and 1, with
    ''' the row chosen by a steel-grade index.
    ''' </summary>
    Public bar_ft(3, 2) As Single

    ''' <summary>
    ''' slab_150 sets con_use from datf(8) after scaling, and con_mat from datf(11). slab_dsp and
    ''' slab_191 overwrite con_use with 10*datf(8) before calling con_fs, so its scale depends on
    ''' which routine ran last.
    ''' </summary>
    Public con_use As Single
    Public con_mat As Integer

    ''' <summary>
    ''' Cross-section areas in the same order as bar_d_c, from D10 to D41.
    ''' </summary>
    Public bar_at(11) As Single ''鉄筋面積
    ''' <summary>
    ''' Filled by bar_310. It has one row per kei entry (0..8) and one column per load case, chosen
    ''' by opt(14).
    ''' </summary>
    Public kei_ft(9, 2) As Single
    ''' <summary>
    ''' Odd entries 1, 3 and 5 name alternating pairs of sizes. Leading spaces pad every label to
    ''' six characters, and slab_bar_list trims them before matching.
    ''' </summary>
    Public kei(9) As String ''鉄筋径
    ''' <summary>
    ''' Index k stands for a pitch of 50+25k mm. Pitches stored as 11 or more in bar_pla are raw
    ''' millimetre values rather than indexes, for example the doubled pitches that slab_bar writes.
    ''' </summary>
    Public at_n(11) As String ''ピッチ文字列
    Public bar_m_c(3) As String '鉄筋記号
    Public bar_d_c(11) As String '鉄筋径記号
    ''' <summary>
    ''' atf(d, k) is the bar area per metre of width for kei entry d at pitch index k. It is
    ''' compared with the required area resf(4..7) when choosing bars.
    ''' </summary>
    Public atf(8, 10) As Single '長期許容せん断力相当
    Public atp(8, 10) As Single '短期許容せん断力相当
    ''' <summary>
    ''' Indexed directly by the bound value (0..14) that every calculation, print and XML routine
    ''' receives.
    ''' </summary>
    Public bound_name(14) As String ''支持様式名
    ''' <summary>
    ''' Exchange buffer between load_mat1 and the frmMat1 dialog.
    ''' </summary>
    Public svi1(11) As Integer

    Public svf1(3) As Single
    Public svf2(3) As Single
    Public svf3(3) As Single

    ''' <summary>
    ''' Layout written by slab_dsp: 0-3 moments, 4-7 steel areas, 8-11 shears, 12-19 bar text, 20-23
    ''' check ratios, 24 required thickness, 25 t/lx, 26 shear stress, 27 deflection.
    ''' </summary>
    Public m_dsp(MAX_RESF) As String '表示用文字列
    ''' <summary>
    ''' Maps display slot 12+j to a bar_pla index. The order 0,5,2,7 gives the four top-bar
    ''' positions and 4,1,6,3 the four bottom-bar positions, matching the index map slab_201 uses
    ''' when importing.
    ''' </summary>
    Public bar_sort(7) As Integer
    Public con_g As Single

    ''' <summary>
    ''' Holds opt(15) clamped to at least 1 by slab_150.
    ''' </summary>
    Public tawami As Integer
    Public load_case As Integer

    ''' <summary>
    ''' When get_user_info fails, the method returns before any form is created.
    ''' </summary>
    <STAThread()> _
    Sub Main()
        If Not get_user_info() Then
            Application.Exit()
            Return
        End If

        'フォームのスタイルをOSにあわせる
        Application.EnableVisualStyles()
        'フォームの表示
        Application.Run(New frmSlab())

    End Sub

    ''' <summary>
    ''' Fills every shared lookup table and resets counters, file names and print sizes. It must run
    ''' before slab_150, slab_dsp or slab_bar_list, which all index these arrays, and it ends by
    ''' calling get_file_name.
    ''' </summary>
    Sub ext_def()
        Dim rtf As Single
        Dim dwk(10) As Single
        Dim ii, jj As Integer

        bar_m_c(0) = "SD295" : bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390" : bar_m_c(3) = "SD490"

        bar_d_c(0) = "D10" : bar_d_c(1) = "D13" : bar_d_c(2) = "D16"
        bar_d_c(3) = "D19" : bar_d_c(4) = "D22" : bar_d_c(5) = "D25"
        bar_d_c(6) = "D29" : bar_d_c(7) = "D32" : bar_d_c(8) = "D35"
        bar_d_c(9) = "D38" : bar_d_c(10) = "D41"

        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99
        bar_at(3) = 2.87 : bar_at(4) = 3.87 : bar_at(5) = 5.07
        bar_at(6) = 6.42 : bar_at(7) = 7.94 : bar_at(8) = 9.57
        bar_at(9) = 11.4 : bar_at(10) = 13.4

        kei(0) = "   D10" : kei(1) = "D10D13"
        kei(2) = "   D13" : kei(3) = "D13D16"
        kei(4) = "   D16" : kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"

        at_n(0) = "@50 " : at_n(1) = "@75 " : at_n(2) = "@100"
        at_n(3) = "@125" : at_n(4) = "@150" : at_n(5) = "@175"
        at_n(6) = "@200" : at_n(7) = "@225" : at_n(8) = "@250"
        at_n(9) = "@275" : at_n(10) = "@300"

        bound_name(0) = "四辺固定（略算）"
        bound_name(1) = "四辺固定（精算）"
        bound_name(2) = "片持ち版"
        bound_name(3) = "短辺方向一方向版"
        bound_name(4) = "三辺固定長辺自由"
        bound_name(5) = "三辺固定短辺自由"
        bound_name(6) = "三辺固定長辺ピン"
        bound_name(7) = "三辺固定短辺ピン"
        bound_name(8) = "二隣辺固定二辺自由"
        bound_name(9) = "二隣辺固定二辺ピン"
        bound_name(10) = "二対辺固定長辺ピン"
        bound_name(11) = "二対辺固定短辺ピン"
        bound_name(12) = "三辺ピン長辺固定"
        bound_name(13) = "三辺ピン短辺固定"
        bound_name(14) = "四辺ピン"

        bar_sort(0) = 0 : bar_sort(1) = 5 : bar_sort(2) = 2 : bar_sort(3) = 7
        bar_sort(4) = 4 : bar_sort(5) = 1 : bar_sort(6) = 6 : bar_sort(7) = 3

        con_use = 21
        con_g = 24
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

        pr_xw = 70
        pr_yw = 14

        MainFormWidth = 652
        MainFormHeight = 436

        ''
        rtf = 0.71
        ' dwk follows the kei layout. Slots 0, 2, 4, 6, 7 and 8 hold single-bar areas for D10,
        ' D13, D16, D19, D22 and D25. Odd slots 1, 3 and 5 hold the average of their neighbours
        ' for the alternating pairs, for example (0.71+1.27)/2 = 0.99.
        dwk(0) = rtf
        rtf = 1.27
        dwk(2) = rtf
        rtf = 1.99
        dwk(4) = rtf
        rtf = 2.87
        dwk(6) = rtf

        rtf = 3.87
        dwk(7) = rtf
        rtf = 5.07
        dwk(8) = rtf

        dwk(1) = (dwk(0) + dwk(2)) / 2
        dwk(3) = (dwk(2) + dwk(4)) / 2
        dwk(5) = (dwk(4) + dwk(6)) / 2

        ' rtf is incremented before use, so column jj uses a pitch of 50+25*jj: 50 mm at jj=0 and
        ' 300 mm at jj=10. Example: atf(1,0) = 0.99*1000/50 = 19.8.
        rtf = 25
        For jj = 0 To 10
            rtf = rtf + 25
            For ii = 0 To 8
                atf(ii, jj) = dwk(ii) * 1000 / rtf
            Next ii
        Next jj

        ' The second table uses per-bar values 3 to 8 in the same slot layout, with pair slots
        ' averaged. atp is then built over the same eleven pitches.
        dwk(0) = 3
        dwk(2) = 4
        dwk(4) = 5
        dwk(6) = 6
        dwk(7) = 7
        dwk(8) = 8

        dwk(1) = (dwk(0) + dwk(2)) / 2
        dwk(3) = (dwk(2) + dwk(4)) / 2
        dwk(5) = (dwk(4) + dwk(6)) / 2

        rtf = 25
        For jj = 0 To 10
            rtf = rtf + 25
            For ii = 0 To 8
                atp(ii, jj) = dwk(ii) * 1000 / rtf
            Next ii
        Next jj

        ''
        get_file_name()
    End Sub

    '' 昭和54年 建設大臣官房官庁営繕部監修
    '' 建築設計資料18・構造設計 構造計算例 p 107
    Public Function slab_150( _
      ByRef datf0() As Single, _
      ByRef resf() As Single, _
      ByRef bar_pla() As Integer, _
      ByVal opt() As Integer, _
      ByVal kei_mat() As Integer, _
      ByVal bound As Integer) As Integer

        ' slab_150 works on a local copy of datf0 with converted units. It rejects bad geometry,
        ' gets moments and shears from slab_str and the deflection coefficient from slab_dlt, and
        ' derives the required steel per metre and the shear stress. It then picks or checks bars
        ' in bar_pla and mirrors them with slab_bar. It returns 1 on success. It returns 0 after
        ' clearing bar_pla when the input is rejected, in which case only resf may have changed.
        ' Only datf0(3), (9) and (10) are written back.
        Dim lx, t As Single, datf(11) As Single
        Dim a As Single
        Dim j As Integer
        Dim lxly, afse, sd As Single
        Dim zd As Single
        Dim cp, kn As Integer

        Dim mo(3) As Single

        ' The copy keeps the caller's datf0 in input units. That matters because slab_170 stores
        ' the caller's array, which slab_dsp and printing later read in those units.
        For j = 0 To Dn
            datf(j) = datf0(j)
        Next j

        ' After this scaling, t and dt are in centimetres. datf(8) is multiplied by 10, and the
        ' loads and datf(11) go through kn_to_t.
        datf(5) = 0.1 * datf(5) '' t cm
        datf(6) = 0.1 * datf(6) '' dt cm
        datf(2) = kn_to_t(datf(2))
        datf(4) = kn_to_t(datf(4))

        datf(8) = 10 * datf(8)
        datf(11) = kn_to_t(datf(11))

        ' opt(15) itself is left unchanged. Only the shared tawami copy is clamped.
        tawami = opt(15)
        If tawami < 1 Then tawami = 1

        ' The checks run in order and the first failure decides the message. Because t is now in
        ' centimetres, 3 means 30 mm. ly is required only for bounds other than 2 and 3, whose
        ' formulas use lx alone.
        cp = 0
        If (datf(0) < 0.001) Then
            err_300("Lx")
            cp = 1
        ElseIf datf(5) < 3# Then
            err_200("スラブ厚を30mm以下にすることはできません ", 0)
            cp = 1
        ElseIf datf(5) - datf(6) < 1.0E-03 Then
            err_400("t", "dt")
            cp = 1
        ElseIf (bound <> 2) And (bound <> 3) And (datf(1) < 1.0E-03) Then
            err_300("Ly")
            cp = 1
        End If

        ' All 24 entries are cleared: flags 0-7, diameter indexes 8-15 and pitch indexes 16-23.
        If (cp > 0) Then
            '' error exit
            For j = 0 To 23
                bar_pla(j) = 0
            Next j
            slab_150 = 0 : Return slab_150
        End If

        ''
        Call set_bar_ft1(bar_ft, 0)

        ''
        cp = slab_str(datf, resf, opt, bound)
        ' slab_str returns 0 when ly < lx or when no coefficients exist for the ratio. It has
        ' already shown its own message.
        If (cp = 0) Then

            '' error return
            For j = 0 To 23
                bar_pla(j) = 0
            Next j
            slab_150 = 0 : Return slab_150
        End If


        ''
        Call slab_dlt(datf, bound, a)
        ' The coefficient from slab_dlt is kept in resf(20). slab_dsp multiplies it by opt(15) to
        ' get the displayed deflection. The variable a is then reused as a scratch value.
        resf(20) = a

        ' bar_310 must run after set_bar_ft1, because it copies from bar_ft into kei_ft.
        Call bar_310(kei_mat) '' get kei_ft

        ''
        con_use = datf(8)
        If (datf(11) > 2.101F) Then
            con_mat = 0
        Else
            con_mat = 1
        End If

        ''
        t = (datf(5) - datf(6)) ''有効せい
        a = con_use / 3.0

        ' con_fa fills mo. mo(0) serves the long-term case and mo(1) the short-term case, and lx
        ' is reused to hold the value for the active case.
        Call con_fa(mo, 0)

        lx = mo(0)

        ' cp selects which half of bar_pla is designed: 0 for indexes 0-3, 1 for indexes 4-7. It
        ' is 1 when the load acts upward: w < 0 for most supports, or, for a cantilever, a
        ' fixed-end value w·lx²/2 + p·lx below zero. Example: cp=1 and j=2 use flag 6, diameter 14
        ' and pitch 22.
        cp = 0
        If (bound <> 2) Then
            If datf(2) < 0.0 Then cp = cp + 1
        ElseIf datf(2) * datf(0) * datf(0) / 2 + datf(4) * datf(0) < 0.0 Then
            cp = cp + 1
        End If

        ' lxly is reused as a factor: 2.0 for long-term and 3.0 for short-term. In the short-term
        ' case a is doubled as well.
        lxly = 2.0#
        If (opt(14) > 0) Then
            a = a * 2.0
            lx = mo(1)
            lxly = lxly * 1.5
        End If

        sd = 1000 * lxly / a


        ' Worked example, long-term, con_use 210, t=15 cm, dt=4 cm. a=70, sd=2000/70≈28.57, t=11
        ' and zd≈0.364, so afse ≈ 1100/(2·2.905·29.41) ≈ 6.44.
        zd = datf(6) / t
        afse = 100 * t / (2 * (1 + sd / 15) * (sd * (1 + zd) - 15 * (1 - zd)))

        ' mo is cleared so that a position without shear contributes 0 to the larger-of-two test
        ' below.
        For j = 0 To 2
            mo(j) = 0.0
        Next j

        ' kn counts the positions whose required area exceeds afse.
        kn = 0
        For j = 0 To 3
            ' Moments are scaled by the stress factor datf(7). Required area is
            ' 100·M/(ft·7/8·depth). Positions 2 and 3 use a depth 1 cm smaller. ft comes from the
            ' diameter preset in bar_pla when that flag is positive, and otherwise from the
            ' candidate diameter opt(3j).
            resf(j) = resf(j) * datf(7)
            If (resf(j) > 0.001) Then
                If bar_pla(j + cp * 4) <= 0 Then
                    lxly = kei_ft(opt(3 * j), opt(14))
                Else
                    lxly = kei_ft(bar_pla(8 + j + cp * 4), opt(14))
                End If

                If (j <= 1) Then
                    resf(4 + j) = 100.0 * resf(j) / (lxly * t * 7 / 8)
                Else
                    resf(4 + j) = 100.0 * resf(j) / (lxly * (t - 1.0) * 7 / 8)
                End If

                If (resf(4 + j) > afse) Then kn = kn + 1
            End If
        Next j

        ''
        If (resf(8) > 0.001) Then
            ' Shear stress is 1000·Q/(100·t·7/8). Example: Q=2 and t=11 give about 2.08.
            resf(8) = resf(8) * datf(7) : resf(12) = 1000 * resf(8) / (lx * t * 7 / 8)
            mo(0) = 1000 * resf(8) / (100 * t * 7 / 8)
        End If
        If (resf(10) > 0.001) Then
            resf(10) = resf(10) * datf(7) : resf(14) = 1000 * resf(10) / (lx * (t - 1) * 7 / 8)
            mo(1) = 1000 * resf(10) / (100 * (t - 1.0) * 7 / 8)
        End If

        ' The larger of the two shear stresses becomes datf(10), which slab_dsp shows as τmax and
        ' checks against the con_fs allowance.
        If (mo(0) > mo(1)) Then
            datf(10) = mo(0)
        Else
            datf(10) = mo(1)
        End If

        ''
        resf(12) = 0.0
        resf(14) = 0.0


        ' opt(3j) is the candidate diameter, and opt(3j+1)..opt(3j+2) is the range of pitch
        ' indexes tried. If the smallest pitch cannot supply enough area, the flag becomes -1,
        ' shown as "*". Otherwise every passing pitch overwrites the choice, so the largest
        ' passing pitch in the range is kept.
        For j = 0 To 3
            If (bar_pla(j + cp * 4) = 0) Then
                If (resf(4 + j) > atf(opt(3 * j), opt(3 * j + 1)) Or resf(12 + j) > atp(opt(3 * j), opt(3 * j + 1))) Then
                    bar_pla(j + cp * 4) = -1
                Else
                    For kn = opt(3 * j + 1) To opt(3 * j + 2)
                        If (resf(4 + j) < atf(opt(3 * j), kn) And resf(12 + j) < atp(opt(3 * j), kn)) Then
                            bar_pla(j + cp * 4) = 1
                            bar_pla(8 + j + cp * 4) = opt(3 * j) : bar_pla(16 + j + cp * 4) = kn
                        End If
                    Next kn
                End If
            End If

            ' The check ratio is required area over provided area. For a raw pitch p of 11 or
            ' more, the provided area is atf(d,0)·50/p. Example: atf(0,0)=14.2 at p=400 gives
            ' 14.2·50/400 = 1.775.
            If (bar_pla(j + cp * 4) <> -1) Then
                If bar_pla(16 + j + cp * 4) < 11 Then
                    resf(16 + j) = resf(4 + j) / atf(bar_pla(8 + j + cp * 4), bar_pla(16 + j + cp * 4))
                Else
                    resf(16 + j) = resf(4 + j) / (atf(bar_pla(8 + j + cp * 4), 0) * 50 / bar_pla(16 + j + cp * 4))
                End If
            End If
        Next j

        ''
        Call slab_bar(resf, bar_pla, opt, cp)
        ' Only the quantities slab_str produced are copied back to the caller's datf0.
        datf0(3) = datf(3)
        datf0(9) = datf(9) : datf0(10) = datf(10)
        slab_150 = 1
    End Function

    ''' <summary>
    ''' Computes moments resf(0..3) and shears resf(8) and resf(10) for one bound. It uses closed
    ''' forms for bounds 0, 2 and 3, and plat_100 tables for the others. When applicable it sets
    ''' datf(3) and datf(9). It returns 1 on success, and 0 after an error message.
    ''' </summary>
    Private Function slab_str( _
      ByRef datf() As Single, _
      ByRef resf() As Single, _
      ByVal opt() As Integer, _
      ByVal bound As Integer) As Integer

        '' p 107
        Dim hx, hy As Single
        Dim m1 As Single
        Dim j, pla As Integer
        Dim m(1, 11) As Integer

        Dim plw As Integer
        Dim skt, phs, gts As Single


        Dim wid_list(3) As Single
        Dim str_list(6) As Single
        Dim i_ofs(14) As Integer

        ' Maps a bound value to the plat_100 table number. Bounds 0, 2 and 3 are solved in closed
        ' form and do not reach plat_100.
        i_ofs(0) = 0
        i_ofs(1) = 1
        i_ofs(2) = 0
        i_ofs(3) = 0
        i_ofs(4) = 2
        i_ofs(5) = 3
        i_ofs(6) = 4
        i_ofs(7) = 5
        i_ofs(8) = 13
        i_ofs(9) = 10
        i_ofs(10) = 11
        i_ofs(11) = 12
        i_ofs(12) = 15
        i_ofs(13) = 16
        i_ofs(14) = 14

        ' Shear coefficient tables for bound 0. Row 0 feeds resf(8) and row 1 feeds resf(10), with
        ' columns at ly/lx = 1.0, 1.1, ... 2.0. Column 11 repeats column 10, so the plw+1 lookup
        ' always reads a set value.
        m(0, 0) = &H1128 : m(0, 1) = &H1246 : m(0, 2) = &H1295 : m(0, 3) = &H1388
        m(0, 4) = &H13F3 : m(0, 5) = &H1417 : m(0, 6) = &H143A : m(0, 7) = &H144C
        m(0, 8) = &H144C : m(0, 9) = &H143A : m(0, 10) = &H1429
        '
        m(1, 0) = &H1128 : m(1, 1) = &H114C : m(1, 2) = &H11B8 : m(1, 3) = &H11DB
        m(1, 4) = &H11FF : m(1, 5) = &H1223 : m(1, 6) = &H1223 : m(1, 7) = &H1223
        m(1, 8) = &H1223 : m(1, 9) = &H1211 : m(1, 10) = &H11FF
        '
        m(0, 11) = m(0, 10)
        m(1, 11) = m(1, 10)

        hx = datf(0) : hy = datf(1)


        ' Cantilever and one-way slabs have no ly, so the ratio check applies only to the other
        ' bounds.
        If (bound <> 2) And (bound <> 3) Then
            If (hy / hx < 0.999F) Then
                err_200("短辺の長さが長辺よりも大きい", 0)
                slab_str = 0
                Return slab_str
            End If
        End If

        ''''
        m1 = Math.Abs(datf(2))

        ' Every result slot is cleared, including resf(20). slab_150 fills resf(20) after this
        ' call.
        For j = 0 To Rn
            resf(j) = 0.0
        Next j

        datf(3) = 0.0
        datf(9) = 0.0
        datf(10) = 0.0

        ' A required thickness and datf(3) are produced only for bounds 0 and 1 under positive
        ' long-term load. Example: ly/lx=1.5 gives a factor of 0.8/0.9 ≈ 0.889, and with hx=4 that
        ' makes datf(9) = 0.02·0.889·(1.4+datf(3))·400.
        If bound <= 1 Then
            If datf(2) > 0.001 Then
                If opt(14) = 0 Then
                    datf(3) = m1 - 0.01 * datf(11) * datf(5)

                    datf(9) = 0.02 * ((hy / hx - 0.7) / (hy / hx - 0.6)) * (1 + datf(3) + 0.1 * hx) * 100 * hx
                    If con_mat = 1 Then datf(9) = 1.1 * datf(9)
                End If
            End If
        End If

        If bound = 0 Then
            ' The short direction carries the share w·ly⁴/(lx⁴+ly⁴). Example: lx=4 and ly=6 give
            ' 1296/1552 ≈ 0.835 of w. The long direction uses the full w with divisors 24 and 36.
            skt = m1 * hy * hy * hy * hy / (hx * hx * hx * hx + hy * hy * hy * hy)
            resf(0) = skt * hx * hx / 12
            resf(1) = skt * hx * hx / 18
            resf(2) = m1 * hx * hx / 24
            resf(3) = m1 * hx * hx / 36

            ' Above a ratio of 2 the shear coefficients are fixed. Between 1 and 2 they are
            ' interpolated in m.
            If (hy / hx > 1.999F) Then
                resf(8) = 0.51 * m1 * hx
                resf(10) = 0.46 * m1 * hx
            ElseIf hy / hx > 0.999F Then

                ' j is 100·ly/lx rounded. Example: a ratio of 1.53 gives j=153 and plw=5, so the
                ' coefficient is m(pla,5) + 0.3·(m(pla,6) − m(pla,5)), multiplied by 0.0001·w·lx.
                j = CInt(100 * (hy / hx + 0.00001))
                plw = Int(j / 10 - 10)

                For pla = 0 To 1
                    phs = m(pla, plw) : gts = m(pla, plw + 1)

                    skt = (j Mod 10) / 10
                    skt = phs + (gts - phs) * skt
                    resf(8 + 2 * pla) = 0.0001 * skt * m1 * hx
                Next pla

            End If

        ElseIf bound = 2 Then

            ' Cantilever. The signed w and p are combined before taking the magnitude, so an
            ' opposing tip load reduces the moment at the fixed end.
            datf(9) = 10 * hx

            If con_mat = 1 Then
                datf(9) = 1.1 * datf(9)
            End If

            resf(0) = Math.Abs(datf(2) * hx * hx / 2 + datf(4) * hx)
            resf(8) = Math.Abs(datf(2) * hx + datf(4))
        ElseIf bound = 3 Then
            ' One-way slab, with fixed-end and midspan moments and an end shear of w·lx/2.
            resf(0) = m1 * hx * hx / 12
            resf(1) = m1 * hx * hx / 24
            resf(8) = m1 * hx / 2
        Else
            wid_list(0) = hx : wid_list(1) = hy : wid_list(2) = m1
            ' plat_100 returns coefficients already scaled by the load and span. Entries 0-3 are
            ' moments, and entries 4 and 5 are shears.
            plw = plat_100(i_ofs(bound), wid_list, str_list)
            If (plw = 0) Then
                For j = 0 To 3
                    resf(j) = str_list(j)
                Next j
                resf(8) = str_list(4)
                resf(10) = str_list(5)

            ElseIf (bound = 1) And (plw = 1) Then

                ' bound 1 with ly/lx above table 1's range. The coefficients are fixed beyond 3.0
                ' and piecewise linear between 2.0 and 3.0. Example: phs=2.05 gives
                ' str_list(0)=0.08268, str_list(1)=0.040178 and str_list(4)=0.51556.
                phs = hy / hx
                str_list(2) = 0.05714 : str_list(3) = 0.00964 : str_list(5) = 0.4607
                If (phs > 2.999F) Then
                    str_list(0) = 0.08286 : str_list(1) = 0.04178 : str_list(4) = 0.5089
                Else
                    If phs < 2.1 Then
                        str_list(0) = 0.0825 + 0.00036 * (phs - 2.0) / 0.1
                    Else
                        str_list(0) = 0.08286
                    End If

                    If phs < 2.25 Then
                        str_list(1) = 0.04 + 0.00089 * (phs - 2.0) / (2.25 - 2)
                    ElseIf phs < 2.5 Then
                        str_list(1) = 0.0409 + 0.00054 * (phs - 2.25) / (2.5 - 2.25)
                    Else
                        str_list(1) = 0.0414 + (0.00038) * (phs - 2.5) / (2.5 - 2)
                    End If

                    If phs < 2.5 Then
                        str_list(4) = 0.5161 - 0.0054 * (phs - 2.0) / (2.5 - 2)
                    Else
                        str_list(4) = 0.5107 - 0.0018 * (phs - 2.5) / (2.5 - 2)
                    End If

                End If

                For j = 0 To 3
                    resf(j) = str_list(j) * m1 * hx * hx
                Next j
                resf(8) = str_list(4) * m1 * hx
                resf(10) = str_list(5) * m1 * hx

            Else
                ' Reached for any bound other than 1 whose ratio exceeds its table's range.
                If plw = 1 Then
                    err_100(7, 0)
                Else
                    err_100(2, 0)
                End If
                ''
                slab_str = 0 : Return slab_str
            End If
        End If

        slab_str = 1

    End Function


    ''' <summary>
    ''' Looks up table tp in the binary file rc_tbl. It reads 186 Short values from the table's
    ''' start, interpolates every row at ly/lx, and scales each row by w·lx² (moment rows) or w·lx
    ''' (shear rows) into rsl(0..m_row+1). It returns 1, leaving rsl untouched, when ly/lx is above
    ''' the table's range, and 0 otherwise.
    ''' </summary>
    Private Function plat_100( _
      ByVal tp As Integer, _
      ByRef dat() As Single, _
      ByRef rsl() As Single) As Integer
        '' lx/lyにn行ある数値データから適切な値を探し出す（補間つき）
        '' tp = n 行目

        Dim m(185) As Integer
        Dim x, y, a, w As Integer
        Dim CountOffset(18) As Integer
        Dim RR, rp, qz As Single

        ' CountOffset(x) is the number of Short values in table x.
        For y = 0 To 18
            CountOffset(y) = 66
        Next y
        CountOffset(0) = 0
        CountOffset(2) = 186
        CountOffset(6) = 77
        CountOffset(7) = 77
        CountOffset(8) = 186
        CountOffset(13) = 186
        CountOffset(14) = 186

        Dim lp, m_row, column, aex, ae As Integer
        Dim hu As Integer
        Dim pno As Short

        FileOpen(1, rc_tbl, OpenMode.Binary, OpenAccess.Read)

        ' FileGet positions are 1-based and each value takes 2 bytes. Example: tp=4 gives lp = 1 +
        ' 2·(0+66+186+66) = 637.
        lp = 1
        For x = 0 To tp - 1 '' read addr of the table
            lp = lp + 2 * CountOffset(x)
        Next x

        ' 186 values are read whatever the table size. Only the first (m_row+2)·column of them are
        ' used.
        For x = 0 To 185 '' read 2 matrix
            If x = 0 Then
                FileGet(1, pno, lp)
            Else
                FileGet(1, pno, -1)
            End If
            m(x) = pno
        Next x

        FileClose(1)

        '' special case
        If tp = 3 Then
            ' Indexes 52 and 53 are row 4, columns 8 and 9, of an 11-column table. The values read
            ' from the file are replaced there.
            m(52) = 506  '' 5.06
            m(53) = 503  '' 5.03
        End If

        ' Each table holds m_row moment rows and then two shear rows, column values each. A
        ' column count of 11 covers ly/lx 1.0–2.0 and 31 covers 1.0–4.0 in steps of 0.1; aex is
        ' the top ratio. (m_row + 2)·column equals the table's count in CountOffset.
        Select Case tp
            Case 1
                m_row = 4
                column = 11
                aex = 2
                hu = 0
            Case 2
                m_row = 4
                column = 31
                aex = 4
                hu = 1
            Case 3
                m_row = 4
                column = 11
                aex = 2
                hu = 1
            Case 4
                m_row = 4
                column = 11
                aex = 2
                hu = 0
            Case 5
                m_row = 4
                column = 11
                aex = 2
                hu = 0
            Case 6
                m_row = 5
                column = 11
                aex = 2
                hu = 0
            Case 7
                m_row = 5
                column = 11
                aex = 2
                hu = 0
            Case 8
                m_row = 4
                column = 31
                aex = 4
                hu = 1
            Case 9
                m_row = 4
                column = 11
                aex = 2
                hu = 1
            Case 10
                m_row = 4
                column = 11
                aex = 2
                hu = 1
            Case 11
                m_row = 4
                column = 11
                aex = 2
                hu = 1
            Case 12
                m_row = 4
                column = 11
                aex = 2
                hu = 1
            Case 13
                m_row = 4
                column = 31
                aex = 4
                hu = 1
            Case 14
                m_row = 4
                column = 31
                aex = 4
                hu = 0
            Case Else
                m_row = 4
                column = 11
                aex = 2
                hu = 0
        End Select

        ' ae is 100·ly/lx rounded. For four-range tables, exactly 400 is lowered to 399 so that
        ' a+1 stays on the last column. In two-range tables, ae=200 gives a=10, and a+1 falls on
        ' the next row's first value, but its weight w is 0.
        ae = CInt(100.0 * (dat(1) / dat(0) + 0.00001))

        If ae > (aex * 100) Then
            plat_100 = 1 : Return plat_100
        Else
            If aex = 4 And ae = (aex * 100) Then ae = 399
        End If

        ' Example: ae=137 gives a=3 and w=7, so each row is value(3) + 0.7·(value(4) − value(3)).
        a = Int(ae / 10 - 10)

        For x = 0 To m_row + 1
            ' When both neighbours are zero the result is 0, leaving that coefficient unused.
            If (m(x * column + a) = 0 And m(x * column + a + 1) = 0) Then
                rsl(x) = 0.0
            Else
                rp = m(x * column + a)
                qz = m(x * column + a + 1)
                w = ae Mod 10
                RR = w / 10.0#
                rsl(x) = rp + (qz - rp) * RR

                ' Moment rows are scaled by 1e-5 (hu=0) or 1e-4 (hu=1) times w·lx². Shear rows are
                ' scaled by 1e-4 or 1e-3 times w·lx, with a further 0.1 for tables 10-12. Example:
                ' 5000 with hu=0 gives 0.05·w·lx².
                If x < m_row Then
                    If hu = 0 Then
                        rsl(x) = rsl(x) * 0.00001 * dat(2) * dat(0) * dat(0)
                    Else
                        rsl(x) = rsl(x) * 0.0001 * dat(2) * dat(0) * dat(0)
                    End If
                Else
                    If hu = 0 Then
                        rsl(x) = rsl(x) * 0.0001 * dat(2) * dat(0)
                    Else
                        rsl(x) = rsl(x) * 0.001 * dat(2) * dat(0)
                    End If


                    If tp = 10 Or tp = 11 Or tp = 12 Then
                        rsl(x) = 0.1 * rsl(x)
                    End If

                End If


            End If
        Next x
        plat_100 = 0
        Return plat_100

    End Function

    ''' <summary>
    ''' Computes a deflection coefficient dl from the scaled datf. Cantilevers and one-way slabs use
    ''' closed beam formulas on a 100 cm strip. Other bounds interpolate a coefficient list from
    ''' rc_tbl at ly/lx and scale it by w·lx⁴/(E·t³).
    ''' </summary>
    Private Sub slab_dlt(ByVal datf() As Single, ByVal bound As Integer, ByRef dl As Single)
        Dim m(30) As Integer
        Dim i As Integer
        Dim betax, E, I_secont As Single
        Dim zefy_n As Short
        Dim zefy As Integer
        Dim ae, ze As Single
        Dim zefz_n, zefz_u As Integer
        Dim gammaNA01 As Single

        ' E comes from con_e, using the scaled concrete value and unit weight. Spans are in
        ' centimetres from here on.
        E = con_e(datf(8), datf(11))
        betax = 100 * datf(0) '' lx cm

        I_secont = 100 * datf(5) * datf(5) * datf(5) / 12 '' by cm unit
        ' These are the standard cantilever results: uniform load wL⁴/(8EI) plus tip load
        ' PL³/(3EI). w is divided by 100 to give load per cm.
        If bound = 2 Then
            '' 片もち版
            dl = datf(2) / 100 * betax * betax * betax * betax / (8 * E * I_secont)
            dl = dl + datf(4) * betax * betax * betax / (3 * E * I_secont)

        ElseIf bound = 3 Then

            ' wL⁴/(384EI) is the standard midspan deflection of a beam fixed at both ends.
            dl = datf(2) / 100 * betax * betax * betax * betax / (384 * E * I_secont)

        Else
            ' zefy is a 1-based byte position in rc_tbl. zefz_u is the last coefficient index: 10
            ' covers ratios 1.0 to 2.0, 20 up to 3.0 and 30 up to 4.0.
            zefz_u = 10
            Select Case bound
                Case 0, 1
                    zefy = 5353 : zefz_u = 20
                Case 4
                    zefy = 5395
                    zefz_u = 30
                Case 5
                    zefy = 5457
                Case 6
                    zefy = 5479
                Case 7
                    zefy = 5501
                Case 8
                    zefy = 5523
                    zefz_u = 30
                Case 9
                    zefy = 5585
                Case 10
                    zefy = 5607
                Case 11
                    zefy = 5629
                Case 12
                    zefy = 5713
                Case 13
                    zefy = 5735
                Case 14
                    zefy = 5651
                    zefz_u = 30
            End Select
            FileOpen(1, rc_tbl, OpenMode.Binary, OpenAccess.Read)
            For i = 0 To zefz_u

                If i = 0 Then
                    FileGet(1, zefy_n, zefy)
                Else
                    FileGet(1, zefy_n, -1)
                End If
                m(i) = zefy_n

            Next i
            FileClose(1)

            ' Example: ly/lx = 1.25 gives zefz_n=125 and zefy=2, so the coefficient is m(2) +
            ' 0.5·(m(3) − m(2)), divided by 10000.
            zefz_n = CInt(100 * (datf(1) / datf(0) + 0.00001))

            zefy = Int(zefz_n / 10 - 10)
            ' Ratios past the end of the list use the last coefficient.
            If zefy >= zefz_u Then
                dl = m(zefz_u) / 10000
            Else
                ' When both neighbours are zero, dl keeps its incoming value, which is 0 from
                ' slab_150.
                If (m(zefy) = 0) And (m(zefy + 1) = 0) Then

                Else

                    ae = m(zefy) : ze = m(zefy + 1)
                    gammaNA01 = (zefz_n Mod 10) / 10.0#
                    dl = (ae + (ze - ae) * gammaNA01) / 10000
                End If

            End If

            dl = dl * (datf(2) / 10000) * betax * betax * betax * betax / (E * datf(5) * datf(5) * datf(5))
        End If

        ''
    End Sub

    ''' <summary>
    ''' Fills the half of bar_pla that slab_150 did not design (the other value of flg) from the
    ''' half it did. Within a half, even positions receive copies of the odd positions in the first
    ''' loop, and odd positions receive copies of the even positions in the second loop. opt(12) and
    ''' opt(13) control the two loops.
    ''' </summary>
    Public Sub slab_bar( _
      ByRef resf() As Single, _
      ByRef bar_pla() As Integer, _
      ByVal opt() As Integer, _
      ByVal flg As Integer)

        ' (flg+1) Mod 2 selects the opposite half. Adding 0, 8 and 16 reaches the flag, the
        ' diameter and the pitch of the same position.
        Dim j, p As Integer
        For j = 0 To 1

            ' Mode 0 clears the target flag, so that position shows blank. Mode 1 copies the bar
            ' unchanged. Modes 2 and above also adjust the diameter and double the pitch.
            If (opt(12) = 0) Then
                bar_pla(2 * j + 4 * ((flg + 1) Mod 2)) = 0
            Else

                If (bar_pla(1 + 2 * j + 4 * flg) > 0) Then

                    For p = 0 To 2
                        bar_pla(8 * p + 2 * j + 4 * ((flg + 1) Mod 2)) = bar_pla(8 * p + 1 + 2 * j + 4 * flg)
                    Next p

                    If (opt(12) > 1) Then
                        p = bar_pla(8 + 2 * j + 4 * ((flg + 1) Mod 2))
                        ' Odd diameter indexes below 6 are the alternating pairs in kei. Mode 2
                        ' moves to the next single size (p+1) and any higher mode moves to the
                        ' previous one (p-1).
                        If p < 6 And (p Mod 2 = 1) Then
                            If opt(12) = 2 Then
                                p = p + 1
                            Else
                                p = p - 1
                            End If

                            bar_pla(8 + 2 * j + 4 * ((flg + 1) Mod 2)) = p
                        End If

                        ' The stored pitch becomes the raw value 2·(50+25k) mm, which is always at
                        ' least 100. Later code therefore treats it as millimetres, not as an at_n
                        ' index. Example: k=2 (@100) is stored as 200.
                        bar_pla(16 + 2 * j + 4 * ((flg + 1) Mod 2)) = 2 * (50 + 25 * bar_pla(16 + 2 * j + 4 * ((flg + 1) Mod 2)))
                    End If

                End If
            End If
        Next j

        ' Same rules as the first loop, controlled by opt(13), copying in the opposite direction.
        For j = 0 To 1

            If (opt(13) = 0) Then
                bar_pla(1 + 2 * j + 4 * ((flg + 1) Mod 2)) = 0
            Else

                If (bar_pla(2 * j + 4 * flg) > 0) Then

                    For p = 0 To 2
                        bar_pla(8 * p + 1 + 2 * j + 4 * ((flg + 1) Mod 2)) = bar_pla(8 * p + 2 * j + 4 * flg)
                    Next p

                    If (opt(13) > 1) Then
                        p = bar_pla(9 + 2 * j + 4 * ((flg + 1) Mod 2))
                        If p < 6 And (p Mod 2 = 1) Then
                            If opt(13) = 2 Then
                                p = p + 1
                            Else
                                p = p - 1
                            End If

                            bar_pla(9 + 2 * j + 4 * ((flg + 1) Mod 2)) = p
                        End If
                        bar_pla(17 + 2 * j + 4 * ((flg + 1) Mod 2)) = 2 * (50 + 25 * bar_pla(17 + 2 * j + 4 * ((flg + 1) Mod 2)))
                    End If

                End If
            End If
        Next j

    End Sub

    ''' <summary>
    ''' For each kei entry it takes the steel grades of its one or two sizes from kei_mat and uses
    ''' the lower grade index. It copies that grade's two bar_ft values, divided by 1000, into
    ''' kei_ft.
    ''' </summary>
    Public Sub bar_310(ByVal kei_mat() As Integer)
        ' m(kt, 0) and m(kt, 1) are the bar_d_c indexes behind kei(kt). Example: kt=3 ("D13D16")
        ' uses kei_mat(1) and kei_mat(2).
        Dim m(8, 1) As Integer
        Dim i_1, i_2, im As Integer

        Dim ibo, kt As Integer

        m(0, 0) = 0 : m(0, 1) = 0
        m(1, 0) = 0 : m(1, 1) = 1
        m(2, 0) = 1 : m(2, 1) = 1

        m(3, 0) = 1 : m(3, 1) = 2
        m(4, 0) = 2 : m(4, 1) = 2
        m(5, 0) = 2 : m(5, 1) = 3

        m(6, 0) = 3 : m(6, 1) = 3
        m(7, 0) = 4 : m(7, 1) = 4
        m(8, 0) = 5 : m(8, 1) = 5

        For kt = 0 To 8
            i_1 = kei_mat(m(kt, 0))
            i_2 = kei_mat(m(kt, 1))

            If i_1 < i_2 Then im = i_1 Else im = i_2
            For ibo = 0 To 1 '' tangen mennseki
                kei_ft(kt, ibo) = bar_ft(im, ibo) / 1000
            Next ibo
        Next kt

    End Sub

    ''' <summary>
    ''' Writes record n (1-based) of the work file. With flag 0 it first recalculates with slab_150
    ''' and writes nothing if that fails. Arrays are reference types, so the recalculated values
    ''' also reach the caller's arrays.
    ''' </summary>
    Public Function slab_170(ByVal datf() As Single, ByVal resf() As Single, _
        ByVal bar_pla() As Integer, ByVal opt() As Integer, ByVal title As String, _
        ByVal kei_mat() As Integer, _
        ByVal bound As Integer, _
        ByVal n As Integer, Optional ByVal flag As Integer = 0) As Integer
        '' flag = 0 計算結果を含むデータファイルの作成

        Dim j As Integer
        Dim a As Short

        ' slab_old_file passes a non-zero flag to store a record as it is, without recalculating.
        If flag = 0 Then
            If slab_150(datf, resf, bar_pla, opt, kei_mat, bound) = 0 Then
                '' error
                slab_170 = 0
                Return slab_170
            End If
        End If

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)

        ' The FilePut calls below carry no position, so they continue from where title_fil leaves
        ' file 1. The order must match slab_ref exactly.
        title_fil(title, 0, (n - 1) * datsize + 1)

        For j = 0 To Dn             '' input data
            FilePut(1, datf(j))
        Next j

        For j = 0 To Rn
            FilePut(1, resf(j))
        Next j

        For j = 0 To 23
            a = bar_pla(j)
            FilePut(1, a)
        Next j


        For j = 0 To 13
            a = opt(j)
            FilePut(1, a)
        Next j

        ' opt(14) and opt(15) share one Short. Example: opt(15)=16 and opt(14)=1 give 161. This
        ' holds only while opt(14) stays between 0 and 9.
        a = CShort(opt(15) * 10 + opt(14))
        FilePut(1, a)


        For j = 0 To 10
            a = kei_mat(j)
            FilePut(1, a)
        Next j

        a = bound
        FilePut(1, a)

        FileClose(1)
        slab_170 = 1

    End Function


    ''' <summary>
    ''' Reads record n in the same field order slab_170 writes it. It returns 1 unless an exception
    ''' is raised.
    ''' </summary>
    Public Function slab_ref( _
      ByRef datf() As Single, _
      ByRef resf() As Single, _
      ByRef bar_pla() As Integer, _
      ByRef opt() As Integer, _
      ByRef title As String, _
      ByRef kei_mat() As Integer, _
      ByRef bound As Integer, _
      ByVal n As Integer) As Integer

        Dim j As Integer
        Dim a As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        title_fil(title, 1, (n - 1) * datsize + 1)

        '' input data
        For j = 0 To Dn
            FileGet(1, datf(j))
        Next j

        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j

        For j = 0 To 23
            FileGet(1, a)
            bar_pla(j) = a
        Next j

        For j = 0 To 13
            FileGet(1, a)
            opt(j) = a
        Next j

        ' Reverses the packing done by slab_170: 161 gives opt(14)=1 and opt(15)=16.
        FileGet(1, a) : opt(14) = a Mod 10 : opt(15) = a \ 10

        If opt(15) < 1 Then opt(15) = 1

        For j = 0 To 10
            FileGet(1, a)
            kei_mat(j) = a
        Next j

        FileGet(1, a)
        bound = a

        FileClose(1)

        slab_ref = 1 : Return slab_ref

    End Function

    ''' <summary>
    ''' Resets a record to input defaults before editing or importing. opt(0..11), kei_mat and resf
    ''' keep whatever values they already had.
    ''' </summary>
    Public Sub slab_init( _
      ByRef datf() As Single, _
      ByRef resf() As Single, _
      ByRef bar_pla() As Integer, _
      ByRef opt() As Integer, _
      ByRef title As String, _
      ByRef kei_mat() As Integer, _
      ByRef bound As Integer)

        Dim j As Integer

        For j = 0 To 11
            datf(j) = 0
        Next j

        ' Values are in input units: dt in mm, a stress factor of 1, the concrete value 21 and the
        ' unit weight 24.
        datf(6) = 40 : datf(7) = 1 : datf(8) = 21
        datf(11) = 24

        For j = 0 To 23
            bar_pla(j) = 0
        Next j

        bound = 0

        ' By default both mirroring modes copy bars unchanged. The case is long-term and the
        ' deflection factor is 16.
        opt(12) = 1
        opt(13) = 1
        opt(14) = 0
        opt(15) = 16

        title = ""
    End Sub

    ''' <summary>
    ''' Turns a stored record into text slots in m_dsp and sets dsp_flag for values that fail their
    ''' checks. slab_181 and slab_191 read m_dsp right after calling it. nPrint decides the
    ''' separators and whether comparison text is added.
    ''' </summary>
    Public Sub slab_dsp( _
      ByVal datf() As Single, _
      ByVal resf() As Single, _
      ByVal bar_pla() As Integer, _
      ByVal opt() As Integer, _
      ByVal bound As Integer, _
      ByRef dsp_flag() As Integer, _
      ByVal max_dsp As Integer, _
      Optional ByVal nPrint As Integer = 0)
        'nPrint:
        '   0: 数値,距離
        '   1: 数値: @
        '   2: 数値
        ''

        Dim ax, ay As String
        Dim cot, dx As Single
        Dim i, j, pla As Integer
        Dim afse(2) As Single

        ' con_use is set in the scale con_fs expects. cot is then the allowable shear stress for
        ' the load case.
        con_use = datf(8)
        con_use = 10.0# * con_use

        Call con_fs(afse)
        cot = afse(opt(14))


        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i

        dx = 0
        For i = 0 To 3
            dx = dx + Math.Abs(resf(i))
        Next i

        ' When every moment is near zero, the method leaves all slots empty and flags clear.
        If dx < 0.001 Then Exit Sub

        ' Rows 0 and 2 (moments and shears) are converted with t_to_kn. Row 1 (steel areas) is
        ' multiplied by 100.
        For i = 0 To 2
            For j = 0 To 3
                If (i = 0) Or (i = 2) Then
                    num_out_41(t_to_kn(resf(4 * i + j)), ax)
                Else
                    num_out_50(100 * resf(4 * i + j), ax)
                End If

                If ax <> "" Then
                    Select Case i
                        Case 0
                            m_dsp(0 + j) = ax
                        Case 1
                            m_dsp(4 + j) = ax
                        Case 2
                            m_dsp(8 + j) = ax
                        Case Else
                    End Select
                End If
            Next j
        Next i

        ' A check ratio above 1 means the chosen bars supply less area than required.
        For j = 0 To 3
            num_out_22(resf(16 + j), ax)
            m_dsp(20 + j) = ax
            If resf(16 + j) > 1 Then dsp_flag(20 + j) = 1
        Next j

        ' Slots 12-19 follow bar_sort: four top bars, then four bottom bars. A flag of -1 shows
        ' "*" and a flag of 0 shows blank.
        For j = 0 To 7

            i = bar_sort(j)
            pla = 12 + j
            If bar_pla(i) = -1 Then
                m_dsp(pla) = "*          "
            ElseIf bar_pla(i) = 0 Then
                m_dsp(pla) = ""
            Else
                m_dsp(pla) = kei(bar_pla(8 + i))

                ' nPrint 0 puts the pitch on a new line. Other modes join diameter and pitch
                ' directly, which is the form slab_bar_list parses when importing.
                If nPrint = 0 Then
                    If bar_pla(16 + i) < 11 Then
                        m_dsp(pla) = m_dsp(pla) & vbLf & at_n(bar_pla(16 + i))
                    Else
                        m_dsp(pla) = m_dsp(pla) & vbLf & "@" & Format(bar_pla(16 + i), "###")
                    End If
                Else
                    If bar_pla(16 + i) < 11 Then
                        m_dsp(pla) = m_dsp(pla) & at_n(bar_pla(16 + i))
                    Else
                        m_dsp(pla) = m_dsp(pla) & "@" & Format(bar_pla(16 + i), "###")
                    End If

                End If

            End If

        Next j

        ' datf(9) is in cm and the stored datf(5) is in mm. The thickness is flagged when the
        ' required value exceeds the actual one.
        If datf(9) > 0.001 Then
            num_out_50(10 * datf(9), m_dsp(24))
            If 10 * datf(9) > datf(5) + 0.001 Then
                dsp_flag(24) = 1
            End If
        End If

        ' The comparison text is left out for nPrint 2. dsp_flag(26) is set whenever the stress is
        ' not below the allowable.
        If datf(10) > 0.001 Then
            num_out_22(kgcm2_to_nmm2(datf(10)), m_dsp(26))

            num_out_22(0.1 * cot, ax)
            If nPrint <> 2 Then
                If datf(10) < cot Then
                    m_dsp(26) = m_dsp(26) & " < "
                    m_dsp(26) = m_dsp(26) & ax
                Else
                    m_dsp(26) = m_dsp(26) & " > "
                    m_dsp(26) = m_dsp(26) & ax
                    dsp_flag(26) = 1
                End If
            End If
        End If

        Dim efo As Single

        If datf(2) > 0.0 Then
            ' Deflection is opt(15) times the slab_150 coefficient. The span ratio is 100·lx/δ,
            ' capped at 9999 and flagged when under 250. Example: lx=4 and δ=0.8 give 1/500.
            efo = opt(15) * resf(20)
            m_dsp(27) = Format(10 * efo, "##0.0")

            ay = ""

            If resf(20) > 0.001# Then

                If 100 * datf(0) / efo > 10000 Then
                    ay = "9999"
                Else
                    ay = Format(Int(100 * datf(0) / efo), "####")
                    If 100 * datf(0) / efo < 250 Then
                        dsp_flag(27) = 1
                    End If
                End If

                If nPrint < 2 Then
                    m_dsp(27) = m_dsp(27) & " (1/" & ay & ")"
                Else
                    m_dsp(27) = ay
                End If

            End If

            ' lx in metres against t in mm. Example: lx=4 and t=150 give 26.7, shown as 1/27.
            efo = 1000 * datf(0) / datf(5)

            ax = Format(efo, "####0")

            If nPrint < 2 Then
                m_dsp(25) = "1" & "/" & ax
            Else
                m_dsp(25) = ax
            End If

        End If
    End Sub

    ''' <summary>
    ''' Prints one page starting at record pr_data_count. It fills pr_yn records per column and
    ''' moves to a second column unless pr_xn is 1. It returns the record to resume from on the next
    ''' page, or 0 when everything is printed or a record fails to load.
    ''' </summary>
    Public Function slab_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim datf(Dn) As Single
        Dim j, page_no, cou, ls_print As Integer
        Dim pr_cou, pr_ls, pr_first As Integer
        Dim resf(Rn) As Single
        Dim bar_pla(23) As Integer
        Dim opt(15) As Integer
        Dim kei_mat(10) As Integer
        Dim bound As Integer

        ' The title block is printed only on the first page.
        pr_cou = pr_page_count : pr_first = pr_data_count

        cur_x = origin_x : cur_y = origin_y

        pr_page(g, pr_cou)

        ' title
        If pr_cou = 1 Then pr_caption_print(g)

        pr_ls = 0 : pr_cou = 0
        ' When only selected records are printed, ls_print is the last index with onoff set to 1,
        ' and unselected records are skipped.
        If pr_some_data = 0 Then
            ls_print = counter
        Else
            ls_print = 0
            For j = 1 To counter
                If onoff(j) = 1 Then ls_print = j
            Next j
        End If

        Dim title As String
        For cou = pr_first To ls_print
            page_no = 1
            If pr_some_data = 1 Then page_no = onoff(cou)
            If page_no <> 0 Then
                If slab_ref(datf, resf, bar_pla, opt, title, kei_mat, bound, cou) > 0 Then

                    slab_181(g, datf, resf, bar_pla, opt, title, kei_mat, bound)

                    pr_ls = pr_ls + 1

                    ' After pr_yn records, the routine switches to column 1 if one is still free.
                    ' Otherwise it returns the next record so that the caller starts a new page.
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
                    ' A failed slab_ref ends the printout.
                    Return 0
                End If
            End If
        Next cou

        Return 0

    End Function


    ''' <summary>
    ''' Draws one record's box: header lines, input data, the result table from slab_dsp in nPrint
    ''' mode 1, and the grid lines. Each of the four result columns is 14 characters wide.
    ''' </summary>
    Private Sub slab_181(ByVal g As System.Drawing.Graphics, _
        ByVal datf() As Single, _
        ByVal resf() As Single, _
        ByVal bar_pla() As Integer, _
        ByVal opt() As Integer, _
        ByVal title As String, _
        ByVal kei_mat() As Integer, _
        ByVal bound As Integer)

        Dim ax(33), ay As String
        Dim dsp_flag(MAX_RESF) As Integer

        Dim fnt_2 As New System.Drawing.Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1.0# : pr_scale_y = 1.0#
        pr_title_print(g, title, 0)
        ''
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        pr_print4(g, fnt_2, 5, 17, "短辺端部", 31, "短辺中央", 45, "長辺端部", 59, "長辺中央")

        pr_print1(g, fnt_2, 6, 3, "M   ( at )")
        pr_print1(g, fnt_2, 7, 3, "Q")
        pr_print1(g, fnt_2, 8, 2, "配筋  上端")
        pr_print1(g, fnt_2, 9, 2, "配筋  下端")
        pr_print1(g, fnt_2, 10, 2, "    検定比")

        Dim j As Integer
        Dim dfoffset As Single = 1

        For j = 0 To 32
            ax(j) = ""
        Next j

        ax(0) = "lx = "
        num_out_32(datf(0), ay)
        ax(0) = ax(0) & Trim(ay)

        ' ly appears only when it is set. Cantilevers and one-way slabs store it as zero.
        If datf(1) > 0.001 Then
            ax(1) = ",  ly = "
            num_out_32(datf(1), ay)
            ax(1) = ax(1) & Trim(ay)
        End If

        ax(1) = ax(1) & ",  t = " : ax(1) = ax(1) & float_to_int_to_str(datf(5))
        ax(1) = ax(1) & ",  dt = " : ax(1) = ax(1) & float_to_int_to_str(datf(6))

        pr_print1(g, fnt_2, dfoffset, 2, ax(0) & ax(1))

        ax(2) = "w = " & float_to_str(datf(2), 0)

        If datf(2) > 0.0 And datf(3) > 0.001 Then
            ax(3) = ",  wp = "
            num_out_51(t_to_kn(datf(3)), ay)
            ax(3) = ax(3) & Trim(ay)
        ElseIf (bound = 2) And (Math.Abs(datf(4)) > 0.001) Then
            ax(3) = ",  p = " & float_to_str(datf(4), 0)
        End If

        If bound = 0 Then
            ax(9) = "  →  ly/lx = "
            num_out_22(datf(1) / datf(0), ay)
            ax(9) = ax(9) & Trim(ay)
        End If

        pr_print1(g, fnt_2, dfoffset + 1, 2, ax(2) & ax(3) & ax(9))

        ax(0) = "支持条件: " & bound_name(bound)
        ax(1) = ", 使用材料: " & con_name(datf(8), datf(11))

        ' Uses the grade of the smallest bar size actually placed, as chosen by slab_bar_mat.
        ax(1) = ax(1) & " " & bar_m_c(slab_bar_mat(bar_pla, kei_mat))
        pr_print1(g, fnt_2, dfoffset + 2, 2, ax(0) & ax(1))

        ax(7) = "荷重の種別: "
        If opt(14) = 0 Then
            ax(7) = ax(7) & "長期"
        Else
            ax(7) = ax(7) & "短期"
        End If
        ax(7) = ax(7) & ",  応力の割増率:"
        num_out_22(datf(7), ay)
        ax(7) = ax(7) & ay
        ax(7) = ax(7) & ",  変位の割増率: " & opt(15)

        pr_print1(g, fnt_2, dfoffset + 3, 2, ax(7))

        slab_dsp(datf, resf, bar_pla, opt, bound, dsp_flag, MAX_RESF, 1)

        For j = 0 To MAX_RESF
            ax(j) = m_dsp(j)
        Next j

        ' The steel area is appended in parentheses after each moment.
        For j = 0 To 3
            If ax(j) <> "" And ax(4 + j) <> "" Then
                ax(j) = ax(j) & "(" & ax(4 + j) & ")"
            End If
        Next j

        pr_print4(g, fnt_2, dfoffset + 5, 14, ax(0), 28, ax(1), 42, ax(2), 56, ax(3))
        pr_print4(g, fnt_2, dfoffset + 6, 14, ax(8), 28, ax(9), 42, ax(10), 56, ax(11))
        pr_print4(g, fnt_2, dfoffset + 7, 16, ax(12), 30, ax(13), 44, ax(14), 58, ax(15))
        pr_print4(g, fnt_2, dfoffset + 8, 16, ax(16), 30, ax(17), 44, ax(18), 58, ax(19))
        pr_print4(g, fnt_2, dfoffset + 9, 21, ax(20), 35, ax(21), 49, ax(22), 63, ax(23))

        If datf(9) > 0.001 Then
            ax(8) = "必要スラブ厚(mm): "
            ax(8) = ax(8) & float_to_int_to_str(10 * datf(9))
            ax(8) = ax(8) & ",  "
        Else
            ax(8) = ""
        End If
        ' m_dsp(26) already holds the stress and its comparison, so only the label is added.
        ax(26) = "τmax =" & ax(26)
        pr_print1(g, fnt_2, dfoffset + 10, 2, ax(8) & ax(26))

        ' The deflection line appears only for positive load, matching the condition under which
        ' slab_dsp fills slots 25 and 27.
        If datf(2) > 0.0 Then
            ax(MAX_RESF) = "最大変位量(mm): " & ax(MAX_RESF)
            ax(25) = ",  t/lx = " & ax(25)
            pr_print1(g, fnt_2, dfoffset + 11, 2, ax(MAX_RESF) & ax(25))
        End If
        fnt_2.Dispose()


        ''-------
        pr_line(g, 0, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        pr_line(g, 0, 6 * line_h, pr_xw * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        ''
        pr_line(g, 0, 11 * line_h, pr_xw * chrx, 11 * line_h, 0, 1)
        pr_line(g, 14 * chrx, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 1 * line_h, 0, 12 * line_h, 0, 1)
        ''
        pr_line(g, pr_xw * chrx, 1 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)

        For j = 1 To 4
            pr_line(g, 14 * chrx * j, 5 * line_h, 14 * chrx * j, 11 * line_h, 0, 1)
        Next j
        ''-----------------

    End Sub

    ''' <summary>
    ''' Exports every record to the XML file as one Record element each. When requested, it then
    ''' transforms the XML to HTML with either the sample stylesheet for job_id or the file the user
    ''' chose.
    ''' </summary>
    Public Sub slab_190()

        Dim datf(Dn) As Single
        Dim resf(Rn) As Single

        Dim bar_pla(23) As Integer
        Dim opt(15) As Integer
        Dim kei_mat(10) As Integer
        Dim i As Integer
        Dim xsl_name As String
        Dim xml_file As String
        Dim xsl_file As String

        Dim bound As Integer
        Dim title As String
        Dim xn As String
        Dim tmp As String

        xml_file = XmlMod.XmlFileName

        FileOpen(2, xml_file, OpenMode.Output)

        xn = XmlMod.XmlRootName
        XmlMod.PutDeclare()
        XmlMod.PutTagOpen(xn, "", -1)

        ' Records that slab_ref cannot load are skipped without a message.
        For i = 1 To counter

            If slab_ref(datf, resf, bar_pla, opt, title, kei_mat, bound, i) > 0 Then
                XmlMod.PutTagOpen("Record", "", 0)
                slab_191(datf, resf, bar_pla, opt, title, kei_mat, bound)
                XmlMod.PutTagClose("Record", 0)
            End If
        Next i
        XmlMod.PutTagClose(xn, -1)
        FileClose(2)

        If XmlMod.bMakeHtm Then
            tmp = XmlMod.HtmFileName
            If XmlMod.bSampleXsl Then
                xsl_name = "Sample_R" & Format(job_id, "00") & ".Xsl"
                xsl_file = xsl_path & "\" & xsl_name
                ' A missing sample stylesheet stops before the HTML step. The XML file has already
                ' been written.
                If System.IO.File.Exists(xsl_file) = False Then
                    err_200("スタイルシート " & xsl_name & " が見つかりません", 0)
                    Exit Sub
                End If

            Else
                xsl_file = XmlMod.XslFileName
            End If

            XmlMod.ExportHtm(xml_file, xsl_file, tmp)

        End If

    End Sub

    ''' <summary>
    ''' Writes one record's child elements. Several of them carry an ID attribute, which slab_201
    ''' reads on import in place of the text.
    ''' </summary>
    Private Sub slab_191(ByVal datf() As Single, _
        ByVal resf() As Single, _
        ByVal bar_pla() As Integer, _
        ByVal opt() As Integer, _
        ByVal title As String, _
        ByVal kei_mat() As Integer, _
        ByVal bound As Integer)

        Dim i As Integer
        Dim atr As String
        Dim tmp As String
        Dim bar_table(5) As Integer
        Dim dsp_flag(MAX_RESF) As Integer

        Dim j As Integer
        Dim m_dsp_ml(MAX_RESF) As String
        Dim cw_ml(3) As String
        Dim fs(2) As Single
        Dim efo As Single

        cw_ml(0) = "短辺端部"
        cw_ml(1) = "短辺中央"
        cw_ml(2) = "長辺端部"
        cw_ml(3) = "長辺中央"


        XmlMod.PutElement("Name", "", title, 1, 0)

        num_out_32(datf(0), tmp)
        XmlMod.PutElement("lx", "", tmp, 1, 0)

        ' ly is omitted for bounds 2 and 3, as in the printout.
        If (bound <> 2) And (bound <> 3) Then
            num_out_32(datf(1), tmp)
            XmlMod.PutElement("ly", "", tmp, 1, 0)
        End If

        XmlMod.PutElement("t", "", float_to_str(datf(5), 0), 1, 0)
        XmlMod.PutElement("dt", "", float_to_str(datf(6), 0), 1, 0)
        XmlMod.PutElement("w", "", float_to_str(datf(2), 0), 1, 0)

        If datf(2) > 0.0 And datf(3) > 0.001 Then
            num_out_51(t_to_kn(datf(3)), tmp)
            XmlMod.PutElement("wp", "", tmp, 1, 0)
        End If
        If (bound = 2) And (Math.Abs(datf(4)) > 0.001) Then
            num_out_51(datf(4), tmp)
            XmlMod.PutElement("p", "", tmp, 1, 0)
        End If


        atr = XmlMod.MakeStrProp("ID", CStr(bound))
        XmlMod.PutElement("支持条件", atr, bound_name(bound), 1, 0)

        atr = XmlMod.MakeStrProp("ID", CStr(opt(14)))
        If opt(14) = 0 Then
            tmp = "長期"
        Else
            tmp = "短期"
        End If
        XmlMod.PutElement("荷重種別", atr, tmp, 1, 0)

        num_out_22(datf(7), tmp)

        XmlMod.PutElement("応力の割増率", "", tmp, 1, 0)
        XmlMod.PutElement("変位の割増率", "", CStr(opt(15)), 1, 0)

        ' nPrint 2 gives bar text with no separator and no comparison suffix, in the form
        ' slab_bar_list parses.
        slab_dsp(datf, resf, bar_pla, opt, bound, dsp_flag, MAX_RESF, 2)

        For j = 0 To MAX_RESF
            m_dsp_ml(j) = m_dsp(j)
        Next j

        For i = 0 To 3

            atr = XmlMod.MakeStrProp("Name", cw_ml(i))
            XmlMod.PutTagOpen("Place", atr, 1)

            XmlMod.PutElement("M", "", m_dsp_ml(i), 2, 0)
            XmlMod.PutElement("at", "", m_dsp_ml(4 + i), 2, 0)
            XmlMod.PutElement("Q", "", m_dsp_ml(8 + i), 2, 0)
            XmlMod.PutElement("上端配筋", "", m_dsp_ml(12 + i), 2, 0)
            XmlMod.PutElement("下端配筋", "", m_dsp_ml(16 + i), 2, 0)
            XmlMod.PutElement("検定比", "", m_dsp_ml(20 + i), 2, 0)

            XmlMod.PutTagClose("Place", 1)
        Next i

        If datf(9) > 0.001 Then
            XmlMod.PutElement("必要スラブ厚", "", float_to_int_to_str(10 * datf(9)), 1, 0)
        End If
        XmlMod.PutElement("τmax", "", m_dsp_ml(26), 1, 0)

        If datf(2) > 0.0 Then
            efo = opt(15) * resf(20)
            XmlMod.PutElement("δ", "", Format(10 * efo, "##0.0"), 1, 0)
            XmlMod.PutElement("δ_lx", "", m_dsp_ml(MAX_RESF), 1, 0)
            XmlMod.PutElement("t_lx", "", m_dsp_ml(25), 1, 0)

        End If

        num_out_31(datf(11), tmp)
        atr = XmlMod.MakeStrProp("γ", tmp)

        ' Sets con_use for con_fs here as well. The allowable stress for the load case goes into
        ' the fs attribute.
        con_use = 10 * datf(8)

        con_fs(fs)
        num_out_22(0.1 * fs(opt(14)), tmp)
        atr = atr & XmlMod.MakeStrProp("fs", tmp)

        XmlMod.PutElement("コンクリート材料", atr, con_name(datf(8), datf(11)), 1, 0)

        For i = 0 To 5
            bar_table(i) = 0
        Next i

        '' 上端配筋・下端配筋の鉄筋径を集める
        tmp = ""
        ' A size is marked when its name appears anywhere in the joined bar text. "D10D13"
        ' therefore marks both D10 and D13. Only D10 to D25 are checked, because those are the
        ' sizes kei can produce.
        For i = 12 To 19
            tmp = tmp & m_dsp_ml(i)
        Next i
        For i = 0 To 5
            If InStr(tmp, bar_d_c(i), CompareMethod.Binary) > 0 Then
                bar_table(i) = 1
            End If
        Next i

        tmp = ""
        For i = 0 To 5
            If (bar_table(i) > 0) Then
                tmp = tmp & XmlMod.MakeStrProp(bar_d_c(i), bar_m_c(kei_mat(i)))
            End If
        Next i

        XmlMod.PutElement("鉄筋材料", tmp, "", 1, 0)

    End Sub

    ''' <summary>
    ''' Replaces the work file with records read from the XML file. Each Record is reset with
    ''' slab_init, filled by slab_201 and recalculated and stored by slab_170. It returns the number
    ''' of records read. A count of 0 means failure, and the previous work file is restored.
    ''' </summary>
    Public Function slab_200() As Integer

        '' xmlからの読み込み
        Dim datf(Dn) As Single
        Dim resf(Rn) As Single

        Dim bar_pla(23) As Integer
        Dim opt(15) As Integer
        Dim kei_mat(10) As Integer
        Dim bound, i As Integer

        Dim title As String

        Dim reader As XmlTextReader

        i = 0
        reader = New XmlTextReader(XmlFileName)
        ' With no resolver, external references in the document are not fetched.
        reader.XmlResolver = Nothing
        ' The current work file is moved to FilTmp so that it can be put back if the import fails.
        If System.IO.File.Exists(FilWrk) Then
            FileCopy(FilWrk, FilTmp)
            System.IO.File.Delete(FilWrk)
        End If

        Try
            Do While (reader.Read())
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = "Record" Then

                        Call slab_init(datf, resf, bar_pla, opt, title, kei_mat, bound)

                        If slab_201(datf, resf, bar_pla, opt, title, kei_mat, bound, reader) > 0 Then
                            i = i + 1
                            Call slab_170(datf, resf, bar_pla, opt, title, kei_mat, bound, i)
                        End If
                    End If
                End If

            Loop
        Catch

            ' Any exception, including one rethrown by slab_201, discards the count so that the
            ' backup is restored.
            i = 0
        End Try
        reader.Close()

        If i = 0 Then
            err_100(80, 0)
            If System.IO.File.Exists(FilTmp) Then
                FileCopy(FilTmp, FilWrk)
            End If

        End If
        ' The backup is removed in every case, whether the import succeeded or the file was
        ' restored.
        If System.IO.File.Exists(FilTmp) Then
            System.IO.File.Delete(FilTmp)
        End If
        slab_200 = i
        Return slab_200

    End Function

    ''' <summary>
    ''' Reads nodes until the closing Record tag and returns 1 there. It returns 0 if the document
    ''' ends first. Attribute-bearing elements are handled when their start tag is seen. Text is
    ''' assigned by xmlid, the name of the last element opened. On a parse error it reports error 81
    ''' and rethrows.
    ''' </summary>
    Public Function slab_201( _
        ByRef datf() As Single, _
        ByRef resf() As Single, _
        ByRef bar_pla() As Integer, _
        ByRef opt() As Integer, _
        ByRef title As String, _
        ByRef kei_mat() As Integer, _
        ByRef bound As Integer, _
        ByRef reader As XmlTextReader) As Integer

        Dim bar, pitch As Integer

        Dim j, i, n As Integer
        Dim tmp As String
        Dim xmlid As String
        Dim g2 As Integer

        ''
        g2 = 0
        Try
            Do While (reader.Read())

                If reader.NodeType = XmlNodeType.Element Then
                    xmlid = reader.Name

                    ''<Place>タグの中では属性を利用
                    Select Case xmlid
                        ' bound and the load case come from the ID attributes. The label text of
                        ' these elements has no case in the text branch.
                        Case "支持条件"
                            bound = XmlMod.GetIntAttr(reader, "ID")
                        Case "荷重種別"
                            opt(14) = XmlMod.GetIntAttr(reader, "ID")
                        Case "コンクリート材料"
                            datf(11) = XmlMod.GetFloatAttr(reader, "γ")
                        Case "鉄筋材料"
                            For n = 0 To 10
                                tmp = XmlMod.GetStrAttr(reader, bar_d_c(n))
                                ' All four grade names are matched. An unmatched name
                                ' leaves kei_mat(n) unchanged.
                                For i = 0 To 3
                                    If tmp = bar_m_c(i) Then
                                        kei_mat(n) = i
                                        Exit For
                                    End If

                                Next i

                            Next n


                        ' g2 records which position the following bar text belongs to.
                        Case "Place"
                            tmp = XmlMod.GetStrAttr(reader, "Name")

                            If tmp = "短辺端部" Then
                                g2 = 0
                            ElseIf tmp = "短辺中央" Then
                                g2 = 1
                            ElseIf tmp = "長辺端部" Then
                                g2 = 2
                            ElseIf tmp = "長辺中央" Then
                                g2 = 3
                            End If
                    End Select


                ElseIf reader.NodeType = XmlNodeType.Text Then

                    tmp = reader.Value

                    ''「xmlid」にエレメント名が入っている
                    Select Case xmlid
                        Case "Name"
                            title = tmp
                        Case "lx"
                            datf(0) = str_to_float(tmp)
                        Case "ly"
                            datf(1) = str_to_float(tmp)
                        Case "t"
                            datf(5) = str_to_float(tmp)
                        Case "dt"
                            datf(6) = str_to_float(tmp)
                        Case "w"
                            datf(2) = str_to_float(tmp)
                        Case "p"
                            datf(4) = str_to_float(tmp)
                        Case "応力の割増率"
                            datf(7) = str_to_float(tmp)
                        Case "変位の割増率"
                            opt(15) = str_to_int(tmp, 0)

                        Case "コンクリート材料"
                            get_concrete_data(tmp, j, datf(8))

                        Case "上端配筋"
                            slab_bar_list(tmp, bar, pitch)

                            ' Top bars map positions 0-3 to bar_pla indexes 0, 5, 2 and 7, and
                            ' bottom bars to 4, 1, 6 and 3, the inverse of bar_sort. Diameter and
                            ' pitch go at +8 and +16.
                            If g2 = 0 Then
                                j = 0
                            ElseIf g2 = 1 Then
                                j = 5
                            ElseIf g2 = 2 Then
                                j = 2
                            ElseIf g2 = 3 Then
                                j = 7
                            End If

                            ' Text without a parsable pitch, such as "*", returns pitch -1 and is
                            ' stored as "no arrangement".
                            If pitch = -1 Then bar_pla(j) = -1 Else bar_pla(j) = 1
                            bar_pla(j + 8) = bar
                            bar_pla(j + 16) = pitch
                        Case "下端配筋"
                            slab_bar_list(tmp, bar, pitch)

                            If g2 = 0 Then
                                j = 4
                            ElseIf g2 = 1 Then
                                j = 1
                            ElseIf g2 = 2 Then
                                j = 6
                            ElseIf g2 = 3 Then
                                j = 3
                            End If
                            If pitch = -1 Then bar_pla(j) = -1 Else bar_pla(j) = 1
                            bar_pla(j + 8) = bar
                            bar_pla(j + 16) = pitch
                    End Select

                ElseIf reader.NodeType = XmlNodeType.EndElement Then

                    If reader.Name = "Record" Then
                        Return 1
                    ElseIf reader.Name = "Place" Then
                        ' Closing a Place resets g2, so bar text outside a Place cannot reuse the
                        ' previous position.
                        g2 = -1
                    End If
                End If
            Loop

        Catch
            err_100(81, 0)
            Throw
        End Try

        Return 0

    End Function
    ''' <summary>
    ''' Splits bar text at the last "@". The part before it is matched to a trimmed kei label, and 0
    ''' is kept when nothing matches. The part after it becomes an at_n index, or a raw millimetre
    ''' pitch. Example: "D10D13@400" gives bar 1 and pitch 400.
    ''' </summary>
    Private Sub slab_bar_list(ByVal strBar As String, ByRef bar As Integer, ByRef pitch As Integer)
        bar = 0 : pitch = -1
        Dim i, k As Integer

        i = strBar.LastIndexOf("@")
        ' When there is no "@", or the text starts with it, the results stay at bar 0 and pitch
        ' -1.
        If i > 0 Then
            Dim tmp As String
            tmp = Trim(strBar.Substring(0, i))
            For k = 0 To 8
                If tmp = Trim(kei(k)) Then
                    bar = k
                    Exit For
                End If
            Next k

            ' A pitch not in at_n with fewer than three digits after "@" throws below, and
            ' slab_201 reports it as error 81 and passes it on, so slab_200 discards the import.
            tmp = strBar.Substring(i)
            For k = 0 To 10
                If Trim(tmp) = Trim(at_n(k)) Then
                    pitch = k
                    Exit For
                End If
            Next k

            If pitch = -1 Then
                pitch = CInt(tmp.Substring(1, 3))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the grade of the smallest bar size used by any placed position (flag neither 0 nor
    ''' -1). With no placed bars it falls back to kei_mat(10).
    ''' </summary>
    Private Function slab_bar_mat(ByVal bar_pla() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim i, j, n As Integer

        j = 10
        For i = 0 To 7
            Dim k As Integer
            k = bar_sort(i)

            If (bar_pla(k) <> -1) AndAlso (bar_pla(k) <> 0) Then
                n = get_kei_num(bar_pla(8 + k))
                If (n < j) Then j = n
            End If
        Next i

        slab_bar_mat = kei_mat(j)

    End Function

    ''' <summary>
    ''' Renders all records to a PDF by calling slab_180 repeatedly until it returns 0. A new page
    ''' is started only when more records remain. The file is then saved and the user may open it.
    ''' </summary>
    Public Sub slab_pdf()
        pr_page_count = 1
        pr_data_count = 1

        pdf_init()

        ' No rows or no columns per page means nothing can be laid out, so the counters are reset
        ' and nothing is saved.
        If pr_xn = 0 Or pr_yn = 0 Then
            pr_page_count = 0 : pr_data_count = 0 : Exit Sub
        End If

        _pdf = 1
        Do
            ' No Graphics object is passed while _pdf is 1.
            pr_data_count = slab_180(Nothing)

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
                System.Diagnostics.Process.Start(PdfFileName)
            Catch
                Call err_200("PDF文書が開けません", 0)
            End Try
        End If
    End Sub



    ''' <summary>
    ''' Works on the shared svi1 buffer so that the dialog can edit the grades. kei_mat changes only
    ''' when the dialog returns OK.
    ''' </summary>
    Public Sub load_mat1(ByRef kei_mat() As Integer)

        Dim i As Integer
        Dim current As Form
        For i = 0 To 10
            svi1(i) = kei_mat(i)
        Next i
        ' The active form's position is stored in cur_left and cur_top before the dialog opens.
        ' The same pattern repeats in every load_ routine below.
        current = Form.ActiveForm

        Dim fr As New frmMat1
        cur_left = current.Left
        cur_top = current.Top

        If (fr.ShowDialog() = DialogResult.OK) Then
            For i = 0 To 10
                kei_mat(i) = svi1(i)
            Next i
        End If
        fr.Dispose()

    End Sub

    Public Sub load_mat2()

        Dim current As Form
        current = Form.ActiveForm

        Dim fr As New frmMat2
        cur_left = current.Left
        cur_top = current.Top

        fr.ShowDialog()
        fr.Dispose()

    End Sub

    Public Sub load_prn_style()

        Dim current As Form
        current = Form.ActiveForm

        Dim fr As New frmPrnStyle
        cur_left = current.Left
        cur_top = current.Top

        fr.ShowDialog()
        fr.Dispose()

    End Sub

    ''' <summary>
    ''' Returns 1 when the dialog closes with OK and 0 otherwise, as load_title, load_delete,
    ''' load_sort, load_bar1 and load_exp_xml do for their dialogs.
    ''' </summary>
    Public Function load_print_data() As Integer
        Dim current As Form
        Dim tmp As Integer
        current = Form.ActiveForm

        Dim fr As New frmPrnData
        cur_left = current.Left
        cur_top = current.Top

        tmp = 0
        If (fr.ShowDialog() = DialogResult.OK) Then
            tmp = 1
        End If

        fr.Dispose()
        Return tmp
    End Function

    Public Function load_title() As Integer
        Dim current As Form
        Dim tmp As Integer
        current = Form.ActiveForm

        Dim fr As New frmTitle
        cur_left = current.Left
        cur_top = current.Top

        tmp = 0
        If (fr.ShowDialog() = DialogResult.OK) Then
            tmp = 1
        End If

        fr.Dispose()
        Return tmp
    End Function

    Public Function load_delete() As Integer
        Dim current As Form
        Dim tmp As Integer
        current = Form.ActiveForm

        Dim fr As New frmDelete
        cur_left = current.Left
        cur_top = current.Top

        tmp = 0
        If (fr.ShowDialog() = DialogResult.OK) Then
            tmp = 1
        End If

        fr.Dispose()
        Return tmp
    End Function

    Public Function load_sort() As Integer
        Dim current As Form
        Dim tmp As Integer
        current = Form.ActiveForm

        Dim fr As New frmSort
        cur_left = current.Left
        cur_top = current.Top

        tmp = 0
        If (fr.ShowDialog() = DialogResult.OK) Then
            tmp = 1
        End If

        fr.Dispose()
        Return tmp
    End Function

    Public Function load_bar1() As Integer

        Dim current As Form
        Dim tmp As Integer
        current = Form.ActiveForm

        Dim fr As New frmSlab2
        cur_left = current.Left
        cur_top = current.Top

        tmp = 0
        If (fr.ShowDialog() = DialogResult.OK) Then
            tmp = 1
        End If
        fr.Dispose()
        Return tmp

    End Function

    Public Function load_exp_xml() As Integer

        Dim current As Form
        Dim tmp As Integer
        current = Form.ActiveForm

        Dim fr As New frmExpXml
        cur_left = current.Left
        cur_top = current.Top

        tmp = 0
        If (fr.ShowDialog() = DialogResult.OK) Then
            tmp = 1
        End If
        fr.Dispose()
        Return tmp

    End Function

    ''' <summary>
    ''' Flag 1 backs up the work file and rewrites every record with its grades passed through
    ''' conv_sd490, without recalculating. Any other flag puts the backup back over the work file
    ''' and deletes the backup.
    ''' </summary>
    Public Sub slab_old_file(ByVal flag As Integer)

        Dim datf(Dn) As Single
        Dim resf(Rn) As Single

        Dim bar_pla(23) As Integer
        Dim opt(15) As Integer
        Dim kei_mat(10) As Integer
        Dim bound, i As Integer
        Dim title As String

        If flag = 1 Then
            FileCopy(FilWrk, FilTmp)

            For i = 1 To counter

                Call slab_ref(datf, resf, bar_pla, opt, title, kei_mat, bound, i)
                Call conv_sd490(kei_mat)
                ' The final argument 1 makes slab_170 skip slab_150, so the stored results stay as
                ' they were.
                Call slab_170(datf, resf, bar_pla, opt, title, kei_mat, bound, i, 1)

            Next i
        Else
            System.IO.File.Delete(FilWrk)
            FileCopy(FilTmp, FilWrk)
            System.IO.File.Delete(FilTmp)
        End If
    End Sub


End Module
