' Prints a shear wall check report, one wall record per framed block. ext_def fills the bar name,
' grade and area tables and resets the job counters. swall_pdf calls swall_180 once per page.
' swall_180 reads records with swall_ref, draws each one with swall_181, and returns the record to
' resume from, or 0 when every record has been printed. The resume point passes between calls
' through pr_page_count and pr_data_count, and counter, onoff, datsize and the tables must be set
' before printing starts.
Option Strict Off
Option Explicit On
Public Class PSwall

    ''' <summary>
    ''' Dn, MaxDati and Rn are the last indices, not element counts. The swall_ref loops read Dn+1 =
    ''' 30 Singles, MaxDati+1 = 55 Shorts and Rn+1 = 70 Singles, so each caller's arrays must reach
    ''' these bounds.
    ''' </summary>
    Public Const Dn As Integer = 29 'データ個数
    Public Const Rn As Integer = 69 '結果個数
    Public Const MaxDati As Integer = 54 '整数値の最大配列インデックス
    ''' <summary>
    ''' Record strides in bytes. ext_def copies them to datsize and datsize_old, and swall_ref uses
    ''' datsize to find where record n starts.
    ''' </summary>
    Const DATA_BYTE_OLD As Integer = 245
    Const DATA_BYTE As Integer = 583

    ''' <summary>
    ''' Sets the default tables that swall_181 looks up by index, and clears the file counters and
    ''' current file name so a new job starts empty.
    ''' </summary>
    Public Sub ext_def()

        'ＳＷ規定値の設定
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        ' bar_d_c is indexed by the diameter codes stored in dati. Code 0 is D10 and code 10 is
        ' D41; a code above 10 is printed as hi_bar_name instead.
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
        ' bar_at runs parallel to bar_d_c, with one value per diameter index 0 to 10.
        bar_at(0) = 0.71 : bar_at(1) = 1.27 : bar_at(2) = 1.99 : bar_at(3) = 2.87 : bar_at(4) = 3.87
        bar_at(5) = 5.07 : bar_at(6) = 6.42 : bar_at(7) = 7.94 : bar_at(8) = 9.57 : bar_at(9) = 11.4
        bar_at(10) = 13.4
        ' Wall bar labels, indexed by dati(0) for horizontal bars and dati(19) for vertical bars.
        ' The leading spaces pad each label to six characters, and swall_181 trims them before
        ' printing.
        kei(0) = "   D10" : kei(1) = "D10D13" : kei(2) = "   D13" : kei(3) = "D13D16" : kei(4) = "   D16" : kei(5) = "D16D19" : kei(6) = "   D19" : kei(7) = "   D22" : kei(8) = "   D25"
        con_use = 21 : con_g = 24 : con_mat = 0

        counter = 0 : current = 0 : mode = 0 : t_count = 0
        datsize = DATA_BYTE : datsize_old = DATA_BYTE_OLD : cur_name = "" : cur_path = ""

        ' Used by swall_181 as the frame size. The frame is pr_xw character widths wide and pr_yw
        ' - 1 lines high.
        pr_xw = 94 : pr_yw = 18

    End Sub

    ''' <summary>
    ''' Prints one page starting at record pr_data_count and returns where the next page should
    ''' start. Example: with two records per page and pr_xn = 1, a call starting at record 1 returns
    ''' 3. It returns 0 once the last selected record has been printed.
    ''' </summary>
    Public Function swall_180(ByVal g As Graphics) As Integer
        ' Sized to the bounds read by swall_ref. datf and resf are both Single, because a VB.NET
        ' declaration list shares its As type.
        Dim datf(29), resf(69) As Single
        Dim dati(54), xcounter, ncounter, kei_mat(10), i, jj, lngCounter As Integer
        Dim pr_flag, pr_cury As Integer
        Dim title As String

        ' ncounter is the page number and xcounter is the first record to print on this page.
        ncounter = pr_page_count
        xcounter = pr_data_count

        cur_x = origin_x : cur_y = origin_y

        pr_page(g, ncounter)

        '開口リストの作成
        If pr_detail3 > 0 Then
            init_bar_list()
            For jj = 1 To counter
                If swall_ref(datf, dati, resf, title, kei_mat, jj) > 0 Then
                    '開口集計用ﾃﾞｰﾀセット
                    Call set_bar_list(1, dati(0), kei_mat) '横筋
                    ' Horizontal wall bars are always added, but vertical bars only when dati(18)
                    ' is 0. Wall bar codes go in with first argument 1, and hoop and opening bar
                    ' codes with 0.
                    If dati(18) = 0 Then Call set_bar_list(1, dati(19), kei_mat) '縦筋
                    Call set_bar_list(0, dati(9), kei_mat) 'HOOP
                    Call set_bar_list(0, dati(12), kei_mat) 'HOOP
                    ' Opening bars are counted under the same condition (dati(21) > 0 and dati(24)
                    ' > 0) that makes swall_181 draw its opening panel.
                    If dati(21) > 0 And dati(24) > 0 Then
                        Call set_bar_list(0, dati(3), kei_mat) : Call set_bar_list(0, dati(5), kei_mat) : Call set_bar_list(0, dati(7), kei_mat)
                        If dati(27) > 0 Then Call set_bar_list(0, dati(38), kei_mat)
                        If dati(30) > 0 Then Call set_bar_list(0, dati(40), kei_mat)
                        If dati(33) > 0 Then Call set_bar_list(0, dati(42), kei_mat)
                        If dati(36) > 0 Then Call set_bar_list(0, dati(44), kei_mat)
                    End If
                End If
            Next
        End If

        ' The caption and the three detail sections appear on page 1 only. If they fill the page,
        ' returning 1 makes the next page start again at record 1.
        If ncounter = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "R08")
            write_detail(g, 2, "R08")
            write_detail(g, 3, "R08")
            If pr_query_page() = True Then
                If pr_xn = 1 Or pr_flag = 1 Then Return 1
                pr_flag = 1
            End If
        End If

        ' Finds the last record to visit. When only selected records print, it is the highest
        ' index with onoff = 1. Example: counter = 4 with onoff 1,0,1,0 gives 3.
        If pr_some_data = 0 Then
            lngCounter = counter
        Else
            lngCounter = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    lngCounter = i
                End If
            Next
        End If

        For jj = xcounter To lngCounter
            i = 1
            ' i is reused here as the selection flag for record jj. Unselected records are skipped
            ' without drawing anything.
            If pr_some_data = 1 Then i = onoff(jj)
            If i = 0 Then GoTo jump100
            If swall_ref(datf, dati, resf, title, kei_mat, jj) > 0 Then
                ' Records whose dati(50) is 0 are skipped, and pr_set_info is not called for them.
                If dati(50) = 0 Then GoTo jump100
                If ncounter = 1 And pr_query_page() = True Then
                    pr_cury = 0
                    If pr_xn = 1 Or pr_flag = 1 Then Return jj
                    pr_flag = 1
                End If

                swall_181(g, datf, dati, resf, title, kei_mat)
                pr_cury = pr_cury + 1
                ' The row check is skipped for the last record, so no resume index is returned
                ' once nothing remains. On reaching pr_yn rows with pr_xn other than 1, the first
                ' fill only sets pr_flag and continues. The second fill, or the first when pr_xn =
                ' 1, returns jj + 1.
                If jj < counter Then
                    If pr_cury = pr_yn Then
                        pr_cury = 0
                        If pr_xn = 1 Or pr_flag = 1 Then Return jj + 1
                        pr_flag = 1
                    End If
                End If

                pr_set_info(pr_flag, pr_cury)

