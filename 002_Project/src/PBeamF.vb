' Prints reinforced-concrete beam check results as pages, with one block per stored beam record.
' beam_pdf drives the paging by calling beam_180 over and over. Each call reads records from the
' binary work file through beam_ref and hands them to beam_181, which lays out the left-hand text
' and the right-hand comparison table. beam_180 returns the record that should start the next
' page, or 0 when output is done. It also reads the shared page and data counters, which beam_pdf
' advances between calls. ext_def fills the bar material, size and area tables that the printing
' code indexes.
Option Strict Off
Option Explicit On

Public Class PBeamF
    ''' <summary>
    ''' Upper bound of datf, so each record holds 15 Singles. It is also used as an index offset:
    ''' resf(Dn + 9) is resf(23) and resi(Dn) is resi(14).
    ''' </summary>
    Const Dn As Integer = 14
    ''' <summary>
    ''' Upper bound of dati, so each record holds 25 Shorts. beam_181 uses Sn - 1 = 23 as the last
    ''' index of its cell array.
    ''' </summary>
    Const Sn As Integer = 24
    Const Rn As Integer = 59
    ''' <summary>
    ''' Upper bound of resi, so each record holds 20 Shorts. It is also used directly as index 19
    ''' into dati, resf and str.
    ''' </summary>
    Const Rni As Integer = 19

    Const MAX_RESF As Integer = 31
    Const MAX_DISP As Integer = 59

    Const DATA_BYTE_OLD As Integer = 475
    ''' <summary>
    ''' Record length in bytes. beam_ref seeks record n at (n - 1) * datsize + 1, and the numeric
    ''' fields it reads take 424 of these bytes.
    ''' </summary>
    Const DATA_BYTE As Integer = 475

    ''' <summary>
    ''' Sets the default tables and resets the counters. bar_d_c and bar_at are parallel over
    ''' indexes 0 to 10, so one size code picks both a name and an area. bar_m_c holds 4 material
    ''' names, reached through kei_mat.
    ''' </summary>
    Public Sub ext_def()
        bar_m_c(0) = "SD295" '' 主筋の材種
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_d_c(0) = "D10" '' 鉄筋名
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
        bar_at(0) = 0.71 '' 鉄筋の断面積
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
        con_use = 21 '' コンクリート強度
        con_g = 24 '' 参照強度
        con_mat = 0 '' コンクリートの材種
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE
        cur_name = ""
        cur_path = ""
        ' Block width in characters and height in lines, which beam_181 uses to draw its box and
        ' vertical rules.
        pr_xw = 102
        pr_yw = 16
    End Sub

    ''' <summary>
    ''' Prints one page: the header, then records from pr_data_count onward until the page is full.
    ''' It returns the next start record, 1 when page 1's caption leaves no room, or 0 after the
    ''' last record. For example, with pr_yn = 3, pr_xn = 1 and records starting at 1, the third
    ''' block printed (nn = 3) returns 4.
    ''' </summary>
    Public Function beam_180(ByVal g As Graphics) As Integer
        Dim n2, i1, ii, nn, iend As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim onn As Integer
        Dim int1() As Integer
        Dim pf As String
        Dim page As Integer

        Const MAX_BAR_LIST = 10

        Dim resf(MAX_DISP) As Single
        Dim resi(Rni) As Integer

        ' int1 receives the 11 per-size material codes that beam_ref reads.
        ReDim int1(MAX_BAR_LIST)

        page = pr_page_count
        iend = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, page)

        Dim msg_xl As Integer

        ' msg_xl starts at 0 for every page. When pr_xn is not 1, the first time the page fills
        ' only sets it to 1 and printing goes on; the second fill ends the page.
        msg_xl = 0

        n2 = 0

        ' With pr_detail3 set, every record is read first, so the bar list covers the main bar
        ' size dati(16) and stirrup size dati(17) of all records, not only those on this page.
        If pr_detail3 > 0 Then
            Call init_bar_list()
            For ii = 1 To counter
                If beam_ref(datf, dati, resf, resi, pf, int1, ii) > 0 Then
                    Call set_bar_list(0, dati(Dn + 2), int1)
                    Call set_bar_list(0, dati(Dn + 3), int1)
                End If
            Next ii
        End If
        ' Only page 1 carries the caption and the three detail sections. If they fill the page,
        ' returning 1 restarts the records on the next page.
        If page = 1 Then
            Call pr_caption_print(g)
            write_detail(g, 1, "R19")
            write_detail(g, 2, "R19")
            write_detail(g, 3, "R19")
            If pr_query_page() Then

                If pr_xn = 1 Or msg_xl = 1 Then
                    beam_180 = 1 : Exit Function
                Else
                    msg_xl = 1
                End If
            End If
        End If
        ' i1 is the last record to visit: all of them, or with pr_some_data = 1 the
        ' highest-numbered record whose onoff is 1. If none is selected, i1 stays 0 and the loop
        ' does not run.
        If pr_some_data = 0 Then
            i1 = counter
        Else
            i1 = 0
            For ii = 1 To counter
                If onoff(ii) = 1 Then i1 = ii
            Next ii
        End If
        For nn = iend To i1
            onn = 1
            ' A nonzero Integer counts as true here, so with pr_some_data = 1 only records
            ' switched on in onoff are printed.
            If pr_some_data = 1 Then onn = onoff(nn)
            If onn Then
                If beam_ref(datf, dati, resf, resi, pf, int1, nn) > 0 Then
                    ' Records whose resi(14) is 0 are skipped without using a block slot.
                    If resi(Dn) Then

                        ' If page 1's caption has already filled the page, nn is returned
                        ' unprinted so that it starts the next page.
                        If page = 1 And pr_query_page() Then
                            n2 = 0
                            If pr_xn = 1 Or msg_xl = 1 Then
                                beam_180 = nn : Exit Function
                            Else
                                msg_xl = 1
                            End If
                        End If
                        Call beam_181(g, datf, dati, resf, resi, pf, int1)
                        n2 = n2 + 1
                        ' n2 counts blocks since the last break. On reaching pr_yn with records
                        ' left, the following record number is returned.
                        If nn < counter And n2 = pr_yn Then
                            n2 = 0
                            If pr_xn = 1 Or msg_xl = 1 Then
                                beam_180 = nn + 1 : Exit Function
                            Else
                                msg_xl = 1
                            End If
                        End If
                        pr_set_info(msg_xl, n2)
                    End If
                Else
                    ' A record that beam_ref reports as unread ends the output with 0.
                    beam_180 = 0 : Exit Function
                End If
            End If
        Next nn
        beam_180 = 0
    End Function

    ''' <summary>
    ''' Draws one record's block. The left half is filled line by line through jp and pp. The right
    ''' half is a fixed table with labels from column 59 in rows 1 to 14. Each cell holds a value or
    ''' a "value &lt;limit" / "value &gt;limit" comparison, right-aligned to 12 characters.
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
        Dim str(23) As String
        Dim strp1 As String
        Dim strp2 As String
        Dim n As Integer
        Dim fnt1 As New Font(pr_font_name, pr_font_size1)
        Dim fnt2 As New Font("ＭＳ ゴシック", pr_font_size1)

        Dim jp As Single

        pr_scale_x = 1 : pr_scale_y = 1

        Call pr_title_print(g, title, 0)

        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' pp(jp) increments jp before returning it, so the first text line lands on row 1.
        jp = 0
        str(0) = "梁断面: " & float_to_str(datf(0), 0) & " x " & float_to_str(datf(1), 0)
        str(1) = ", 内のり長さ: " & Format(datf(5), "##0.00") & "m"
        ' A value of 0.001 or less is treated as not given, so the end check position is left out.
        If datf(8) > 0.001F Then
            str(2) = ", 端部の検定位置: " & Format(datf(8), "##0.00") & "m"
        Else
            str(2) = ""
        End If
        Call pr_print1(g, fnt1, pp(jp), 2, str(0) & str(1) & str(2))

        strp2 = bar_d_c(dati(16))

        ' For n = 0 (end) and n = 1 (center), dati(6n) to dati(6n+5) fill str(3n) to str(3n+2)
        ' with top bars, bottom bars and stirrups. A count after a slash appears only when
        ' positive. For example, dati(0) = 4, dati(1) = 2 and main bar D25 give "4/2-D25".
        For n = 0 To 1
            str(3 * n) = CStr(dati(6 * n)) : If dati(6 * n + 1) > 0 Then str(3 * n) = str(3 * n) & "/" & CStr(dati(6 * n + 1))
            str(3 * n) = str(3 * n) & "-" & strp2
            str(3 * n + 1) = CStr(dati(6 * n + 2)) : If dati(6 * n + 3) > 0 Then str(3 * n + 1) = str(3 * n + 1) & "/" & CStr(dati(6 * n + 3))
            str(3 * n + 1) = str(3 * n + 1) & "-" & strp2
            str(3 * n + 2) = CStr(dati(6 * n + 4))
            ' Stirrup size codes above 10 lie past bar_d_c's 11 entries, so hi_bar_name is printed
            ' instead.
            If dati(17) > 10 Then
                str(3 * n + 2) = str(3 * n + 2) & "-" & hi_bar_name & "@" & CStr(dati(6 * n + 5)) '高強度筋
            Else
                str(3 * n + 2) = str(3 * n + 2) & "-" & bar_d_c(dati(17)) & "@" & CStr(dati(6 * n + 5))
            End If
        Next n

        ' Pads the shorter of each end/center pair so the two reinforcement lines below have equal
        ' lengths.
        Call beam_182(str(0), str(3))
        Call beam_182(str(1), str(4))
        Call pr_print1(g, fnt1, pp(jp), 2, "端部配筋  上端 " & str(0) & ", 下端 " & str(1) & ", ST. " & str(2))
        Call pr_print1(g, fnt1, pp(jp), 2, "中央配筋  上端 " & str(3) & ", 下端 " & str(4) & ", ST. " & str(5))

        ' dati(15) picks the Fc or Lc prefix. datf(10) was filled by beam_ref from the second
        ' leading Single.
        If dati(15) = 0 Then
            str(0) = "Fc"
        Else
            str(0) = "Lc"
        End If
        str(0) = str(0) & float_to_str(datf(10), 0)

        ' kei_mat maps a bar size code to an index into bar_m_c, so each bar's material follows
        ' its size.
        str(1) = bar_m_c(kei_mat(dati(16))) & "(主筋)" '' 通筋
        If dati(17) > 10 Then
            str(2) = "高強度筋"
        Else
            str(2) = bar_m_c(kei_mat(dati(17)))
        End If
        str(2) = str(2) & "(ST.)"

        str(0) = "コンクリート " & str(0) & ", 鉄筋 " & str(1) & ", " & str(2)
        Call pr_print1(g, fnt1, pp(jp), 2, str(0))

        str(0) = "端部のカットオフ筋の長さ " & CStr(CInt(resf(8)))
        If dati(13) = 0 Then
            str(0) = str(0) & " (直接入力による)"
        Else
            str(0) = str(0) & " (L/4+15d による)"
        End If
        Call pr_print1(g, fnt1, pp(jp), 2, str(0))

        str(0) = "梁の有効せい " & CStr(CInt(resf(1))) & "(一段筋)"
        ' resi(1) = -1 means there is no second layer, so its effective depth and its fb are left
        ' out.
        If resi(1) <> -1 Then str(0) = str(0) & ", " & CStr(CInt(resf(2))) & "(二段筋)"
        str(0) = str(0) & ", " & CStr(CInt(resf(3))) & "(全断面)"
        Call pr_print1(g, fnt1, pp(jp), 2, str(0))

        ' dati(18) = 1 turns on this section and table rows 2 to 7. dati(19) does the same for the
        ' safety section and rows 9 to 14.
        If dati(18) = 1 Then
            Call pr_print1(g, fnt2, pp(jp), 2, "損傷制御の検討")
            str(0) = "存在応力  端部 ML = " & float_to_str(datf(2), 0)
            str(0) = str(0) & ", ME = " & float_to_str(datf(4), 0)
            str(0) = str(0) & ", 中央 ML = " & float_to_str(datf(3), 0)
            Call pr_print1(g, fnt1, pp(jp), 2, str(0))

            ' Only values above 0.1 are printed, so 0 means there is no such position.
            If resf(Dn) > 0.1 Then
                str(0) = "カットオフ筋が不要になる位置 " & CStr(CInt(resf(Dn)))
                Call pr_print1(g, fnt1, pp(jp), 2, str(0))
            End If
            str(0) = "fa = " & Format(resf(22), "##0.00")
            ' resf(23) holds 0.8fa, the limit that every damage-control bond stress in the table
            ' is compared with.
            str(0) = str(0) & " → 0.8fa = " & Format(resf(Dn + 9), "##0.00")
            Call pr_print1(g, fnt1, pp(jp), 2, str(0))
        Else
            Call pr_print1(g, fnt2, pp(jp), 2, "損傷制御の検討: 行わない")
        End If

        If dati(Rni) = 1 Then
            Call pr_print1(g, fnt2, pp(jp), 2, "安全性の確保の検討")
            str(0) = "My = " & CStr(CInt(resf(43))) & "(上引張時)"
            str(0) = str(0) & ", " & CStr(CInt(resf(44))) & "(下引張時)"
            str(0) = str(0) & " 割増係数 " & Format(datf(11), "##0.00")
            Call pr_print1(g, fnt1, pp(jp), 2, str(0))

            If resf(46) > 0.1 Then
                str(0) = "カットオフ筋が不要になる位置 " & CStr(CInt(resf(46)))
                Call pr_print1(g, fnt1, pp(jp), 2, str(0))
            End If

            str(0) = "fb = " & Format(resf(37), "##0.00") & "(一段筋)"
            If resi(1) <> -1 Then str(0) = str(0) & ", " & Format(resf(38), "##0.00") & "(二段筋)"
            Call pr_print1(g, fnt1, pp(jp), 2, str(0))
        Else
            Call pr_print1(g, fnt2, pp(jp), 2, "安全性の確保の検討: 行わない")
        End If

        ' Fixed table labels. The row comes first, then the column in characters, in line with the
        ' values printed at 74 and 88.
        Call pr_print1(g, fnt2, 1, 59, "損傷制御")

        Call pr_print2(g, fnt1, 1, 75, "端部一段筋", 89, "端部二段筋")

        Call pr_print2(g, fnt1, 2, 59, "カット", 67, "σt")
        Call pr_print2(g, fnt1, 3, 59, "オフ筋", 67, "τa2")
        Call pr_print1(g, fnt1, 4, 67, "必要ld")
        Call pr_print2(g, fnt1, 5, 59, "通し筋", 67, "σt")
        Call pr_print1(g, fnt1, 6, 68, "ld")
        Call pr_print1(g, fnt1, 7, 67, "τa2")

        Call pr_print1(g, fnt2, 8, 59, "安全性の確保")

        Call pr_print2(g, fnt1, 8, 75, "端部一段筋", 89, "端部二段筋")
        Call pr_print1(g, fnt1, 9, 68, "C, W")
        Call pr_print1(g, fnt1, 10, 68, "K")
        Call pr_print2(g, fnt1, 11, 59, "カット", 67, "τy")
        Call pr_print2(g, fnt1, 12, 59, "オフ筋", 67, "必要ld")
        Call pr_print2(g, fnt1, 13, 59, "通し筋", 68, "ld")
        Call pr_print1(g, fnt1, 14, 67, "τy")

        ' All 24 cells are cleared first, so the cells of absent layers print as 12 blanks after
        ' padding.
        For n = 0 To Sn - 1
            str(n) = ""
        Next n

        If dati(18) = 1 Then
            If resi(0) = 1 Then
                Call num_out_00(resf(9), str(0)) '' tf
                Call num_out_22(resf(11), strp1) '' taf
                Call num_out_22(resf(Dn + 9), strp2)
                ' Only a strictly smaller value prints "<"; equal values print ">".
                If resf(11) < resf(Dn + 9) Then
                    str(1) = strp1 & " <" & strp2
                Else
                    str(1) = strp1 & " >" & strp2
                End If
                Call num_out_00(resf(15), strp1) '' wfa(1)
                Call num_out_00(resf(8), strp2) '' ar
                If resf(15) < resf(8) Then
                    str(2) = strp1 & " < " & strp2
                Else
                    str(2) = strp1 & " > " & strp2
                End If

            End If
            Call num_out_00(resf(17), str(3)) '' tm
            Call num_out_00(resf(16), str(4)) '' wfa(2)
            Call num_out_22(resf(18), strp1) '' tam
            Call num_out_22(resf(Dn + 9), strp2)
            If resf(18) < resf(Dn + 9) Then
                str(5) = strp1 & " <" & strp2
            Else
                str(5) = strp1 & " >" & strp2
            End If

            ' resi(1) = 1 fills column 88 rows 2 to 4. The resi(2) results below fill column 88
            ' rows 5 to 7.
            If resi(1) = 1 Then '' 二段筋があるとき
                Call num_out_00(resf(10), str(6)) '' tf1
                Call num_out_22(resf(12), strp1) '' tafu
                Call num_out_22(resf(Dn + 9), strp2)
                If resf(12) < resf(Dn + 9) Then
                    str(7) = strp1 & " <" & strp2
                Else
                    str(7) = strp1 & " >" & strp2
                End If
                Call num_out_00(resf(15), strp1) '' wfa(1)
                Call num_out_00(resf(8), strp2) '' ar
                If resf(15) < resf(8) Then
                    str(8) = strp1 & " < " & strp2
                Else
                    str(8) = strp1 & " > " & strp2
                End If
            End If
            If resi(2) = 1 Then '' 三段筋があるとき
                Call num_out_00(resf(20), str(9)) '' tf2
                Call num_out_00(resf(Rni), str(10)) '' wfa(3)
                Call num_out_22(resf(21), strp1) '' tad
                Call num_out_22(resf(Dn + 9), strp2)
                If resf(21) < resf(Dn + 9) Then
                    str(11) = strp1 & " <" & strp2
                Else
                    str(11) = strp1 & " >" & strp2
                End If
            End If
            Call num_out_00(resf(Dn), str(12)) '' tm2

            ' Right-aligns cells 0 to 11 to 12 characters. str(0) to str(5) go to column 74 and
            ' str(6) to str(11) to column 88, rows 2 to 7.
            For n = 0 To 11
                Call beam_184(12, str(n))
            Next n

            Call pr_print2(g, fnt1, 2, 74, str(0), 88, str(6))
            Call pr_print2(g, fnt1, 3, 74, str(1), 88, str(7))
            Call pr_print2(g, fnt1, 4, 74, str(2), 88, str(8))
            Call pr_print2(g, fnt1, 5, 74, str(3), 88, str(9))
            Call pr_print2(g, fnt1, 6, 74, str(4), 88, str(10))
            Call pr_print2(g, fnt1, 7, 74, str(5), 88, str(11))

        End If

        ' Here str(Dn) and str(Rni) are cells 14 and 19, mixed with literal cells. Cells 12-17 fill
        ' the end first-layer column at rows 9-14, and cells 18-23 fill the second-layer column.
        If dati(Rni) = 1 Then
            ' The two values of each pair are joined with ", ", and the second has its padding
            ' trimmed.
            Call num_out_31(resf(31), strp1) '' a
            Call num_out_31(resf(32), strp2) '' b
            str(12) = strp1 & ", " & Trim(strp2)
            str(13) = Format(resf(33), "##0.00")

            If resi(1) <> -1 Then
                Call num_out_31(resf(34), strp1) '' a(2)
                Call num_out_31(resf(35), strp2) '' b(2)
                str(18) = strp1 & ", " & Trim(strp2)
                str(Rni) = Format(resf(36), "##0.00")
            End If
            If resi(0) = 1 Then
                Call num_out_22(resf(39), strp1) '' taf
                Call num_out_22(resf(41), strp2) '' fb
                If resf(39) < resf(41) Then
                    str(Dn) = strp1 & " <" & strp2
                Else
                    str(Dn) = strp1 & " >" & strp2
                End If

                Call num_out_00(resf(47), strp1) '' wfa(1)
                Call num_out_00(resf(8), strp2) '' ar
                If resf(47) < resf(8) Then
                    str(15) = strp1 & " < " & strp2
                Else
                    str(15) = strp1 & " > " & strp2
                End If
            End If


            Call num_out_00(resf(48), str(16))
            Call num_out_22(resf(49), strp1) '' tam
            Call num_out_22(resf(41), strp2) '' fb
            If resf(49) < resf(41) Then
                str(17) = strp1 & " <" & strp2
            Else
                str(17) = strp1 & " >" & strp2
            End If
            If resi(1) = 1 Then
                Call num_out_22(resf(40), strp1) '' ta2
                Call num_out_22(resf(42), strp2) '' fb2
                If resf(40) < resf(42) Then
                    str(20) = strp1 & " <" & strp2
                Else
                    str(20) = strp1 & " >" & strp2
                End If

                Call num_out_00(resf(47), strp1) '' wfa(1)
                Call num_out_00(resf(8), strp2) '' ar
                If resf(47) < resf(8) Then
                    str(21) = strp1 & " < " & strp2
                Else
                    str(21) = strp1 & " > " & strp2
                End If
            End If

            If resi(2) = 1 Then
                Call num_out_00(resf(50), str(22))
                Call num_out_22(resf(51), strp1) '' taf
                Call num_out_22(resf(42), strp2) '' fb
                If resf(51) < resf(42) Then
                    str(23) = strp1 & " <" & strp2
                Else
                    str(23) = strp1 & " >" & strp2
                End If
            End If

            ' Cells 12 to 23 get the same 12-character alignment before printing.
            For n = 12 To Sn - 1
                Call beam_184(12, str(n))
            Next

            Call pr_print2(g, fnt1, 9, 74, str(12), 88, str(18))
            Call pr_print2(g, fnt1, 10, 74, str(13), 88, str(Rni))
            Call pr_print2(g, fnt1, 11, 74, str(Dn), 88, str(20))
            Call pr_print2(g, fnt1, 12, 74, str(15), 88, str(21))
            Call pr_print2(g, fnt1, 13, 74, str(16), 88, str(22))
            Call pr_print2(g, fnt1, 14, 74, str(17), 88, str(23))
        End If

        ' Rules at 58, 74 and 88 characters frame the labels printed from column 59 and the values
        ' printed from 74 and 88. The inner two rules leave a gap between 8 and 9 line heights.
        Call pr_line(g, 58 * chrx, line_h, 58 * chrx, (pr_yw - 1) * line_h, 0, 1)

        Call pr_line(g, 74 * chrx, line_h, 74 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 74 * chrx, 9 * line_h, 74 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 88 * chrx, line_h, 88 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 88 * chrx, 9 * line_h, 88 * chrx, (pr_yw - 1) * line_h, 0, 1)

        ' Horizontal rules at 2, 5, 8, 9, 11 and 13 line heights group the table rows. They start
        ' at column 58 so they cross only the table.
        Call pr_line(g, 58 * chrx, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, (8 + 1) * line_h, pr_xw * chrx, (8 + 1) * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, (10 + 1) * line_h, pr_xw * chrx, (10 + 1) * line_h, 0, 1)
        Call pr_line(g, 58 * chrx, (12 + 1) * line_h, pr_xw * chrx, (12 + 1) * line_h, 0, 1)
        ' The fonts are created for each block and released here.
        fnt1.Dispose()
        fnt2.Dispose()
    End Sub

    ''' <summary>
    ''' Left-pads whichever string is shorter until both are the same length; equal lengths are left
    ''' alone. For example, "4-D25" and "4/2-D25" become "  4-D25" and "4/2-D25".
    ''' </summary>
    Private Sub beam_182(ByRef str1 As String, ByRef str2 As String)
        Dim n, n1, n2 As Integer

        ' str1の文字数を求める.
        n1 = Len(str1)
        ' str2の文字数を求める.
        n2 = Len(str2)
        If n1 <> n2 Then
            If n1 > n2 Then
                For n = 1 To n1 - n2
                    str2 = " " & str2
                Next n
            Else
                For n = 1 To n2 - n1
                    str1 = " " & str1
                Next n
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left-pads only str2 up to str1's length. str1 is never changed, and a longer str2 stays as
    ''' it is.
    ''' </summary>
    Private Sub beam_183(ByRef str1 As String, ByRef str2 As String)
        Dim n, n1, n2 As Integer

        ' str1の文字数を求める.
        n1 = Len(str1)
        ' str2の文字数を求める.
        n2 = Len(str2)
        If n1 > n2 Then
            For n = 1 To n1 - n2
                str2 = " " & str2
            Next n
        End If
    End Sub

    ''' <summary>
    ''' Right-aligns str2 in a field of n1 characters with leading spaces. A string of n1 or more
    ''' characters is unchanged; for example, "3.50" with n1 = 12 gains 8 spaces.
    ''' </summary>
    Private Sub beam_184(ByVal n1 As Integer, ByRef str2 As String)
        Dim n, n2 As Integer

        ' str2の文字数を求める.
        n2 = Len(str2)

        If n1 > n2 Then
            For n = 1 To n1 - n2
                str2 = " " & str2
            Next n
        End If
    End Sub

    ''' <summary>
    ''' Increments s in place and returns the new value, so one call both advances the line counter
    ''' and gives the row.
    ''' </summary>
    Private Function pp(ByRef s As Single) As Single
        s = s + 1.0
        Return s
    End Function

    ''' <summary>
    ''' Reads record n (counting from 1) from FilWrk into the caller's arrays in place. Field order:
    ''' title, two Singles, datf(0..14), two Shorts, dati(0..24), resf(0..59), resi(0..19) and 11
    ''' material codes. Each Short is widened to Integer. It returns 1 once the read is done.
    ''' </summary>
    Private Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim x As Short
        Dim v1 As Single
        Dim v2 As Single

        ' File number 1 is opened here and closed at the end, so no other file may hold number 1
        ' during the call.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' The record starts at byte (n - 1) * datsize + 1; with datsize 475, record 3 starts at
        ' byte 951. The FileGet calls go on from wherever title_fil stops.
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        FileGet(1, v1)
        FileGet(1, v2)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i

        Dim k1, k2 As Short

        FileGet(1, k2)
        FileGet(1, k1)
        For i = 0 To Sn
            FileGet(1, x)
            dati(i) = x
        Next i

        ' The two leading Singles and two Shorts overwrite datf(9), datf(10), dati(17) and
        ' dati(16), replacing what the array reads put there.
        datf(9) = v1
        datf(10) = v2 'Fc
        dati(17) = k2
        dati(16) = k1
        For i = 0 To MAX_DISP
            FileGet(1, resf(i))
        Next i
        For i = 0 To Rni
            FileGet(1, x)
            resi(i) = x
        Next i
        For i = 0 To 10
            FileGet(1, x)
            kei_mat(i) = x
        Next i
        FileClose(1)
        beam_ref = 1
    End Function

    ''' <summary>
    ''' Starts at page 1 and record 1, then calls beam_180 with no Graphics until it returns 0.
    ''' After each page that leaves records over, it advances both page counters and opens a new PDF
    ''' page. pr_page_count is reset to 0 at the end.
    ''' </summary>
    Public Sub beam_pdf()
        '-----[ 初期設定 ]-----
        pr_page_count = 1 : pr_data_count = 1

        '-----[ 印刷指定 ]-----
        Do
            pr_data_count = beam_180(Nothing)
            If pr_data_count = 0 Then Exit Do
            pr_page_count = pr_page_count + 1
            pr_global_page += 1
            _c1pdf.NewPage()
        Loop
        pr_page_count = 0
    End Sub

End Class
