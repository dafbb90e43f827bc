Option Strict Off
Option Explicit On
' R06 杭の許容支持力: the printing of 012's Pile_f.vb (and frmPile_f's do_read) as a printer class
Public Class PPile_f
    ''' <summary>
    ''' MP, Dn and Rn are the upper bounds of the per-pile, condition and result arrays, giving 16
    ''' piles, 9 conditions and 9 results per pile. do_read's literal loop limits 15, 8 and 3 must
    ''' stay in step with them and with dati's second bound.
    ''' </summary>
    Private Const MP As Integer = 15, Dn As Integer = 8, Rn As Integer = 8
    ''' <summary>
    ''' c_n and c_def come from the packed word at the end of the record. p_w is set by pile_f_180
    ''' from opt before any layout choice reads it.
    ''' </summary>
    Private c_n, p_w, c_def As Integer
    Private c_n1, c_n2 As Single
    ''' <summary>
    ''' These are the conditions printed by pile_f_180. Index 7 is the pile length, 0 to 6 are the
    ''' values labelled N, α, Ns, Ls, qu, Lc and γ, and 8 is the embedment ratio used for the
    ''' steel-pipe η.
    ''' </summary>
    Private datq(Dn) As Single
    ''' <summary>
    ''' opt(0) to opt(2) select the pile kind and grade through p_w, and opt(6) picks the steel
    ''' grade printed for steel pipe.
    ''' </summary>
    Private opt(6) As Integer
    ''' <summary>
    ''' There is one row per pile. Column 0 is the diameter, and its first zero ends the list in
    ''' pile_f_np; column 1 is the base or plate size, column 2 the joint count and column 3 the
    ''' value printed under 設計.
    ''' </summary>
    Private dati(MP, 3) As Integer
    ''' <summary>
    ''' These values print with two decimals, and only in the cast-in-place table, under the 隣地 低減
    ''' heading.
    ''' </summary>
    Private datf(MP) As Single
    ''' <summary>
    ''' Per-pile results: columns 0 to 3 are R1, R2, W and Ra (W prints only for cast-in-place), 4
    ''' and 5 are L/d and its reduction, 6 and 7 are Ra1 and Ra2, and 8 prints with two decimals.
    ''' </summary>
    Private resf(MP, Rn) As Single
    Private l_d(69) As Integer

    ''' <summary>
    ''' Resets the case counters and file name to an empty state. pr_xw 80 leaves room for the
    ''' widest table, whose box ends at column 79.
    ''' </summary>
    Public Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        cur_name = ""
        cur_path = ""
        pr_xw = 80
    End Sub

    ''' <summary>
    ''' Reads the record written by do_write in the same order: datq, datf, resf, dati, l_d, opt,
    ''' c_n1, c_n2 and the packed c_def and c_n. l_d and opt pass through an Int16 work variable
    ''' because they are stored as 2-byte integers.
    ''' </summary>
    Public Sub do_read()

        Dim i As Int32 'ループカウンタ
        Dim j As Int32 'ループカウンタ
        Dim w_int16 As Int16 'Int16用ワーク

        '// ファイルオープン
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        '// データの読込み
        For i = 0 To 8
            FileGet(1, datq(i))
        Next

        ' All 16 slots are read whether or not a pile uses them, so the record layout has a fixed
        ' size.
        For i = 0 To 15
            FileGet(1, datf(i))
        Next

        ' resf is read row by row, 9 Singles per pile, so it is stored pile by pile in the file.
        For i = 0 To 15
            For j = 0 To 8
                FileGet(1, resf(i, j))
            Next
        Next

        ' dati is Integer, so each value takes 4 bytes, unlike l_d and opt below.
        For i = 0 To 15
            For j = 0 To 3
                FileGet(1, dati(i, j))
            Next
        Next

        For i = 0 To 69
            FileGet(1, w_int16)
            l_d(i) = w_int16
        Next

        For i = 0 To 6
            FileGet(1, w_int16)
            opt(i) = w_int16
        Next

        FileGet(1, c_n1)
        FileGet(1, c_n2)

        ' The word is an Int16, so a non-negative value is at most 32767 and c_def can only be 0
        ' to 3.
        FileGet(1, w_int16)
        ' Unpacks the word written by do_write: 10300 \ 10000 gives c_def 1 and 10300 Mod 10000
        ' gives c_n 300.
        c_def = w_int16 \ 10000
        c_n = w_int16 Mod 10000

        '// ファイルのクローズ
        FileClose(1)

        ' pr_yw depends on the pile count, so it must be set after dati is read. For example, 3
        ' piles give 2 * 3 + 27 = 33.
        pr_yw = 2 * pile_f_np() + 27

    End Sub

    ''' <summary>
    ''' Reads the record, then prints the pile kind, the formula with its conditions, and a per-pile
    ''' table in one of three layouts chosen by p_w. It always returns 0, so a caller that keeps
    ''' printing while the result is nonzero stops after this page.
    ''' </summary>
    Public Function pile_f_180(ByVal g As Graphics) As Integer

        ' dk stays 0 as the row offset for the underscore marks, and the steel-pipe branch later
        ' reuses it for the η calculation.
        Dim dk As Single
        Dim dats(13) As String
        Dim dhgc_font As Font = New Font(pr_font_name, CSng(pr_font_size1))
        Dim np, pn, j, k As Integer

        ' The page number is taken before do_read, which only reads the record and sets pr_yw.
        pn = pr_page_count
        do_read()
        pr_scale_x = 1.0
        pr_scale_y = 1.0

        pr_page(g, pn)
        pr_caption_print(g)
        line_h = chry
        dk = 0.0

        np = pile_f_np()

        ' opt(0) maps to p_w as follows: 0 and 1 cast-in-place, 2 PHC, 3 PC, 4 or more steel pipe
        ' (99). pile_f_191 repeats this mapping and pile_f_200 reverses it.
        If opt(0) < 2 Then
            p_w = opt(0)
        ElseIf opt(0) = 2 Then
            ' For PHC, opt(1) sets the tens digit and opt(2) is added to 5. For example, opt(1) =
            ' 1 and opt(2) = 2 give 17, which is grade Ｃ, embedded.
            p_w = 5 + 10 * opt(1) + opt(2)
        ElseIf opt(0) < 4 Then
            ' PC uses base 2, so opt(1) = 0 and opt(2) = 1 give 3, which is grade Ｂ, driven.
            p_w = 2 + 10 * opt(1) + opt(2)
        Else
            p_w = 99
        End If

        Select Case p_w
            ' The grade letter comes from the units digit of p_w, so driven and embedded variants
            ' (tens digit 0 or 1) share a letter.
            Case 0, 2, 5, 12, 15 : dats(0) = "Ａ"
            Case 1, 3, 6, 13, 16 : dats(0) = "Ｂ"
            Case 4, 7, 14, 17 : dats(0) = "Ｃ"
            Case 8, 18 : dats(0) = "Ｄ"
            Case 9, 19 : dats(0) = "Ｅ"
            Case 10, 20 : dats(0) = "Ｆ"
            Case Else : dats(0) = ""
        End Select

        ' Units digits 1 to 4 mark PC, and any other non-steel value above 1 marks PHC. p_w 10 and
        ' 20 have units digit 0, so they fall to PHC grade Ｆ.
        If p_w = 99 Then
            dats(0) = "鋼管杭"
        ElseIf p_w < 2 Then
            dats(0) = "場所打ち杭 " + dats(0)
        ElseIf (p_w Mod 10 > 0) And (p_w Mod 10 < 5) Then
            dats(0) = "ＰＣ杭 " + dats(0) + "種"
        Else
            dats(0) = "ＰＨＣ杭 " + dats(0) + "種"
        End If

        ' Precast values below 11 are labelled driven and the rest embedded, so 10 (PHC grade Ｆ)
        ' still reads as driven.
        If p_w = 99 Then
            If opt(6) = 0 Then
                dats(0) = dats(0) + " （SKK400）"
            Else
                dats(0) = dats(0) + " （SKK490）"
            End If
        ElseIf p_w > 1 Then
            If p_w < 11 Then
                dats(0) = dats(0) + " （打込み）"
            Else
                dats(0) = dats(0) + " （埋込み）"
            End If
        End If

        ' Position arguments are row then column in character units, the same units that pr_line
        ' and pr_box scale by line_h and chrx.
        pr_print1(g, dhgc_font, 2, 2, "杭種別 ：  " + dats(0))
        num_out_32(datq(7), dats(1))
        pr_print1(g, dhgc_font, 4, 2, "杭長   ： " + dats(1) + "m")
        pr_print1(g, dhgc_font, 6, 2, "算定式及び計算条件")

        dats(4) = "Ｒa =    ｛"
        ' Format with ### prints nothing for 0, so a zero c_n leaves the coefficient blank.
        dats(4) = dats(4) + Format(c_n, "###")
        ' αβ here and the trailing - Ｗ appear only for cast-in-place piles.
        If p_w < 2 Then dats(4) = dats(4) + "αβ"
        dats(4) = dats(4) + "ＮＡp + ( " + Format(c_n1, "#0.00") + "Ｎs･Ｌs"
        dats(4) = dats(4) + " + " + Format(c_n2, "#0.00") + "ｑu･Ｌc )･φ｝"

        If p_w < 2 Then dats(4) = dats(4) + "- Ｗ"
        pr_print1(g, dhgc_font, 8, 7, dats(4))

        ' The "1" here and the "3" below, with the line drawn between them, form the 1/3 in the
        ' formula. PDF output uses slightly different line positions.
        pr_print1(g, dhgc_font, 7.3, 14, "1")

        ' For cast-in-place the underscores sit 4 columns further right, 25.75 against 21.75,
        ' which makes room for the inserted αβ.
        If _pdf = 0 Then

            If p_w < 2 Then
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 25.75, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 40.5, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 54.5, "_")
            Else
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 21.75, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 36.5, "_")
                pr_print1(g, dhgc_font, CSng(6.9 + dk), 50.5, "_")
            End If

        End If

        pr_print1(g, dhgc_font, 8.7, 14, "3")
        If _pdf = 0 Then
            pr_line(g, CSng(13.5 * chrx), CSng(8.5 * line_h), CSng(16.5 * chrx), CSng(8.5 * line_h), 0, 1)
        Else
            pr_line(g, CSng(13.2 * chrx), CSng(8.7 * line_h), CSng(16.2 * chrx), CSng(8.7 * line_h), 0, 1)
        End If

        ' dats(5) and dats(6) are filled only for cast-in-place, so clearing them here makes row
        ' 12 print empty for the other pile kinds.
        For j = 0 To 6
            dats(j) = ""
        Next j

        ' num_out_41 formats N, Ns, qu and γ, and num_out_32 formats Ls, Lc, α and the pile
        ' length.
        num_out_41(datq(0), dats(0))
        num_out_41(datq(2), dats(1))
        num_out_41(datq(4), dats(2))
        num_out_32(datq(3), dats(3))
        num_out_32(datq(5), dats(4))

        ' Empty fields print as 0 so the row keeps its layout.
        For j = 0 To 4
            If dats(j) = "" Then
                dats(j) = "     0"
            End If
        Next j

        dats(0) = "Ｎ  =" + dats(0)
        dats(1) = ", Ｎs =" + dats(1)
        dats(2) = ", ｑu =" + dats(2)
        dats(3) = ", Ｌs =" + dats(3)
        dats(4) = ", Ｌc =" + dats(4)

        If p_w < 2 Then
            num_out_32(datq(1), dats(5))
            num_out_41(datq(6), dats(6))
            For j = 5 To 6
                If dats(j) = "" Then dats(j) = "     0"
            Next j
            dats(5) = "α  =" + dats(5)
            dats(6) = ", γ  =" + dats(6)
        End If

        pr_print1(g, dhgc_font, 11, 8, dats(0) + dats(1) + dats(2) + dats(3) + dats(4))
        pr_print1(g, dhgc_font, 12, 8, dats(5) + dats(6))

        If _pdf = 0 Then
            pr_print1(g, dhgc_font, CSng(9.9 + dk), 8.5, "_")
            pr_print1(g, dhgc_font, CSng(9.9 + dk), 21.75, "_")
            pr_print1(g, dhgc_font, CSng(9.9 + dk), 35.25, "_")
        End If

        '許容支持力

        pr_print1(g, dhgc_font, 14, 2, "許容支持力")

        ' p_w below 2 is cast-in-place, 2 to 98 is precast and 99 is steel pipe. Each layout has
        ' its own columns, and its box ends at column 79, 70 or 75.
        If p_w < 2 Then

            pr_print3(g, dhgc_font, 16, 9, "設計", 50, "L/d", 56, "隣地")
            pr_print5(g, dhgc_font, 17, 2, "軸部径", 9, "拡底径", 16, "β", 21, "Ｒ1", 27, "Ｒ2")
            pr_print5(g, dhgc_font, 17, 33, "Ｗ", 39, "Ｒa", 45, "L/d", 50, "低減", 56, "低減")
            pr_print3(g, dhgc_font, 17, 61, "Ｒa1", 67, "Ｒa2", 73, "設計")

            dats(0) = "(mm)" : dats(1) = "(kN)"
            pr_print4(g, dhgc_font, 18.25, 4, dats(0), 11, dats(0), 21, dats(1), 27, dats(1))
            pr_print4(g, dhgc_font, 18.25, 33, dats(1), 39, dats(1), 51, dats(1), 62, dats(1))
            pr_print2(g, dhgc_font, 18.25, 68, dats(1), 74, dats(1))


            ' Notes start at np + 21, the row just below the box's bottom edge at np + 20.5.
            pr_print1(g, dhgc_font, CInt(np + 21), 5, "Ｒ1  : 先端支持力による耐力．Ｒ2  : 摩擦による耐力．Ｗ : 杭自重")
            pr_print1(g, dhgc_font, CInt(np + 22), 5, "Ｒa1 : Ｒa に行政指導による低減値を考慮したもの")
            pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa2 : 行政指導による最大耐力値")

            ' With np = 0 no rows print, but the headings, notes and an empty box still do.
            For j = 0 To np - 1

                ' Cells are cleared for each pile so that a blank value does not show the previous
                ' pile's text.
                For k = 0 To 12 : dats(k) = "" : Next k
                For k = 0 To 1
                    ' A zero shaft or base diameter prints as an empty cell.
                    If dati(j, k) > 0 Then
                        dats(k) = Str(dati(j, k))
                        ' Str leaves a leading space for the sign. It is dropped for four-digit
                        ' values so they fit the same column width.
                        If dati(j, k) > 999 Then dats(k) = Trim(dats(k))
                    End If
                Next k
                ' In this layout resf(j, 8) goes under β, and resf(j, 4) and resf(j, 5) fill the
                ' L/d and L/d 低減 columns.
                dats(2) = Format(resf(j, 8), "0.00")
                For k = 0 To 3 : num_out_60(resf(j, k), dats(3 + k)) : Next k
                num_out_31(resf(j, 4), dats(7))
                num_out_50(resf(j, 5), dats(8))
                dats(9) = Format(datf(j), "0.00")
                For k = 0 To 1 : num_out_60(resf(j, 6 + k), dats(10 + k)) : Next k

                ' Str(800) gives " 800", and the extra space makes it five characters wide like "
                ' 1200".
                If dati(j, 3) > 0 Then
                    dats(12) = Str(dati(j, 3))
                    If dati(j, 3) < 1000 Then dats(12) = " " + dats(12)
                Else
                    dats(12) = ""
                End If

                pr_print4(g, dhgc_font, CInt(20 + j), 3, dats(0), 9, dats(1), 15, dats(2), 19, dats(3))
                pr_print4(g, dhgc_font, CInt(20 + j), 25, dats(4), 31, dats(5), 37, dats(6), 44, dats(7))
                pr_print4(g, dhgc_font, CInt(20 + j), 49, dats(8), 56, dats(9), 60, dats(10), 66, dats(11))
                pr_print1(g, dhgc_font, CInt(20 + j), 73, dats(12))
            Next j

            ' The box runs from row 15.5 to np + 20.5, enclosing one row per pile from row 20. The
            ' notes follow at np + 21 to 23.
            pr_box(g, CSng(2.0 * chrx), CSng(15.5 * line_h), CSng(79 * chrx), CSng((np + 20.5) * line_h), 1)
            ' The rule at row 19.5 separates the three heading rows from the first pile row at 20.
            pr_line(g, CSng(2.0 * chrx), CSng(19.5 * line_h), CSng(79 * chrx), CSng(19.5 * line_h), 0, 1)

        ElseIf p_w < 99 Then

            pr_print2(g, dhgc_font, 16, 32, "L/d", 46, "溶接")

            pr_print5(g, dhgc_font, 17, 3, "杭径", 10, "Ｒ1", 16, "Ｒ2", 22, "Ｒa", 28, "L/d")
            pr_print2(g, dhgc_font, 17, 32, "低減率", 39, "継手数")
            pr_print4(g, dhgc_font, 17, 46, "低減", 52, "Ｒa1", 58, "Ｒa2", 64, "設計")

            dats(0) = "(kN)"
            pr_print1(g, dhgc_font, 18.25, 4, "(mm)")
            pr_print3(g, dhgc_font, 18.25, 10, dats(0), 16, dats(0), 22, dats(0))
            pr_print3(g, dhgc_font, 18.25, 53, dats(0), 59, dats(0), 65, dats(0))

            pr_print1(g, dhgc_font, CInt(np + 21), 5, "Ｒ1  : 先端支持力による耐力．Ｒ2  : 摩擦による耐力")
            pr_print1(g, dhgc_font, CInt(np + 22), 5, "Ｒa1 : 行政指導による、杭材から定まる許容耐力")
            ' The Ra2 note differs for driven piles (p_w below 11) and embedded piles.
            If p_w < 11 Then
                pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa2 : 行政指導による、地盤から定まる許容支持力")
            Else
                pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa2 : 行政指導による最大耐力値")
            End If

            For j = 0 To np - 1

                For k = 0 To 12 : dats(k) = "" : Next k

                ' pile_f_np never counts a row whose diameter is 0, so this cell always holds a
                ' nonzero value.
                dats(0) = Str(dati(j, 0))
                If dati(j, 0) > 999 Then dats(0) = Trim(dats(0))

                For k = 0 To 3
                    ' resf(j, 2) is skipped because this layout has no W column, so dats(3) stays
                    ' empty and is not printed.
                    If k <> 2 Then num_out_60(resf(j, k), dats(1 + k))
                Next k

                num_out_50(resf(j, 4), dats(5))
                num_out_32(resf(j, 5), dats(6))
                ' dati(j, 2) goes under 継手数, and resf(j, 8) goes under the 溶接 低減 heading.
                dats(7) = Str(dati(j, 2))
                dats(8) = Format(resf(j, 8), "0.00")
                For k = 0 To 1 : num_out_60(resf(j, 6 + k), dats(9 + k)) : Next k

                If dati(j, 3) > 0 Then
                    dats(11) = Str(dati(j, 3))
                    If dati(j, 3) < 1000 Then dats(11) = " " + dats(11)
                Else
                    dats(11) = ""
                End If

                pr_print4(g, dhgc_font, CInt(20 + j), 3, dats(0), 8, dats(1), 14, dats(2), 20, dats(4))
                pr_print3(g, dhgc_font, CInt(20 + j), 26, dats(5), 32, dats(6), 41, dats(7))
                pr_print4(g, dhgc_font, CInt(20 + j), 46, dats(8), 51, dats(9), 57, dats(10), 64, dats(11))

            Next j

            pr_box(g, CSng(2.0 * chrx), CSng(15.5 * line_h), CSng(70 * chrx), CSng((np + 20.5) * line_h), 1)
            pr_line(g, CSng(2.0 * chrx), CSng(19.5 * line_h), CSng(70 * chrx), CSng(19.5 * line_h), 0, 1)

        Else

            pr_print1(g, dhgc_font, 16, 44, "L/d")
            pr_print1(g, dhgc_font, 16, 58, "溶接")
            pr_print5(g, dhgc_font, 17, 3, "杭径", 9, "板厚", 16, "η", 22, "Ｒ1", 28, "Ｒ2")
            pr_print2(g, dhgc_font, 17, 34, "Ｒa", 40, "L/d")
            pr_print2(g, dhgc_font, 17, 44, "低減率", 51, "継手数")
            pr_print3(g, dhgc_font, 17, 58, "低減", 63, "Ｒa1", 69, "設計")

            dats(0) = "(kN)"
            pr_print2(g, dhgc_font, 18.25, 4, "(mm)", 10, "(mm)")
            pr_print3(g, dhgc_font, 18.25, 22, dats(0), 28, dats(0), 34, dats(0))
            pr_print2(g, dhgc_font, 18.25, 64, dats(0), 70, dats(0))

            ' datq(8) appears in the η note and again in each row's η calculation.
            num_out_22(datq(8), dats(0))
            dats(0) = " ( 支持層への根入れ深さ / 杭の外径 =" + dats(0) + " )"

            pr_print1(g, dhgc_font, CInt(np + 21), 5, "η   : 閉塞効率" + dats(0))
            pr_print1(g, dhgc_font, CInt(np + 22), 5, "Ｒ1  : 先端支持力による耐力．Ｒ2  : 摩擦による耐力")
            pr_print1(g, dhgc_font, CInt(np + 23), 5, "Ｒa1 : 行政指導による、杭材から定まる許容耐力")

            For j = 0 To np - 1

                ' dats(13) holds η in this layout, so the clear runs one index further than in the
                ' other layouts.
                For k = 0 To 13 : dats(k) = "" : Next k

                dats(0) = Str(dati(j, 0))
                If dati(j, 0) > 999 Then dats(0) = Trim(dats(0))

                For k = 0 To 3
                    If k <> 2 Then num_out_60(resf(j, k), dats(1 + k))
                Next k

                num_out_50(resf(j, 4), dats(5))
                num_out_32(resf(j, 5), dats(6))
                dats(7) = Str(dati(j, 2))
                dats(8) = Format(resf(j, 8), "0.00")
                ' Only Ra1 is printed, because this layout has no Ra2 column.
                num_out_60(resf(j, 6), dats(9))

                If dati(j, 3) > 0 Then
                    dats(11) = Str(dati(j, 3))
                    If dati(j, 3) < 1000 Then dats(11) = " " + dats(11)
                Else
                    dats(11) = ""
                End If

                ' Str(9) gives " 9", and the extra space for thicknesses below 10 keeps one-digit
                ' and two-digit values the same width.
                dats(12) = Str(dati(j, 1))
                If dati(j, 1) < 10 Then dats(12) = " " + dats(12)

                ' Recomputes the factor with the same rule as pile_f_123; a ratio below 2 leaves
                ' the η cell blank.
                dk = CSng(0.001 * (dati(j, 0) - 2 * dati(j, 1)))
                ' The ratio scales datq(8) by outer over inner diameter. With datq(8) = 3 it is
                ' 0.6 * 3 / 0.576 = 3.125.
                dk = CSng(0.001 * dati(j, 0) * datq(8) / dk)

                If dk < 2 Then GoTo ssk2

                ' From 2 up to 5.001, η is 0.16 times the ratio, so 3.125 gives 0.5. Above that
                ' range η is capped at 0.8, the same value 0.16 * 5 gives.
                If dk < 5.001 Then
                    dk = CSng(0.16 * dk)
                Else
                    dk = 0.8
                End If

                num_out_22(dk, dats(13))

ssk2:           pr_print3(g, dhgc_font, CInt(20 + j), 3, dats(0), 9, dats(12), 14, dats(13))
                pr_print3(g, dhgc_font, CInt(20 + j), 20, dats(1), 26, dats(2), 32, dats(4))
                pr_print3(g, dhgc_font, CInt(20 + j), 38, dats(5), 44, dats(6), 53, dats(7))
                pr_print3(g, dhgc_font, CInt(20 + j), 58, dats(8), 62, dats(9), 69, dats(11))

            Next j

            pr_box(g, CSng(2.0 * chrx), CSng(15.5 * line_h), CSng(75 * chrx), CSng((np + 20.5) * line_h), 1)
            pr_line(g, CSng(2.0 * chrx), CSng(19.5 * line_h), CSng(75 * chrx), CSng(19.5 * line_h), 0, 1)

        End If

        ' The font is created on each call, so it is disposed before returning.
        dhgc_font.Dispose()
        Return 0
    End Function

    ''' <summary>
    ''' Returns 0 to 16. A zero diameter in any row hides all later rows.
    ''' </summary>
    Function pile_f_np() As Integer

        Dim i, n As Integer

        n = 0

        ' Counts up to the first zero diameter, at most MP + 1 = 16.
        For i = 0 To MP
            If dati(i, 0) = 0 Then Exit For
            n = n + 1
        Next i

        pile_f_np = n

    End Function

    ''' <summary>
    ''' Runs one pass of pile_f_180 with no Graphics, setting both counters to 1 first.
    ''' pr_page_count is returned to 0 afterwards, while pr_data_count is left at 1.
    ''' </summary>
    Public Sub pile_f_pdf()
        pr_page_count = 1
        pr_data_count = 1
        pile_f_180(Nothing)
        pr_page_count = 0
    End Sub
End Class
