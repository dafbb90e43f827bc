' Reads fixed-length binary records from the work file FilWrk, one per column base, and draws each
' as a table. The table holds section, bars, steel member, long- and short-term forces with check
' ratios for the X and Y directions, and base plate, anchor bolt and material data. col_pdf drives
' the pages. col_180 fills one page and returns the record number where the next page must start.
' col_180 calls col_ref to load record n into local arrays and col_181 to draw it. Paging,
' position and counts live in shared module state (pr_*, counter, datsize, onoff), which ext_def
' and the caller set up.
Option Strict Off
Option Explicit On
Public Class PColBaseB
    '= 柱脚部材の検定 =================================================
    ' Entry Point --> col_pdf
    '==================================================================
    Const Dn1 = 14, Sn1 = 6, Sn2 = 5, Dn1max = 37
    ''' <summary>
    ''' Dn1 is the offset between the X and Y groups in datf1; dati1 uses a literal stride of 6 for
    ''' the same split. Dn1max, Rn, Sn1max, Optmax and LOAD_IND also fix how many values col_ref
    ''' reads, so they define the record layout.
    ''' </summary>
    Const Sn1max = 11, Dn1maxOld = 27
    Const Optmax = 15, MAX_RESF = 27
    Const Rn = 39
    ''' <summary>
    ''' LOAD_IND and BH_IND also serve as plain indexes: datf1(10) is the X anchor spacing, opt(10)
    ''' the anchor bolt material and resf(k, 38) the required embedment.
    ''' </summary>
    Const LOAD_IND = 10, BE_IND = 37, BH_IND = 38, FB_IND = 12, R_IND = 31
    Const DATA_BYTE_OLD = 651
    ''' <summary>
    ''' Record length used by col_ref to find record n in FilWrk.
    ''' </summary>
    Const DATA_BYTE = 681
    Const UNT1 As Single = 0.001
    Const UNT2 As Single = 0.00001
    ''' <summary>
    ''' Sets up the lookup tables and reset state that the printing code depends on. Call it before
    ''' any output.
    ''' </summary>
    Sub ext_def()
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

        ' bar_at has one entry per bar_d_c entry at the same index, so a diameter index selects
        ' both name and value.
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

        stl_def()
        stl_def_add()

        set_hp_shape((1))
        con_use = 21
        con_g = 24            'mg
        con_mat = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' col_ref positions each record with datsize, so this must match the writer of FilWrk.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 82
        pr_yw = 25
    End Sub

    ''' <summary>
    ''' Lays out one page and returns the record number to start the next page from, or 0 when no
    ''' record is left. rt is the current column (0 first, 1 second). k counts blocks in that
    ''' column. When a column fills and pr_xn = 1 or rt is already 1, the page ends. Example with
    ''' pr_yn = 3 and pr_xn = 2: records 1-3 go to rt = 0, records 4-6 go to rt = 1, and after
    ''' record 6 it returns 7 if counter &gt; 6.
    ''' </summary>
    Function col_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim i As Integer, k As Integer, n As Integer
        Dim datf1(Dn1max) As Single, datf2(1, 7) As Single, dati1(Sn1max) As Integer, dati2(5) As Integer
        Dim opt(15) As Integer, resf(1, 39) As Single, ud(1) As Integer, title As String, ek As Integer
        Dim rt, ir, ip As Integer
        Dim kei_mat(LOAD_IND) As Integer
        ip = pr_page_count
        ir = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, ip)
        rt = 0
        k = 0
        ' Pre-pass over every record, gathering each record's main bar and hoop diameter indexes
        ' before anything is drawn.
        If pr_detail3 > 0 Then
            init_bar_list()
            For i = 1 To counter
                If col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i) > 0 Then
                    Call set_bar_list(0, opt(6), kei_mat)
                    Call set_bar_list(0, opt(7), kei_mat)
                End If
            Next i
        End If

        ' Caption and detail text appear only on page 1. If pr_query_page reports true there, the
        ' first column is given up before any record is drawn.
        If ip = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "P04")
            write_detail(g, 2, "P04")
            write_detail(g, 3, "P04")
            If pr_query_page = True Then
                If pr_xn = 1 Or rt = 1 Then Return 1
                rt = 1
            End If
        End If
        ' With a selection, n stops at the highest selected record, so the loop never runs past
        ' the last selected record.
        If pr_some_data = 0 Then
            n = counter
        Else
            n = 0
            For i = 1 To counter
                If onoff(i) = 1 Then n = i
            Next i
        End If

        ' ir is the resume point returned by the previous page. Unselected records are skipped
        ' without counting toward k.
        For i = ir To n
            ek = 1
            If pr_some_data = 1 Then ek = onoff(i)
            If ek <> 0 Then
                If col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i) > 0 Then
                    ' On page 1 the pr_query_page check runs before each block. A true result
                    ' closes the current column as a full one would.
                    If ip = 1 And pr_query_page() Then
                        k = 0
                        If pr_xn = 1 Or rt = 1 Then Return i
                        rt = 1
                    End If
                    col_181(g, datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                    k = k + 1
                    ' The i < counter test stops a full column on the last record from returning a
                    ' start index past the end.
                    If i < counter And k = pr_yn Then
                        k = 0
                        If pr_xn = 1 Or rt = 1 Then Return (i + 1)
                        rt = 1
                    End If
                    pr_set_info(rt, k)
                Else
                    Return 0
                End If
            End If
        Next i

        Return 0
    End Function

    ''' <summary>
    ''' Draws one record block: labels, then X values at column 18 and Y values at column 34 (u_sp
    ''' apart), then the base plate notes from column 50. A direction whose ud entry is -1 is left
    ''' blank.
    ''' </summary>
    Private Sub col_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer,
           ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        Dim i, k, kk, n As Integer
        Dim st, kstr, kstr1() As String
        Dim fn As System.Drawing.Font
        Dim keif(7) As Single, kstrf(6) As Single
        Dim u_sp As Integer

        ReDim kstr1(3)
        fn = New System.Drawing.Font(pr_font_name, pr_font_size1)
        pr_scale_x = 1 : pr_scale_y = 1

        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        u_sp = 16
        Dim kei_ofs As Single, mo_ofs As Single
        mo_ofs = 4
        kei_ofs = 22
        st = "X方向" : pr_print1(g, fn, 1, kei_ofs, st)
        st = "Y方向" : pr_print1(g, fn, 1, kei_ofs + 16, st)
        st = "断面" : pr_print1(g, fn, 2, 2, st)
        st = "主筋" : pr_print1(g, fn, 3, 2, st)
        st = "HOOP" : pr_print1(g, fn, 4, 2, st)
        st = "鉄骨部材" : pr_print1(g, fn, 5, 2, st)
        st = "長期 NL,  QL" : pr_print1(g, fn, 7, 0, st)
        st = " ML" : pr_print1(g, fn, 8, mo_ofs, st)
        st = "sMd, sQd" : pr_print1(g, fn, 9, mo_ofs, st)
        st = "bM   (検定)" : pr_print1(g, fn, 10, mo_ofs, st)
        st = "bQ   (検定)" : pr_print1(g, fn, 11, mo_ofs, st)
        st = "短期 NE,  QE" : pr_print1(g, fn, 12, 0, st)
        st = " ME" : pr_print1(g, fn, 13, mo_ofs, st)
        st = " NS+, NS-" : pr_print1(g, fn, 14, mo_ofs, st)
        st = " MS,  QS" : pr_print1(g, fn, 15, mo_ofs, st)
        st = "sMd+, sQd+" : pr_print1(g, fn, 16, mo_ofs, st)
        st = "bN+" : pr_print1(g, fn, 17, mo_ofs, st)
        st = "bM+  (検定)" : pr_print1(g, fn, 18, mo_ofs, st)
        st = "sMd-, sQd-" : pr_print1(g, fn, 19, mo_ofs, st)
        st = "bN-" : pr_print1(g, fn, 20, mo_ofs, st)
        st = "bM-  (検定)" : pr_print1(g, fn, 21, mo_ofs, st)
        st = "bQ+  (検定)" : pr_print1(g, fn, 22, mo_ofs, st)
        st = "bQ-  (検定)" : pr_print1(g, fn, 23, mo_ofs, st)

        ' Puts the X section's two sides into the Y slots in swapped order (Optmax is 15 = Dn1 +
        ' 1), so the Y column shows the section turned. Arrays are reference types, so the
        ' caller's datf1 also changes until col_ref reloads it.
        datf1(Dn1) = datf1(1)
        datf1(Optmax) = datf1(0)

        Dim rline As Single
        ' rline is advanced with pp before each print, so the section goes on row 2, main bars on
        ' 3, hoops on 4 and the steel member on rows 5 and 6, beside the labels above.
        rline = 1 : mo_ofs = 18
        For k = 0 To 1
            If ud(k) <> -1 Then kstr1(k) = Format(datf1(k * Dn1), "#####0") + " x " + Format(datf1(k * Dn1 + 1), "#####0") Else kstr1(k) = ""
        Next k
        pr_print2(g, fn, pp(rline), mo_ofs, kstr1(0), mo_ofs + u_sp, kstr1(1))

        For k = 0 To 1
            ' Main bar text is the count from dati1(0) or dati1(6) joined to the diameter name
            ' chosen by opt(6).
            If ud(k) <> -1 Then kstr1(k) = dati1(k * 6) & "-" + bar_d_c(opt(6)) Else kstr1(k) = ""
        Next k
        pr_print2(g, fn, pp(rline), mo_ofs, kstr1(0), mo_ofs + u_sp, kstr1(1))

        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = "2-" & bar_d_c(opt(7))
                kstr1(k) = kstr1(k) & "@" & dati1(2)
            Else
                kstr1(k) = ""
            End If
        Next k
        pr_print2(g, fn, pp(rline), mo_ofs, kstr1(0), mo_ofs + u_sp, kstr1(1))

        ' Clears all four slots because the steel branch below may fill only some of them.
        For k = 0 To 3
            kstr1(k) = ""
        Next k
        ' opt(4) below 5 gives H or T shapes per direction. Value 4 drops X, value 3 drops Y.
        ' Value 5 gives a box and higher values a round section, printed once in the X column.
        If opt(4) < 5 Then
            For k = 0 To 1
                If k = 0 And opt(4) = 4 Then
                    GoTo Label_1
                End If
                If k = 1 And opt(4) = 3 Then
                    GoTo Label_1
                End If
                ' dati2(k) below 3 takes dimensions from the stl_shp table entry dati2(2 + k).
                ' Above 3 it takes them from datf2. Exactly 3 also uses datf2 and adds the "B"
                ' prefix.
                If dati2(k) <> 3 Then
                    If dati2(k) < 3 Then
                        Call stl_shp(dati2(2 + k), keif, kstrf)
                    Else
                        For i = 0 To 3
                            keif(i) = datf2(k, i)
                        Next i
                    End If
                    ' And binds tighter than Or, so T applies to Y when opt(4) is 1 and to X when
                    ' opt(4) is 2.
                    If opt(4) = 1 And k = 1 Or opt(4) = 2 And k = 0 Then
                        kstr = "T-"
                    Else
                        kstr = "H-"
                    End If
                Else
                    For i = 0 To 3
                        keif(i) = datf2(k, i)
                    Next i
                    If opt(4) = 1 And k = 1 Or opt(4) = 2 And k = 0 Then
                        kstr = "BT-"
                    Else
                        kstr = "BH-"
                    End If
                End If
                ' The four dimensions are split over two rows. Slot 2k holds the first two and
                ' slot 2k+1 the last two, so X uses slots 0 and 1 and Y uses slots 2 and 3.
                kstr1(2 * k) = kstr + float_to_str(keif(0), 0) + "x" + float_to_str(keif(1), 0)
                kstr1(2 * k + 1) = "x" + float_to_str(keif(2), 0) + "x" + float_to_str(keif(3), 0)
Label_1:
            Next k
            pr_print2(g, fn, pp(rline), mo_ofs, kstr1(0), mo_ofs + u_sp, kstr1(2))
            pr_print2(g, fn, pp(rline), mo_ofs, kstr1(1), mo_ofs + u_sp, kstr1(3))
        Else
            If opt(4) = 5 Then
                kstr1(0) = "□-" + float_to_str(datf2(0, 0), 0) + "x" + float_to_str(datf2(0, 1), 0) + "x" + float_to_str(datf2(0, 2), 0)
                ' The fourth box dimension is shown only when it exceeds 0.01.
                If datf2(0, 3) > 0.01 Then kstr1(0) = kstr1(0) + "x" + float_to_str(datf2(0, 3), 0)
            Else
                kstr1(0) = "○-" + float_to_str(datf2(0, 0), 0) + "x" + float_to_str(datf2(0, 1), 0)
            End If
            pr_print1(g, fn, pp(rline), mo_ofs, kstr1(0))
            ' kstr1(1) is empty here, but the call still advances rline to 6, so both branches
            ' leave the next rows aligned.
            pr_print1(g, fn, pp(rline), mo_ofs, kstr1(1))
        End If

        mo_ofs = 16
        ' Rows 7 to 23 follow the labels. Row 7 is NL and QL from resf 0 and 5. Row 10 is bM with
        ' ratio resf 31. Rows 12 and 13 are the short-term forces read from datf1 at offsets 4, 8
        ' and 6 within each direction group.
        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(resf(k, 0)) + "," + col_182(resf(k, 5))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(resf(k, 3))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(resf(k, 13)) + "," + col_182(resf(k, 14))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(resf(k, 15)) + col_183(resf(k, 31))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            ' The bQ row is printed only when its ratio in resf 34 exceeds 0.01. Otherwise the
            ' cell stays blank.
            If ud(k) <> -1 And resf(k, 34) > 0.01 Then
                kstr1(k) = col_182(resf(k, 14)) + col_183(resf(k, 34))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(datf1(k * Dn1 + 4)) + "," + col_182(datf1(k * Dn1 + 8))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(datf1(k * Dn1 + 6))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(resf(k, 1)) + "," + col_182(resf(k, 2))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        rline += 1
        For k = 0 To 1
            If ud(k) <> -1 Then
                kstr1(k) = col_182(resf(k, 4)) + "," + col_182(resf(k, 6))
                pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
            End If
        Next k

        ' Positive case (kk = 0) uses resf 23-26 with ratio 32 on rows 16-18. Negative case (kk =
        ' 1) uses resf 27-30 with ratio 33 on rows 19-21. In each case n, n+1, n+3 and n+2 give
        ' sMd/sQd, bN and bM.
        For kk = 0 To 1
            n = 23 + 4 * kk
            rline += 1
            For k = 0 To 1
                If ud(k) <> -1 Then
                    kstr1(k) = col_182(resf(k, n)) + "," + col_182(resf(k, n + 1))
                    pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
                End If
            Next k

            rline += 1
            For k = 0 To 1
                If ud(k) <> -1 Then
                    kstr1(k) = col_182(resf(k, n + 3))
                    pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
                End If
            Next k

            rline += 1
            For k = 0 To 1
                If ud(k) <> -1 Then
                    kstr1(k) = col_182(resf(k, n + 2)) + col_183(resf(k, 32 + kk))
                    pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
                End If
            Next k
        Next kk

        ' Shear checks: row 22 prints resf 24 with ratio 35 and row 23 prints resf 28 with ratio
        ' 36, each only when the ratio exceeds 0.01.
        For kk = 0 To 1
            n = 23 + 4 * kk
            rline += 1
            For k = 0 To 1
                If ud(k) <> -1 And resf(k, 35 + kk) > 0.01 Then
                    kstr1(k) = col_182(resf(k, n + 1)) + col_183(resf(k, 35 + kk))
                    pr_print1(g, fn, rline, mo_ofs + u_sp * k, kstr1(k))
                End If
            Next k
        Next kk
        '--------------------
        mo_ofs = 50
        ' The right-hand notes use their own row count from row 2. Y values come from the same
        ' datf1 offsets plus Dn1, for example widths at 9 and 23 and spacings at 10 and 24.
        rline = 1
        st = "ベースプレートの幅(mm)" : pr_print1(g, fn, pp(rline), mo_ofs, st)
        kstr1(0) = "X方向:" + col_184(datf1(9))
        kstr1(1) = "Y方向:" + col_184(datf1(23))
        pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(0))
        pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(1))

        st = "アンカーボルトの本数・径" : pr_print1(g, fn, pp(rline), mo_ofs, st)
        kstr1(0) = "X方向: " + CStr(dati1(1)) + "-M" + CStr(opt(9))
        kstr1(1) = "Y方向: " + CStr(dati1(7)) + "-M" + CStr(opt(9))
        pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(0))
        pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(1))

        st = "アンカーボルトの間隔(mm)" : pr_print1(g, fn, pp(rline), mo_ofs, st)
        kstr1(0) = "X方向:" + col_184(datf1(LOAD_IND))
        kstr1(1) = "Y方向:" + col_184(datf1(24))
        pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(0))
        pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(1))

        st = "埋込み長さ(mm): " + Format(datf1(30), "#####0")
        pr_print1(g, fn, pp(rline), mo_ofs, st)

        st = "短期の許容支圧応力度" : pr_print1(g, fn, pp(rline), mo_ofs, st)
        For k = 0 To 1
            If ud(k) <> -1 Then
                If k = 0 Then kstr1(k) = "X方向:" Else kstr1(k) = "Y方向:"
                kstr1(k) = kstr1(k) + col_184(resf(k, 22))
                ' dati1(3) or dati1(9) equal to 0 marks an interior column and any other value an
                ' edge column. A skipped direction calls no pp, so later rows move up.
                If dati1(k * 6 + 3) = 0 Then kstr1(k) = kstr1(k) + "（中柱）" Else kstr1(k) = kstr1(k) + "（側柱）"
                pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(k))
            End If
        Next k

        st = "必要埋込み長さ(mm)" : pr_print1(g, fn, pp(rline), mo_ofs, st)
        For k = 0 To 1
            If ud(k) = -1 Then GoTo Label_2

            If k = 0 Then kstr1(k) = "X方向:" Else kstr1(k) = "Y方向:"
            ' The stored value is multiplied by 10 for display under the mm heading.
            kstr1(k) = kstr1(k) + col_184(resf(k, BH_IND) * 10.0)
            pr_print1(g, fn, pp(rline), mo_ofs + 2, kstr1(k))
