''' <summary>
''' Lays out a printed report of shear walls, one framed block per stored record, and drives
''' multi-page PDF output. ext_def fills the bar-name, bar-area and combination tables and resets
''' counters, record sizes and the block frame size that the printing code indexes and draws with.
''' swall_pdf calls swall_180 once per page; swall_180 reads records through swall_ref from the
''' binary work file, decides column and page breaks, and hands each record to swall_181 to draw its
''' lines. pr_data_count carries the 1-based record index at which the next page resumes, and
''' pr_page_count = 1 tells swall_180 it is on the first page, where caption and detail text come
''' first.
''' </summary>
Public Class PWallSR

    ''' <summary>
    ''' Inclusive upper bounds, so datf holds 40 Singles and dati and resf 30 values each; swall_ref
    ''' reads exactly these counts in sequence, so changing them shifts where every later field is
    ''' read from.
    ''' </summary>
    Private Const Dnmax As Integer = 39
    Private Const Snmax As Integer = 29
    Private Const Rnmax As Integer = 29
    Private Const MAX_RESF As Integer = 23

    ''' <summary>
    ''' Record sizes in bytes; DATA_BYTE becomes datsize, which swall_ref multiplies by (n - 1) to
    ''' find record n.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 383
    Private Const DATA_BYTE As Integer = 413

    Private Const RC_DT As Single = 6.0
    ''' <summary>
    ''' S_IND (21) is reused as an index into three arrays: the first left-column steel value in
    ''' datf, the inner/outer wall flag in dati and the first required-area value in resf.
    ''' </summary>
    Private Const S_IND As Integer = 21


    ''' <summary>
    ''' Fills the lookup tables that swall_181 indexes directly with record values, so it has to run
    ''' before any record is printed.
    ''' </summary>
    Public Sub ext_def()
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
        ' bar_at is parallel to bar_d_c: the same index gives a diameter name and its area, e.g.
        ' index 1 pairs D13 with 1.27.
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
        ' Each kei entry is six characters, with single-diameter labels padded by leading spaces;
        ' swall_181 trims them before printing.
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"
        stl_def()
        Call set_hp_shape(1)
        con_use = 21.0#
        con_g = 24.0#
        con_mat = 0


        counter = 0
        current = 0
        mode = 0
        t_count = 0

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""


        ' Frame size used by swall_181: pr_xw character widths wide and pr_yw - 1 lines high.
        pr_xw = 92
        pr_yw = 17
    End Sub

    ''' <summary>
    ''' Prints one page starting at record pr_data_count and returns the 1-based record index where
    ''' the next page must start, or 0 once every record has been printed.
    ''' </summary>
    Public Function swall_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim i, pageflg As Integer
        Dim cnt1 As Integer

        Dim datf(Dnmax) As Single
        Dim resf(Rnmax) As Single
        Dim dati(Snmax) As Integer
        Dim kei_mat() As Integer
        Dim title As String

        ReDim kei_mat(10)
        Dim cou_n, ps, pc As Integer
        ' p_cou = 1 marks the first page, the only one that gets the caption and detail text.
        Dim p_cou As Integer = pr_page_count

        ps = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, p_cou)

        pc = 0
        ' When pr_detail3 is set, a pass over all records collects the bar sizes in use; opening
        ' bars are counted only when both opening dimensions are above 0.001, the same test
        ' swall_181 uses.
        If (pr_detail3 > 0) Then
            init_bar_list()
            For i = 1 To counter
                If (swall_ref(datf, dati, resf, title, kei_mat, i) > 0) Then
                    Call set_bar_list(1, dati(0), kei_mat)
                    Call set_bar_list(0, dati(9), kei_mat)
                    Call set_bar_list(0, dati(12), kei_mat)
                    Call set_bar_list(0, dati(15), kei_mat)
                    Call set_bar_list(0, dati(18), kei_mat)
                    If (datf(4) > 0.001 And datf(5) > 0.001) Then
                        Call set_bar_list(0, dati(3), kei_mat)
                        Call set_bar_list(0, dati(5), kei_mat)
                    End If
                End If
            Next i
        End If
        ' If the caption and details already fill the page, returning 1 makes the next page start
        ' at record 1, unless a second column is still free.
        If (p_cou = 1) Then
            Call pr_caption_print(g)
            Call write_detail(g, 1, "P06")
            Call write_detail(g, 2, "P06")
            Call write_detail(g, 3, "P06")
            If (pr_query_page()) Then
                ' pageflg starts at 0 (first column); 1 means the second column is in use, and
                ' with pr_xn = 1 there is no second column, so the page ends.
                If (pr_xn = 1 Or pageflg = 1) Then
                    Return (1)
                Else
                    pageflg = 1
                End If
            End If
        End If

        ' In selection mode the loop stops at the highest selected index; with nothing selected
        ' cou_n is 0 and, since ps is at least 1, nothing is printed and 0 is returned.
        If (pr_some_data = 0) Then
            cou_n = counter
        Else
            cou_n = 0
            For cnt1 = 1 To counter
                If (onoff(cnt1) = 1) Then
                    cou_n = cnt1
                End If
            Next
        End If
        For i = ps To cou_n
            cnt1 = 1
            If (pr_some_data = 1) Then
                cnt1 = onoff(i)
            End If
            If (cnt1 <> 0) Then
                If (swall_ref(datf, dati, resf, title, kei_mat, i) > 0) Then
                    ' On the first page the space check runs before each record, so returning i
                    ' reprints this same record at the top of the next page.
                    If (p_cou = 1 And pr_query_page()) Then
                        pc = 0

                        If (pr_xn = 1 Or pageflg = 1) Then
                            Return (i)
                        Else
                            pageflg = 1
                        End If
                    End If

                    Call swall_181(g, datf, dati, resf, title, kei_mat)

                    pc += 1

                    ' Example with pr_xn = 2, pr_yn = 3, counter = 10, ps = 1: after record 3 pc
                    ' reaches 3 and output moves to column two; after record 6 it reaches 3 again
                    ' and 7 is returned as the next page's start.
                    If (i < counter And pc = pr_yn) Then
                        pc = 0
                        If (pr_xn = 1 Or pageflg = 1) Then
                            Return (i + 1)
                        Else
                            pageflg = 1
                        End If
                    End If

                    Call pr_set_info(pageflg, pc)

                Else
                    ' A record that cannot be read ends printing as if all records were done.
                    Return 0
                End If
            End If
        Next
        Return (0)
    End Function

    ''' <summary>
    ''' Draws one wall record as a framed block of text lines: dimensions, wall bars, column and
    ''' beam sections, built-in steel, materials, opening reduction, allowable shear against design
    ''' shear, and opening reinforcement.
    ''' </summary>
    Private Sub swall_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, _
                                        ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)

        Dim buf As String
        Dim ii, i, l As Integer

        Dim plc1(7) As Single
        Dim num_s(5) As String

        Dim ff As Font = New Font(pr_font_name, pr_font_size1)
        Dim ps As Single

        pr_scale_x = 1.0#
        pr_scale_y = 1.0#

        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ps = 2.0#
        Dim line_y As Single = 0

        Call num_out_32(datf(1), buf)
        num_s(0) = "スパン長: " + Trim(buf)
        Call num_out_32(datf(2), buf)
        num_s(1) = ", 階高: " + Trim(buf)
        If (datf(3) > 0.001) Then
            Call num_out_32(datf(3), buf)
            num_s(2) = ", 内のり高: " + Trim(buf)
        Else
            num_s(2) = ""
        End If
        ' An opening counts as absent when either dimension is under 0.001.
        If (datf(4) < 0.001 Or datf(5) < 0.001) Then
            num_s(3) = ", 開口なし"
        Else
            num_s(3) = ", 開口寸法 L x H = " + Format(datf(4), "##0.00") & " x " + Format(datf(5), "##0.00")
        End If
        Call pr_print1(g, ff, pp(line_y), ps, num_s(0) + num_s(1) + num_s(2) + num_s(3))
        num_s(0) = "壁厚: " & float_to_str(datf(0), 0)
        num_s(1) = kei(dati(0))
        ' Wall bars print as "2-" plus the trimmed combination label and spacing; the wall ratio
        ' wp is resf(4) scaled by 100.
        num_s(1) = ", 配筋: 2-" + Trim(kei(dati(0))) + "@" + Format(dati(1), "###")
        Call num_out_22(100.0 * resf(4), buf)
        num_s(2) = " (wp =" + buf + "%)"

        Call pr_print1(g, ff, pp(line_y), ps, num_s(0) + num_s(1) + num_s(2))

        ' i = 0 is the left column and i = 1 the right; e.g. i = 1 reads size datf(8..9), hoop
        ' diameter dati(12), spacing dati(13) and steel section datf(25..28).
        For i = 0 To 1
            num_s(i) = float_to_str(datf(6 + 2 * i), 0)
            num_s(i) = num_s(i) + " x " + float_to_str(datf(7 + 2 * i), 0)
            num_s(i + 2) = bar_d_c(dati(9 + 3 * i)) + "@" + Format(dati(10 + 3 * i), "###")

            ' The steel section is printed only when all four values are at least 0.001; any zero
            ' means no section.
            ii = 1
            For l = 0 To 3
                plc1(l) = datf(S_IND + 4 * i + l)
                If (plc1(l) < 0.001) Then
                    ii = 0
                End If
            Next l
            If (ii > 0) Then
                Call prn_stl(15, plc1, -1, buf)
                num_s(i + 4) = Trim(buf)
            Else
                num_s(i + 4) = ""
            End If
            ' b' is the column width minus datf(37 + i), shown only when that deduction is
            ' positive.
            If (datf(37 + i) > 0.001) Then
                Call num_out_50(datf(6 + 2 * i) - datf(37 + i), buf)
                num_s(i + 4) = num_s(i + 4) + " (b'= " + Trim(buf) + ")"
            End If
        Next i

        Call pr_print2(g, ff, pp(line_y), ps, "柱断面", ps + 7, _
                       "左: " + num_s(0) + " (HOOP " + num_s(2) + ") " + num_s(4))
        Call pr_print1(g, ff, pp(line_y), ps + 7, _
                        "右: " + num_s(1) + " (HOOP " + num_s(3) + ") " + num_s(5))

        ' Beams use the same scheme: i = 0 top, i = 1 bottom, sizes datf(12..15), stirrups
        ' dati(15)/dati(18), steel sections datf(29..36).
        For i = 0 To 1
            num_s(i) = float_to_str(datf(12 + 2 * i), 0)
            num_s(i) = num_s(i) + " x " + float_to_str(datf(13 + 2 * i), 0)
            num_s(i + 2) = bar_d_c(dati(15 + 3 * i)) + "@" + Format(dati(16 + 3 * i), "###")

            ii = 1
            For l = 0 To 3
                plc1(l) = datf(29 + 4 * i + l)
                If (plc1(l) < 0.001) Then
                    ii = 0
                End If
            Next l
            If (ii > 0) Then
                Call prn_stl(15, plc1, -1, buf)
                num_s(i + 4) = Trim(buf)
            Else
                num_s(i + 4) = ""
            End If

        Next i

        Call pr_print2(g, ff, pp(line_y), ps, "梁断面", ps + 7, _
                         "上: " + num_s(0) + " (ST. " + num_s(2) + ") " + num_s(4))
        Call pr_print1(g, ff, pp(line_y), ps + 7, _
                        "下: " + num_s(1) + " (ST. " + num_s(3) + ") " + num_s(5))

        ' A brace area takes precedence; the plate thickness is shown only when there is no brace.
        If (datf(16) > 0.001) Then
            num_s(0) = "内蔵ブレースの断面積: " & float_to_str(datf(16), 0) & "cm2"
        ElseIf (datf(17) > 0.001) Then
            num_s(0) = "内蔵鉄板の厚さ: " + float_to_str(datf(17), 0)
        Else
            num_s(0) = "内蔵ブレース・内蔵鉄板: なし"
        End If

        Call pr_print1(g, ff, pp(line_y), ps, num_s(0))

        If (dati(20) = 0) Then
            num_s(0) = "Fc"
        Else
            num_s(0) = "Lc"
        End If
        num_s(0) = "コンクリート: " + num_s(0) + Format(datf(18), "#####")
        ' dati(MAX_RESF), i.e. dati(23), picks the column/beam steel grade; dati(24) is printed
        ' only when a brace or plate exists.
        num_s(1) = ", 鉄骨: " + stl_c(dati(MAX_RESF)) + "(柱･梁)"
        num_s(2) = ""
        If (datf(16) > 0.001 Or datf(17) > 0.001) Then
            num_s(2) = " " + stl_c(dati(24)) + "(内蔵鉄骨)"
        End If

        ' The hoop diameter index dati(9) indexes kei_mat directly, while the wall combination
        ' index dati(0) goes through get_kei_num first.
        num_s(3) = ", 鉄筋: " + bar_m_c(kei_mat(dati(9))) + "(HOOP) "
        num_s(3) = num_s(3) + bar_m_c(kei_mat(get_kei_num(dati(0)))) + "(壁筋)"

        Call pr_print1(g, ff, pp(line_y), ps, num_s(0) + num_s(1) + num_s(2) + num_s(3))

        ' Leaves one blank line before the reduction-factor line.
        line_y = line_y + 1
        ' Without an opening the factor is printed as 1.00 rather than read from resf(3); r3
        ' appears only when dati(22) = 1.
        If (datf(4) < 0.001 Or datf(5) < 0.001) Then
            Call pr_print1(g, ff, pp(line_y), ps, "開口低減率 r = 1.00")
        Else
            Call num_out_22(resf(3), buf)
            num_s(0) = " r =" + buf
            Call num_out_22(resf(0), buf)
            num_s(1) = " (r1 =" + buf
            Call num_out_22(resf(1), buf)
            num_s(2) = ", r2 =" + buf
            If (dati(22) = 1) Then
                Call num_out_22(resf(2), buf)
                num_s(3) = ", r3 =" + buf
            Else
                num_s(3) = ""
            End If
            Call pr_print1(g, ff, pp(line_y), ps, _
                            "開口低減率" + num_s(0) + num_s(1) + num_s(2) + num_s(3) + ")")
        End If

        ' Qd is shown and compared as a magnitude; the array is shared with the caller, so its
        ' datf(10) changes too until swall_ref overwrites it for the next record.
        datf(10) = System.Math.Abs(datf(10))
        num_s(0) = Trim(swall_182(resf(5)))
        num_s(1) = Trim(swall_182(resf(18)))
        num_s(2) = Trim(swall_182(resf(17)))
        num_s(3) = Trim(swall_182(resf(6)))
        Call pr_print1(g, ff, pp(line_y), ps, "wQa1 = " + num_s(0) + ", wQa2 = wQa1' & sQa = " + num_s(1) + " & " + num_s(2) + " = " + num_s(3))
        num_s(0) = Trim(swall_182(resf(13)))
        num_s(1) = Trim(swall_182(resf(14)))
        If (dati(S_IND) = 0) Then
            num_s(2) = "内部耐震壁"
        Else
            num_s(2) = "外部耐震壁"
        End If
        Call pr_print1(g, ff, pp(line_y), ps, "(" + num_s(2) + "  ΣcsQa = " + num_s(0) + "  ΣbsQa･l/h = " + num_s(1) + ")")
        num_s(0) = Trim(swall_182(resf(7)))
        num_s(1) = Trim(swall_182(datf(10))) + " x " + Format(datf(11), "#0.00")
        num_s(2) = Trim(swall_182(datf(10) * datf(11)))
        ' Example: resf(7) = 500 and Qd = 200 x 1.50 = 300 give "500 > Qd = ... = 300".
        If (resf(7) > datf(10) * datf(11)) Then
            num_s(0) = num_s(0) + " > "
        Else
            num_s(0) = num_s(0) + " < "
        End If
        ' dati(27) states which value governs: 0 the larger of both, 1 wQa1, any other value wQa2.
        If (dati(27) = 0) Then
            num_s(0) = "wQa = max(wQa1, wQa2) = " + num_s(0)
        ElseIf (dati(27) = 1) Then
            num_s(0) = "wQa = wQa1 = " + num_s(0)
        Else
            num_s(0) = "wQa = wQa2 = " + num_s(0)
        End If
        Call pr_print1(g, ff, pp(line_y), ps, num_s(0) + "Qd = " + num_s(1) + " = " + num_s(2))

        ' i = 0 prints vertical bars (resf(20..22), bars dati(2)-dati(3)) and i = 1 horizontal
        ' ones (resf(23..25), dati(4)-dati(5)); "<" marks the first area smaller than the second.
        If (datf(4) > 0.001 And datf(5) > 0.001) Then
            For i = 0 To 1
                num_s(3 * i) = swall_182(resf(20 + 3 * i))
                Call num_out_50(100 * resf(S_IND + 3 * i), buf)
                num_s(3 * i + 1) = buf
                Call num_out_50(100 * resf(22 + 3 * i), buf)
                num_s(3 * i + 2) = buf
                buf = Format(dati(2 + 2 * i), "###") + "-" + bar_d_c(dati(3 + 2 * i))
                num_s(3 * i + 2) = num_s(3 * i + 2) + " (" + buf + ")"
                If (resf(S_IND + 3 * i) < resf(22 + 3 * i)) Then
                    num_s(3 * i + 2) = " <" + num_s(3 * i + 2)
                Else
                    num_s(3 * i + 2) = " >" + num_s(3 * i + 2)
                End If


            Next i
            Call pr_print2(g, ff, pp(line_y), ps, "開口補強筋", ps + 12, _
                           "縦筋 T =" + num_s(0) + ", 必要at =" + num_s(1) + num_s(2))
            Call pr_print1(g, ff, pp(line_y), ps + 12, _
                            "横筋 T =" + num_s(3) + ", 必要at =" + num_s(4) + num_s(5))

        End If

        ff.Dispose()
    End Sub

    ''' <summary>
    ''' Formats a value through num_out_60; an empty result is replaced with a padded "0" so the
    ''' field is never blank.
    ''' </summary>
    Private Function swall_182(ByVal s As Single) As String
        Dim bbb As String
        Call num_out_60(s, bbb)
        If (bbb = "") Then
            bbb = "     0"
        End If
        swall_182 = bbb
    End Function

    ''' <summary>
    ''' Advances the caller's line counter by one and returns the new line, so each print call moves
    ''' down a line.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0#
        pp = k
    End Function

    ''' <summary>
    ''' Reads record n from the binary work file into the caller's arrays in the fixed order title,
    ''' datf, resf, dati, kei_mat, and always reports success with 1.
    ''' </summary>
    Private Function swall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
                                        ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i As Integer

        ' File number 1 is fixed and closed before returning, so each call can reopen it.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' Positions at byte (n - 1) * datsize + 1 for the title, e.g. n = 3 with datsize 413 gives
        ' 827; the following FileGet calls continue sequentially from there.
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        Dim wwc1 As Short

        For i = 0 To Dnmax
            FileGet(1, datf(i))
        Next i
        For i = 0 To Rnmax
            FileGet(1, resf(i))
        Next i
        ' Integer fields are stored as 16-bit Shorts and widened on read.
        For i = 0 To Rnmax
            FileGet(1, wwc1)
            dati(i) = wwc1
        Next i

        For i = 0 To 10
            FileGet(1, wwc1)
            kei_mat(i) = wwc1
        Next i

        FileClose(1)
        swall_ref = 1

    End Function

    ''' <summary>
    ''' Prints every page into the PDF, starting from record 1 on page 1, until swall_180 reports
    ''' that no records remain.
    ''' </summary>
    Public Sub swall_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Do
            ' Passes Nothing as the Graphics argument for PDF output.
            pr_data_count = swall_180(Nothing)
            If (pr_data_count = 0) Then
                pr_page_count = 0
                Exit Do
            End If
            ' A nonzero result is the next page's first record, so a new PDF page is added and the
            ' loop continues.
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop
    End Sub

End Class
