' Prints wall design results from the binary work file, one framed block per wall record. Each
' block holds a load summary, a five-column table of moments, shears, bar arrangements and check
' ratios, and a small earth-pressure diagram. wall_pdf calls wall_180 once per page. Each call
' reads records through wall_ref, formats them into the shared m_dsp array with wall_dsp, and
' draws them with wall_181 and wall_182. wall_180 returns the record index the next page starts
' from, or 0 when all records are printed. The record size and the size and pitch label tables
' used here are filled by ext_def.
Imports C1.C1Zip

Public Class PWall
    ''' <summary>
    ''' rsw1 is sized Dn * 2, giving indices 0..14: five moments (0..4), five values shown beside
    ''' them in parentheses (5..9) and five check ratios (10..14).
    ''' </summary>
    Private Const Dn = 7
    ''' <summary>
    ''' Last index of m_dsp and the slot holding the τmax text; slots 0..29 feed the five-column
    ''' table.
    ''' </summary>
    Private Const MAX_RESF = 30 '主筋

    Private Const KeiErr = 9
    Private Const PitchErr = 11
    ''' <summary>
    ''' Record byte sizes that ext_def copies into datsize and datsize_old; wall_ref uses datsize to
    ''' find where record n starts.
    ''' </summary>
    Private Const DATA_BYTE_OLD = 255
    Private Const DATA_BYTE = 285

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '           印刷(壁)
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private bound_name(14) As String

    ''' <summary>
    ''' Display strings built by wall_dsp and read by wall_181: 0-4 moments, 5-9 parenthesised
    ''' values, 10-14 shears, 15-19 outer bars, 20-24 inner bars, 25-29 ratios, 30 τmax.
    ''' </summary>
    Private m_dsp(MAX_RESF) As String
    ''' <summary>
    ''' Maps (row, column) of the bar table to a bar group index in bar_plw; row 0 is outer and row
    ''' 1 is inner, and -1 leaves the cell blank. Several cells share a group, so one bar can appear
    ''' in more than one column.
    ''' </summary>
    Private bar_sort(1, 4) As Integer
    ''' <summary>
    ''' Fills the shared bar, size and pitch label tables and resets the record counters and print
    ''' sizes.
    ''' </summary>
    Sub ext_def()
        Dim bar_d(10) As Single

        bar_m_c(0) = "SD295"       ''鉄筋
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

        ' Nominal bar areas, parallel by index to bar_d_c.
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

        ' Bar size labels, selected by bar_plw(5..9); single sizes are left-padded to six
        ' characters so they line up with paired sizes.
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"

        ' Pitch labels: index k gives @(50 + 25k), e.g. 4 gives "@150"; selected by
        ' bar_plw(10..14).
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

        con_use = 21.0
        con_g = 24.0
        con_mat = 0

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' Block width in characters and height in lines; wall_181 frames 77 characters by pr_yw -
        ' 1 = 16 lines.
        pr_xw = 77
        pr_yw = 17
    End Sub
    ''' <summary>
    ''' Prints one page starting at record pr_data_count and returns the first record of the next
    ''' page, or 0 when done. A column holds pr_yn blocks. When pr_xn is not 1, a second column is
    ''' used before the page ends. plot_xn and plot_yn are locals, so each call starts in the first
    ''' column with no rows.
    ''' </summary>
    Function wall_180(g As System.Drawing.Graphics) As Integer
        Dim bar_plw(14) As Integer
        Dim kei_mat(10) As Integer
        Dim opt0(2) As Integer
        Dim opt1(14) As Integer
        Dim i, start, finish, bound, ltp As Integer
        Dim datw(7) As Single
        Dim rsw1(Dn * 2) As Single
        Dim rsw2(9) As Single
        Dim rsw3(4) As Single
        Dim opt2(4) As Single
        Dim title As String
        Dim page As Integer
        Dim plot_yn, plot_xn, curnt, o_page As Integer

        ' Indexed by the bound value read from each record; only 0..6 have names.
        bound_name(0) = "四辺固定"
        bound_name(1) = "三辺固定上辺ピン"
        bound_name(2) = "三辺固定上辺自由"
        bound_name(3) = "上下辺固定"
        bound_name(4) = "上辺ピン下辺固定"
        bound_name(5) = "上下辺ピン"
        bound_name(6) = "上辺自由下辺固定"

        bar_sort(0, 0) = 0
        bar_sort(0, 1) = -1
        bar_sort(0, 2) = 2
        bar_sort(0, 3) = 3
        bar_sort(0, 4) = 3
        bar_sort(1, 0) = 1
        bar_sort(1, 1) = 1
        bar_sort(1, 2) = 1
        bar_sort(1, 3) = 4
        bar_sort(1, 4) = 4

        ' Page number and first record come from the shared counters that wall_pdf advances
        ' between calls.
        page = pr_page_count
        start = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, page)


        ' The bar summary is rebuilt from every record on each call, whatever the selection.
        If pr_detail3 > 0 Then
            Call init_bar_list()

            For i = 1 To counter

                If wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, _
                            opt2, title, kei_mat, bound, ltp, i) > 0 Then
                    Call wall_bar_list(bar_plw, kei_mat)
                End If
            Next
        End If


        ' Only the first page carries the caption and the three detail sections.
        If page = 1 Then
            Call pr_caption_print(g)
            Call write_detail(g, 1, "R09")
            Call write_detail(g, 2, "R09")
            Call write_detail(g, 3, "R09")

            ' If pr_query_page reports true after the header, returns 1 when only one column is
            ' allowed, so every record starts on the next page. Otherwise it moves to the second
            ' column.
            If pr_query_page() Then
                If pr_xn = 1 Or plot_xn = 1 Then
                    Return 1
                Else
                    plot_xn = 1
                End If
            End If
        End If


        ' With selection on, finish is the last record whose onoff flag is 1; with none selected
        ' it stays 0 and the loop prints nothing.
        If pr_some_data = 0 Then
            finish = counter
        Else
            finish = 0

            For i = 1 To counter
                If onoff(i) = 1 Then
                    finish = i
                End If
            Next
        End If

        For i = start To finish
            curnt = 1


            ' A record whose onoff flag is 0 is skipped without using a row.
            If pr_some_data = 1 Then
                curnt = onoff(i)
            End If

            If curnt Then

                If wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, _
                    opt2, title, kei_mat, bound, ltp, i) > 0 Then


                    ' On the first page the same check runs before every record. A true result
                    ' closes the column and may end the page at record i.
                    If page = 1 And pr_query_page() Then
                        plot_yn = 0

                        ''指定終了頁を越えたとき
                        If pr_xn = 1 Or plot_xn = 1 Then
                            Return i
                        Else
                            plot_xn = 1
                        End If
                    End If

                    Call wall_181(g, datw, rsw1, rsw2, rsw3, bar_plw, _
                                opt0, opt1, opt2, title, kei_mat, bound, ltp)

                    ' After pr_yn blocks, and only if records remain, the page either ends or
                    ' moves to the second column. Example: pr_yn = 3, pr_xn = 2, start 1 on page 2
                    ' puts records 1-3 in column 0 and 4-6 in column 1, then returns 7.
                    plot_yn = plot_yn + 1

                    If (plot_yn = pr_yn And i < counter) Then
                        plot_yn = 0

                        If pr_xn = 1 Or plot_xn = 1 Then
                            Return i + 1
                        Else
                            plot_xn = 1
                        End If
                    End If

                    ' Passes the column and row counters to pr_set_info after each block.
                    Call pr_set_info(plot_xn, plot_yn)

                Else
                    ' A failed read ends printing by returning 0.
                    Return 0
                End If
            End If
        Next
        ' Reaching the end means no page follows; wall_pdf stops on 0.
        wall_180 = 0
    End Function
    ''' <summary>
    ''' Draws one record block: header lines, the table filled from m_dsp, grid lines, and the
    ''' pressure diagram placed to the right. It depends on bar_sort and bound_name having been set
    ''' by wall_180.
    ''' </summary>
    Private Sub wall_181(g As System.Drawing.Graphics, datw() As Single, rsw1() As Single, rsw2() As Single, _
                    rsw3() As Single, bar_plw() As Integer, opt0() As Integer,
                    opt1() As Integer, opt2() As Single, title As String,
                    kei_mat() As Integer, bound As Integer, ltp As Integer)
        Dim str(36) As String
        Dim get_dsp(MAX_RESF) As Integer
        Dim f0 As New Font(pr_font_name, pr_font_size1)
        Dim i As Integer
        Dim num_str As String

        ' Resets the scale to 1 because wall_182 leaves its own diagram scale set.
        pr_scale_x = 1
        pr_scale_y = 1
        Call pr_title_print(g, title, 0)

        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Call pr_print4(g, f0, 9, 14, "縦筋上部", 27, "縦筋中央", 40, "縦筋下部", 53, "横筋端部")
        Call pr_print1(g, f0, 9, 66, "横筋中央")
        Call pr_print1(g, f0, 10, 1, "M   ( at )")
        Call pr_print1(g, f0, 11, 1, "Q")
        Call pr_print1(g, f0, 12, 1, "配筋  外側")
        Call pr_print1(g, f0, 13, 1, "配筋  内側")
        Call pr_print1(g, f0, 14, 1, "    検定比")

        ' Clears all 37 strings so load lines that do not apply print empty.
        For i = 0 To 35
            str(i) = ""
        Next
        str(0) = "H = "
        Call num_out_32(datw(0), num_str)
        str(0) = str(0) & Trim(num_str)

        ' L is shown only when it is positive.
        If (datw(1) > 0.001) Then
            str(1) = ",  L = "
            Call num_out_32(datw(1), num_str)
            str(1) = str(1) & Trim(num_str)
        End If
        str(2) = ", t = " & float_to_str(datw(4), 0)
        str(3) = ", dt = " & float_to_str(datw(5), 0)


        ' opt0(0) selects long-term (0) or short-term load; wall_dsp uses the same flag to pick
        ' the allowable stress.
        If opt0(0) = 0 Then
            str(4) = "作用荷重: 長期"
        Else
            str(4) = "作用荷重: 短期"
        End If

        Call pr_print2(g, f0, 1, 2, str(0) & str(1) & str(2) & str(3), 52, str(4))
        Call pr_print1(g, f0, 3, 2, "荷重の計算条件")


        ' opt0(1) = 0 means loads were entered directly; otherwise the soil parameters from opt2
        ' are listed.
        If opt0(1) = 0 Then
            str(5) = "直接入力"
        Else
            str(5) = "土の重量"
            Call num_out_41(opt2(0), num_str)
            str(5) = str(5) & num_str
            str(5) = str(5) & ",  土圧係数"
            Call num_out_32(opt2(1), num_str)
            str(5) = str(5) & num_str
            str(6) = "表面載荷"

            ' Values below 0.001 print as fixed zero text instead of going through the formatter.
            If opt2(2) < 0.001 Then
                num_str = "   0.0"
            Else
                Call num_out_41(opt2(2), num_str)
            End If
            str(6) = str(6) & num_str

            str(6) = str(6) & ",  水圧考慮  "

            If opt0(2) = 0 Then
                str(6) = str(6) & "無し"
            Else
                str(6) = str(6) & "有り"
            End If

            str(7) = "壁上辺から地表面までの距離 "


            If Math.Abs(opt2(3)) < 0.001 Then
                num_str = "  0.00"
            Else
                Call num_out_32(opt2(3), num_str)
            End If
            str(7) = str(7) & num_str

            ' The water level line appears only when water pressure is included (opt0(2) = 1).
            If opt0(2) = 1 Then
                str(8) = "壁上辺から水位面までの距離 "


                If Math.Abs(opt2(4)) < 0.001 Then
                    num_str = "  0.00"
                Else
                    Call num_out_32(opt2(4), num_str)
                End If
                str(8) = str(8) & num_str
            End If
        End If

        Call pr_print1(g, f0, 4, 2, str(5))
        Call pr_print1(g, f0, 5, 2, str(6))
        Call pr_print1(g, f0, 6, 2, str(7))
        Call pr_print1(g, f0, 7, 2, str(8))

        str(0) = "支持条件: " & bound_name(bound)

        ' Adding 0.001 before Int keeps a stored 23.9999 from truncating to 23.
        str(1) = ", 使用材料: Fc" & Format(Int(datw(6) + 0.001), "###")
        str(1) = str(1) & " " & bar_m_c(wall_bar_mat(bar_plw, kei_mat))
        Call pr_print1(g, f0, 8, 2, str(0) & str(1))

        ' nPrint = 1 puts bar size and pitch on a single line.
        Call wall_dsp(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, _
                      opt2, get_dsp, MAX_RESF, 1)

        For i = 0 To MAX_RESF
            str(i) = m_dsp(i)
        Next

        ' Each non-empty moment cell gets its matching value from slot i + 5 appended in
        ' parentheses, as the "M ( at )" row label describes.
        For i = 0 To 4
            If (str(i) <> "") Then
                str(i) = str(i) & "(" & str(i + 5) & ")"
            End If
        Next
        Call pr_print5(g, f0, 10, 11, str(0), 24, str(1), 37, str(2), 50, _
                       str(3), 63, str(4))
        Call pr_print5(g, f0, 11, 11, str(10), 24, str(11), 37, str(12), _
                       50, str(13), 63, str(14))
        Call pr_print5(g, f0, 12, 13, str(15), 26, str(16), 39, str(17), _
                       52, str(18), 65, str(19))
        Call pr_print5(g, f0, 13, 13, str(20), 26, str(21), 39, _
                       str(22), 52, str(23), 65, str(24))
        Call pr_print5(g, f0, 14, 18, str(25), 31, str(26), 44, str(27), _
                       57, str(28), 70, str(29))
        Call pr_print1(g, f0, 15, 1, "τmax " & str(MAX_RESF))

        Call pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        Call pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        Call pr_line(g, 0, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)
        Call pr_line(g, 0, 15 * line_h, pr_xw * chrx, 15 * line_h, 0, 1)
        Call pr_line(g, 0, 16 * line_h, pr_xw * chrx, 16 * line_h, 0, 1)
        Call pr_line(g, 12 * chrx, 14 * line_h, pr_xw * chrx, 14 * line_h, 0, 1)
        Call pr_line(g, 0, 1 * line_h, 0, 16 * line_h, 0, 1)
        Call pr_line(g, pr_xw * chrx, line_h, pr_xw * chrx, 16 * line_h, 0, 1)

        ' Column separators at characters 12, 25, 38, 51 and 64, between the five data columns.
        For i = 0 To 4
            Call pr_line(g, (12 + 13 * i) * chrx, 9 * line_h, (12 + 13 * i) * chrx, 15 * line_h, 0, 1)
        Next


        Dim m_x, m_y As Single

        ' The diagram sits 56 characters right and 3 lines down. cur_x and cur_y are restored
        ' afterwards so later blocks are unaffected.
        m_x = cur_x
        m_y = cur_y

        cur_x = cur_x + 56 * chrx
        cur_y = cur_y + 3 * line_h

        Call wall_182(g, datw, rsw3, ltp)

        cur_x = m_x
        cur_y = m_y

        f0.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the pressure diagram in a local frame LB wide and LH tall: the wall is the left edge
    ''' and pressure grows rightward to rsw3(1) at the base. ltp selects the profile shape, and the
    ''' heights are labelled on a dimension line left of the wall.
    ''' </summary>
    Private Sub wall_182(ByRef g As System.Drawing.Graphics, datw() As Single, rsw3() As Single, _
                 ltp As Integer)


        Dim ScPx, pr_ls As Single
        Dim str As String
        Dim pov1, pov2, pov3 As Single
        Dim h0, dd, h1 As Single
        Dim u1, u2, u3, u7 As Single
        Dim r_x As Single
        Dim LH As Single
        Dim LB As Single
        Dim f0 As Font

        r_x = 0.0
        h1 = 0.0
        LH = 80.0
        LB = 30.0

        f0 = New Font(pr_font_name, pr_font_size1)

        ' Scales the frame so that LB maps to 5 characters and LH to 5 lines.
        pr_scale_x = 5.0 * chrx / LB
        pr_scale_y = 5.0 * chry / LH
        pov1 = datw(0)

        Call pr_line(g, r_x, h1, r_x, h1 + LH, 0, 1)
        Call pr_line(g, r_x, h1 + LH, r_x + LB, h1 + LH, 0, 1)

        ScPx = chrx
        ' The maximum pressure rsw3(1) is labelled at the base, in kN/m2.
        Call num_out_41(t_to_kn(rsw3(1)), str)
        str = str & "(kN/m2)"

        Call pr_print0(g, f0, r_x + LB, h1 + LH - chry / 2, str)


        If ltp = 0 Then

            If (rsw3(0) > 0.001) Then
                ' Top pressure is drawn as a fraction of the base pressure. Example: rsw3(0) = 1,
                ' rsw3(1) = 4 gives u1 = 30 * 0.25 = 7.5.
                u1 = r_x + LB * rsw3(0) / rsw3(1)
                Call pr_line(g, r_x, h1, u1, h1, 0, 1)
            Else
                u1 = r_x
            End If
            Call num_out_41(t_to_kn(rsw3(0)), str)
            Call pr_print0(g, f0, u1, h1 - chry / 2, str)

            Call pr_line(g, u1, h1, r_x + LB, h1 + LH, 0, 1)

            ' Dimension ticks at the top and base with a vertical line, labelled with the full
            ' height H.
            Call pr_line(g, r_x - 2 * ScPx, h1 + LH, r_x - ScPx, h1 + LH, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - ScPx, h1, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - 2 * ScPx, h1 + LH, 0, 0)

            Call num_out_32(pov1, str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (h1 + h1 + LH) / 2 - chry / 2, str)
        ElseIf ltp = 1 Then
            If (rsw3(0) > 0.001) Then
                u1 = r_x + LB * rsw3(0) / rsw3(1)
            Else
                u1 = r_x
            End If

            ' Pressure starts at depth rsw3(2) above the base. Example: H = 4, rsw3(2) = 3 gives
            ' u2 = 80 * 0.25 = 20, a quarter of the way down.
            u2 = h1 + LH * ((pov1 - rsw3(2)) / pov1)

            Call num_out_41(t_to_kn(rsw3(0)), str)
            Call pr_print0(g, f0, u1, u2 - chry / 2, str)

            Call pr_line(g, u1, u2, r_x + LB, h1 + LH, 0, 1)

            If (rsw3(0) > 0.001) Then
                Call pr_line(g, r_x, u2, u1, u2, 0, 1)
            End If

            Call pr_line(g, r_x - 2 * ScPx, h1 + LH, r_x - ScPx, h1 + LH, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, u2, r_x - ScPx, u2, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - ScPx, h1, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - 2 * ScPx, h1 + LH, 0, 0)

            Call num_out_32(rsw3(2), str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (h1 + LH + u2) / 2 - chry / 2, str)
            Call num_out_32(pov1 - rsw3(2), str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (h1 + u2) / 2 - chry / 2, str)
        ElseIf ltp = 2 Then
            If (rsw3(0) > 0.001) Then
                u1 = r_x + LB * rsw3(0) / rsw3(1)
            Else
                u1 = r_x
            End If

            ' Two-slope profile: from rsw3(0) at the top to rsw3(4) at the break at u2, then to
            ' rsw3(1) at the base.
            u3 = r_x + LB * rsw3(4) / rsw3(1)
            u2 = h1 + LH * ((pov1 - rsw3(2)) / pov1)

            Call num_out_41(t_to_kn(rsw3(0)), str)
            Call pr_print0(g, f0, u1, h1 - chry / 2, str)
            Call num_out_41(t_to_kn(rsw3(4)), str)
            Call pr_print0(g, f0, u3, u2 - chry / 2, str)

            Call pr_line(g, u1, h1, u3, u2, 0, 1)
            Call pr_line(g, r_x, u2, u3, u2, 0, 1)
            Call pr_line(g, u3, u2, r_x + LB, h1 + LH, 0, 1)

            If (rsw3(0) > 0.001) Then
                Call pr_line(g, r_x, h1, u1, h1, 0, 1)
            End If

            Call pr_line(g, r_x - 2 * ScPx, h1 + LH, r_x - ScPx, h1 + LH, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, u2, r_x - ScPx, u2, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - ScPx, h1, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - 2 * ScPx, h1 + LH, 0, 0)

            Call num_out_32(rsw3(2), str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (h1 + LH + u2) / 2 - chry / 2, str)
            Call num_out_32(rsw3(3), str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (h1 + u2) / 2 - chry / 2, str)
        ElseIf ltp = 3 Then
            ' Three segments: no pressure, then rsw3(3), then rsw3(2) above the base. Example: H =
            ' 4, rsw3(2) = 2, rsw3(3) = 1 gives u2 = 20 and u7 = 40.
            u2 = h1 + LH * ((pov1 - rsw3(2) - rsw3(3)) / pov1)
            If (rsw3(0) > 0.001) Then
                u1 = r_x + LB * rsw3(0) / rsw3(1)
            Else
                u1 = r_x
            End If
            u3 = r_x + LB * rsw3(4) / rsw3(1)
            u7 = u2 + LH * (rsw3(3) / pov1)

            Call num_out_41(t_to_kn(rsw3(0)), str)
            Call pr_print0(g, f0, u1, u2 - chry / 2, str)
            Call num_out_41(t_to_kn(rsw3(4)), str)
            Call pr_print0(g, f0, u3, u7 - chry / 2, str)

            Call pr_line(g, u1, u2, u3, u7, 0, 1)
            Call pr_line(g, r_x, u7, u3, u7, 0, 1)
            Call pr_line(g, u3, u7, r_x + LB, h1 + LH, 0, 1)

            If (rsw3(0) > 0.001) Then
                Call pr_line(g, r_x, u2, u1, u2, 0, 1)
            End If

            Call pr_line(g, r_x - 2 * ScPx, h1 + LH, r_x - ScPx, h1 + LH, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - ScPx, h1, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, u2, r_x - ScPx, u2, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, u7, r_x - ScPx, u7, 0, 0)
            Call pr_line(g, r_x - 2 * ScPx, h1, r_x - 2 * ScPx, h1 + LH, 0, 0)

            Call num_out_32(rsw3(2), str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (h1 + LH + u7) / 2 - chry / 2, str)
            Call num_out_32(rsw3(3), str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (u2 + u7) / 2 - chry / 2, str)
            Call num_out_32(pov1 - rsw3(2) - rsw3(3), str)
            Call pr_print0(g, f0, r_x - 3 * ScPx - Len(str) * chrx, (h1 + u2) / 2 - chry / 2, str)
        End If

        f0.Dispose()
    End Sub
    ''' <summary>
    ''' Fills m_dsp and dsp_flag from one record's results. A flag of 1 marks a ratio above 1.0 or a
    ''' τmax at or over the allowable value. It exits early, leaving everything blank, when no bar
    ''' group 0..4 is set or moments 0..4 sum below 0.001.
    ''' </summary>
    Private Sub wall_dsp(datw() As Single, rsw1() As Single, rsw2() As Single, _
                         rsw3() As Single, bar_plw() As Integer, opt0() As Integer, _
                        opt1() As Integer, opt2() As Single, ByRef dsp_flag() As Integer, _
                        max_dsp As Integer, Optional nPrint As Integer = 0)
        Dim i, j, k, m, count As Integer
        Dim str As String
        Dim con_fs_L As Single
        Dim nm(2) As Single
        Dim sum As Single


        ' Sets the shared con_use from datw(6) before con_fs fills nm; opt0(0) then picks the
        ' long- or short-term entry.
        con_use = 10.0 * datw(6)
        Call con_fs(nm)
        con_fs_L = nm(opt0(0))

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next


        count = 0

        For i = 0 To 4

            If (bar_plw(i) <> 0) Then
                count = count + 1
            End If
        Next

        If (count = 0) Then
            Exit Sub
        End If

        sum = 0
        For i = 0 To 4
            sum = sum + rsw1(i)
        Next


        If (sum < 0.001) Then
            Exit Sub
        End If


        ' Moments 0..4 are converted to kN and values 5..9 are printed times 100; only positive
        ' values fill their slots.
        For i = 0 To 9

            If (rsw1(i) > 0.001) Then

                If (i <= 4) Then
                    Call num_out_41(t_to_kn(rsw1(i)), str)
                Else
                    Call num_out_50(100.0 * rsw1(i), str)
                End If
                m_dsp(i) = str
            End If

            If (rsw2(i) > 0.001) Then

                If (i <= 4) Then
                    Call num_out_41(t_to_kn(rsw2(i)), str)
                    m_dsp(10 + i) = str
                End If
            End If
        Next

        ' Check ratios go to slots 25..29 and are flagged when over 1.0.
        For i = 0 To 4
            If (rsw1(10 + i) > 0.001) Then
                Call num_out_22(rsw1(10 + i), str)
                m_dsp(25 + i) = str

                If rsw1(10 + i) > 1.0 Then
                    dsp_flag(25 + i) = 1
                End If
            End If
        Next

        ' m runs 15..24: row 0 fills the outer cells and row 1 the inner cells.
        m = 14

        For i = 0 To 1
            For j = 0 To 4
                m = m + 1
                k = bar_sort(i, j)

                If (k >= 0) Then


                    ' A negative group prints "*" only in the column that owns it (k = j); in a
                    ' shared column it leaves the cell blank.
                    If (bar_plw(k) < 0 And k = j) Then
                        m_dsp(m) = "*"
                    ElseIf (bar_plw(k) > 0) Then

                        ' nPrint = 0 stacks size over pitch with a line feed; other values join
                        ' them on one line.
                        If nPrint = 0 Then
                            m_dsp(m) = kei(bar_plw(5 + k)) & vbLf & at_n(bar_plw(10 + k))
                        Else
                            m_dsp(m) = kei(bar_plw(5 + k)) & at_n(bar_plw(10 + k))
                        End If
                    End If
                End If
            Next
        Next

        ' τmax is compared with con_fs_L in the stored units, while both are shown converted.
        ' nPrint = 2 shows the value without the comparison or flag.
        If (datw(7) > 0.001) Then
            Call num_out_22(kgcm2_to_nmm2(datw(7)), m_dsp(MAX_RESF))
            Call num_out_22(0.1 * con_fs_L, str)

            If nPrint <> 2 Then

                If datw(7) < con_fs_L Then
                    m_dsp(MAX_RESF) = m_dsp(MAX_RESF) & " < " & str
                Else
                    m_dsp(MAX_RESF) = m_dsp(MAX_RESF) & " > " & str
                    dsp_flag(MAX_RESF) = 1
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reads record n (1-based) of FilWrk into the caller's arrays, whose sizes must match the
    ''' counts read. After title_fil, the fields take 234 bytes: 43 Singles (172 bytes) and 31
    ''' Shorts (62 bytes). It returns 1 here.
    ''' </summary>
    Private Function wall_ref(ByRef datw() As Single, ByRef rsw1() As Single, _
                    ByRef rsw2() As Single, ByRef rsw3() As Single, _
                    ByRef bar_plw() As Integer, ByRef opt0() As Integer, _
                    ByRef opt1() As Integer, ByRef opt2() As Single, ByRef title As String, _
                    ByRef kei_mat() As Integer, ByRef bound As Integer, _
                    ByRef ltp As Integer, n As Integer) As Integer

        Dim i As Integer
        Dim ii As Integer
        Dim data16 As Short
        Dim data32 As Single

        ' Uses file number 1, so that number must not already be open when this is called.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Record n starts at byte (n - 1) * datsize + 1; title_fil reads the title from there, and
        ' the reads below continue after it.
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For i = 0 To 7
            FileGet(1, datw(i))
        Next
        For i = 0 To 14
            FileGet(1, rsw1(i))
        Next

        For i = 0 To 9
            FileGet(1, rsw2(i))
        Next

        For i = 0 To 4
            FileGet(1, rsw3(i))
        Next

        For i = 0 To 4
            FileGet(1, opt2(i))
        Next
        ' bar_plw holds presence or sign for groups 0..4 in 0..4, size indexes in 5..9 and pitch
        ' indexes in 10..14, read as Shorts and widened.
        For i = 0 To 14
            FileGet(1, data16)
            bar_plw(i) = data16
        Next
        For i = 0 To 2
            FileGet(1, data16)
            opt0(i) = data16
        Next
        For i = 0 To 10
            FileGet(1, data16)
            kei_mat(i) = data16
        Next

        FileGet(1, data16)
        bound = data16

        FileGet(1, data16)
        ltp = data16

        FileClose(1)
        wall_ref = 1
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '           出力（壁配筋）
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Sub wall_pdf()
        ' Runs wall_180 until it returns 0. Each non-zero result becomes the next page's starting
        ' record, advances the page counters and opens a new PDF page. It passes Nothing for the
        ' graphics.
        pr_page_count = 1
        pr_data_count = 1

        Do
            pr_data_count = wall_180(Nothing)

            If pr_data_count = 0 Then
                ' Resets the page count when printing finishes.
                pr_page_count = 0
                Exit Do
            End If

            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '           主筋種類マトリックス
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function wall_bar_mat(ByVal bar_plw() As Integer, _
            ByVal kei_mat() As Integer) As Integer
        ' Returns kei_mat at the lowest get_kei_num value among the bars shown in the table;
        ' wall_181 uses it as the index into bar_m_c.
        Dim i, j, mat_no, kei_no, mat As Integer

        ' If no bar is shown, mat stays 10 and kei_mat(10) is returned.
        mat = 10
        For i = 0 To 1
            For j = 0 To 4

                mat_no = bar_sort(i, j)
                If mat_no >= 0 Then

                    If bar_plw(mat_no) < 0 And mat_no = j Then
                    ElseIf bar_plw(mat_no) > 0 Then

                        kei_no = get_kei_num(bar_plw(5 + mat_no))
                        If kei_no < mat Then
                            mat = kei_no
                        End If
                    End If
                End If
            Next j
        Next i
        wall_bar_mat = kei_mat(mat)
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '           主筋記録
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub wall_bar_list(ByVal bar_plw() As Integer, _
            ByVal kei_mat() As Integer)
        ' Records each bar shown in the table through set_bar_list, using the same cell walk as
        ' wall_dsp.
        Dim i, j, mat_no As Integer

        For i = 0 To 1
            For j = 0 To 4

                mat_no = bar_sort(i, j)
                If mat_no >= 0 Then

                    If bar_plw(mat_no) < 0 And mat_no = j Then
                    ElseIf bar_plw(mat_no) > 0 Then
                        ' A group that fills several cells is recorded once per cell. Inner group
                        ' 1, for example, is passed three times.
                        set_bar_list(1, bar_plw(5 + mat_no), kei_mat)
                    End If
                End If
            Next j
        Next i
    End Sub

End Class