Label_2:
        Next k
        rline = rline + 1
        st = "使用材料" : pr_print1(g, fn, pp(rline), mo_ofs, st)
        If opt(8) = 0 Then kstr1(0) = "Fc" Else kstr1(0) = "Lc"
        kstr1(0) = "コンクリート: " + kstr1(0) & Format(datf1(28), "#####")
        ' kei_mat maps a bar diameter index to a grade index in bar_m_c, so main bars and hoops
        ' may show different grades.
        kstr1(1) = "鉄筋: " & bar_m_c(kei_mat(opt(6))) & "(主筋)・" & bar_m_c(kei_mat(opt(7))) & "(HOOP)"
        kstr1(2) = "柱鉄骨: " & stl_c(opt(5))
        kstr1(3) = "アンカーボルト: " & stl_c(opt(LOAD_IND))
        For k = 0 To 3
            pr_print1(g, fn, pp(rline), mo_ofs, kstr1(k))
        Next k

        mo_ofs = 49
        ' Horizontal rules close off rows 2, 5, 7 and 12 in the left table. Verticals at columns
        ' 17 and 33 separate labels, X and Y. The vertical at column 49 separates the table from
        ' the notes.
        pr_line(g, 0, 2 * line_h, mo_ofs * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0, 5 * line_h, mo_ofs * chrx, 5 * line_h, 0, 1)
        pr_line(g, 0, 7 * line_h, mo_ofs * chrx, 7 * line_h, 0, 1)
        pr_line(g, 0, 12 * line_h, mo_ofs * chrx, 12 * line_h, 0, 1)
        pr_line(g, 17 * chrx, line_h, 17 * chrx, 24 * line_h, 0, 1)
        pr_line(g, 33 * chrx, line_h, 33 * chrx, 24 * line_h, 0, 1)
        pr_line(g, mo_ofs * chrx, line_h, mo_ofs * chrx, (pr_yw - 1) * line_h, 0, 1)
        fn.Dispose()

    End Sub

    ''' <summary>
    ''' Formats a force value with num_out_70 and prints seven-character zero text when the
    ''' formatter returns an empty string.
    ''' </summary>
    Private Function col_182(ByVal s As Single) As String
        Dim st As String = Nothing
        num_out_70(s, st)
        If st = "" Then
            st = "      0"
        End If
        Return (st)
    End Function

    ''' <summary>
    ''' Formats a check ratio with num_out_22 and wraps it in parentheses so it can follow its value
    ''' on the same row. Empty output becomes 0.00.
    ''' </summary>
    Private Function col_183(ByVal s As Single) As String
        Dim st As String = Nothing
        num_out_22(s, st)
        If st = "" Then
            st = " 0.00"
        End If
        Return "  (" + st + ")"
    End Function

    ''' <summary>
    ''' Formats a dimension or stress with num_out_60 and returns it with no fallback.
    ''' </summary>
    Private Function col_184(ByVal s As Single) As String
        Dim st As String = Nothing
        num_out_60(s, st)
        Return (st)
    End Function

    ''' <summary>
    ''' Pre-increment: adds 1 to the caller's row counter and returns the new value, so pp(rline)
    ''' both moves and prints on the next row.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return k
    End Function

    ''' <summary>
    ''' Loads record n into the caller's arrays and returns 1. It opens and closes file number 1 on
    ''' every call, so no other code may hold that number open at the same time.
    ''' </summary>
    Private Function col_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim k, j As Integer
        Dim ret As Integer
        Dim dd As Short
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Records are 1-based at (n - 1) * datsize + 1; for example n = 3 with datsize 681 starts
        ' at byte 1363. The FileGet calls below continue from wherever title_fil leaves the
        ' position.
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        j = Dn1max
        ' Field order must match the file: datf1 37 down to 28 come first, then 0 to 27, then
        ' datf2 and resf. Together these are 134 Singles of 4 bytes each.
        For k = j To Dn1maxOld + 1 Step -1         '37-->28
            FileGet(1, datf1(k))
        Next k
        For k = 0 To Dn1maxOld
            FileGet(1, datf1(k))
        Next k                          '0-->27

        For j = 0 To 1
            For k = 0 To 7
                FileGet(1, datf2(j, k))
            Next k
        Next j
        For j = 0 To 1
            For k = 0 To Rn
                FileGet(1, resf(j, k))
            Next k
        Next j

        ' Integer fields are stored as 2-byte Shorts and widened on copy. dati1, dati2, opt, ud
        ' and kei_mat total 47 values, or 94 bytes.
        For k = 0 To Sn1max
            FileGet(1, dd)
            dati1(k) = dd
        Next k
        For k = 0 To 5
            FileGet(1, dd)
            dati2(k) = dd
        Next k
        For k = 0 To Optmax
            FileGet(1, dd)
            opt(k) = dd
        Next k
        For k = 0 To 1
            FileGet(1, dd)
            ud(k) = dd
        Next k
        For k = 0 To LOAD_IND
            FileGet(1, dd)
            kei_mat(k) = dd
        Next k
        FileClose(1)
        ret = 1
        Return (ret)
    End Function
    '**************
    Sub col_pdf()
        ' Starts on page 1 at record 1. Each pass resumes at the record number the previous page
        ' returned.
        pr_page_count = 1
        pr_data_count = 1
        Do
            ' No Graphics object is passed here.
            pr_data_count = col_180(Nothing)
            ' A 0 return means every record has been placed, so no further page is added and the
            ' page count is reset to 0.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop

    End Sub
End Class
