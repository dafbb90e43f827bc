''' <summary>
''' Prints the check sheet for inverted-T cantilever footing slabs (BASE_A), reading fixed-size
''' records from the work file one at a time. ext_def fills the bar name, bar area and material
''' tables and the record stride that the other routines index into. base_a_180 prints one page: it
''' walks records from pr_data_count, reads each one with base_a_ref and passes it to base_a_181,
''' which prints the stress table and then calls base_a_182 to draw the elevation and plan.
''' base_a_180 returns the record number that starts the next page, or 0 when it is done. base_a_pdf
''' loops on that value to build a multi-page PDF.
''' </summary>
Public Class PBase_a
    ''' <summary>
    ''' Upper index of the per-record Single array, so datf holds 19 values (0 to 18), and
    ''' base_a_ref reads that many.
    ''' </summary>
    Const Dn = 18
    ''' <summary>
    ''' Upper column index of resf, giving 26 result values for each of the two load cases.
    ''' </summary>
    Const Rn = 25
    ''' <summary>
    ''' Upper index of dati2; dati2(Snmax) is the flag that switches the allowable value to 0.8 fa.
    ''' </summary>
    Const Snmax = 13
    Const MAX_RESF = 53
    Const DATA_BYTE_OLD = 347
    ''' <summary>
    ''' Record stride: base_a_ref finds record n at byte (n - 1) * datsize + 1; DATA_BYTE_OLD is
    ''' kept in datsize_old.
    ''' </summary>
    Const DATA_BYTE = 387
    '
    Sub ext_def()
        '
        bar_m_c(0) = "SD295"
        ' Material names are looked up through kei_mat, as bar_m_c(kei_mat(m)) in base_a_181.
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        '
        bar_ft(0, 0) = 2000
        ' The first index of bar_ft follows the bar_m_c indexes, with two values per material.
        bar_ft(0, 1) = 3000
        bar_ft(1, 0) = 2200
        bar_ft(1, 1) = 3500
        bar_ft(2, 0) = 2200
        bar_ft(2, 1) = 4000
        '
        bar_d_c(0) = "D10"
        ' The bar size codes stored in dati2(1) and dati2(2) index this table (0 to 10);
        ' base_a_ref accepts a two-digit index only up to 10, which matches the last entry.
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
        '
        bar_at(0) = 0.71
        ' Areas run parallel to bar_d_c, one per bar size index.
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
        '
        con_use = 21
        con_g = 24
        con_mat = 0
        ' counter is the record count; base_a_180 loops records 1 to counter.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        '
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        '
        cur_name = ""
        cur_path = ""
        ' Frame width in characters and height in lines, used by base_a_181 for the outer box and
        ' the rules; 77 - 36 leaves 41 characters for the table.
        pr_xw = 77
        pr_yw = 26

    End Sub
    ''' <summary>
    ''' Returns 0 when every record has been printed; otherwise it returns the record number the
    ''' next page must start from, which base_a_pdf feeds back through pr_data_count.
    ''' </summary>
    Function base_a_180(ByVal g As System.Drawing.Graphics) As Integer
        '
        '   柱 (版１８０) 逆Ｔ形片持スラブ (BASE_A)
        '
        Dim n1 As Integer
        Dim datf(Dn) As Single
        Dim dati1(1) As Integer
        Dim dati2(Snmax) As Integer
        Dim page As Integer
        Dim onp As Integer
        Dim i, j As Integer
        Dim resf(1, Rn) As Single
        Dim resi(1, 1) As Integer
        Dim ls(1) As Integer
        Dim kei_mat(10) As Integer
        '
        Dim title As String
        '
        page = pr_page_count   ' 印刷ページ数
        ' The starting record is 1 on the first page and afterwards the value the previous call
        ' returned.
        n1 = pr_data_count     ' 印刷開始データ番号
        cur_x = origin_x
        cur_y = origin_y
        '
        pr_page(g, page)
        '
        '   外部使用鉄筋表作成
        '
        Dim id As Integer
        ' Current column: 0 is the first, 1 the second. It starts at 0 on every call because VB
        ' initialises Integer locals to 0.
        Dim ocpos As Integer
        '
        If pr_detail3 > 0 Then
            ' The bar list is rebuilt on every page call by reading every record once before
            ' printing.
            init_bar_list()
            For id = 1 To counter
                If base_a_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, id) > 0 Then
                    ' Both bar sizes of each record are registered.
                    set_bar_list(0, dati2(1), kei_mat)
                    set_bar_list(0, dati2(2), kei_mat)
                End If
            Next
        End If
        '
        If page = 1 Then
            '
            '   印刷タイトル
            '
            pr_caption_print(g)
            '
            '   構造詳細選択
            '
            Call write_detail(g, 1, "R10")
            Call write_detail(g, 2, "R10")
            Call write_detail(g, 3, "R10")
            '
            If pr_query_page() Then
                ' A full column ends the page when there is one column or the second column is
                ' already in use, and returning 1 restarts at record 1; otherwise printing moves
                ' to the second column.
                If pr_xn = 1 Or ocpos = 1 Then
                    Return 1
                Else
                    ocpos = 1
                End If
            End If
        End If
        '
        Dim c_max As Integer
        If pr_some_data = 0 Then
            ' With a selection, the loop stops at the last selected record; for example, onoff =
            ' 1,0,1,0 gives c_max = 3.
            c_max = counter   ' 総データ数
        Else
            c_max = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    c_max = i
                End If
            Next i
        End If
        For i = n1 To c_max
            j = 1
            If pr_some_data = 1 Then
                ' Unselected records get j = 0 and are skipped; any nonzero onoff value counts as
                ' selected.
                j = onoff(i)
            End If
            If j Then
                If base_a_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, i) > 0 Then
                    '
                    '   データ印刷
                    '
                    If page = 1 And pr_query_page() Then
                        onp = 0
                        If pr_xn = 1 Or ocpos = 1 Then
                            Return i
                        Else
                            ocpos = 1
                        End If
                    End If
                    base_a_181(g, datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                    '
                    '   印刷データ数 +1
                    '
                    onp = onp + 1
                    ' onp counts blocks in the current column. With pr_yn = 2 and pr_xn = 2,
                    ' records 1 and 2 fill column 0, records 3 and 4 fill column 1, and 5 is
                    ' returned. The test uses counter, not c_max.
                    If i < counter And onp = pr_yn Then
                        onp = 0
                        If pr_xn = 1 Or ocpos = 1 Then
                            Return i + 1
                        Else
                            ocpos = 1
                        End If
                    End If
                    '
                    '   印刷座標保存
                    '
                    pr_set_info(ocpos, onp)
                Else
                    Return 0
                End If
            End If
        Next i
        Return 0
    End Function
    ''' <summary>
    ''' Draws one record block: title, constants, a long-term and a short-term stress section 11
    ''' rows apart, design bars, frame and the figure to the left.
    ''' </summary>
    Private Sub base_a_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, _
                           ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        '
        '   許容応力度面外方向のチェック
        '
        Dim ph(7) As Integer
        Dim pos(27) As String
        Dim qf(1), ft(1) As Single
        Dim font_b As System.Drawing.Font
        Dim font_s As System.Drawing.Font
        Dim font_g As System.Drawing.Font
        Dim y0, f1 As Single
        Dim m, j, k As Integer
        Dim str As String
        Dim ex, ey As Single
        '
        font_b = New System.Drawing.Font(pr_font_name, pr_font_size1)
        font_s = New System.Drawing.Font(pr_font_name, 0.7 * pr_font_size1)
        font_g = New System.Drawing.Font("ＭＳ ゴシック", pr_font_size1)
        '
        ph(0) = 3
        ph(1) = 6
        ph(2) = 11
        ph(3) = 12
        ph(4) = 14
        ph(5) = 17
        ph(6) = 22
        ph(7) = 23
        ' Text is placed at unit scale; the scale is changed only just before the figure is drawn.
        pr_scale_x = 1
        pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        '
        '   printing of constant 1
        '
        str = "dt = " & float_to_int_to_str(datf(8))
        ' Df is shown only when datf(9) is positive and dati2(7) is zero.
        If datf(9) > 0.001 And dati2(7) = 0 Then
            str = str & ", Df = " & float_to_int_to_str(datf(9))
        End If
        Call pr_print1(g, font_b, 23, 2, str)
        '
        '   printing of constant 2
        '
        str = "使用材料: Fc" + Format(datf(17), "####")
        ' m is the smaller of the two bar size indexes; the material printed is the one kei_mat
        ' assigns to that size.
        If dati2(1) < dati2(2) Then
            m = dati2(1)
        Else
            m = dati2(2)
        End If
        str = str & " " & bar_m_c(kei_mat(m))
        Call pr_print1(g, font_b, 24, 2, str)

        '   記号表
        ey = 36
        ' ex saves the block origin; shifting cur_x right by 36 characters puts the table beside
        ' the 36-character figure area, and cur_x is restored before the figure is drawn.
        ex = cur_x
        cur_x = cur_x + ey * chrx
        '
        Call pr_print1(g, font_b, 1.5, 1, "長期荷重")
        Call pr_print1(g, font_b, 12.5, 1, "短期荷重")
        '
        For j = 0 To 1
            ' j = 0 fills rows 1.5 to 11 (long-term); j = 1 uses the same layout 11 rows lower
            ' (short-term).
            Call pr_print1(g, font_g, 1.5 + 11 * j, 17, "→")
            Call pr_print1(g, font_g, 1.5 + 11 * j, 16.25, "←")
            Call pr_print1(g, font_g, 1.75 + 11 * j, 32, "↓")
            Call pr_print1(g, font_g, 1.25 + 11 * j, 32, "↑")

            Call pr_print1(g, font_b, 3 + 11 * j, 3, "N   N'")
            Call pr_print1(g, font_b, 4 + 11 * j, 3, "Mt  e")
            Call pr_print1(g, font_b, 5 + 11 * j, 1.5, "σ  σ   ")
            Call pr_print1(g, font_b, 6 + 11 * j, 3, "M  (at)")
            Call pr_print1(g, font_b, 7 + 11 * j, 3, "Q")
            Call pr_print1(g, font_b, 8 + 11 * j, 2.5, "τ  fs")
            ' The label shows ".8fa" when the flag is set, matching the 0.8 factor applied to ft
            ' below.
            If dati2(Snmax) = 0 Then
                Call pr_print1(g, font_b, 9 + 11 * j, 1.5, "τ   fa")
            Else
                Call pr_print1(g, font_b, 9 + 11 * j, 1.5, "τ  .8fa")
            End If
            Call pr_print1(g, font_b, 10 + 11 * j, 2, "Q   Q")
            Call pr_print1(g, font_b, 11 + 11 * j, 1, "必要配筋")
            '
        Next j
        Call pr_print1(g, font_b, 24, 1, "設計配筋")
        '
        If dati2(Snmax) = 0 Then
            str = "a1"
        Else
            str = "a2"
        End If
        ' PDF output places the subscripts a quarter column further left; the text is otherwise
        ' the same.
        If _pdf = 0 Then
            For j = 0 To 1
                Call pr_print1(g, font_s, 5.25 + 11 * j, 3.5, "min")
                Call pr_print1(g, font_s, 5.25 + 11 * j, 7.5, "max")
                Call pr_print1(g, font_s, 9.25 + 11 * j, 3.5, str)
                Call pr_print1(g, font_s, 10.25 + 11 * j, 3.5, "PD")
                Call pr_print1(g, font_s, 10.25 + 11 * j, 7.5, "PA")
            Next
        Else
            For j = 0 To 1
                Call pr_print1(g, font_s, 5.25 + 11 * j, 3.25, "min")
                Call pr_print1(g, font_s, 5.25 + 11 * j, 7.25, "max")
                Call pr_print1(g, font_s, 9.25 + 11 * j, 3.25, str)
                Call pr_print1(g, font_s, 10.25 + 11 * j, 3.25, "PD")
                Call pr_print1(g, font_s, 10.25 + 11 * j, 7.25, "PA")
            Next
        End If

        '
        '   発生応力度等の表
        '
        For j = 0 To 27
            pos(j) = ""
        Next j
        '
        con_use = datf(17)
        con_use = 10 * con_use
        ' qf(j) is the allowable value on the τ-fs row and ft(j) the one on the τ-fa row, with
        ' index 0 for the long-term case and 1 for the short-term case.
        Call con_fs(qf)
        Call con_fa(ft, 0)
        ' Both cases are scaled together, so the 0.8 factor also appears in the printed allowable
        ' values.
        If dati2(Snmax) = 1 Then
            ft(0) = 0.8 * ft(0)
            ft(1) = 0.8 * ft(1)
        End If
        For j = 0 To 1
            For k = 0 To 27
                pos(k) = ""
            Next k
            ' ls(j) is zero when the load case is absent, and its whole section then stays blank.
            If ls(j) > 0 Then
                For k = 0 To 2
                    ' The three axial values resf(j, 0..2) are printed on one row, the third
                    ' labelled ΣN.
                    num_out_60(t_to_kn(resf(j, k)), str)
                    pos(k) = " " + str
                Next k
                pos(2) = "ΣN = " + Trim(pos(2))
                Call pr_print3(g, font_b, 3 + 11 * j, 10, pos(0), 17, pos(1), 28, pos(2))
                '
                '   偏心距離
                '
                For k = 0 To 1
                    ' Eccentricity pairs sit at (18, 19) and (22, 23); each is printed only when
                    ' its force is nonzero, and the distance is multiplied by 1000.
                    If Math.Abs(resf(j, 18 + 4 * k)) > 0.001 Then
                        num_out_60(t_to_kn(resf(j, 18 + 4 * k)), str)
                        pos(3 + 2 * k) = " " + str
                        num_out_60(1000 * resf(j, 19 + 4 * k), str)
                        pos(4 + 2 * k) = str
                    End If
                Next k

                Call pr_print4(g, font_b, 4 + 11 * j, 10, pos(3), 18, pos(4), 25, pos(5), 33, pos(6))
                '
                '   最大、最小応力度
                '
                f1 = 100000
                y0 = 0
                For k = 20 To Rn
                    If k <> 22 And k <> 23 Then
                        If resf(j, k) < f1 Then
                            f1 = resf(j, k)
                        End If
                        If resf(j, k) > y0 Then
                            y0 = resf(j, k)
                        End If
                    End If
                Next k
                f1 = t_to_kn(f1)
                y0 = t_to_kn(y0)
                num_out_60(f1, pos(7))
                num_out_60(y0, pos(8))
                Call pr_print2(g, font_b, 5 + 11 * j, 11, pos(7), 18, pos(8))
                '
                '   地反力
                '
                If datf(10) > 0.001 Then
                    num_out_60((j + 1) * datf(10), pos(9))
                    pos(9) = "fe = " + Trim(pos(9))

                    If y0 < (j + 1) * datf(10) Then
                        pos(9) = "< " + pos(9)
                    Else
                        pos(9) = "> " + pos(9)
                    End If
                End If
                Call pr_print1(g, font_b, 5 + 11 * j, 27, pos(9))
                ' Even offsets (4, 6, 8, 10) go through t_to_kn; odd offsets (5, 7, 9, 11) are
                ' multiplied by 100.
                For k = 0 To 7
                    If k Mod 2 = 0 Then
                        num_out_60(t_to_kn(resf(j, 4 + k)), pos(10 + k))
                    Else
                        num_out_60(100 * resf(j, 4 + k), pos(10 + k))
                    End If
                    ' Six spaces keep the parenthesis in place when the formatter leaves the value
                    ' empty.
                    If pos(10 + k) = "" Then
                        pos(10 + k) = "      "
                    End If
                Next k
                ' Row 6 shows the pairs (4, 5) and (6, 7) as value(area); row 7 shows values 8 and
                ' 10.
                Call pr_print1(g, font_b, 6 + 11 * j, 11, pos(10) + "(" + pos(11) + ")")
                Call pr_print1(g, font_b, 6 + 11 * j, 26, pos(12) + "(" + pos(13) + ")")
                Call pr_print1(g, font_b, 7 + 11 * j, 11, pos(14))
                Call pr_print1(g, font_b, 7 + 11 * j, 26, pos(16))
                For k = 0 To 1
                    ' Each τ value (12 and 13) is printed only when positive, and both are
                    ' compared with the same qf(j); a tie prints ">".
                    If resf(j, 12 + k) > 0.001 Then
                        num_out_32(kgcm2_to_nmm2(resf(j, 12 + k)), pos(18 + 2 * k))
                        If unit_si = 0 Then
                            num_out_31(qf(j), pos(19 + 2 * k))
                        Else
                            num_out_32(0.1 * qf(j), pos(19 + 2 * k))
                        End If
                        ' The allowable values are compared with resf without conversion and
                        ' printed with a factor of 0.1, or as they are when unit_si is 0. The
                        ' stresses are printed through kgcm2_to_nmm2, so qf and ft must stay in
                        ' the same unit as resf.
                        If resf(j, 12 + k) < qf(j) Then
                            pos(19 + 2 * k) = " < " + Trim(pos(19 + 2 * k))
                        Else
                            pos(19 + 2 * k) = " > " + Trim(pos(19 + 2 * k))
                        End If
                    End If
                Next k
                Call pr_print2(g, font_b, 8 + 11 * j, 11, pos(18) + pos(19), 26, pos(20) + pos(21))
                '
                If dati2(12) > 0 Then
                    For k = 0 To 1
                        num_out_32(kgcm2_to_nmm2(resf(j, 9 + 2 * k)), pos(18 + 2 * k))
                        If pos(18 + 2 * k) = "" Then
                            pos(18 + 2 * k) = "  0.00"
                        End If
                        If unit_si = 0 Then
                            num_out_32(ft(j), pos(19 + 2 * k))
                        Else
                            num_out_32(0.1 * ft(j), pos(19 + 2 * k))
                        End If
                        If resf(j, 9 + 2 * k) < ft(j) Then
                            pos(19 + 2 * k) = " < " + Trim(pos(19 + 2 * k))
                        Else
                            pos(19 + 2 * k) = " > " + Trim(pos(19 + 2 * k))
                        End If
                    Next k
                    Call pr_print2(g, font_b, 9 + 11 * j, 11, pos(18) + pos(19), 26, pos(20) + pos(21))
                End If
                ' The pair 14 and 15 is printed only when 14 is positive; a tie prints ">".
                If resf(j, 14) > 0.001 Then
                    num_out_50(t_to_kn(resf(j, 14)), pos(22))
                    num_out_50(t_to_kn(resf(j, 15)), pos(23))
                    If resf(j, 14) < resf(j, 15) Then
                        pos(23) = " < " + Trim(pos(23))
                    Else
                        pos(23) = " > " + Trim(pos(23))
                    End If
                End If
                Call pr_print1(g, font_b, 10 + 11 * j, 12, pos(22) + pos(23))
                For k = 0 To 1
                    ' Each count is joined to its bar size name, so a count of 4 with size index 2
                    ' prints as the count followed by "-D16".
                    If resi(j, k) > 0 Then
                        num_out_30(resi(j, k), pos(24 + k))
                        pos(24 + k) = pos(24 + k) & "-" & bar_d_c(dati2(1 + k))
                    End If
                Next k
                Call pr_print2(g, font_b, 11 + 11 * j, 17, pos(24), 32, pos(25))
            End If
        Next j
        ' The design bar counts from dati1 use the same two bar sizes and are printed once, below
        ' both sections.
        For k = 0 To 1
            If dati1(k) > 0 Then
                num_out_30(dati1(k), pos(26 + k))
                pos(26 + k) = pos(26 + k) & "-" & bar_d_c(dati2(1 + k))
            End If
        Next k
        Call pr_print2(g, font_b, 24, 17, pos(26), 32, pos(27))
        '
        '   枠の印刷
        '
        Call pr_line(g, 0, line_h, 0, (pr_yw - 1) * line_h, 0, 1)
        For j = 0 To 7
            ' Horizontal rules span only the table width, pr_xw - 36 characters.
            Call pr_line(g, 0, ph(j) * line_h, (pr_xw - ey) * chrx, ph(j) * line_h, 0, 1)
        Next j
        ' Column separators at characters 11 and 26 divide each load-case section.
        Call pr_line(g, 11 * chrx, 3 * line_h, 11 * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 3 * line_h, 26 * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, 11 * chrx, 14 * line_h, 11 * chrx, 23 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 14 * line_h, 26 * chrx, 23 * line_h, 0, 1)
        ' With cur_x back at the block origin, the scale 36 * chrx / 220 lets the figure's
        ' 220-unit drawing space fill 36 characters; the equal y scale keeps proportions.
        cur_x = ex
        pr_scale_x = ey * chrx / 220
        pr_scale_y = pr_scale_x
        Call base_a_182(g, datf)
        font_b.Dispose()
        font_s.Dispose()
        font_g.Dispose()


    End Sub
    ''' <summary>
    ''' Draws the elevation with its base at y = 100 and the plan with its bottom edge at y = 230,
    ''' then adds dimension figures at their real values.
    ''' </summary>
    Private Sub base_a_182(ByVal g As System.Drawing.Graphics, ByVal datf0() As Single)
        Dim p0f As Single
        Dim p1f As Single
        Dim p2f As Single
        Dim p3f As Single
        Dim p4f As Single
        Dim p5f As Single
        Dim p6f As Single
        Dim p7f As Single
        Dim i As Integer
        Dim str As String
        Dim f1 As Single
        Dim f2 As Single
        Dim datf(Dn) As Single
        Dim font_b As System.Drawing.Font
        '
        '   Ｔ形片持ち梁の図形表示 
        '
        font_b = New System.Drawing.Font(pr_font_name, pr_font_size2)
        '
        For i = 0 To Dn
            datf(i) = datf0(i)
        Next
        ' Indexes 2 to 9 and 15 to 16 are scaled by 0.1, and every printed dimension is multiplied
        ' by 10 again.
        For i = 2 To 9
            datf(i) = 0.1 * datf(i)
        Next
        For i = 15 To 16
            datf(i) = 0.1 * datf(i)
        Next

        '
        For i = 2 To 7
            ' Any zero dimension among 2 to 7 skips the figure, which also keeps scalef from being
            ' zero.
            If datf(i) < 0.001 Then
                font_b.Dispose()
                Exit Sub
            End If
        Next
        '
        Dim x0, y0 As Single
        Dim ex, ey As Single
        Dim scalef As Single
        x0 = 25
        y0 = 0
        ' Character width and height at the figure font size, used to centre labels on their
        ' dimension lines.
        f1 = chrx * pr_font_size2 / pr_font_size1
        f2 = chry * pr_font_size2 / pr_font_size1
        '
        '   実寸法の設定
        '
        If datf(2) > datf(3) Then
            scalef = datf(2) / 100
        Else
            scalef = datf(3) / 100
        End If
        If datf(4) / scalef > 70 Then
            scalef = datf(4) / 70
        End If
        p0f = datf(2) / scalef
        p1f = datf(3) / scalef
        p4f = datf(4) / scalef
        p5f = datf(5) / scalef
        p2f = datf(6) / scalef
        p3f = datf(7) / scalef
        ' p6f and p7f are the overhangs before the column, including its offsets datf(15) and
        ' datf(16); ex and ey are the remaining overhangs. With p0f 100, p2f 20 and no offset,
        ' both sides are 40.
        p6f = (p0f - p2f) / 2 + datf(15) / scalef
        p7f = (p1f - p3f) / 2 + datf(16) / scalef
        ex = p0f - p6f - p2f
        ey = p1f - p7f - p3f
        ' The elevation slopes from depth p4f at the column faces to depth p5f at the edges, with
        ' 20-unit column stubs above.
        Call pr_line(g, x0, y0 + 100, x0 + p0f, y0 + 100, 0, 1)
        Call pr_line(g, x0 + p6f, y0 + 100 - p4f, x0, y0 + 100 - p5f, 0, 1)
        Call pr_line(g, x0 + p0f - ex, y0 + 100 - p4f, x0 + p0f, y0 + 100 - p5f, 0, 1)
        Call pr_line(g, x0 + p6f, y0 + 100 - p4f, x0 + p6f, y0 + 100 - p4f - 20, 0, 1)
        Call pr_line(g, x0 + p0f - ex, y0 + 100 - p4f, x0 + p0f - ex, y0 + 80 - p4f, 0, 1)
        Call pr_line(g, x0, y0 + 100 - p5f, x0, y0 + 100, 0, 1)
        Call pr_line(g, x0 + p0f, y0 + 100 - p5f, x0 + p0f, y0 + 100, 0, 1)
        '
        '   "N" の表示
        '
        Call pr_line(g, x0 + p6f + p2f / 2, y0 + 70 - p4f, x0 + p6f + p2f / 2, y0 + 90 - p4f, 0, 1)
        Call pr_line(g, x0 + p6f + p2f / 2, y0 + 90 - p4f, x0 + p6f + p2f / 2 - 4, y0 + 86 - p4f, 0, 1)
        Call pr_line(g, x0 + p6f + p2f / 2 + 4, y0 + 86 - p4f, x0 + p6f + p2f / 2, y0 + 90 - p4f, 0, 1)
        '
        Call pr_print0(g, font_b, x0 + p6f + p2f / 2 + 8, y0 + 62 - p4f, "N")
        ' In the plan, the footing and column boxes are drawn with style 2 centre lines through
        ' the column.
        Call pr_box(g, x0, y0 + 230 - p1f, x0 + p0f, y0 + 230, 1)
        Call pr_box(g, x0 + p6f, y0 + 230 - p7f - p3f, x0 + p6f + p2f, y0 + 230 - p7f, 1)
        Call pr_line(g, x0 + p6f + p2f / 2, y0 + 90 - p4f, x0 + p6f + p2f / 2, y0 + 235, 2, 0)
        Call pr_line(g, x0 - 10, y0 + 230 - p7f - p3f / 2, x0 + p0f + 10, y0 + 230 - p7f - p3f / 2, 2, 0)
        ' Overhang dimensions are printed only when positive, centred under their segment.
        If (datf(2) - datf(6)) / 2 + datf(15) > 0.001 Then
            str = float_to_int_to_str(10 * ((datf(2) - datf(6)) / 2 + datf(15)))
            Call pr_print0(g, font_b, x0 + p6f / 2 - Len(str) * f1 / 2, y0 + 246, str)
        End If
        If (datf(2) - datf(6)) / 2 - datf(15) > 0.001 Then
            str = float_to_int_to_str(10 * ((datf(2) - datf(6)) / 2 - datf(15)))
            Call pr_print0(g, font_b, x0 + p6f + p2f + ex / 2 - Len(str) * f1 / 2, y0 + 246, str)
        End If
        str = float_to_int_to_str(10 * datf(6))
        Call pr_print0(g, font_b, x0 + p6f + p2f / 2 - Len(str) * f1 / 2, y0 + 250 + f2, str)
        str = float_to_int_to_str(10 * datf(2))
        Call pr_print0(g, font_b, x0 + p0f / 2 - Len(str) * f1 / 2, y0 + 254 + 3 * f2, str)
        Call pr_line(g, x0, y0 + 238, x0, y0 + 246, 0, 0)
        Call pr_line(g, x0 + p6f, y0 + 238, x0 + p6f, y0 + 246, 0, 0)
        Call pr_line(g, x0 + p6f + p2f, y0 + 238, x0 + p6f + p2f, y0 + 246, 0, 0)
        Call pr_line(g, x0 + p0f, y0 + 238, x0 + p0f, y0 + 246, 0, 0)
        Call pr_line(g, x0, y0 + 246, x0 + p0f, y0 + 246, 0, 0)
        Call pr_line(g, x0, y0 + 254 + 3 * f2, x0 + p0f, y0 + 254 + 3 * f2, 0, 0)
        Call pr_line(g, x0, y0 + 254 + 3 * f2, x0, y0 + 254 + 3 * f2 - 8, 0, 0)
        Call pr_line(g, x0 + p0f, y0 + 254 + 3 * f2, x0 + p0f, y0 + 254 + 3 * f2 - 8, 0, 0)
        '

        If (datf(3) - datf(7)) / 2 + datf(16) > 0.001 Then
            str = float_to_int_to_str(10 * ((datf(3) - datf(7)) / 2 + datf(16)))
            Call pr_print0(g, font_b, x0 + p0f + 18, y0 + 230 - p7f / 2 - f2 / 2, str)
        End If
        If (datf(3) - datf(7)) / 2 - datf(16) > 0.001 Then
            str = float_to_int_to_str(10 * ((datf(3) - datf(7)) / 2 - datf(16)))
            Call pr_print0(g, font_b, x0 + p0f + 18, y0 + 230 - p7f - p3f - ey / 2 - f2 / 2, str)
        End If
        str = float_to_int_to_str(10 * datf(7))
        Call pr_print0(g, font_b, x0 + p0f + 18, y0 + 230 - p7f - p3f / 2 - f2 / 2, str)
        str = float_to_int_to_str(10 * datf(3))
        Call pr_print0(g, font_b, x0 + p0f + 56, y0 + 230 - p1f / 2 - f2 / 2, str)
        Call pr_line(g, x0 + p0f + 8, y0 + 230, x0 + p0f + 16, y0 + 230, 0, 0)
        Call pr_line(g, x0 + p0f + 8, y0 + 230 - p7f, x0 + p0f + 16, y0 + 230 - p7f, 0, 0)
        Call pr_line(g, x0 + p0f + 8, y0 + 230 - p7f - p3f, x0 + p0f + 16, y0 + 230 - p7f - p3f, 0, 0)
        Call pr_line(g, x0 + p0f + 8, y0 + 230 - p1f, x0 + p0f + 16, y0 + 230 - p1f, 0, 0)
        Call pr_line(g, x0 + p0f + 16, y0 + 230, x0 + p0f + 16, y0 + 230 - p1f, 0, 0)
        Call pr_line(g, x0 + p0f + 54, y0 + 230, x0 + p0f + 54, y0 + 230 - p1f, 0, 0)
        Call pr_line(g, x0 + p0f + 46, y0 + 230, x0 + p0f + 54, y0 + 230, 0, 0)
        Call pr_line(g, x0 + p0f + 46, y0 + 230 - p1f, x0 + p0f + 54, y0 + 230 - p1f, 0, 0)
        ' The edge depth is dimensioned only when it differs from the face depth by more than one
        ' drawn unit; the total depth is always shown.
        If p4f - p5f > 1 Then
            str = float_to_int_to_str(10 * datf(5))
            Call pr_print0(g, font_b, x0 + p0f + 18, y0 + 100 - p5f / 2 - f2 / 2, str)
            Call pr_line(g, x0 + p0f + 8, y0 + 100, x0 + p0f + 16, y0 + 100, 0, 0)
            Call pr_line(g, x0 + p0f + 8, y0 + 100 - p5f, x0 + p0f + 16, y0 + 100 - p5f, 0, 0)
            Call pr_line(g, x0 + p0f + 16, y0 + 100, x0 + p0f + 16, y0 + 100 - p5f, 0, 0)
        End If
        str = float_to_int_to_str(10 * datf(4))
        Call pr_print0(g, font_b, x0 + p0f + 56, y0 + 100 - p4f / 2 - f2 / 2, str)

        Call pr_line(g, x0 + p0f + 54, y0 + 100, x0 + p0f + 54, y0 + 100 - p4f, 0, 0)
        Call pr_line(g, x0 + p0f + 46, y0 + 100, x0 + p0f + 54, y0 + 100, 0, 0)
        Call pr_line(g, x0 + p0f + 46, y0 + 100 - p4f, x0 + p0f + 54, y0 + 100 - p4f, 0, 0)
        font_b.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the caller's arrays with record n and returns 1. After the title come 19 + 52 Singles
    ''' and 26 Shorts, 336 bytes, all read in order from the current file position.
    ''' </summary>
    Private Function base_a_ref(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer, _
                            ByRef ls() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        '
        '   データ読み込み
        '
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        '
        '   タイトルの読込み
        '
        title_fil(title, 1, (n - 1) * datsize + 1)

        Dim i, j As Integer
        Dim it As Short
        ' The results are stored in the order all of case 0, then all of case 1.
        For i = 0 To Dn

            FileGet(1, datf(i))
        Next i
        For i = 0 To 1
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next j
        Next i
        '   Ｒ < Ｘ の "Ｒ"
        For i = 0 To 1
            For j = 0 To 1
                FileGet(1, it)
                resi(i, j) = it
            Next j
        Next i
        '   上面筋の本数
        FileGet(1, it)
        dati1(0) = it

        '   下面筋の本数
        FileGet(1, it)
        dati1(1) = it
        '   上下面筋の有無
        FileGet(1, it)
        ls(0) = it

        FileGet(1, it)
        ls(1) = it
        '
        For i = 0 To 10
            FileGet(1, it)
            kei_mat(i) = it
        Next i

        '   基礎主筋本数
        FileGet(1, it)
        ' Two bar size indexes are packed as two-digit fields, 305 giving 5 and 3. A low field
        ' above 10 means single-digit packing instead, so 35 also gives 5 and 3.
        dati2(1) = it Mod 100
        dati2(2) = it \ 100
        If dati2(1) > 10 Then
            dati2(1) = it Mod 10
            dati2(2) = it \ 10
        End If
        '   基礎短辺長さガセット幅項目
        FileGet(1, it)
        ' Four decimal digits are unpacked: 4321 gives dati2(3) to dati2(6) = 1, 2, 3, 4.
        dati2(3) = it Mod 10
        dati2(4) = ((it Mod 100) \ 10)
        dati2(5) = ((it Mod 1000) \ 100)
        dati2(6) = it \ 1000
        For i = 7 To 10
            FileGet(1, it)
            dati2(i) = it
        Next i
        '
        FileGet(1, it)
        ' 123 gives dati2(11) = 3, dati2(12) = 2 (enables the τ-fa row) and dati2(13) = 1 (the 0.8
        ' fa flag).
        dati2(11) = (it Mod 10)
        dati2(12) = ((it Mod 100) \ 10)
        dati2(13) = (it \ 100)

        ' Closes file number 1 so the next call can open it again.
        FileClose(1)

        base_a_ref = 1
    End Function
    ''' <summary>
    ''' Produces every page in turn, starting from page 1 and record 1.
    ''' </summary>
    Sub base_a_pdf()
        '
        pr_page_count = 1
        pr_data_count = 1
        Do While True
            ' No Graphics is passed; the call returns the next start record, or 0 when finished.
            pr_data_count = base_a_180(Nothing)
            If pr_data_count = 0 Then
                ' The page count is reset to 0 once the last record has been printed.
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            ' A new PDF page is added only when more records remain.
            _c1pdf.NewPage()
        Loop
    End Sub
End Class
