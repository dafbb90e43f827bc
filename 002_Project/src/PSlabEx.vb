' Prints a vibration report for reinforced-concrete floor slabs, one block per stored record. Each
' block has a text section of conditions and results, then a log-log chart of frequency against
' velocity with limit curves and the record's own point. slab_pdf drives the page loop and calls
' slab_180 once per page. slab_180 reads records through slab_ref and passes each one to slab_181,
' which calls slab_182, which calls slab_183. The shared fields pr_page_count and pr_data_count
' carry the paging position between calls, and datsize, set in ext_def, fixes where slab_ref finds
' each record.
Option Strict Off
Option Explicit On

Public Class PSlabEx

    ''' <summary>
    ''' Upper bounds of the single, integer and double arrays of one record, so 15, 10 and 15
    ''' elements; slab_ref fills exactly that many.
    ''' </summary>
    Private Const Dn As Integer = 14
    Private Const Sn As Integer = 9
    Private Const Rn As Integer = 14
    ''' <summary>
    ''' Of these table slots, four environment-factor curves (0 to 3) and five V-level curves (0 to
    ''' 4) are filled.
    ''' </summary>
    Private Const MAX_RESF As Integer = 5
    ''' <summary>
    ''' Record length in the work file. Record n starts at byte (n - 1) * 251 + 1, so record 3
    ''' starts at 503. The numeric fields take 15*4 + 10*2 + 15*8 = 200 bytes, which leaves 51 bytes
    ''' for the title.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 251

    ''=== 位置 ====================================================================================

    Private LimitVal1(MAX_RESF - 1, 2, 4) As Double '日本建築学会　環境係数に対する加速度の上限値
    ''' <summary>
    ''' In both tables, index (curve, 0, point) is a frequency in Hz and (curve, 1, point) is the
    ''' matching value passed to GetY; only rows 0 and 1 are filled.
    ''' </summary>
    Private LimitVal2(MAX_RESF, 2, 4) As Double '       ﾚﾍﾞﾙV-10〜V-90に対する速度の上限値
    ''' <summary>
    ''' Chart origin in drawing units. slab_182 sets it before any GetX or GetY call, and OriginY
    ''' 318 is the bottom edge because y grows downward.
    ''' </summary>
    Private OriginX As Single
    Private OriginY As Single
    Private Const MARGIN_X As Integer = 60
    Private Const MARGIN_Y As Integer = 80
    Private Const MARGIN_TEXT As Integer = 2

    ''' <summary>
    ''' Drawing units per decade on both log axes, so the chart is two decades wide (212) and three
    ''' high (318).
    ''' </summary>
    Private Const pr_unit1 As Integer = 106
    Private Const POINT_RAD As Integer = 3
    Private Const pr_pr_unit1 As Single = 100.0!

    '==============================================================================================

    Public Sub ext_def()
        ' Resets shared state before printing; slab_ref relies on datsize being set here.
        con_use = 21
        con_g = 24
        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        cur_name = ""
        cur_path = ""

        '出力欄幅,行数
        pr_xw = 82
        ' pr_xw also sets the width of the frame drawn in slab_181, which recomputes pr_yw for
        ' each block.
        pr_yw = 40
    End Sub

    ' 一般建築物のための、鉄筋コンクリート床スラブと
    ' 振動解析を行うプログラム

    Public Function slab_180(ByVal g As Graphics) As Integer
        ' Prints one page starting at record pr_data_count and returns the record where the next
        ' page must start, or 0 when all records are done; slab_pdf feeds that value back in.
        Dim n As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Double
        Dim j, k, m, i As Integer
        Dim title As String
        Dim page_count As Integer
        Dim data_count As Integer

        ' The limit tables are refilled on every call. LimitVal1 row 1, column 0 is left for
        ' slab_182 to derive.
        For i = 0 To MAX_RESF - 2
            LimitVal1(i, 0, 0) = 1.0#
            LimitVal1(i, 0, 1) = 2.0#
            LimitVal1(i, 0, 2) = 8.0#
            LimitVal1(i, 0, 3) = 80.0#
        Next
        LimitVal1(0, 1, 1) = 2.8 / 100.0#
        LimitVal1(0, 1, 2) = 1.0 / 100.0#
        LimitVal1(0, 1, 3) = 1.0 / 100.0#
        LimitVal1(1, 1, 1) = 5.7 / 100.0#
        LimitVal1(1, 1, 2) = 2.0 / 100.0#
        LimitVal1(1, 1, 3) = 2.0 / 100.0#
        LimitVal1(2, 1, 1) = 11.4 / 100.0#
        LimitVal1(2, 1, 2) = 4.0 / 100.0#
        LimitVal1(2, 1, 3) = 4.0 / 100.0#
        LimitVal1(3, 1, 1) = 22.4 / 100.0#
        LimitVal1(3, 1, 2) = 8.0 / 100.0#
        LimitVal1(3, 1, 3) = 8.0 / 100.0#
        ' The V-level curves share 3, 8 and 30 Hz, and their column 0 is never used.
        For i = 0 To MAX_RESF - 1
            LimitVal2(i, 0, 1) = 3.0#
            LimitVal2(i, 0, 2) = 8.0#
            LimitVal2(i, 0, 3) = 30.0#
        Next
        LimitVal2(0, 1, 1) = 4.32 / 100.0#
        LimitVal2(0, 1, 2) = 1.62 / 100.0#
        LimitVal2(0, 1, 3) = 1.62 / 100.0#
        LimitVal2(1, 1, 1) = 7.25 / 100.0#
        LimitVal2(1, 1, 2) = 2.72 / 100.0#
        LimitVal2(1, 1, 3) = 2.72 / 100.0#
        LimitVal2(2, 1, 1) = 10.66 / 100.0#
        LimitVal2(2, 1, 2) = 4.0 / 100.0#
        LimitVal2(2, 1, 3) = 4.0 / 100.0#
        LimitVal2(3, 1, 1) = 15.46 / 100.0#
        LimitVal2(3, 1, 2) = 5.8 / 100.0#
        LimitVal2(3, 1, 3) = 5.8 / 100.0#
        LimitVal2(4, 1, 1) = 26.23 / 100.0#
        LimitVal2(4, 1, 2) = 9.8 / 100.0#
        LimitVal2(4, 1, 3) = 9.8 / 100.0#

        page_count = pr_page_count
        data_count = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, page_count)

        Dim toggle1 As Integer = 0
        Dim pagerow As Integer = 0   '1頁内表示数
        ' On the first page only, the caption and the building and result details come before any
        ' record.
        If page_count = 1 Then
            Call pr_caption_print(g)

            '建物
            Call write_detail(g, 1, "P07")
            '計算結果
            Call write_detail(g, 2, "P07")

            '改ページ
            If pr_detail1 = 1 Or pr_detail2 = 1 Then
                ' With detail output on, a one-column layout ends page 1 here and returns 1, so
                ' record 1 opens the next page; otherwise toggle1 is set so the next break ends
                ' the page.
                If pr_xn = 1 Or toggle1 = 1 Then
                    Return (1)
                Else
                    toggle1 = 1
                End If
            End If

        End If

        Dim i_last As Integer
        Dim i1 As Integer
        Dim liston As Integer
        ' In "all" mode every record up to counter is visited; otherwise the loop stops at the
        ' last flagged record. For example, onoff = 1,0,1,0 gives i_last 3.
        If pr_some_data = 0 Then    '全点
            i_last = counter
        Else                        '指定点
            i_last = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    i_last = i
                End If
            Next
        End If

        For i = data_count To i_last
            i1 = 1
            If pr_some_data = 1 Then i1 = onoff(i)
            If i1 Then
                liston = slab_ref(datf, dati, resf, title, i)
                ' A non-positive result from slab_ref stops the whole run by returning 0.
                If liston > 0 Then

                    Call slab_181(g, datf, dati, resf, title)

                    pagerow = pagerow + 1

                    ' After pr_yn blocks the page is full. Example: with pr_yn 1, pr_xn 1 and
                    ' counter 3, successive calls return 2, then 3, then 0, because on record 3 i
                    ' equals counter.
                    If i < counter And pagerow = pr_yn Then
                        pagerow = 0
                        If pr_xn = 1 Or toggle1 = 1 Then
                            Return (i + 1)
                        Else
                            toggle1 = 1
                        End If
                    End If
                    Call pr_set_info(toggle1, pagerow)

                Else
                    Return (0)
                End If
            End If
        Next i

        ' Reached once every record up to i_last has been printed.
        Return (0)
    End Function

    ''' <summary>
    ''' Prints the text part of one block inside a frame, moves the cursor and calls slab_182 for
    ''' the chart.
    ''' </summary>
    Private Sub slab_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
        Dim mess As String
        Dim nn As Integer
        Dim printFont As Font
        Dim y As Single

        printFont = New Font(pr_font_name, CSng(pr_font_size1))

        pr_scale_x = 1.0!
        pr_scale_y = 1.0!
        '基準線の設定

        pr_yw = 13 + (60.0! * chrx + 8.0! * chry) / (line_h)
        ' pr_yw, set just above, is 13 text lines plus the chart height converted to lines; the
        ' frame starts one line down and is one line shorter than that.
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' Headings print at position 2 and values at y, so the values line up in one column.
        y = 12

        Call pr_print1(g, printFont, 1, 2, "計算条件")
        ' Fields used from datf: 0 to 2 are slab sizes, 3 to 5 impact inputs, 7 the frequency
        ' increase ratio, 8 Fc and 9 unit weight.
        mess = "Lx = " + Format(datf(0), "##0.00")
        mess = mess + ", Ly = " + Format(datf(1), "##0.00")
        mess = mess + ", t = " + Format(datf(2), "####0")
        mess = mess + ", コンクリート Fc" + Format(datf(8), "####0")
        mess = mess + " ( 単位重量 " + Format(datf(9), "####0.0") + " )"
        Call pr_print1(g, printFont, 1, y, mess)

        ' dati(5) = 0 means impact-force input. Any other value means the amplitude was entered
        ' directly, so the impact line and the effective value are left out.
        If dati(5) = 0 Then
            mess = "衝撃力 V0(N･s) = " + Format(datf(3), "##0.00")
            mess = mess + ", 作用時間 t0(s) = " + Format(datf(4), "##0.00")
            mess = mess + ", 減衰定数 h = " + Format(datf(5), "##0.00")
            Call pr_print1(g, printFont, 2, y, mess)
        End If

        mess = "性能評価の指標  "
        ' dati(0) = 0 selects the environment-factor criteria (LimitVal1); any other value selects
        ' the V-level criteria (LimitVal2), and slab_182 draws the matching curves.
        If dati(0) = 0 Then
            mess = mess + "日本建築学会「鉄筋コンクリート構造計算規準・同解説」による"
        Else
            mess = mess + "日本建築学会「建築物の振動に関する居住性能評価指針」による"
        End If
        Call pr_print1(g, printFont, 3, 2, mess)

        Call pr_print1(g, printFont, 4, 2, "計算結果")
        mess = "全質量 M(kg) = " + Format(resf(0), "#####0.00")
        mess = mess + ", 有効質量 Me(kg) = " + Format(resf(1), "#####0.00")
        Call pr_print1(g, printFont, 4, y, mess)
        mess = "固有振動数 fv(Hz) = " + Format(resf(2), "#####0.00")
        mess = mess + " ( 固有振動数の増大率 " + Format(datf(7), "#####0.00") + " )"
        Call pr_print1(g, printFont, 5, y, mess)
        mess = "変位振幅(μ) = " + Format(resf(3), "#####0.00")
        If dati(5) = 0 Then
            mess = mess + ", 変位振幅の実効値(μ) = " + Format(resf(5), "#####0.00")
            mess = mess + " ( Cr = " + Format(resf(4), "#####0.00") + " )"
        Else
            mess = mess + " ( 直接入力 )"
        End If
        Call pr_print1(g, printFont, 6, y, mess)

        If dati(0) = 0 Then
            ' dati(1) = 2 gives factor 4, and dati(2) = 1 gives V-30; these match the curve labels
            ' in slab_182.
            nn = 2 ^ dati(1)
            mess = "環境係数 " & nn
        Else
            nn = 10 + 20 * dati(2)
            mess = "レベル V-" & nn
        End If

        ' Only resf(6) strictly above 1 counts as satisfied; exactly 1 is reported as not
        ' satisfied.
        If resf(6) > 1 Then
            mess = mess + " が確保されている"
        Else
            mess = mess + " が確保されていない"
        End If
        Call pr_print2(g, printFont, 7, 2, "性能検証", y, mess)


        ' Moves the chart 20 characters right and 12 lines down, so it sits below the text inside
        ' the frame.
        cur_x = cur_x + 20 * chrx
        cur_y = cur_y + 12 * line_h
        Call slab_182(g, dati, resf)
        printFont.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the chart grid, two families of 45-degree diagonals, the limit curves for the selected
    ''' criterion and the captions, then the record's point.
    ''' </summary>
    Private Sub slab_182(ByVal g As Graphics, ByVal dati() As Integer, ByVal resf() As Double)
        Dim font1 As Font
        Dim font2 As Font
        Dim i, k As Integer
        Dim a As Double
        Dim cx, cy As Single
        Dim logh(9) As Single
        Dim x0, y0 As Single
        Dim x, x1, x2, y, y1, y2 As Single
        Dim hz As Integer
        Dim mess As String
        Dim base_style As Integer

        font1 = New Font(pr_font_name, CSng(pr_font_size1))
        font2 = New Font(pr_font_name, CSng(pr_font_size1), FontStyle.Bold)

        ' The same scale on both axes, with 100 units per 20 character widths, keeps the diagonals
        ' at exactly 45 degrees.
        pr_scale_x = 20 * chrx / pr_pr_unit1
        pr_scale_y = pr_scale_x
        cx = chrx
        cy = chry

        base_style = 0
        OriginX = 0.0!
        OriginY = 318.0!

        ' logh(i - 1) holds log10(i), the offset of each minor grid line inside a decade.
        For i = 2 To 10
            logh(i - 1) = Log10(i)
        Next

        y1 = 318.0! + cy / 4.0#
        Call pr_print0(g, font1, 0.0!, y1, "1")
        For i = 2 To 10
            For k = 0 To 1

                ' Vertical lines sit at i * 10^k Hz over two decades; only 5, 10, 50 and 100 get
                ' labels.
                x1 = k * pr_unit1 + logh(i - 1) * pr_unit1
                Call pr_line(g, x1, 318.0!, x1, 0.0!, 0, base_style)
                If i Mod 5 = 0 Then
                    hz = i * 10 ^ k
                    Call pr_print0(g, font1, x1 - cx, y1, CStr(hz))
                End If

            Next k
        Next i
        x = -6 * cx
        For i = 2 To 10
            For k = 0 To 2

                ' Horizontal lines cover three decades, labelled 0.005 up to 1.000.
                y1 = 318 - k * pr_unit1 - logh(i - 1) * pr_unit1
                Call pr_line(g, 0.0!, y1, 212.0!, y1, 0, base_style)
                If i Mod 5 = 0 Then
                    hz = i * 10 ^ k
                    mess = Format(0.001 * hz, "0.000")
                    Call pr_print0(g, font1, x, y1 - cy / 2, mess)
                End If

            Next k
        Next i

        ' The rising family is anchored at 16 Hz on the bottom edge and at GetY(0.00625) on the
        ' right edge. Both points are 84.4 units from the corner, which gives slope 1.
        x0 = GetX(16.0#)
        y0 = GetY(0.00625)
        x1 = x0
        y1 = OriginY
        x2 = OriginX + 212.0!
        y2 = y0
        Call pr_line(g, x1, y1, x2, y2, 0, base_style)
        Call pr_print0(g, font1, x2 + 2 * cx, y2 - cy / 2, "0.1")
        ' Each copy is shifted left and up equally, so it stays parallel. A start left of the
        ' chart slides along the line onto the left edge, and an end above the top slides onto the
        ' top edge. Otherwise the right end is labelled for i = 5 and 10, right-aligned to four
        ' characters.
        For k = 0 To 3
            For i = 2 To 10
                x = x0 - k * pr_unit1 - logh(i - 1) * pr_unit1
                y = y0 - k * pr_unit1 - logh(i - 1) * pr_unit1
                x1 = x
                y2 = y
                If x < OriginX Then
                    x1 = OriginX
                    y1 = OriginY - (OriginX - x)
                End If
                If y < OriginY - 318.0! Then
                    x2 = OriginX + 212.0! - (OriginY - 318.0! - y)
                    y2 = OriginY - 318.0!
                Else
                    If i Mod 5 = 0 Then
                        hz = i * 10 ^ k
                        mess = Format(0.1 * hz, "#0.0")
                        Call pr_print0(g, font1, x2 + cx + (4 - Len(mess)) * cx, y2 - cy / 2, mess)
                    End If
                End If
                Call pr_line(g, x1, y1, x2, y2, 0, base_style)
            Next i
        Next k

        ' Copies shifted down and right fill the decade below the anchor until they pass the right
        ' edge.
        x2 = OriginX + 212.0!
        y1 = OriginY
        For i = 10 To 2 Step -1
            x1 = x0 + pr_unit1 - pr_unit1 * logh(i - 1)
            y2 = y0 + pr_unit1 - pr_unit1 * logh(i - 1)
            If x1 > OriginX + 212.0! Then Exit For
            Call pr_line(g, x1, y1, x2, y2, 0, base_style)
        Next i

        ' The falling family is anchored at 16 Hz on the bottom edge and at GetY(0.016) on the
        ' left edge, both 127.6 units from the corner. Its copies move right and up, are clipped
        ' to the right and top edges, and are labelled at the top.
        x0 = GetX(16.0#)
        y0 = GetY(0.016)
        x1 = x0
        y1 = OriginY
        x2 = OriginX
        y2 = y0
        Call pr_line(g, x1, y1, x2, y2, 0, base_style)
        For k = 0 To 3
            For i = 2 To 10
                x = x0 + k * pr_unit1 + logh(i - 1) * pr_unit1
                y = y0 - k * pr_unit1 - logh(i - 1) * pr_unit1
                x1 = x
                y2 = y
                If x > OriginX + 212.0! Then
                    x1 = OriginX + 212.0!
                    y1 = OriginY - (x - OriginX - 212.0!)
                End If
                ' Once a start clipped to the right edge lies above the top, no later line of this
                ' decade fits.
                If y1 < OriginY - 318.0! Then Exit For
                If y < OriginY - 318.0! Then
                    x2 = OriginX + (OriginY - 318.0! - y)
                    y2 = OriginY - 318.0!
                    If i Mod 5 = 0 Then
                        hz = i * 10 ^ k / 10
                        Call pr_print0(g, font1, x2 - 2 * cx, y2 - cy - cy / 4.0#, CStr(hz))
                    End If
                End If
                Call pr_line(g, x1, y1, x2, y2, 0, base_style)
            Next i
        Next k

        x2 = OriginX
        y1 = OriginY
        For i = 10 To 2 Step -1
            x1 = x0 - pr_unit1 * (1.0! - logh(i - 1))
            y2 = y0 + pr_unit1 * (1.0! - logh(i - 1))
            If x1 < OriginX Then Exit For
            Call pr_line(g, x1, y1, x2, y2, 0, base_style)
        Next i

        ' 日本建築学会　環境係数に対する加速度の上限値
        base_style = 4
        ' 0.001 * 10^a equals LimitVal1(i,1,1) times LimitVal1(i,0,1). For curve 0 that is 0.028 *
        ' 2 = 0.056 at 1 Hz, twice the 2 Hz value, so the first segment runs parallel to the
        ' falling diagonals.
        If dati(0) = 0 Then
            For i = 0 To MAX_RESF - 2
                a = Log10(1000.0# * LimitVal1(i, 1, 1)) + Log10(LimitVal1(i, 0, 1))
                LimitVal1(i, 1, 0) = 0.001 * 10.0# ^ a
            Next i

            ' Each curve is a four-point polyline labelled 1, 2, 4 or 8 past its last point.
            For i = 0 To MAX_RESF - 2
                x1 = GetX(LimitVal1(i, 0, 0))
                y1 = GetY(LimitVal1(i, 1, 0))
                For k = 1 To 3
                    x = GetX(LimitVal1(i, 0, k))
                    y = GetY(LimitVal1(i, 1, k))
                    Call pr_line(g, x1, y1, x, y, 0, base_style)
                    x1 = x
                    y1 = y
                Next k
                Call pr_print0(g, font2, x + cx, y - cy / 2.0#, CStr(2 ^ i))
            Next i
        Else
            ' ﾚﾍﾞﾙV-10〜V-90に対する速度の上限値
            hz = 10
            ' Three-point polylines labelled V-10 to V-90 in steps of 20.
            For i = 0 To MAX_RESF - 1
                x1 = GetX(LimitVal2(i, 0, 1))
                y1 = GetY(LimitVal2(i, 1, 1))
                For k = 2 To 3
                    x = GetX(LimitVal2(i, 0, k))
                    y = GetY(LimitVal2(i, 1, k))
                    Call pr_line(g, x1, y1, x, y, 0, base_style)
                    x1 = x
                    y1 = y
                Next k
                Call pr_print0(g, font2, x + cx, y - cy / 2.0#, "V-" & CStr(hz))
                hz = hz + 20
            Next i
        End If

        base_style = 0
        Call pr_line(g, 0.0!, 318.0!, 212.0!, 318.0!, 0, base_style)
        Call pr_line(g, 0.0!, 0.0!, 0.0!, 318.0!, 0, base_style)
        Call pr_print0(g, font1, OriginX + 106.0! - 4 * cx, OriginY + 2 * cy, "振動数 (Hz)")
        Call pr_print0(g, font1, OriginX + 106.0! - 4 * cx, OriginY - 318.0! - 3 * cy, "加速度 (cm/s/s)")

        ' 148.4 and 127.2 are 1.4 and 1.2 times pr_unit1, which places the side captions near
        ' mid-height.
        y1 = OriginY - 148.39999999999998
        Call pr_print0(g, font1, OriginX - 14 * cx, y1 - cy, "速度 (cm/s)")
        y1 = OriginY - 127.19999999999999
        Call pr_print0(g, font1, OriginX + 212.0! + 5 * cx, y1 - cy, "変位 (μm)")

        Call slab_183(g, resf(2), resf(5))
        font1.Dispose()
        font2.Dispose()

    End Sub

    ''' <summary>
    ''' Marks the record's point, with the frequency on the x axis and GetV(h, d) on the y axis.
    ''' Example: h = 10, d = 20 gives v = 0.125, plotted at x = 106 and y ≈ 95.7.
    ''' </summary>
    Private Sub slab_183(ByVal g As Graphics, ByVal h As Double, ByVal d As Double)
        Dim v As Double
        Dim x, y As Single

        v = GetV(h, d)

        x = GetX(h)
        y = GetY(v)
        Call pr_circle_fill(g, x, y, 0.5 * chrx)

    End Sub

    ''' <summary>
    ''' Zero gives negative infinity and negative input gives NaN, so GetX and GetY need positive
    ''' arguments.
    ''' </summary>
    Private Function Log10(ByVal x As Double) As Double
        Dim z As Double

        z = Math.Log(x) / Math.Log(10)

        Return (z)
    End Function
    ''' <summary>
    ''' For a fixed d, v grows in proportion to h, so points with equal d lie on lines parallel to
    ''' the rising diagonals.
    ''' </summary>
    Private Function GetV(ByVal h As Double, ByVal d As Double) As Double
        Dim v As Double

        v = 0.000625 * h * d

        Return (v)
    End Function

    ''' <summary>
    ''' 1 Hz maps to OriginX, 10 Hz to 106 and 100 Hz to the right edge at 212.
    ''' </summary>
    Private Function GetX(ByVal hz As Double) As Single
        Dim x As Single

        x = OriginX + pr_unit1 * Log10(hz)

        Return (x)
    End Function

    ''' <summary>
    ''' v = 0.001 maps to the bottom edge, 0.01 to 212 and 1 to the top edge at 0.
    ''' </summary>
    Private Function GetY(ByVal v As Double) As Single
        Dim y As Single

        y = OriginY - pr_unit1 * Log10(1000.0# * v)

        Return (y)
    End Function

    ''===============================================================================

    Private Function slab_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String, ByVal n As Integer) As Integer

        ' Reads record n from the work file into the three arrays and the title.
        Dim m As Integer

        ' File number 1 is fixed, so it must be free during this call; it is closed again before
        ' returning.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Call title_fil(title, 1, (n - 1) * datsize + 1)

        ' FileGet without a position continues from wherever title_fil stopped, 4 bytes per
        ' Single.
        For m = 0 To 14
            FileGet(1, datf(m))
        Next m

        ' Stored as 16-bit Shorts and widened to Integer.
        For m = 0 To 9

            Dim v As Short
            FileGet(1, v)
            dati(m) = v
        Next m

        For m = 0 To 14
            FileGet(1, resf(m))
        Next m

        FileClose(1)

        ' The result is fixed at 1 here; open and read failures surface as exceptions instead.
        Dim flg As Integer = 1

        Return (flg)
    End Function
    ''' <summary>
    ''' Pages start at page 1, record 1. Each nonzero return from slab_180 is the next start record,
    ''' so the page counters advance and a new PDF page is added. A return of 0 resets the page
    ''' count and ends the loop.
    ''' </summary>
    Public Sub slab_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Do
            pr_data_count = slab_180(Nothing)

            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1

            pr_global_page = pr_global_page + 1
            '次ページに移動
            _c1pdf.NewPage()
        Loop

    End Sub

End Class
