' Formats stored reinforced-concrete slab records into printed report blocks, one block per
' record, and paginates them for PDF output. ext_def fills the shared label and per-width tables
' and must run before printing, because slab_dsp reads kei and at_n and slab_181 reads bar_m_c.
' slab_pdf calls slab_180 once per page; slab_180 returns the record index at which the next page
' resumes, or 0 when done. For each record, slab_ref reads the fixed-size record from the work
' file, slab_dsp turns it into the strings in m_dsp, and slab_181 draws the block from them.
' bar_sort and bound_name are filled in slab_180, so slab_dsp, slab_181, slab_bar_mat and
' slab_bar_list depend on it having run first.
Option Strict Off
Option Explicit On
Imports C1.C1Zip
Imports C1.C1Pdf
Imports System.Math
Imports System.Drawing
Public Class PSlab
    Inherits Object

    ''' <summary>
    ''' Upper index of datf (12 values), and also the cut-off below which a spacing code is an index
    ''' into at_n (entries 0..10).
    ''' </summary>
    Private Const Dn As Integer = 11
    ''' <summary>
    ''' Upper index of resf, so 21 values are read per record.
    ''' </summary>
    Private Const Rn As Integer = 20
    ''' <summary>
    ''' Last index of m_dsp and of the display flags; slab_181 copies entries 0..27 into its work
    ''' array.
    ''' </summary>
    Private Const MAX_RESF As Integer = 27
    Private Const DATA_BYTE_OLD As Integer = 255
    ''' <summary>
    ''' Record sizes copied into datsize and datsize_old by ext_def; slab_ref uses datsize to find
    ''' record n.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 285
    ''' <summary>
    ''' Support-condition labels indexed by the stored bound value (0..14); filled on each slab_180
    ''' call.
    ''' </summary>
    Private bound_name(14) As String

    Private tawami As Integer
    Private load_case As Integer
    ''' <summary>
    ''' Display strings built by slab_dsp and read by slab_181: 0-3 moments, 4-7 at values, 8-11
    ''' shear, 12-19 bar labels, 20-23 ratios, 24 required thickness, 25 t/lx, 26 shear stress, 27
    ''' deflection.
    ''' </summary>
    Private m_dsp(27) As String
    ''' <summary>
    ''' Maps display slot j to bar_pla slot k; slots 0-3 become the top-bar row and 4-7 the
    ''' bottom-bar row.
    ''' </summary>
    Private bar_sort(7) As Integer

    ''' <summary>
    ''' Sets the material, diameter and spacing labels plus defaults, then builds two 9x11 per-width
    ''' tables indexed by bar-label code and spacing code.
    ''' </summary>
    Public Sub ext_def()
        Dim a As Single
        Dim atw(10) As Single

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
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
        bar_at(0) = 0.71!
        bar_at(1) = 1.27!
        bar_at(2) = 1.99!
        bar_at(3) = 2.87!
        bar_at(4) = 3.87!
        bar_at(5) = 5.07!
        bar_at(6) = 6.42!
        bar_at(7) = 7.94!
        bar_at(8) = 9.57!
        bar_at(9) = 11.4!
        bar_at(10) = 13.4!
        ' Nine bar labels; the odd entries 1, 3 and 5 mix two neighbouring diameters, matching the
        ' averaged entries of atw below.
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"
        ' Spacing labels for codes 0..10, i.e. 50 + 25*code; larger stored spacings are printed
        ' literally by slab_dsp.
        at_n(0) = "@50 "
        at_n(1) = "@75 "
        at_n(2) = "@100"
        at_n(3) = "@125"
        at_n(4) = "@150"
        at_n(5) = "@175"
        at_n(6) = "@200"
        at_n(7) = "@225"
        at_n(8) = "@250"
        at_n(9) = "@275"
        at_n(10) = "@300"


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

        ' atw entries 0,2,4,6,7,8 follow the kei order; the mixed entries 1,3,5 are filled next as
        ' averages of their neighbours.
        atw(0) = 0.71!
        atw(2) = 1.27!
        atw(4) = 1.99!
        atw(6) = 2.87!
        atw(7) = 3.87!
        atw(8) = 5.07!

        Dim k As Integer
        Dim j As Integer

        atw(1) = (atw(0) + atw(2)) / 2
        atw(3) = (atw(2) + atw(4)) / 2
        atw(5) = (atw(4) + atw(6)) / 2

        ' a starts at 25 and is raised before use, so column j divides by 50 + 25*j, the same
        ' spacing at_n(j) shows. Example: atf(2,2) = 1.27*1000/100 = 12.7.
        a = 25
        j = 0
        Do While j <= 10
            a = a + 25
            k = 0
            Do While k <= 8
                atf(k, j) = atw(k) * 1000 / a
                k = k + 1
            Loop
            j = j + 1
        Loop

        ' Same loop shape for atp, with base values 3..8 and the same interleaved averages (e.g.
        ' atw(1) = 3.5).
        atw(0) = 3
        atw(2) = 4
        atw(4) = 5
        atw(6) = 6
        atw(7) = 7
        atw(8) = 8
        atw(1) = (atw(0) + atw(2)) / 2
        atw(3) = (atw(2) + atw(4)) / 2
        atw(5) = (atw(4) + atw(6)) / 2
        a = 25
        j = 0
        Do While j <= 10
            a = a + 25
            k = 0
            Do While k <= 8
                atp(k, j) = atw(k) * 1000 / a
                k = k + 1
            Loop
            j = j + 1
        Loop
    End Sub


    ''' <summary>
    ''' Prints one page and returns the record number at which the next page should start, or 0 when
    ''' every selected record is printed.
    ''' </summary>
    Public Function slab_180(ByVal g As Graphics) As Integer

        Dim datf(Dn) As Single
        Dim b As Integer
        Dim resf(Rn) As Single
        Dim opt(15) As Integer
        Dim bar_pla(23) As Integer
        Dim title As String
        Dim kei_mat(10) As Integer

        Dim j As Integer
        Dim k As Integer
        Dim flg As Integer
        Dim use_flg As Integer
        Dim rep_page As Integer
        Dim rep_data As Integer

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

        bar_sort(0) = 0
        bar_sort(1) = 5
        bar_sort(2) = 2
        bar_sort(3) = 7
        bar_sort(4) = 4
        bar_sort(5) = 1
        bar_sort(6) = 6
        bar_sort(7) = 3

        ' Resumption point supplied by the caller: the page number and the first record to print.
        rep_page = pr_page_count
        rep_data = pr_data_count
        RC6Mod.cur_x = origin_x
        RC6Mod.cur_y = origin_y
        Call RC6Mod.pr_page(g, rep_page)
        flg = 0
        k = 0
        ' When the bar list is wanted, it is rebuilt on each call from every stored record, not
        ' just the selected ones.
        If pr_detail3 > 0 Then
            Call init_bar_list()
            j = 1
            Do While j <= counter
                If slab_ref(datf, resf, bar_pla, opt, title, kei_mat, b, j) > 0 Then
                    Call slab_bar_list(bar_pla, kei_mat)
                End If
                j = j + 1
            Loop
        End If
        ' The first page also carries the caption and three detail sections; if they overflow, the
        ' page either ends now (returning 1) or, once, continues via flg.
        If rep_page = 1 Then
            Call pr_caption_print(g)
            Call write_detail(g, 1, "R01")
            Call write_detail(g, 2, "R01")
            Call write_detail(g, 3, "R01")
            If pr_query_page() Then
                ' flg counts one absorbed break: with pr_xn = 1, or on the second break, the page
                ' ends and the resume index is returned.
                If pr_xn = 1 Or flg = 1 Then
                    Return 1
                End If
                flg = 1
            End If
        End If
        Dim mn As Integer
        ' mn is the last record to visit: all records, or the highest onoff-selected one (0 if
        ' none is selected, so nothing prints).
        If pr_some_data = 0 Then
            mn = counter
        Else
            mn = 0
            j = 1
            Do While j <= counter
                If onoff(j) = 1 Then
                    mn = j
                End If
                j = j + 1
            Loop
        End If
        j = rep_data
        Do While j <= mn
            use_flg = 1
            If pr_some_data = 1 Then use_flg = onoff(j)
            If use_flg Then
                If slab_ref(datf, resf, bar_pla, opt, title, kei_mat, b, j) > 0 Then
                    If rep_page = 1 And pr_query_page() Then
                        k = 0
                        If pr_xn = 1 Or flg = 1 Then
                            Return j
                        End If
                        flg = 1
                    End If
                    Call slab_181(g, datf, resf, bar_pla, _
                        opt, title, kei_mat, b)
                    k = k + 1
                    ' After pr_yn blocks a break is taken unless this was the last record; j + 1
                    ' is returned so the next page starts at the following record.
                    If j < counter And k = pr_yn Then
                        k = 0
                        If pr_xn = 1 Or flg = 1 Then
                            Return j + 1
                        End If
                        flg = 1
                    End If
                    pr_set_info(flg, k)
                Else
                    Return 0
                End If
            End If
            j = j + 1
        Loop
        Return 0
    End Function
    ''' <summary>
    ''' Draws one slab block: four header lines of dimensions, loads, support and materials, then a
    ''' five-row table of moment, shear, top and bottom bars and check ratio across four columns 14
    ''' characters wide.
    ''' </summary>
    Private Sub slab_181(ByVal g As Graphics, ByVal datf() As Single, ByVal resf() As Single, _
        ByVal bar_pla() As Integer, ByVal opt() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal bound As Integer)
        Dim work(33) As String
        Dim str1 As String
        Dim f As Font
        Dim dspf_flg(27) As Integer
        f = New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1
        pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        pr_print4(g, f, 5, 17, "短辺端部", 31, "短辺中央", 45, "長辺端部", 59, "長辺中央")
        pr_print1(g, f, 6, 3, "M   ( at )")
        pr_print1(g, f, 7, 3, "Q")
        pr_print1(g, f, 8, 2, "配筋  上端")
        pr_print1(g, f, 9, 2, "配筋  下端")
        pr_print1(g, f, 10, 2, "    検定比")
        Dim j As Integer
        j = 0
        Do While j <= 32
            work(j) = ""
            j = j + 1
        Loop
        work(0) = "lx = "
        num_out_32(datf(0), str1)
        work(0) = work(0) & Trim(str1)
        ' ly is shown only when it is non-zero.
        If datf(1) > 0.001 Then
            work(1) = ",  ly = "
            num_out_32(datf(1), str1)
            work(1) = work(1) & Trim(str1)
        End If
        work(1) = work(1) & ",  t = "
        work(1) = work(1) & float_to_int_to_str(datf(5))
        work(1) = work(1) & ",  dt = "
        work(1) = work(1) & float_to_int_to_str(datf(6))
        pr_print1(g, f, 1, 2, work(0) & work(1))
        work(2) = "w = " & float_to_str(datf(2), 0)
        ' wp is shown when there is a distributed load and wp is set; otherwise, for a cantilever
        ' (bound 2), a non-zero p is shown.
        If datf(2) > 0 And datf(3) > 0.001 Then
            work(3) = ",  wp = "
            num_out_51(t_to_kn(datf(3)), str1)
            work(3) = work(3) & Trim(str1)
        Else
            If bound = 2 And Abs(datf(4)) > 0.001 Then
                work(3) = ",  p = " & float_to_str(datf(4), 0)
            End If
        End If
        ' The ly/lx ratio is printed only for the approximate four-edge case; it divides by lx
        ' with no zero check.
        If bound = 0 Then
            work(9) = "  →  ly/lx = "
            num_out_22(datf(1) / datf(0), str1)
            work(9) = work(9) & Trim(str1)
        End If
        pr_print1(g, f, 2, 2, work(2) & work(3) & work(9))
        work(0) = "支持条件: " & bound_name(bound)
        work(1) = ", 使用材料: " & con_name(datf(8), datf(11))
        work(1) = work(1) & " " & bar_m_c(slab_bar_mat(bar_pla, kei_mat))
        pr_print1(g, f, 3, 2, work(0) & work(1))
        work(7) = "荷重の種別: "
        If opt(14) = 0 Then
            work(7) = work(7) & "長期"
        Else
            work(7) = work(7) & "短期"
        End If
        work(7) = work(7) & ",  応力の割増率:"
        num_out_22(datf(7), str1)
        work(7) = work(7) & str1
        work(7) = work(7) & ",  変位の割増率: " & CStr(opt(15))
        pr_print1(g, f, 4, 2, work(7))
        ' nPrint = 1 keeps each bar label and its spacing on one line so they fit a single table
        ' cell.
        Call slab_dsp(datf, resf, bar_pla, opt, bound, dspf_flg, MAX_RESF, 1)
        j = 0
        Do While j <= MAX_RESF
            work(j) = m_dsp(j)
            j = j + 1
        Loop
        j = 0
        ' Each moment gets its at value in parentheses, but only when both strings exist.
        Do While j <= 3
            If work(j) <> "" And work(j + 4) <> "" Then
                work(j) = work(j) & "(" & work(j + 4) & ")"
            End If
            j = j + 1
        Loop
        pr_print4(g, f, 6, 14, work(0), 28, work(1), 42, work(2), _
            56, work(3))
        pr_print4(g, f, 7, 14, work(8), 28, work(9), 42, work(10), 56, work(11))
        pr_print4(g, f, 8, 16, work(12), 30, work(13), 44, work(14), 58, work(15))
        pr_print4(g, f, 9, 16, work(16), 30, work(17), 44, work(18), 58, work(19))
        pr_print4(g, f, 10, 21, work(20), 35, work(21), 49, work(22), 63, work(23))
        ' work(8) held a shear value that has already been printed, so it is reused here for the
        ' required-thickness text.
        If datf(9) > 0.001 Then
            work(8) = "必要スラブ厚(mm): "
            work(8) = work(8) & float_to_int_to_str(10 * datf(9)) & ",  "
        Else
            work(8) = ""
        End If
        work(26) = "τmax =" & work(26)
        pr_print1(g, f, 11, 2, work(8) & work(26))
        ' The deflection line appears only with a non-zero distributed load, the same condition
        ' under which slab_dsp fills entries 25 and 27.
        If datf(2) > 0 Then
            work(MAX_RESF) = "最大変位量(mm): " & work(MAX_RESF)
            work(25) = ",  t/lx = " & work(25)
            pr_print1(g, f, 12, 2, work(MAX_RESF) & work(25))
        End If
        pr_line(g, 0, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        pr_line(g, 0, 6 * line_h, pr_xw * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 11 * line_h, pr_xw * chrx, 11 * line_h, 0, 1)
        pr_line(g, 14 * chrx, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, line_h, 0, 12 * line_h, 0, 1)
        pr_line(g, pr_xw * chrx, line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        j = 1
        ' Column dividers at 14, 28, 42 and 56 characters, matching the x positions used by
        ' pr_print4.
        Do While j <= 4
            pr_line(g, 14 * chrx * j, 5 * line_h, 14 * chrx * j, _
                11 * line_h, 0, 1)
            j = j + 1
        Loop
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Fills m_dsp with formatted results and sets dsp_flag(i) = 1 where a value exceeds its limit.
    ''' nPrint 0 splits bar labels over two lines, 1 keeps them on one, and 2 drops comparison text
    ''' and 1/ prefixes.
    ''' </summary>
    Private Sub slab_dsp(ByVal datf() As Single, ByVal resf() As Single, _
                        ByVal bar_pla() As Integer, _
                        ByVal opt() As Integer, _
                        ByVal bound As Integer, _
                        ByRef dsp_flag() As Integer, _
                        ByVal max_dsp As Integer, _
                        Optional ByVal nPrint As Integer = 0)
        Dim str1 As String
        Dim a As Single
        Dim kk As Single
        Dim j As Integer
        Dim k As Integer
        Dim bk As Integer
        Dim skff(2) As Single

        con_use = datf(8)
        con_use = 10 * con_use
        con_fs(skff)
        ' opt(14) is the load type (0 long-term, 1 short-term), which chooses the allowable shear
        ' value kk from con_fs.
        kk = skff(opt(14))
        For j = 0 To max_dsp
            m_dsp(j) = ""
            dsp_flag(j) = 0
        Next j
        a = 0
        For j = 0 To 3
            a = a + Abs(resf(j))
        Next j
        ' If all four moments are near zero, every display string stays empty.
        If a < 0.001 Then Exit Sub

        ' Row j reads resf(4j..4j+3) and writes m_dsp(4j..4j+3): moments and shears through
        ' t_to_kn, the at row scaled by 100.
        For j = 0 To 2
            For k = 0 To 3
                If j = 0 Or j = 2 Then
                    num_out_41(t_to_kn(resf(4 * j + k)), str1)
                Else
                    Call num_out_50(100 * resf(4 * j + k), str1)
                End If
                If str1 <> "" Then
                    Select Case j
                        Case 0
                            m_dsp(k) = str1
                        Case 1
                            m_dsp(4 + k) = str1
                        Case 2
                            m_dsp(8 + k) = str1
                    End Select
                End If
            Next k
        Next j

        For j = 0 To 3
            num_out_22(resf(16 + j), str1)
            m_dsp(20 + j) = str1
            ' Ratios above 1 are flagged.
            If (resf(16 + j) > 1) Then
                dsp_flag(20 + j) = 1
            End If
        Next j

        For j = 0 To 7

            k = bar_sort(j)
            bk = 12 + j
            ' Slot value -1 shows a marker, 0 leaves the cell blank; otherwise bar_pla(8+k) is the
            ' kei label code and bar_pla(16+k) the spacing.
            If (bar_pla(k) = -1) Then
                m_dsp(bk) = "*          "
            Else
                If (bar_pla(k) = 0) Then
                    m_dsp(bk) = ""
                Else
                    m_dsp(bk) = kei(bar_pla(8 + k))

                    If nPrint = 0 Then
                        ' Spacing below Dn is a code into at_n; anything else is a literal, e.g.
                        ' 320 shows as "@320".
                        If bar_pla(16 + k) < Dn Then
                            m_dsp(bk) = m_dsp(bk) & vbLf & at_n(bar_pla(16 + k))
                        Else
                            m_dsp(bk) = m_dsp(bk) & vbLf & "@" & Format(bar_pla(16 + k), "###")
                        End If
                    Else
                        If bar_pla(16 + k) < Dn Then
                            m_dsp(bk) = m_dsp(bk) & at_n(bar_pla(16 + k))
                        Else
                            m_dsp(bk) = m_dsp(bk) & "@" & Format(bar_pla(16 + k), "###")
                        End If
                    End If
                End If
            End If
        Next j
        If datf(9) > 0.001 Then
            num_out_50(10 * datf(9), m_dsp(24))
            ' The required thickness is flagged when it exceeds the slab thickness datf(5).
            If (10 * datf(9)) > (datf(5) + 0.001) Then
                dsp_flag(24) = 1
            End If
        End If

        If datf(10) > 0.001 Then
            num_out_22(kgcm2_to_nmm2(datf(10)), m_dsp(26))
            num_out_22(0.1 * kk, str1)
            If nPrint <> 2 Then
                ' The comparison uses datf(10) and kk as stored, while the text shows the
                ' converted stress and 0.1*kk; a stress equal to kk counts as over the limit.
                If datf(10) < kk Then
                    m_dsp(26) = m_dsp(26) & " < "
                    m_dsp(26) = m_dsp(26) & str1
                Else
                    m_dsp(26) = m_dsp(26) & " > "
                    m_dsp(26) = m_dsp(26) & str1
                    dsp_flag(26) = 1
                End If
            End If
        End If

        If datf(2) > 0 Then
            ' The deflection is scaled by the factor opt(15). Example: lx 3, resf(20) 0.05, factor
            ' 2 gives a = 0.1, "1.0", and ratio 100*3/0.1 = 3000, so "1.0 (1/3000)".
            a = opt(15) * resf(20)
            m_dsp(27) = Format(10 * a, "##0.0")
            str1 = ""
            If resf(20) > 0.001 Then
                ' Ratios over 10000 are capped at "9999"; ratios below 250 are flagged.
                If (100 * datf(0) / a) > 10000 Then
                    str1 = "9999"
                Else
                    str1 = Format(Int(100 * datf(0) / a), "####")
                    If (100 * datf(0) / a) < 250 Then
                        dsp_flag(27) = 1
                    End If
                End If
                If nPrint < 2 Then
                    m_dsp(27) = m_dsp(27) & " (1/" & str1 & ")"
                Else
                    m_dsp(27) = str1
                End If
            End If
            ' a is reused for lx relative to thickness, e.g. lx 3 and t 150 give 1000*3/150 = 20,
            ' "1/20". This step does not depend on resf(20).
            a = 1000 * datf(0) / datf(5)
            str1 = Format(a, "####0")
            If nPrint < 2 Then
                m_dsp(25) = "1/" & str1
            Else
                m_dsp(25) = str1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads record n (1-based) from the work file into the caller's arrays, which must be sized by
    ''' Dn, Rn and at least 24, 16 and 11 entries; file number 1 is opened and closed here.
    ''' </summary>
    Private Function slab_ref(ByRef datf() As Single, ByRef resf() As Single, ByRef bar_pla() As Integer, ByRef opt() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByRef bound As Integer, ByVal n As Integer) As Integer

        Dim i As Integer
        Dim ins As Short


        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Records have the fixed length datsize, and Visual Basic file positions are 1-based; the
        ' values below are read sequentially after the title.
        Call title_fil(title, 1, ((n - 1) * RC6Mod.datsize) + 1)

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        For i = 0 To 23
            FileGet(1, ins)
            bar_pla(i) = ins
        Next i
        For i = 0 To 13
            FileGet(1, ins)
            opt(i) = ins
        Next i
        ' One packed value: the ones digit is the load type and the tens digit the displacement
        ' factor. Example: 20 gives 0 and 2, and 1 gives 1 and 0, which is raised to 1.
        FileGet(1, ins)
        opt(14) = ins Mod 10
        opt(15) = ins \ 10
        If opt(15) < 1 Then opt(15) = 1

        For i = 0 To 10
            FileGet(1, ins)
            kei_mat(i) = ins
        Next i
        FileGet(1, ins)
        bound = ins
        FileClose(1)
        slab_ref = 1
    End Function

    ''' <summary>
    ''' Drives slab_180 page by page into the PDF document until it returns 0, starting a new page
    ''' and advancing the page counters in between.
    ''' </summary>
    Public Sub slab_pdf()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        While True
            ' No Graphics is passed; the return value becomes the starting record for the next
            ' page.
            RC6Mod.pr_data_count = slab_180(Nothing)
            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit While
            End If
            RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
            RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
            RC6Mod._c1pdf.NewPage()
        End While
    End Sub

    ''' <summary>
    ''' Finds the smallest get_kei_num result over the used bar slots and returns kei_mat at that
    ''' index, which slab_181 uses as the bar_m_c index; with no used slot it returns kei_mat(10).
    ''' </summary>
    Private Function slab_bar_mat(ByVal bar_pla() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim min As Integer
        Dim j As Integer
        Dim kei As Integer
        Dim k As Integer

        min = 10
        For j = 0 To 7
            k = bar_sort(j)
            If (bar_pla(k) <> -1) Then
                If (bar_pla(k) <> 0) Then
                    kei = get_kei_num(bar_pla(8 + k))
                    If (kei < min) Then min = kei
                End If
            End If
        Next j
        slab_bar_mat = kei_mat(min)
    End Function
    ''' <summary>
    ''' Adds the label code of each used bar slot, skipping -1 and 0, to the shared bar list through
    ''' set_bar_list.
    ''' </summary>
    Private Sub slab_bar_list(ByVal bar_pla() As Integer, ByVal kei_mat() As Integer)
        Dim j As Integer
        Dim k As Integer

        For j = 0 To 7
            k = bar_sort(j)
            If (bar_pla(k) <> -1) Then
                If (bar_pla(k) <> 0) Then
                    Call set_bar_list(1, bar_pla(8 + k), kei_mat)
                End If
            End If
        Next j
    End Sub

End Class