jump100:
            Else
                Return 0
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Draws one record inside a framed box. The left half holds the wall data and the shear check,
    ''' with rows counted from the top of the box. The right half, from column 64, holds the opening
    ''' reinforcement checks and is drawn only when the wall has an opening.
    ''' </summary>
    Private Sub swall_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)

        Dim message(5) As String, f2 As Font
        Dim i, j As Integer, str As String
        Dim dkiri As Single, dy As Single, dykei As Single, li_k As Single

        f2 = New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1 : pr_scale_y = 1

        pr_title_print(g, title, 0)

        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        dkiri = 2
        message(0) = "スパン長 " & Format(datf(1), "##0.00") & "m"
        message(1) = ", 階高 " & Format(datf(2), "##0.00") & "m"
        message(2) = ", そで壁長(左) " & Format(datf(13), "##0.00")
        message(2) = message(2) & " (右) " & Format(datf(14), "##0.00") & "m"
        pr_print1(g, f2, 1, dkiri, message(0) & message(1) & message(2))

        message(0) = "壁厚 " & float_to_str(datf(0), 0)
        ' dati(48) chooses the prefix for both wall bar lines: "2-" when it is 0, otherwise "1-".
        If dati(48) = 0 Then
            str = "2-"
        Else
            str = "1-"
        End If
        message(1) = ", 横筋 " & str & Trim(kei(dati(0))) & "@" & Format(dati(1), "###")
        message(1) = message(1) & ", 縦筋 " & str & Trim(kei(dati(19))) & "@" & Format(dati(20), "###")
        pr_print1(g, f2, 2, dkiri, message(0) & message(1))

        dy = 3
        ' Pass 0 is the left column and pass 1 the right. Example for pass 1: B and D come from
        ' datf(8) and datf(9), and the hoop count, diameter code and pitch come from dati(11),
        ' dati(12) and dati(13).
        For i = 0 To 1
            message(i) = float_to_int_to_str(datf(6 + i * 2))
            message(i) = message(i) & " x " & float_to_int_to_str(datf(7 + i * 2))
            If dati(9 + i * 3) > 10 Then
                str = hi_bar_name
            Else
                str = bar_d_c(dati(9 + i * 3))
            End If
            message(i + 2) = Format(dati(8 + i * 3), "##") & "-" & str & "@" & Format(dati(10 + i * 3), "###")
        Next
        pr_print2(g, f2, dy, dkiri, "柱断面", dkiri + 7, "左 B x D = " & message(0) & ", HOOP " & message(2))
        pr_print1(g, f2, (dy + 1), dkiri + 7, "右 B x D = " & message(1) & ", HOOP " & message(3))

        If dati(15) = 0 Then
            str = "Fc"
        Else
            str = "Lc"
        End If
        ' The 0.001 offset stops a Single such as 23.9999 from truncating to 23 before the value
        ' is printed as an integer.
        str = str & Format(Int(datf(12) + 0.001F), "####")
        message(0) = "使用コンクリート " & str
        ' The hoop grade comes from the smaller of the two column hoop codes. Example: codes 2 and
        ' 4 give bar_m_c(kei_mat(2)); a code above 10 prints the high-strength label instead.
        i = dati(9)
        If i > dati(12) Then i = dati(12)
        If i > 10 Then
            str = "高強度"
        Else
            str = bar_m_c(kei_mat(i))
        End If
        message(1) = ", 使用鉄筋 " & str & "(HOOP)"
        ' The wall bar grade uses the smaller wall bar label index, converted by get_kei_num
        ' before kei_mat is looked up.
        i = dati(0)
        If i > dati(19) Then i = dati(19)
        i = get_kei_num(i)
        message(2) = " " & bar_m_c(kei_mat(i)) & "(壁筋)"
        pr_print1(g, f2, (dy + 2), dkiri, message(0) & message(1) & message(2))

        If dati(21) = 0 Then
            pr_print1(g, f2, (dy + 3), dkiri, "開口なし")
        Else
            message(0) = "開口部の投影長さ lop = " & Format(datf(4), "##0.00") & "m"
            message(1) = ", 投影高さ hop = " & Format(datf(5), "##0.00") & "m"
            pr_print1(g, f2, (dy + 3), dkiri, message(0) & message(1))
        End If

        message(0) = "壁の長さ l = " & Format(Int(resf(0) + 0.001F), "#####")
        message(1) = ", 壁板の有効長さ le = " & Format(Int(resf(9) + resf(10) + resf(11) + 0.001F), "#####")
        pr_print1(g, f2, (dy + 5), dkiri, message(0) & message(1))

        ' The ratios are stored as fractions. Example: 0.0025 prints as "0.250%".
        message(0) = "壁の鉄筋比 (横筋) " & Format(100.0 * resf(7), "##0.000") & "%"
        message(1) = " (縦筋) " & Format(100.0 * resf(27), "##0.000") & "%"
        message(2) = " → ps = " & Format(100.0 * resf(8), "##0.000") & "%"
        pr_print1(g, f2, (dy + 6), dkiri, message(0) & message(1) & message(2))

        message(0) = "Q1 = " & Format(resf(1), "#####0") & "kN"
        pr_print1(g, f2, (dy + 7), dkiri, message(0))

        message(0) = "Q2 = ΣQw + ΣQc = " & Format(resf(16), "#####0")
        message(0) = message(0) & " + " & Format(resf(15), "#####0") & " = "
        message(0) = message(0) & Format(resf(16) + resf(15), "#####0") & "kN"
        pr_print1(g, f2, (dy + 8), dkiri, message(0))

        ' dati(16) selects the QA caption: 0 means the larger of Q1 and Q2, 1 means Q1, and
        ' anything else means Q2.
        message(0) = "QA = " & Format(resf(18), "#####0") & "kN "
        If dati(16) = 0 Then
            message(1) = "( Q1とQ2の大きい方の値を採用する )"
        ElseIf dati(16) = 1 Then
            message(1) = "( Q1の値を採用する )"
        Else
            message(1) = "( Q2の値を採用する )"
        End If
        pr_print1(g, f2, (dy + 9), dkiri, message(0) & message(1))

        message(0) = "開口低減率 r1 = " & Format(resf(19), "#0.00")
        message(0) = message(0) & ", r2 = " & Format(resf(20), "#0.00")
        message(0) = message(0) & ", r3 = " & Format(resf(21), "#0.00")
        message(0) = message(0) & " → r = " & Format(resf(22), "#0.00")
        pr_print1(g, f2, (dy + 10), dkiri, message(0))

        ' The r3 notes take zero, one or two rows starting at row 14. The final comparison line
        ' therefore lands on row 14 with no opening, 15 when dati(17) = 0, and 16 otherwise.
        dykei = 14
        If dati(21) > 0 Then
            If dati(17) = 0 Then
                pr_print1(g, f2, (dykei), dkiri, "( r3の値は考慮しない )")
                dykei = dykei + 1
            ElseIf dati(22) = 1 Then
                pr_print1(g, f2, (dykei), dkiri, "( r3の適用：ピロティの直上階・中間階の単層壁とする")
                dykei = dykei + 1
                message(0) = "  Σho = " & Format(datf(15), "#0.00") & "m"
                message(0) = message(0) & ", Σh = " & Format(datf(16), "#0.00") & "m )"
                pr_print1(g, f2, (dykei), dkiri, message(0))
                dykei = dykei + 1
            Else
                pr_print1(g, f2, (dykei), dkiri, "( r3の適用：ピロティの直上階・中間階の単層壁ではない")
                dykei = dykei + 1
                If dati(23) = 1 Then
                    message(0) = "  Σho = " & Format(datf(15), "#0.00") & "m"
                    message(0) = message(0) & ", Σh = " & Format(datf(16), "#0.00") & "m"
                    message(0) = message(0) & ", λ = " & Format(resf(24), "#0.00") & "：直接入力 )"
                Else
                    message(0) = "  Σho = " & Format(datf(15), "#0.00") & "m"
                    message(0) = message(0) & ", Σh = " & Format(datf(16), "#0.00") & "m"
                    message(0) = message(0) & ", lo = " & Format(datf(24), "#0.00") & "m"
                    message(0) = message(0) & ", λ = " & Format(resf(24), "#0.00") & " )"
                End If
                pr_print1(g, f2, (dykei), dkiri, message(0))
                dykei = dykei + 1
            End If
        End If

        message(0) = "→ r･QA = " & Format(resf(25), "#####0")
        ' The sign is " > " only when r·QA is strictly greater than Qd, so equal values print " <
        ' ".
        If resf(25) > resf(26) Then
            message(0) = message(0) & " > Qd = "
        Else
            message(0) = message(0) & " < Qd = "
        End If
        message(1) = Format(datf(11), "#0.00") & " × " & float_to_str(datf(10), 0)
        message(1) = message(1) & " = " & Format(resf(26), "######0") & "kN "
        pr_print1(g, f2, dykei, dkiri, message(0) & message(1))

        ' The font is released before the early exit, because the opening panel is the only
        ' remaining use for it.
        If dati(21) = 0 Or dati(24) = 0 Then f2.Dispose() : Exit Sub

        dkiri = 64

        pr_line(g, (dkiri - 1) * chrx, line_h, (dkiri - 1) * chrx, 17 * line_h, 0, 1)

        pr_line(g, (dkiri - 1) * chrx, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        For i = 0 To 4
            pr_line(g, (dkiri - 1) * chrx, (4 + i) * line_h, pr_xw * chrx, (4 + i) * line_h, 0, 1)
        Next

        ' These dividers at columns 70, 78 and 86 separate the three cells, which are printed one
        ' column to their right.
        pr_line(g, ((dkiri + 6)) * chrx, 2 * line_h, ((dkiri + 6)) * chrx, 8 * line_h, 0, 1)
        pr_line(g, ((dkiri + 14)) * chrx, 2 * line_h, ((dkiri + 14)) * chrx, 8 * line_h, 0, 1)
        pr_line(g, ((dkiri + 22)) * chrx, 2 * line_h, ((dkiri + 22)) * chrx, 8 * line_h, 0, 1)

        pr_print1(g, f2, 1, dkiri, "開口周囲の有効な鉄筋")
        pr_print1(g, f2, 2, dkiri, "      開口    壁筋の  柱梁の")
        pr_print1(g, f2, 3, dkiri, "      補強筋  範囲    主筋")
        pr_print1(g, f2, 4, dkiri, "左側")
        pr_print1(g, f2, 5, dkiri, "右側")
        pr_print1(g, f2, 6, dkiri, "上側")
        pr_print1(g, f2, 7, dkiri, "下側")

        ' Each pass resets cell j and then reapplies all three conditions, so every cell ends as
        ' its bar text when its flag is set and "  -" otherwise. The wall bar range also needs its
        ' width to exceed 0.1.
        For j = 0 To 2
            message(j) = "  -"
            If dati(25) > 0 Then
                ' The left and right rows use the count and diameter codes in dati(2) and dati(3).
                ' The top and bottom rows use dati(4) and dati(5).
                message(0) = CStr(dati(2)) & "-" & bar_d_c(dati(3))
            End If
            If dati(26) > 0 And datf(20) > 0.1 Then
                message(1) = Format(datf(20), "####") & "mm"
            End If
            If dati(27) > 0 Then
                message(2) = CStr(dati(37)) & "-" & bar_d_c(dati(38))
            End If
        Next
        pr_print3(g, f2, 4, (dkiri + 7), message(0), (dkiri + 15), message(1), (dkiri + 23), message(2))

        For j = 0 To 2
            message(j) = "  -"
            If dati(28) > 0 Then
                message(0) = CStr(dati(2)) & "-" & bar_d_c(dati(3))
            End If
            If dati(29) > 0 And datf(21) > 0.1 Then
                message(1) = Format(datf(21), "####") & "mm"
            End If
            If dati(30) > 0 Then
                message(2) = CStr(dati(39)) & "-" & bar_d_c(dati(40))
            End If
        Next
        pr_print3(g, f2, 5, (dkiri + 7), message(0), (dkiri + 15), message(1), (dkiri + 23), message(2))

        For j = 0 To 2
            message(j) = "  -"
            If dati(31) > 0 Then
                message(0) = CStr(dati(4)) & "-" & bar_d_c(dati(5))
            End If
            If dati(32) > 0 And datf(22) > 0.1 Then
                message(1) = Format(datf(22), "####") & "mm"
            End If
            If dati(33) > 0 Then
                message(2) = CStr(dati(41)) & "-" & bar_d_c(dati(42))
            End If
        Next
        pr_print3(g, f2, 6, (dkiri + 7), message(0), (dkiri + 15), message(1), (dkiri + 23), message(2))

        For j = 0 To 2
            message(j) = "  -"
            If dati(34) > 0 Then
                message(0) = CStr(dati(4)) & "-" & bar_d_c(dati(5))
            End If
            If dati(35) > 0 And datf(23) > 0.1 Then
                message(1) = Format(datf(23), "####") & "mm"
            End If
            If dati(36) > 0 Then
                message(2) = CStr(dati(43)) & "-" & bar_d_c(dati(44))
            End If
        Next
        pr_print3(g, f2, 7, (dkiri + 7), message(0), (dkiri + 15), message(1), (dkiri + 23), message(2))

        message(0) = CStr(dati(6)) & "-" & bar_d_c(dati(7))
        pr_print1(g, f2, 8, dkiri, "斜め補強筋 " & message(0))

        pr_print1(g, f2, 9, dkiri, "1.隅角部の付加斜張力")
        message(0) = Format(resf(28), "#####0") & "kN"
        ' Finds the weakest corner among resf(54) to resf(57) and maps its position to an index 0
        ' to 3. Example: values 120, 90, 100, 80 give li_k = 80 and i = 3, which prints as lower
        ' right.
        li_k = resf(54) : i = 0
        For j = 55 To 57
            If li_k > resf(j) Then
                li_k = resf(j) : i = j - 54
            End If
        Next
        If li_k > resf(28) Then
            message(1) = " < "
        Else
            message(1) = " > "
        End If
        message(1) = message(1) & "抵抗力 " & Format(li_k, "#####0")
        If i = 0 Then
            message(2) = "(左上)"
        ElseIf i = 1 Then
            message(2) = "(左下)"
        ElseIf i = 2 Then
            message(2) = "(右上)"
        Else
            message(2) = "(右下)"
        End If
        pr_print1(g, f2, 10, dkiri + 2, message(0) & message(1) & message(2))
        ' message(j) is passed to num_out_50 with corner j's resistance. The result is then
        ' printed as that corner's text in the two lines below.
        For j = 0 To 3
            num_out_50(resf(54 + j), message(j))
        Next
        message(0) = "( 左上" & message(0) & ", 左下" & message(1)
        pr_print1(g, f2, 11, dkiri + 2, message(0))
        message(2) = "右上" & message(2) & ", 右下" & message(3) & " )"
        pr_print1(g, f2, 12, dkiri + 4, message(2))

        pr_print1(g, f2, 13, dkiri, "2.左右の付加曲げモーメント")
        message(0) = Format(resf(61), "#####0") & "kN･m"
        If resf(61) > resf(62) Then
            message(1) = " > "
        Else
            message(1) = " < "
        End If
        message(1) = message(1) & "抵抗力 " & Format(resf(62), "#####0")
        pr_print1(g, f2, 14, dkiri + 2, message(0) & message(1))

        pr_print1(g, f2, 15, dkiri, "3.上下の付加曲げモーメント")
        message(0) = Format(resf(63), "#####0") & "kN･m"
        If resf(63) > resf(64) Then
            message(1) = " > "
        Else
            message(1) = " < "
        End If
        message(1) = message(1) & "抵抗力 " & Format(resf(64), "#####0")
        pr_print1(g, f2, 16, dkiri + 2, message(0) & message(1))
        f2.Dispose()

    End Sub

    ''' <summary>
    ''' Reads record n from the work file into the caller's arrays and title, and always returns 1.
    ''' Each call opens and closes file number 1, so that number must not already be open.
    ''' </summary>
    Private Function swall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i As Integer
        Dim snam2(0) As Integer, tmp As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        '件名の取り出し
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i = 0 To MaxDati
            ' dati and kei_mat are stored as 2-byte Shorts and widened to Integer as each one is
            ' read.
            FileGet(1, tmp) : dati(i) = tmp
        Next
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        For i = 0 To 10
            FileGet(1, tmp) : kei_mat(i) = tmp
        Next
        snam2(0) = 1
        FileClose(snam2)

        Return 1

    End Function

    ''' <summary>
    ''' Prints every page into the PDF. It passes Nothing as the Graphics and starts a new PDF page
    ''' after each call that returns a resume index.
    ''' </summary>
    Public Sub swall_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Do
            pr_data_count = swall_180(Nothing)
            ' A return of 0 ends the job and resets pr_page_count. Otherwise the returned index
            ' becomes the start record for the next swall_180 call.
            If pr_data_count = 0 Then pr_page_count = 0 : Exit Do
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop
    End Sub
End Class
