''' <summary>
''' Prints a stair-slab report, one block per stored record: a results table beside a scaled plan
''' and section sketch. kai_pdf drives the pages, and kai_180 lays out the records that fit on one
''' page. For each record, kai_ref reads it from the work file, kai_181 prints the table, and
''' kai_182 draws the sketch. The refr table, which kai_180 fills, decides which of the eight result
''' rows each slab type prints; kai_181, kai_bar_list and kai_bar_mat all read it. ext_def fills the
''' shared label and area tables that the printing uses.
''' </summary>
Public Class PKai
    ''' <summary>
    ''' Upper index of datf, so each record carries 16 Single values (0 to 15).
    ''' </summary>
    Const Dn As Integer = 15
    Const MAX_RESF As Integer = 25
    Const KeiErr As Integer = 9
    ''' <summary>
    ''' Index into datf of the step-slab stress increase factor, which is printed only when it
    ''' exceeds 1.001.
    ''' </summary>
    Const PitchErr As Integer = 11

    Const DATA_BYTE_OLD As Integer = 327    '800版　327
    ''' <summary>
    ''' Fixed record length in bytes; kai_ref finds record n at byte (n - 1) * datsize + 1.
    ''' </summary>
    Const DATA_BYTE As Integer = 357

    ''' <summary>
    ''' Row is the slab type dati(2) (0 to 4), column is one of the eight result rows; 0 skips the
    ''' row, 1 prints bars from bar_pla, 2 prints the count and diameter from dati(0) and dati(1).
    ''' </summary>
    Dim refr(4, 7) As Integer


    ''' <summary>
    ''' Resets the shared tables and counters; it must run before any printing, because kai_181
    ''' indexes bar_m_c, kei and at_n.
    ''' </summary>
    Public Sub ext_def()
        'common data

        Dim ppai(10) As Single

        '***** bar = ppai = kehh *****

        bar_m_c(0) = "SD295" : bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"

        bar_d_c(0) = "D10" : bar_d_c(1) = "D13" : bar_d_c(2) = "D16"
        bar_d_c(3) = "D19" : bar_d_c(4) = "D22" : bar_d_c(5) = "D25"
        bar_d_c(6) = "D29" : bar_d_c(7) = "D32" : bar_d_c(8) = "D35"
        bar_d_c(9) = "D38" : bar_d_c(10) = "D41"

        ' Bar areas, kept in the same order as bar_d_c, so index 0 (D10) has area 0.71.
        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99
        bar_at(3) = 2.87 : bar_at(4) = 3.87 : bar_at(5) = 5.07
        bar_at(6) = 6.42 : bar_at(7) = 7.94 : bar_at(8) = 9.57
        bar_at(9) = 11.4 : bar_at(10) = 13.4

        ' Bar labels for the kei indexes stored in bar_pla(8..15); paired labels name two
        ' alternating diameters.
        kei(0) = "   D10" : kei(1) = "D10D13" : kei(2) = "   D13"
        kei(3) = "D13D16" : kei(4) = "   D16" : kei(5) = "D16D19"
        kei(6) = "   D19" : kei(7) = "   D22" : kei(8) = "   D25"

        ' Spacing labels for the indexes stored in bar_pla(16..23), from @50 up to @300 in steps
        ' of 25.
        at_n(0) = "@50 " : at_n(1) = "@75 " : at_n(2) = "@100"
        at_n(3) = "@125" : at_n(4) = "@150" : at_n(5) = "@175"
        at_n(6) = "@200" : at_n(7) = "@225" : at_n(8) = "@250"
        at_n(9) = "@275" : at_n(10) = "@300"

        'constant

        con_use = 21 : con_g = 24
        con_mat = 0 '' "SD295"

        'variant

        counter = 0 : current = 0 : mode = 0
        ' Record size used by kai_ref; datsize_old keeps the shorter record length.
        t_count = 0 : datsize = DATA_BYTE : datsize_old = DATA_BYTE_OLD
        cur_name = "" : cur_path = ""

        ' Page block size in character widths and line heights; kai_181 draws its frame and grid
        ' from these.
        pr_xw = 77 : pr_yw = 26

    End Sub
    ''' <summary>
    ''' Prints one page and returns the record index where the next page starts, or 0 when every
    ''' record has been printed. pr_xn_p counts columns across (0 or 1) and pr_yn_p counts blocks
    ''' down; a page fills pr_yn blocks per column and uses a second column unless pr_xn is 1.
    ''' </summary>
    Public Function kai_180(ByVal g As System.Drawing.Graphics) As Integer          'kaiji print
        Dim datf(Dn) As Single, resf(4, 7) As Single
        Dim dati(2) As Integer
        Dim mat_line(4) As Integer
        Dim bar_pos(23) As Integer
        Dim bar_pla(23) As Integer, kei_mat(10) As Integer
        Dim title As String
        Dim pr_line_start, line_start As Integer
        Dim i, j As Integer

        ' Rows 0 to 2 print the landing rows 4 to 7; rows 3 and 4 drop the step Y and landing Y
        ' rows. Column 2 uses code 2 (dati bar count) for types 0 to 2.
        refr(0, 0) = 0
        refr(0, 1) = 0
        refr(0, 2) = 2
        refr(0, 3) = 0
        refr(0, 4) = 1
        refr(0, 5) = 1
        refr(0, 6) = 1
        refr(0, 7) = 1

        refr(1, 0) = 0
        refr(1, 1) = 0
        refr(1, 2) = 2
        refr(1, 3) = 0
        refr(1, 4) = 1
        refr(1, 5) = 1
        refr(1, 6) = 1
        refr(1, 7) = 1

        refr(2, 0) = 1
        refr(2, 1) = 1
        refr(2, 2) = 2
        refr(2, 3) = 1
        refr(2, 4) = 1
        refr(2, 5) = 1
        refr(2, 6) = 1
        refr(2, 7) = 1

        refr(3, 0) = 1
        refr(3, 1) = 1
        refr(3, 2) = 0
        refr(3, 3) = 0
        refr(3, 4) = 1
        refr(3, 5) = 1
        refr(3, 6) = 0
        refr(3, 7) = 0

        refr(4, 0) = 1
        refr(4, 1) = 1
        refr(4, 2) = 0
        refr(4, 3) = 0
        refr(4, 4) = 1
        refr(4, 5) = 1
        refr(4, 6) = 0
        refr(4, 7) = 0

        ' pr_page_count is 1 only on the first page, which also carries the caption and detail
        ' blocks.
        line_start = pr_page_count
        pr_line_start = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        pr_page(g, line_start)

        Dim pr_ty As String
        Dim pr_xn_p As Integer = 0
        Dim pr_yn_p As Integer = 0

        ' Before printing, every record is read once so that the bar list covers the whole job,
        ' not just this page.
        If pr_detail3 > 0 Then
            init_bar_list()
            For i = 1 To counter
                If kai_ref(datf, dati, bar_pla, mat_line, bar_pos, resf, pr_ty, kei_mat, i) > 0 Then
                    kai_bar_list(dati, bar_pla, kei_mat)
                End If
            Next
        End If

        ' On the first page the caption takes space; if pr_query_page reports the page is full,
        ' records start on the next page (return 1) or in the second column.
        If line_start = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "R13") : write_detail(g, 2, "R13") : write_detail(g, 3, "R13")

            If pr_query_page() Then
                ' Returning 1 makes kai_pdf restart the data at record 1 on a new page.
                If pr_xn = 1 Or pr_xn_p = 1 Then Return 1
                pr_xn_p = 1
            End If
        End If

        Dim p_end As Integer
        ' When only selected records print (pr_some_data = 1), the loop stops at the last index
        ' whose onoff flag is 1; for example, flags 1,0,1,0 give p_end = 3.
        If pr_some_data = 0 Then
            p_end = counter
        Else
            p_end = 0
            For i = 1 To counter
                If onoff(i) = 1 Then p_end = i
            Next
        End If

        ' onoff(i) = 0 skips a record without counting it toward the page rows.
        For i = pr_line_start To p_end
            j = 1
            If pr_some_data = 1 Then j = onoff(i)
            If j <> 0 Then
                If kai_ref(datf, dati, bar_pla, mat_line, bar_pos, resf, pr_ty, kei_mat, i) > 0 Then
                    ' On the first page, the space check is repeated before each block because the
                    ' caption shortens the first column.
                    If line_start = 1 And pr_query_page() Then
                        pr_yn_p = 0
                        If pr_xn = 1 Or pr_xn_p = 1 Then Return i
                        pr_xn_p = 1
                    End If
                    kai_181(g, datf, dati, bar_pla, mat_line, bar_pos, resf, pr_ty, kei_mat)
                    pr_yn_p = pr_yn_p + 1
                    ' After pr_yn blocks the column is full; a second column opens if one is
                    ' allowed, otherwise i + 1 becomes the next page's start. At the last record
                    ' nothing is returned, so the loop ends with 0.
                    If i < counter And pr_yn_p = pr_yn Then
                        pr_yn_p = 0
                        If pr_xn = 1 Or pr_xn_p = 1 Then Return i + 1
                        pr_xn_p = 1
                    End If
                    pr_set_info(pr_xn_p, pr_yn_p)
                Else
                    Return 0
                End If
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Prints the text part of one record: a header with thickness, materials, support types and
    ''' factors, then eight result rows on two lines each, then the grid, and finally kai_182 for
    ''' the sketch.
    ''' </summary>
    Private Sub kai_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal bar_pla() As Integer, ByVal opt1() As Integer, ByVal opt2() As Integer, ByVal resf(,) As Single, ByVal title As String, ByVal kei_mat() As Integer)
        'print main body (after 182)

        Dim st(5) As String
        Dim pr_tfont As New System.Drawing.Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1 : pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, chrx, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Dim ppai_ny, tmpx As Single
        Dim i, j As Integer
        Dim tmps As String
        ' Thickness comes from datf(13) (times 10) when set, and otherwise from the difference
        ' datf(6) - datf(7).
        If datf(13) > 0.001 Then
            tmps = float_to_int_to_str(10 * datf(13))
        Else
            tmps = float_to_int_to_str(datf(6) - datf(7))
        End If
        tmps = "d = " & tmps
        pr_print1(g, pr_tfont, 23, 2, tmps)

        ppai_ny = datf(14)

        If opt1(4) = 1 Then
            tmps = "Lc"
        Else
            tmps = "Fc"
        End If
        tmps = "使用材料: " & tmps & float_to_str(ppai_ny, 0)
        ' The bar grade is taken from the smallest bar used in this record; see kai_bar_mat.
        tmps = tmps & " " & bar_m_c(kai_bar_mat(dati, bar_pla, kei_mat))

        pr_print1(g, pr_tfont, 24, 2, tmps)

        Dim cur_temp As Single
        Dim tmp_n As Single = 38
        ' Text printed after this point sits tmp_n (38) character widths to the right; cur_x is
        ' restored before the dividing line and the sketch.
        cur_temp = cur_x : cur_x = cur_x + tmp_n * chrx

        st(0) = "段床："
        ' dati(2) picks the step-slab support label: 0 or 1 cantilever, 2 fixed on three edges,
        ' above 2 one-way.
        If dati(2) <= 1 Then
            st(1) = "片持ち版"
        ElseIf dati(2) = 2 Then
            st(1) = "三辺固定"
        Else
            st(1) = "一方向版"
        End If
        num_out_41(datf(8), tmps)
        st(2) = ", w =" & tmps

        ' The point load p is shown only for cantilever types and only when it is non-zero.
        If dati(2) <= 1 And datf(10) > 0.001 Then
            num_out_41(datf(10), tmps)
            st(3) = ", p =" & tmps
        Else
            st(3) = ""
        End If

        pr_print1(g, pr_tfont, 3, 2, st(0) & st(1) & st(2) & st(3))

        st(0) = "踊場："
        If dati(2) = 0 Then
            st(1) = "三辺固定"
        ElseIf dati(2) <= 2 Then
            st(1) = "四辺固定"
        Else
            st(1) = "一方向版"
        End If
        num_out_41(datf(9), tmps)
        st(2) = ", w =" & tmps

        pr_print1(g, pr_tfont, 4, 2, st(0) & st(1) & st(2))

        ' Values up to 1.001 count as no increase and print nothing.
        If datf(PitchErr) - 1 > 0.001 Then
            num_out_22(datf(PitchErr), tmps)
            st(0) = "段床応力割増" & tmps
        Else
            st(0) = ""
        End If

        ' The fixity factor datf(12) applies only to one-way types (dati(2) > 2); a comma joins it
        ' to the stress factor when both print.
        If dati(2) > 2 Then
            If st(0) <> "" Then st(0) = st(0) & ",  "
            num_out_22(datf(12), tmps)
            st(1) = "固定度" & tmps
        Else
            st(1) = ""
        End If

        pr_print1(g, pr_tfont, 5, 2, st(0) & st(1))

        pr_print1(g, pr_tfont, 7, 12, "   M       Q        配筋")
        pr_print1(g, pr_tfont, 8, 12, "(     )           ( 検定 )")
        pr_print1(g, pr_tfont, 8, 14.5, "at")

        pr_print1(g, pr_tfont, 9, 2, "段床X 上")
        pr_print1(g, pr_tfont, 11, 8, "下")
        pr_print1(g, pr_tfont, 13, 2, "段床Y 上")
        pr_print1(g, pr_tfont, 15, 8, "下")

        pr_print1(g, pr_tfont, 17, 2, "踊場X 上")
        pr_print1(g, pr_tfont, 19, 8, "下")
        pr_print1(g, pr_tfont, 21, 2, "踊場Y 上")
        pr_print1(g, pr_tfont, 23, 8, "下")

        For i = 0 To 7
            If dati(2) >= 0 AndAlso refr(dati(2), i) > 0 Then
                num_out_41(t_to_kn(resf(0, i)), st(0)) 'Mmax
                num_out_41(t_to_kn(resf(2, i)), st(1)) 'Mmin

                For j = 0 To 1
                    If st(j) = "" Then st(j) = "   0.0"
                Next j
                ' For code 2, dati(1) 0 to 4 maps to D10 to D22.
                If refr(dati(2), i) = 2 Then
                    st(2) = "   " & Format(dati(0), "##") & "-"
                    Select Case dati(1)
                        Case 0
                            tmps = "D10"
                        Case 1
                            tmps = "D13"
                        Case 2
                            tmps = "D16"
                        Case 3
                            tmps = "D19"
                        Case 4
                            tmps = "D22"
                    End Select
                    st(2) = st(2) & tmps
                Else
                    ' bar_pla(i) > 0 marks the row as having bars; its diameter and spacing
                    ' indexes sit 8 and 16 slots further on.
                    If bar_pla(i) > 0 Then
                        st(2) = kei(bar_pla(8 + i)) & at_n(bar_pla(16 + i))
                    Else
                        st(2) = ""
                    End If
                End If

                num_out_50(100 * resf(1, i), tmps) : st(3) = tmps 'Mmax aver
                num_out_50(100 * resf(3, i), tmps) : st(4) = tmps 'Mmin aver
                num_out_32(resf(4, i), tmps) : st(5) = tmps 'al

                ' Blank values get zero defaults, and the second-line values (j >= 3) are wrapped
                ' in parentheses.
                For j = 0 To 5
                    If st(j) = "" Then
                        If j < 2 Or j = 5 Then
                            st(j) = "  0.00"
                        ElseIf j = 3 Or j = 4 Then
                            st(j) = "    0"
                        End If
                    End If
                    If j >= 3 Then st(j) = "(" & st(j) & ")"
                Next j
                ' st(4) is blanked after formatting, so the second line prints only st(3) and
                ' st(5).
                st(4) = ""
                pr_print3(g, pr_tfont, 9 + 2 * i, 12, st(0), 20, st(1), 28, st(2))
                pr_print3(g, pr_tfont, 10 + 2 * i, 12, st(3), 20, st(4), 30, st(5))
            End If
        Next i

        pr_line(g, 0, 6 * line_h, (pr_xw - tmp_n) * chrx, 6 * line_h, 0, 1)
        For i = 0 To 3
            pr_line(g, 0, (9 + 4 * i) * line_h,
                (pr_xw - tmp_n) * chrx, (9 + 4 * i) * line_h, 0, 1)
        Next i
        For i = 0 To 3
            pr_line(g, 12 * chrx, (11 + 4 * i) * line_h,
                (pr_xw - tmp_n) * chrx, (11 + 4 * i) * line_h, 0, 1)
        Next i

        pr_line(g, 12 * chrx, 6 * line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 20 * chrx, 6 * line_h, 20 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 28 * chrx, 6 * line_h, 28 * chrx, (pr_yw - 1) * line_h, 0, 1)

        ' With cur_x restored, the vertical line at tmp_n divides the sketch area from the table.
        cur_x = cur_temp
        pr_line(g, tmp_n * chrx, line_h, tmp_n * chrx, (pr_yw - 1) * line_h, 0, 1)

        ' The sketch is drawn in a 280-unit-wide space scaled to the 38-character area, with equal
        ' scale on both axes.
        pr_scale_x = tmp_n * chrx / 280 : pr_scale_y = pr_scale_x
        kai_182(g, datf, opt1)
        pr_tfont.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the plan, with flights, landings and thick fixed edges, and a three-step section with
    ''' the slab underside and dimension labels. It works on a copy of datf, so the caller's values
    ''' are left unchanged.
    ''' </summary>
    Private Sub kai_182(ByVal g As System.Drawing.Graphics, ByVal datf0() As Single, ByVal opt1() As Integer)
        'maematubiki
        Dim datf(Dn) As Single
        Dim box(7, 1) As Single
        Dim i, m As Integer
        Dim xupk, yupk As Single
        Dim upk, tmp_x As Single
        Dim x_bx, y_bx As Single
        Dim tmp_s As String

        Dim pr_tfont As New System.Drawing.Font(pr_font_name, pr_font_size2)

        xupk = chrx * pr_font_size2 / pr_font_size1
        yupk = chry * pr_font_size2 / pr_font_size1
        For i = 0 To Dn
            datf(i) = datf0(i)
        Next i

        ' Sizes datf(0..7) are scaled by 0.1 for drawing; labels multiply by 10 again to show the
        ' stored values.
        For i = 0 To 7
            datf(i) = 0.1 * datf(i)
        Next

        x_bx = 70 : y_bx = 50
        Dim x_satu As Single = 180
        Dim y_satu As Single = 240

        ' upk (size per drawing unit) fits either the overall length into 150 units or the overall
        ' width into 90 units; for example, a length of 300 against a width of 100 gives 300 >
        ' 150, so upk = 2.
        If datf(0) + 2 * datf(1) > 1.5 * (datf(3) + 2 * datf(2)) Then
            upk = (datf(0) + 2 * datf(1)) / 150
        Else
            upk = (datf(3) + 2 * datf(2)) / 90
        End If

        box(0, 0) = x_bx : box(4, 0) = x_bx
        box(1, 0) = x_bx + datf(1) / upk : box(5, 0) = box(1, 0)
        tmp_x = box(1, 0)
        ' The flight length is rounded up to whole treads of datf(4); with datf(0) = 25 and
        ' datf(4) = 3 it stops at 27. datf(4) must be positive for the loop to end.
        Do
            tmp_x = tmp_x + datf(4) / upk
            If tmp_x >= box(1, 0) + datf(0) / upk Then Exit Do
        Loop
        box(2, 0) = tmp_x : box(6, 0) = tmp_x
        box(3, 0) = box(2, 0) + datf(1) / upk : box(7, 0) = box(3, 0)
        For i = 0 To 3
            box(i, 1) = y_bx
        Next i
        ' Corners 0 to 3 form the top edge and 4 to 7 the bottom edge, with the same x values
        ' pairwise.
        For i = 4 To 7
            box(i, 1) = y_bx + (datf(3) + 2 * datf(2)) / upk
        Next i

        pr_box(g, box(0, 0), box(0, 1), box(7, 0), box(7, 1), 1)

        pr_line(g, box(1, 0), box(1, 1), box(5, 0), box(5, 1), 0, 1)
        pr_line(g, box(2, 0), box(2, 1), box(6, 0), box(6, 1), 0, 1)

        Dim tmp_n As Single
        tmp_n = y_bx + datf(2) / upk
        pr_line(g, box(1, 0), tmp_n, box(2, 0), tmp_n, 0, 1)
        tmp_x = box(1, 0)

        ' Tread lines are drawn only within the top flight strip of width datf(2); the next loop
        ' does the same for the bottom strip.
        Do
            tmp_x = tmp_x + datf(4) / upk
            If tmp_x >= box(2, 0) Then Exit Do
            pr_line(g, tmp_x, y_bx, tmp_x, tmp_n, 0, 1)
        Loop

        tmp_n = tmp_n + datf(3) / upk
        pr_line(g, box(1, 0), tmp_n, box(2, 0), tmp_n, 0, 1)
        tmp_x = box(1, 0)

        Do
            tmp_x = tmp_x + datf(4) / upk
            If tmp_x >= box(2, 0) Then Exit Do
            pr_line(g, tmp_x, box(5, 1), tmp_x, tmp_n, 0, 1)
        Loop

        m = 3
        pr_print0(g, pr_tfont, x_bx, y_bx + 120, "（太線は固定辺を示す）")

        ' The two end edges are always drawn thick (m = 3); opt1(0) = 0 makes the long edges thin,
        ' and opt1(1) = 1 makes the landing boundaries thick.
        pr_line(g, box(4, 0), box(4, 1), box(0, 0), box(0, 1), 0, m)
        pr_line(g, box(7, 0), box(7, 1), box(3, 0), box(3, 1), 0, m)

        If opt1(0) = 0 Then m = 1
        pr_line(g, box(4, 0), box(4, 1), box(7, 0), box(7, 1), 0, m)
        pr_line(g, box(0, 0), box(0, 1), box(3, 0), box(3, 1), 0, m)

        If opt1(1) = 1 Then
            m = 3
            pr_line(g, box(5, 0), box(5, 1), box(1, 0), box(1, 1), 0, m)
            pr_line(g, box(6, 0), box(6, 1), box(2, 0), box(2, 1), 0, m)
        End If

        ' Labels are centred by moving left half their width at the small font's character width
        ' xupk.
        tmp_s = float_to_int_to_str(10 * datf(1))
        pr_print0(g, pr_tfont, (box(0, 0) + box(1, 0)) / 2 - Len(tmp_s) * xupk / 2, box(4, 1) + 16, tmp_s)
        pr_print0(g, pr_tfont, (box(2, 0) + box(3, 0)) / 2 - Len(tmp_s) * xupk / 2, box(4, 1) + 16, tmp_s)
        tmp_s = float_to_str(10 * datf(0), 0)
        pr_print0(g, pr_tfont, (box(1, 0) + box(2, 0)) / 2 - Len(tmp_s) * xupk / 2, box(4, 1) + 16, tmp_s)
        pr_line(g, box(0, 0), box(4, 1) + 16, box(0, 0), box(4, 1) + 8, 0, 0)
        pr_line(g, box(1, 0), box(4, 1) + 16, box(1, 0), box(4, 1) + 8, 0, 0)
        pr_line(g, box(2, 0), box(4, 1) + 16, box(2, 0), box(4, 1) + 8, 0, 0)
        pr_line(g, box(3, 0), box(4, 1) + 16, box(3, 0), box(4, 1) + 8, 0, 0)
        pr_line(g, box(0, 0), box(4, 1) + 16, box(3, 0), box(4, 1) + 16, 0, 0)

        tmp_s = float_to_int_to_str(10 * datf(2))
        tmp_n = datf(2) / upk
        pr_print0(g, pr_tfont, x_bx - 20 - (Len(tmp_s) + 1) * xupk, y_bx + tmp_n / 2 - yupk / 2, tmp_s)
        pr_print0(g, pr_tfont, x_bx - 20 - (Len(tmp_s) + 1) * xupk, box(4, 1) - tmp_n / 2 - yupk / 2, tmp_s)

        pr_line(g, x_bx - 8, y_bx, x_bx - 16, y_bx, 0, 0) 'y
        If datf(3) > 0.001 Then
            tmp_s = float_to_int_to_str(10 * datf(3))
            pr_print0(g, pr_tfont, x_bx - 20 - (Len(tmp_s) + 1) * xupk, (box(0, 1) + box(4, 1)) / 2 - yupk / 2, tmp_s)
        End If

        tmp_n = y_bx + datf(2) / upk
        pr_line(g, x_bx - 8, tmp_n, x_bx - 16, tmp_n, 0, 0) 'y
        tmp_n = tmp_n + datf(3) / upk
        pr_line(g, x_bx - 8, tmp_n, x_bx - 16, tmp_n, 0, 0) 'y
        pr_line(g, x_bx - 8, box(4, 1), x_bx - 16, box(4, 1), 0, 0)
        pr_line(g, x_bx - 16, y_bx, x_bx - 16, box(4, 1), 0, 0)

        Dim x, y As Single
        ' Each drawn step is 25 units wide, narrowed when the riser datf(5) exceeds the tread
        ' datf(4), so the drawn riser dfy is never more than 25; for example, 2.5 and 1.8 give a
        ' width of 25 and a riser of 18.
        Dim tan As Single = 25
        If datf(4) < datf(5) Then tan = tan * datf(4) / datf(5)

        x = x_satu : y = y_satu
        Dim dfy, dfx As Single
        Dim gm, tx, ty As Single
        m = 0
        ' Three steps go left and down from (x_satu, y_satu); the third riser is drawn at half
        ' height.
        dfy = tan * datf(5) / datf(4)
        Do
            pr_line(g, x, y, x - tan, y, 0, 1)
            If m < 2 Then
                pr_line(g, x - tan, y, x - tan, y + dfy, 0, 1)
            Else
                pr_line(g, x - tan, y, x - tan, y + dfy / 2, 0, 1)
            End If
            x = x - tan : y = y + dfy
            m = m + 1
        Loop Until m = 3

        ' dfx is the slab thickness datf(6) at step scale; (dfy, tan) / gm is the unit normal to
        ' the slope, so (tx, ty) lies dfx below the top nosing line.
        dfx = tan * datf(6) / datf(4)
        gm = Math.Sqrt(tan * tan + dfy * dfy)
        tx = x_satu + dfx * dfy / gm
        ty = y_satu + dfx * tan / gm
        tmp_n = y + dfx * gm / tan
        ' The underside runs from (tx, ty) to where it meets the last step level; the branches
        ' differ only in the order of endpoints.
        If datf(4) > datf(5) Then
            pr_line(g, tx, ty, x + gm * dfx / dfy, y, 0, 1)
        Else
            pr_line(g, x + gm * dfx / dfy, y, tx, ty, 0, 1)
        End If

        tmp_s = float_to_int_to_str(10 * datf(4))
        pr_print0(g, pr_tfont, x_satu - 30 - Len(tmp_s) * xupk, y_satu - 16 - 1.5 * yupk, tmp_s)
        tmp_s = float_to_int_to_str(10 * datf(5))
        pr_print0(g, pr_tfont, x_satu - 95 - (Len(tmp_s) + 1) * xupk, y_satu + dfy, tmp_s)
        pr_line(g, x_satu - 25, y_satu - 16, x_satu - 50, y_satu - 16, 0, 0) 'x
        pr_line(g, x_satu - 25, y_satu - 16, x_satu - 25, y_satu - 8, 0, 0)
        pr_line(g, x_satu - 50, y_satu - 16, x_satu - 50, y_satu - 8, 0, 0)
        pr_line(g, x_satu - 75 - 8, y_satu + dfy, x_satu - 75 - 16, y_satu + dfy, 0, 0) 'y
        pr_line(g, x_satu - 75 - 8, y_satu + 2 * dfy, x_satu - 75 - 16, y_satu + 2 * dfy, 0, 0)
        pr_line(g, x_satu - 75 - 16, y_satu + dfy, x_satu - 75 - 16, y_satu + 2 * dfy, 0, 0)

        ' yp lifts the thickness leader lines so that they run parallel to the slope.
        Dim yp As Single = 7 * dfy / tan
        tmp_s = float_to_str(10 * datf(6), 0)
        pr_print0(g, pr_tfont, x_satu + 30, y_satu - 2 * yp - 4, tmp_s)
        pr_line(g, tx + 7 + 7, ty - 2 * yp, tx + 7, ty - yp, 0, 0)
        pr_line(g, x_satu + 7 + 7, y_satu - 2 * yp, x_satu + 7, y_satu - yp, 0, 0)
        pr_line(g, tx + 7 + 7, ty - 2 * yp, x_satu + 7 + 7, y_satu - 2 * yp, 0, 0)

        pr_tfont.Dispose()
    End Sub
    ''' <summary>
    ''' Reads record n from FilWrk using file number 1, fills the caller's arrays in place, and
    ''' always returns 1. After the title, the fields take 306 bytes: 56 Singles, then 41 Shorts.
    ''' </summary>
    Private Function kai_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef bar_pla() As Integer, ByRef opt1() As Integer, ByRef opt2() As Integer, ByRef resf(,) As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Moves to the record start; the FileGet calls below read on from wherever title_fil
        ' leaves the position.
        title_fil(title, 1, (n - 1) * datsize + 1)
        Dim i, j As Integer
        For i = 0 To Dn : FileGet(1, datf(i)) : Next i
        For i = 0 To 4
            For j = 0 To 7 : FileGet(1, resf(i, j)) : Next j
        Next i

        Dim tmp_i As Short

        For i = 0 To 23 : FileGet(1, tmp_i) : bar_pla(i) = tmp_i : Next i
        FileGet(1, tmp_i) : opt1(0) = tmp_i
        FileGet(1, tmp_i) : opt1(1) = tmp_i
        ' One Short holds three options as decimal digits; for example, 123 gives opt1(2) = 3,
        ' opt1(3) = 2 and opt1(4) = 1, and opt1(4) = 1 selects the Lc label.
        FileGet(1, tmp_i) : opt1(2) = tmp_i Mod 10 : opt1(3) = (tmp_i Mod 100) \ 10 : opt1(4) = tmp_i \ 100

        For i = 0 To 10 : FileGet(1, tmp_i) : kei_mat(i) = tmp_i : Next i

        ' The stored order is type, count, diameter, which differs from the dati index order.
        FileGet(1, tmp_i) : dati(2) = tmp_i
        FileGet(1, tmp_i) : dati(0) = tmp_i
        FileGet(1, tmp_i) : dati(1) = tmp_i

        FileClose(1)
        Return 1
    End Function
    ''' <summary>
    ''' Prints every page to the PDF: each kai_180 result is the record where the next page starts,
    ''' and 0 ends the loop and resets pr_page_count.
    ''' </summary>
    Public Sub kai_pdf()
        pr_page_count = 1
        pr_data_count = 1

        Do
            ' A Nothing Graphics is passed, so the print helpers must draw to the PDF target.
            pr_data_count = kai_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page += 1 : _c1pdf.NewPage()
        Loop

    End Sub
    ''' <summary>
    ''' Registers each printed bar size with set_bar_list, using kind 0 with the dati(1) diameter
    ''' for code-2 rows and kind 1 with the kei index for bar_pla rows.
    ''' </summary>
    Private Sub kai_bar_list(ByVal dati() As Integer, ByVal bar_pla() As Integer, ByVal kei_mat() As Integer)
        Dim i As Integer
        For i = 0 To 7
            If dati(2) >= 0 AndAlso refr(dati(2), i) > 0 Then
                If refr(dati(2), i) = 2 Then
                    set_bar_list(0, dati(1), kei_mat)
                Else
                    If bar_pla(i) > 0 Then set_bar_list(1, bar_pla(8 + i), kei_mat)
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Finds the smallest bar number among the printed rows, starting from 10, and returns its
    ''' material index from kei_mat, which indexes bar_m_c.
    ''' </summary>
    Private Function kai_bar_mat(ByVal dati() As Integer, ByVal bar_pla() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim i, y As Integer
        Dim x As Integer = 10
        For i = 0 To 7
            If dati(2) >= 0 AndAlso refr(dati(2), i) > 0 Then
                y = x
                If refr(dati(2), i) = 2 Then
                    y = dati(1)
                Else
                    ' Rows whose bar_pla(i) is 0 keep y = 10 and do not lower the minimum.
                    If bar_pla(i) > 0 Then y = get_kei_num(bar_pla(8 + i))
                End If
                If y < x Then x = y
            End If
        Next i
        ' For example, rows using diameters 1 and 3 give x = 1 and return kei_mat(1).
        Return kei_mat(x)
    End Function
End Class
