''' <summary>
''' Prints one sheet per stored footing record: a table of long-term and short-term load checks plus
''' a scaled section sketch. ext_def loads the bar and material default tables and the record size.
''' base_b_180 lays out a page and returns the record index to resume from, or 0 when all records
''' are done. base_b_pdf calls it repeatedly until it returns 0. Each record is read by base_b_ref
''' from the binary work file into parallel arrays. base_b_181 prints the table from those arrays,
''' then hands the dimensions to base_b_182 for the sketch.
''' </summary>
Public Class PBase_b
    '==============================================================================
    'New default data
    '                                       Rev. 24/4.18
    '==============================================================================
    Sub ext_def()

        ' Material grade names; their index is what kei_mat entries refer to when base_b_181 looks
        ' up the material to print.
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        ' Two values per material grade; the first subscript follows the bar_m_c index.
        bar_ft(0, 0) = 2000 : bar_ft(0, 1) = 3000
        bar_ft(1, 0) = 2200 : bar_ft(1, 1) = 3500
        bar_ft(2, 0) = 2200 : bar_ft(2, 1) = 4000

        ' Bar size names; bar_at below is parallel to this list, one area per index.
        bar_d_c(0) = "D10" : bar_d_c(1) = "D13" : bar_d_c(2) = "D16"
        bar_d_c(3) = "D19" : bar_d_c(4) = "D22" : bar_d_c(5) = "D25"
        bar_d_c(6) = "D29" : bar_d_c(7) = "D32" : bar_d_c(8) = "D35"
        bar_d_c(9) = "D38" : bar_d_c(10) = "D41"

        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99
        bar_at(3) = 2.87 : bar_at(4) = 3.87 : bar_at(5) = 5.07
        bar_at(6) = 6.42 : bar_at(7) = 7.94 : bar_at(8) = 9.57
        bar_at(9) = 11.4 : bar_at(10) = 13.4

        ' Bar labels are padded to six characters, so single and paired labels line up in printed
        ' columns; base_b_181 indexes this table directly with the stored bar code dati2(1).
        kei(0) = "   D10" : kei(1) = "D10D13"
        kei(2) = "   D13" : kei(3) = "D13D16"
        kei(4) = "   D16" : kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"
        ' Default only; base_b_181 overwrites con_use with ten times the stored datf(13) before
        ' calling con_fs and con_fa.
        con_use = 21
        con_g = 24 : con_mat = 0
        counter = 0 : current = 0
        mode = 0 : t_count = 0
        ' VB names are case-insensitive, so this is DATA_BYTE_OLD, giving 267 + 30 = 297, the same
        ' as DATA_BYTE; base_b_ref uses this as the stride between records.
        datsize = DATA_BYTE_old + 30
        datsize_old = DATA_BYTE_old
        cur_name = "" : cur_path = ""
        ' Page width and height in character cells; base_b_181 uses them for the frame, and the
        ' table keeps pr_xw - 36 = 41 columns for itself.
        pr_xw = 77 : pr_yw = 24

    End Sub
    '==============================================================================
    '                                          Rev. 28/8/03  R5.8.28
    '==============================================================================
    Function base_b_180(ByVal g As Graphics) As Integer

        ' Buffers filled by base_b_ref for one record and passed on to base_b_181; they are reused
        ' for every record.
        Dim i, m As Integer
        Dim datf(14) As Single
        Dim dati1(1), dati2(7) As Integer
        Dim kei_mat() As Integer
        Dim j, k As Integer
        Dim resf(1, 17) As Single
        Dim resi(1, 1) As Integer
        Dim ls(1) As Integer
        Dim title As String

        Dim l1, l2, n As Integer
        Dim lx, ly As Integer

        ReDim kei_mat(10)
        ' l2 is the page number and l1 the first record for this page; both come from the caller,
        ' which keeps them between calls.
        l2 = pr_page_count : l1 = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, l2)
        ' When pr_detail3 is set, every record is read first so the bar list is built before any
        ' page is drawn.
        If pr_detail3 > 0 Then
            Call init_bar_list()
            For k = 1 To counter
                If base_b_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, k) > 0 Then
                    Call set_bar_list(1, dati2(1), kei_mat)
                End If
            Next k
        End If

        ' Only the first page carries the caption and detail blocks; if those fill the page, it
        ' returns 1 so the next call starts again at record 1.
        If l2 = 1 Then
            Call pr_caption_print(g)
            Call write_detail(g, 1, "R11")
            Call write_detail(g, 2, "R11")
            Call write_detail(g, 3, "R11")

            If pr_query_page() Then
                ' lx and ly start at 0 on each call; lx = 1 means the first horizontal slot is
                ' already used, so with pr_xn = 1 or a used second slot the page is full.
                If pr_xn = 1 Or lx = 1 Then
                    Return 1
                Else
                    lx = 1
                End If
            End If
        End If

        ' m is the last record to print: every record, or only up to the last one marked in onoff
        ' when pr_some_data is 1.
        If pr_some_data = 0 Then
            m = counter
        Else
            m = 0
            For i = 1 To counter
                If onoff(i) = 1 Then m = i
            Next i
        End If

        For k = l1 To m
            n = 1
            ' Records whose onoff flag is 0 are skipped when selection is active, without using a
            ' slot.
            If pr_some_data = 1 Then n = onoff(k)
            If n <> 0 Then
                If base_b_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, k) > 0 Then
                    If l2 = 1 And pr_query_page() Then
                        ly = 0
                        If pr_xn = 1 Or lx = 1 Then Return k
                        lx = 1
                    End If
                    Call base_b_181(g, datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                    ly += 1
                    ' ly counts records in the current slot; after pr_yn of them the slot is full.
                    ' With pr_yn = 2, pr_xn = 1 and l1 = 1, records 1 and 2 are drawn and 3 is
                    ' returned, so the next page starts at record 3.
                    If k < counter And ly = pr_yn Then
                        ly = 0
                        If pr_xn = 1 Or lx = 1 Then Return k + 1
                        lx = 1
                    End If
                    ' Tells the page layer which slot the next record goes into.
                    Call pr_set_info(lx, ly)
                Else 'No data 
                    Return 0
                End If
            End If
        Next k

        ' 0 tells base_b_pdf that every record has been printed.
        Return 0
    End Function
    '==============================================================================
    '                                          Rev. 24/4.18
    '==============================================================================
    Private Sub base_b_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        Dim ss() As String
        Dim se(), sf() As Single
        Dim se0 As Single
        Dim f1, f2 As System.Drawing.Font

        Dim i, m As Integer
        Dim s As String
        Dim ns(7) As Integer
        Dim xpos As Single
        Dim xs As Single

        ReDim ss(22), se(1), sf(1)
        ' f2 is the body font, and f1 is 70% of its size for subscripts; both are disposed at the
        ' end.
        f2 = New System.Drawing.Font(pr_font_name, pr_font_size1)
        f1 = New System.Drawing.Font(pr_font_name, 0.7 * pr_font_size1)
        ' Rows of the horizontal rules: 3–10 hold the long-term block and 13–20 hold the
        ' short-term block.
        ns(0) = 3 : ns(1) = 6 : ns(2) = 10 : ns(3) = 11
        ns(4) = 13 : ns(5) = 16 : ns(6) = 20 : ns(7) = 21
        pr_scale_x = 1 : pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        Call pr_box(g, chrx, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        s = "荷重の値  NL = "
        s = s & float_to_str(datf(0), 0)
        s = s & ", NE = " & float_to_str(datf(1), 0)
        Call pr_print1(g, f2, 19, 2, s)

        s = "荷重の支配長さ  " & Format(datf(2), "##0.00") & "m"
        Call pr_print1(g, f2, 20, 2, s)

        s = "dt = " & float_to_int_to_str(datf(8))
        If datf(9) > 0.001 And dati2(5) = 0 Then _
        s = s & ", Df = " & float_to_int_to_str(datf(9))
        Call pr_print1(g, f2, 21, 2, s)

        s = "使用材料: Fc" & Format(datf(13), "####")
        s = s & " " & bar_m_c(kei_mat(get_kei_num(dati2(1))))
        Call pr_print1(g, f2, 22, 2, s)

        ' The text origin is moved 36 columns right so the table sits right of the sketch; xpos
        ' saves the origin so the sketch can use it later.
        xs = 36 : xpos = cur_x : cur_x += xs * chrx
        Call pr_print3(g, f2, 1.5, 1, "長期荷重", 16, "左側", 31, "右側")
        Call pr_print3(g, f2, 11.5, 1, "短期荷重", 16, "左側", 31, "右側")

        ' Both load blocks share one layout; the short-term block is the same rows shifted down by
        ' 10.
        For i = 0 To 1
            Call pr_print1(g, f2, 3 + 10 * i, 3, "W   W'")
            Call pr_print1(g, f2, 4 + 10 * i, 3, "Mt  e")
            Call pr_print1(g, f2, 5 + 10 * i, 1.5, "σ  σ   ")
            Call pr_print1(g, f2, 6 + 10 * i, 3, "M  (at)")
            Call pr_print1(g, f2, 7 + 10 * i, 3, "Q")
            Call pr_print1(g, f2, 8 + 10 * i, 2.5, "τ  fs")
            If dati2(7) = 0 Then
                Call pr_print1(g, f2, 9 + 10 * i, 1.5, "τ   fa")
            Else
                Call pr_print1(g, f2, 9 + 10 * i, 1.5, "τ  .8fa")
            End If
            Call pr_print1(g, f2, 10 + 10 * i, 1, "必要配筋")
        Next i
        Call pr_print1(g, f2, 22, 1, "設計配筋")
        If dati2(7) = 0 Then
            s = "a1"
        Else
            s = "a2"
        End If
        ' For PDF output the subscripts move a quarter column left; otherwise they use the screen
        ' offsets.
        If _pdf = 0 Then
            For i = 0 To 1
                Call pr_print1(g, f1, 5.25 + 10 * i, 3.5, "1")
                Call pr_print1(g, f1, 5.25 + 10 * i, 7.5, "2")
                Call pr_print1(g, f1, 9.25 + 10 * i, 3.5, s)
            Next i
        Else
            For i = 0 To 1
                Call pr_print1(g, f1, 5.25 + 10 * i, 3.25, "1")
                Call pr_print1(g, f1, 5.25 + 10 * i, 7.25, "2")
                Call pr_print1(g, f1, 9.25 + 10 * i, 3.25, s)
            Next i
        End If

        For i = 0 To 22
            ss(i) = ""
        Next i

        con_use = datf(13) : con_use *= 10
        Call con_fs(sf)
        Call con_fa(se, 0)
        ' When dati2(7) is 1 the allowable values are reduced to 80%, matching the ".8fa" label
        ' and the "a2" subscript.
        If dati2(7) = 1 Then
            se(0) = 0.8 * se(0) : se(1) = 0.8 * se(1)
        End If
        For i = 0 To 1
            ' ss is cleared for each block, so values from the long-term block never appear in the
            ' short-term one.
            For m = 0 To 22
                ss(m) = ""
            Next m
            ' ls(i) > 0 marks a load case that has results; otherwise its block stays blank.
            If ls(i) > 0 Then
                For m = 0 To 2
                    Call num_out_60(t_to_kn(resf(i, m)), s)
                    ss(m) = " " & s
                Next m
                ss(2) = "ΣW = " & Trim(ss(2))
                Call pr_print3(g, f2, 3 + 10 * i, 10, ss(0), 17, ss(1), 28, ss(2))
                If System.Math.Abs(resf(i, 3)) > 0.001 Then
                    Call num_out_60(t_to_kn(resf(i, 3)), s)
                    ss(3) = " " & s
                    ' The eccentricity resf(i,6) is printed times 1000. It is shown only when the
                    ' moment resf(i,3) is not negligible.
                    Call num_out_60(1000 * resf(i, 6), s) : ss(4) = s
                End If
                Call pr_print2(g, f2, 4 + 10 * i, 10, ss(3), 18, ss(4))
                Call num_out_60(t_to_kn(resf(i, 4)), ss(5))
                Call num_out_60(t_to_kn(resf(i, 5)), ss(6))
                Call pr_print2(g, f2, 5 + 10 * i, 11, ss(5), 18, ss(6))
                If datf(10) > 0.001 Then
                    ' The limit doubles for the short-term block: with datf(10) = 100 it is 100
                    ' long-term and 200 short-term. "<" is shown only when both σ values are below
                    ' it.
                    se0 = (i + 1) * datf(10)
                    Call num_out_60(se0, ss(7))
                    ss(7) = "fe = " & Trim(ss(7))
                    If t_to_kn(resf(i, 4)) < se0 And t_to_kn(resf(i, 5)) < se0 Then
                        ss(7) = "< " & ss(7)
                    Else
                        ss(7) = "> " & ss(7)
                    End If
                End If
                Call pr_print1(g, f2, 5 + 10 * i, 27, ss(7))
                ' Even offsets (M at 8 and 10, Q at 12 and 14) are converted with t_to_kn; odd
                ' offsets are multiplied by 100. Blank results are padded to keep the parentheses
                ' aligned.
                For m = 0 To 7
                    If m Mod 2 = 0 Then
                        Call num_out_60(t_to_kn(resf(i, 8 + m)), ss(8 + m))
                    Else
                        Call num_out_60(100 * resf(i, 8 + m), ss(8 + m))
                    End If
                    If ss(8 + m) = "" Then ss(8 + m) = "      "
                Next m
                Call pr_print1(g, f2, 6 + 10 * i, 11, ss(8) & "(" & ss(9) & ")")
                Call pr_print1(g, f2, 6 + 10 * i, 26, ss(10) & "(" & ss(11) & ")")
                Call pr_print1(g, f2, 7 + 10 * i, 11, ss(12))
                Call pr_print1(g, f2, 7 + 10 * i, 26, ss(14))
                For m = 0 To 1
                    ' Shear values at resf 16 and 17 are checked against sf(i); both are
                    ' multiplied by 0.1 for printing, but the comparison uses the unscaled values.
                    If resf(i, 16 + m) > 0.001 Then
                        Call num_out_32(0.1 * resf(i, 16 + m), ss(16 + 2 * m))
                        Call num_out_32(0.1 * sf(i), ss(17 + 2 * m))
                        If resf(i, 16 + m) < sf(i) Then
                            ss(17 + 2 * m) = " < " & Trim(ss(17 + 2 * m))
                        Else
                            ss(17 + 2 * m) = " > " & Trim(ss(17 + 2 * m))
                        End If
                    End If
                Next m
                Call pr_print2(g, f2, 8 + 10 * i, 11, ss(16) & ss(17), 26, ss(18) & ss(19))
                ' Cleared so the fa row below does not repeat the fs row when dati2(6) is 0 or a
                ' value is too small.
                ss(16) = "" : ss(17) = "" : ss(18) = "" : ss(19) = ""
                If dati2(6) > 0 Then
                    For m = 0 To 1
                        ' The fa check uses resf offsets 13 and 15 (left and right) against se(i),
                        ' which may already be reduced to 80%.
                        If resf(i, 13 + 2 * m) > 0.001 Then
                            Call num_out_32(0.1 * resf(i, 13 + 2 * m), ss(16 + 2 * m))
                            If ss(16 + 2 * m) = "" Then ss(16 + 2 * m) = "  0.00"
                            Call num_out_32(0.1 * se(i), ss(17 + 2 * m))
                            If resf(i, 13 + 2 * m) < se(i) Then
                                ss(17 + 2 * m) = " < " & Trim(ss(17 + 2 * m))
                            Else
                                ss(17 + 2 * m) = " > " & Trim(ss(17 + 2 * m))
                            End If
                        End If
                    Next m
                End If
                Call pr_print2(g, f2, 9 + 10 * i, 11, ss(16) & ss(17), 26, ss(18) & ss(19))
                For m = 0 To 1
                    If resi(i, m) > 0 Then
                        ' Required bars are printed as the bar label "@" spacing, one per side; a
                        ' zero spacing leaves the cell empty.
                        ss(20 + m) = kei(dati2(1)) & "@" & Format(resi(i, m), "####")
                    End If
                Next m
                Call pr_print2(g, f2, 10 + 10 * i, 14, ss(20), 29, ss(21))

            End If
        Next i

        ' Design reinforcement uses the same bar label with the stored spacing dati1(0).
        If dati1(0) > 0 Then ss(22) = kei(dati2(1)) & "@" & Format(dati1(0), "####")
        Call pr_print1(g, f2, 22, 14, ss(22))

        Call pr_line(g, 0, line_h, 0, (pr_yw - 1) * line_h, 0, 1)
        For i = 0 To 7
            Call pr_line(g, 0, ns(i) * line_h, (pr_xw - xs) * chrx, ns(i) * line_h, 0, 1)
        Next i
        ' Vertical rules split each block into label, left and right columns at columns 11 and 26.
        Call pr_line(g, 11 * chrx, 3 * line_h, 11 * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 3 * line_h, 26 * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 11 * chrx, 13 * line_h, 11 * chrx, 21 * line_h, 0, 1)
        Call pr_line(g, 26 * chrx, 13 * line_h, 26 * chrx, 21 * line_h, 0, 1)
        ' The sketch is drawn from the saved origin, scaled so that its 220 drawing units span the
        ' 36 reserved columns; for example, chrx = 10 gives a scale of 360/220 ≈ 1.64.
        cur_x = xpos
        pr_scale_x = xs * chrx / 220
        pr_scale_y = pr_scale_x
        Call base_b_182(g, datf)
        f1.Dispose()
        f2.Dispose()
    End Sub
    '==============================================================================
    '                                      Rev. 28/8/03  R5.8.28
    '==============================================================================
    Private Sub base_b_182(ByVal g As Graphics, ByVal datf0() As Single)
        Dim i As Integer
        Dim sh, ss, sr, xc, yc As Single
        Dim s As String
        ' Arrays passed ByVal still share their elements, so the data is copied before scaling by
        ' 0.1 to leave the caller's datf unchanged.
        Dim datf(14) As Single
        Dim sf As System.Drawing.Font

        sf = New System.Drawing.Font(pr_font_name, pr_font_size2)
        For i = 0 To 14
            datf(i) = datf0(i)
        Next
        For i = 3 To 9
            datf(i) = 0.1 * datf(i)
        Next i
        ' No sketch is drawn without a middle width, both heights and some overhang; the font is
        ' released before exiting.
        If datf(3) < 0.001 Or datf(6) < 0.001 Or datf(7) < 0.001 Or _
            (datf(4) + datf(5)) < 0.001 Then sf.Dispose() : Exit Sub
        xc = chrx * pr_font_size2 / pr_font_size1
        yc = chry * pr_font_size2 / pr_font_size1
        Dim sw1, ss1, sw2, ss2 As Single
        Dim xpos As Single = 25
        Dim ypos As Single = 0
        ' sr maps lengths to drawing units so the full base width is 100. If that makes the height
        ' exceed 70, sr is raised to cap it at 70. For example, widths 40+30+30 with a height of
        ' 140 give sr = 2, a width of 50 and a height of 70.
        sr = (datf(3) + datf(4) + datf(5)) / 100
        If (datf(6) / sr) > 70 Then sr = datf(6) / 70
        sw1 = (datf(3) + datf(4) + datf(5)) / sr
        sw2 = datf(4) / sr : ss1 = datf(3) / sr : ss2 = datf(5) / sr
        sh = datf(6) / sr : ss = datf(7) / sr

        ' The baseline is at y = 100 and shapes rise from it; datf(4) is the left overhang,
        ' datf(3) the middle and datf(5) the right.
        Call pr_line(g, xpos, ypos + 100, xpos + sw1, ypos + 100, 0, 1)
        If sw2 > 0.001 Then
            ' A left overhang draws a slope from the middle segment's top down to the edge height
            ' ss; without one, the side is a plain vertical line.
            Call pr_line(g, xpos + sw2, ypos + 100 - sh, xpos, ypos + 100 - ss, 0, 1)
            Call pr_line(g, xpos, ypos + 100 - ss, xpos, ypos + 100, 0, 1)
        Else
            Call pr_line(g, xpos, ypos + 100 - sh, xpos, ypos + 100, 0, 1)
        End If
        If ss2 > 0.001 Then
            Call pr_line(g, xpos + sw2 + ss1, ypos + 100 - sh, xpos + sw1, ypos + 100 - ss, 0, 1)
            Call pr_line(g, xpos + sw1, ypos + 100 - ss, xpos + sw1, ypos + 100, 0, 1)
        Else
            Call pr_line(g, xpos + sw1, ypos + 100 - sh, xpos + sw1, ypos + 100, 0, 1)
        End If
        Call pr_line(g, xpos + sw2, ypos + 100 - sh, xpos + sw2, ypos + 100 - sh - 20, 0, 1)
        Call pr_line(g, xpos + sw2 + ss1, ypos + 100 - sh, xpos + sw2 + ss1, ypos + 100 - sh - 20, 0, 1)
        ' These three lines draw the downward load arrow centred on the middle segment, labelled
        ' W.
        Call pr_line(g, xpos + sw2 + ss1 / 2, ypos + 70 - sh, xpos + sw2 + ss1 / 2, ypos + 90 - sh, 0, 1)
        Call pr_line(g, xpos + sw2 + ss1 / 2 - 4, ypos + 86 - sh, xpos + sw2 + ss1 / 2, ypos + 90 - sh, 0, 1)
        Call pr_line(g, xpos + sw2 + ss1 / 2 + 4, ypos + 86 - sh, xpos + sw2 + ss1 / 2, ypos + 90 - sh, 0, 1)

        Call pr_print0(g, sf, xpos + sw2 + ss1 / 2 + 8, ypos + 62 - sh, "W")

        If sw2 > 0.001 Then
            ' Labels multiply by 10 to undo the earlier 0.1 scaling. They are centred by
            ' subtracting half their length times xc, the character width scaled to the sketch
            ' font.
            s = float_to_int_to_str(10 * datf(4))
            Call pr_print0(g, sf, xpos + sw2 / 2 - Len(s) * xc / 2, ypos + 124, s)
        End If
        If ss2 > 0.001 Then
            s = float_to_int_to_str(10 * datf(5))
            Call pr_print0(g, sf, xpos + sw2 + ss1 + ss2 / 2 - Len(s) * xc / 2, ypos + 124, s)
        End If

        s = float_to_int_to_str(10 * datf(3))
        Call pr_print0(g, sf, xpos + sw2 + ss1 / 2 - Len(s) * xc / 2, ypos + 124 + yc, s)

        s = float_to_int_to_str(10 * (datf(3) + datf(4) + datf(5)))
        Call pr_print0(g, sf, xpos + sw1 / 2 - Len(s) * xc / 2, ypos + 124 + 4 * yc, s)

        Call pr_line(g, xpos, ypos + 116, xpos, ypos + 124, 0, 0)
        Call pr_line(g, xpos + sw1, ypos + 116, xpos + sw1, ypos + 124, 0, 0)
        If sw2 > 0.001 Then Call pr_line(g, xpos + sw2, ypos + 116, xpos + sw2, ypos + 124, 0, 0)
        If ss2 > 0.001 Then Call pr_line(g, xpos + sw2 + ss1, ypos + 116, xpos + sw2 + ss1, ypos + 124, 0, 0)
        Call pr_line(g, xpos, ypos + 124, xpos + sw1, ypos + 124, 0, 0)
        Call pr_line(g, xpos, ypos + 124 + 4 * yc, xpos, ypos + 124 + 4 * yc - 8, 0, 0)
        Call pr_line(g, xpos + sw1, ypos + 124 + 4 * yc, xpos + sw1, ypos + 124 + 4 * yc - 8, 0, 0)
        Call pr_line(g, xpos, ypos + 124 + 4 * yc, xpos + sw1, ypos + 124 + 4 * yc, 0, 0)

        ' The edge height is dimensioned only when it is lower than the full height.
        If sh - ss > 0.001 Then
            s = float_to_int_to_str(10 * datf(7))
            Call pr_print0(g, sf, xpos + sw1 + 18, ypos + 100 - ss / 2 - yc / 2, s)
            Call pr_line(g, xpos + sw1 + 8, ypos + 100, xpos + sw1 + 16, ypos + 100, 0, 0)
            Call pr_line(g, xpos + sw1 + 8, ypos + 100 - ss, xpos + sw1 + 16, ypos + 100 - ss, 0, 0)
            Call pr_line(g, xpos + sw1 + 16, ypos + 100, xpos + sw1 + 16, ypos + 100 - ss, 0, 0)
        End If

        s = float_to_int_to_str(10 * datf(6))
        Call pr_print0(g, sf, xpos + sw1 + 56, ypos + 100 - sh / 2 - yc / 2, s)
        Call pr_line(g, xpos + sw1 + 54, ypos + 100, xpos + sw1 + 54, ypos + 100 - sh, 0, 0)
        Call pr_line(g, xpos + sw1 + 46, ypos + 100, xpos + sw1 + 54, ypos + 100, 0, 0)
        Call pr_line(g, xpos + sw1 + 46, ypos + 100 - sh, xpos + sw1 + 54, ypos + 100 - sh, 0, 0)
        sf.Dispose()
    End Sub
    '==============================================================================
    '                                      Rev. 10-07/03/2005  R5.7.3 
    '==============================================================================
    Private Function base_b_ref(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        ' The file is opened for each call and closed before returning, so records can be read in
        ' any order.
        Dim l1, l2 As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Reads record n, at offset (n-1)*datsize + 1; every FileGet after it uses -1 and reads
        ' sequentially from the current position.
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For l1 = 0 To 14
            FileGet(1, datf(l1), -1)
        Next l1
        For l1 = 0 To 1
            For l2 = 0 To 17
                FileGet(1, resf(l1, l2), -1)
            Next l2
        Next l1

        ' Integer fields are stored as 16-bit values and widened on reading.
        Dim i0 As Short
        For l1 = 0 To 1
            For l2 = 0 To 1
                FileGet(1, i0, -1)
                resi(l1, l2) = i0
            Next l2
        Next l1

        FileGet(1, i0, -1) : dati1(0) = i0
        FileGet(1, i0, -1) : dati1(1) = i0
        FileGet(1, i0, -1) : ls(0) = i0
        FileGet(1, i0, -1) : ls(1) = i0
        For l1 = 0 To 10
            FileGet(1, i0, -1) : kei_mat(l1) = i0
        Next l1
        'working status
        FileGet(1, i0, -1)
        ' Four settings are packed as decimal digits; for example, 1234 gives dati2(1)=4,
        ' dati2(0)=3, dati2(6)=2, dati2(7)=1.
        dati2(1) = i0 Mod 10
        dati2(0) = (i0 Mod 100) \ 10
        dati2(6) = (i0 Mod 1000) \ 100
        dati2(7) = i0 \ 1000

        FileGet(1, i0, -1)
        dati2(2) = i0 Mod 10
        dati2(3) = (i0 Mod 100) \ 10
        dati2(4) = (i0 Mod 1000) \ 100
        dati2(5) = i0 \ 1000

        FileClose(1)
        ' The result is 1 on every path that reaches here.
        base_b_ref = 1
    End Function

    Public Sub base_b_pdf()
        ' The first call starts at page 1 with record 1. Each nonzero return is the record index
        ' where the next PDF page resumes.
        pr_page_count = 1 : pr_data_count = 1
        Do
            ' Nothing is passed as the Graphics object for PDF output.
            pr_data_count = base_b_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count += 1 : pr_global_page += 1
                Call _c1pdf.NewPage()
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Upper indices of the datf and resf second dimensions used above (14 and 17).
    ''' </summary>
    Const Dn As Integer = 14
    Const Rn As Integer = 17
    Const Snmax As Integer = 7
    Const MAX_RESF As Integer = 39

    ''' <summary>
    ''' Stored record sizes; ext_def sets datsize to the newer size by adding 30 to the older one.
    ''' </summary>
    Const DATA_BYTE_OLD As Integer = 267
    Const DATA_BYTE As Integer = 297
End Class
