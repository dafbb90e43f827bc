' Prints beam vibration evaluation sheets: each stored record is read from the binary work file,
' summarized as text, and drawn on a log-log chart with the limit curves of the chosen standard
' and the computed response point. beam_pdf drives paging by calling beam_180 repeatedly. beam_180
' fills the limit tables, prints the page header and steps through the records, passing each to
' beam_181, which prints the text and calls beam_182 for the chart and beam_183 for the point.
' Paging state lives in RC6Mod: pr_data_count is the record to resume at and pr_page_count the
' page number, and beam_180 returns 0 once nothing is left.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.Drawing

Public Class PBeamEx

	''' <summary>
	''' Dn, Sn and Rn are the highest indexes of the Single, Short and Double blocks that beam_ref
	''' reads per record, so each block holds one more value than its constant; MAX_RESF is the last
	''' curve index and the last point index used with LimitVal1.
	''' </summary>
	Const Dn As Integer = 24, Sn As Integer = 14, Rn As Integer = 14, MAX_RESF As Integer = 3
	''' <summary>
	''' Record length in bytes; beam_ref starts record n at byte (n-1)*301+1, so record 3 starts at
	''' byte 603.
	''' </summary>
	Const DATA_BYTE As Integer = 301

    ''' <summary>
    ''' The first index is the curve, the second is 0 for frequency in Hz or 1 for the chart value,
    ''' and the third is the point along the curve; beam_180 fills them and beam_182 draws them.
    ''' </summary>
    Private LimitVal1(4, 2, 4) As Double, LimitVal2(5, 2, 4) As Double

    ''' <summary>
    ''' Chart origin in graph units; x grows to the right and y grows downward, so the top edge is
    ''' OriginY - 318.
    ''' </summary>
    Private OriginX As Single, OriginY As Single
    Const MARGIN_X As Integer = 60, MARGIN_Y As Integer = 80, MARGIN_TEXT As Integer = 2
    ''' <summary>
    ''' pr_unit1 is graph units per decade on both axes, so the 212-unit width spans two decades (1
    ''' to 100 Hz) and the 318-unit height spans three.
    ''' </summary>
    Const pr_unit1 As Integer = 106, POINT_RAD As Integer = 3
    ''' <summary>
    ''' Divisor that turns graph units into print units in beam_182: pr_scale_x = 20 * chrx / 100.
    ''' </summary>
    Const pr_pr_unit1 As Single = 100

	''' <summary>
	''' Resets the shared module state; datsize must be set before beam_ref runs, because it places
	''' records by datsize.
	''' </summary>
	Public Sub ext_def()
		RC6Mod.con_use = 21
		RC6Mod.con_g = 24
		RC6Mod.con_mat = 0
		RC6Mod.counter = 0
		RC6Mod.current = 0
		RC6Mod.mode = 0
        RC6Mod.t_count = 0
        RC6Mod.datsize = DATA_BYTE
		RC6Mod.cur_name = ""
		RC6Mod.cur_path = ""
        RC6Mod.pr_xw = 82
        RC6Mod.pr_yw = 41
    End Sub

    'V[175]
    Public Function beam_180(ByVal g As Graphics) As Integer

        Dim n As Integer, j As Integer
        Dim datf(24) As Single, dati(14) As Integer, resf(14) As Double
        Dim u As Integer, v As Integer, k As Integer

        ' The limit tables are rebuilt on every call; LimitVal1 puts four curves at 1, 2, 8 and 80
        ' Hz, and the value of point 0 is derived later in beam_182 from point 1.
        v = 0
        For u = 0 To MAX_RESF
            LimitVal1(u, 0, 0) = 1
            LimitVal1(u, 0, 1) = 2
            LimitVal1(u, 0, 2) = 8
            LimitVal1(u, 0, 3) = 80
        Next

        'V[116]
        LimitVal1(0, 1, 1) = 0.028
        LimitVal1(0, 1, 2) = 0.01
        LimitVal1(0, 1, 3) = 0.01

        LimitVal1(1, 1, 1) = 0.057
        LimitVal1(1, 1, 2) = 0.02
        LimitVal1(1, 1, 3) = 0.02

        LimitVal1(2, 1, 1) = 0.114
        LimitVal1(2, 1, 2) = 0.04
        LimitVal1(2, 1, 3) = 0.04

        LimitVal1(3, 1, 1) = 0.224
        LimitVal1(3, 1, 2) = 0.08
        LimitVal1(3, 1, 3) = 0.08

        ' Five curves for the second standard at 3, 8 and 30 Hz; beam_182 reads only points 1 to 3
        ' of LimitVal2.
        For u = 0 To 4
            LimitVal2(u, 0, 1) = 3
            LimitVal2(u, 0, 2) = 8
            LimitVal2(u, 0, 3) = 30
        Next

        LimitVal2(0, 1, 1) = 0.0432
        LimitVal2(0, 1, 2) = 0.0162
        LimitVal2(0, 1, 3) = 0.0162
        LimitVal2(1, 1, 1) = 0.0725
        LimitVal2(1, 1, 2) = 0.0272
        LimitVal2(1, 1, 3) = 0.0272
        LimitVal2(2, 1, 1) = 0.1066
        LimitVal2(2, 1, 2) = 0.04
        LimitVal2(2, 1, 3) = 0.04
        LimitVal2(3, 1, 1) = 0.1546
        LimitVal2(3, 1, 2) = 0.058
        LimitVal2(3, 1, 3) = 0.058
        LimitVal2(4, 1, 1) = 0.2623
        LimitVal2(4, 1, 2) = 0.098
        LimitVal2(4, 1, 3) = 0.098


        'V[287]
        k = RC6Mod.pr_page_count

        'V[289]
        n = RC6Mod.pr_data_count

        'V[383]
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y
        ' k is the page number and n the first record to print on this page, both kept by beam_pdf
        ' between calls.
        RC6Mod.pr_page(g, k)

        'V[391]
        Dim title As String

        Dim v1, v2 As Integer
        v1 = 0
        v2 = 0

        'V[384]
        If k = 1 Then
            ' Page 1 carries the caption and details; when detail printing is on it uses up a
            ' column, so a single-column layout (pr_xn = 1) returns 1 to start the records on the
            ' next page, and otherwise the records go into the second column (v1 = 1).
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "P08")
            RC6Mod.write_detail(g, 2, "P08")
            If RC6Mod.pr_detail1 = 1 Or RC6Mod.pr_detail2 = 1 Then
                If RC6Mod.pr_xn = 1 Or v1 = 1 Then
                    Return 1
                End If
                v1 = 1
            End If
        End If

        'V[403]
        If RC6Mod.pr_some_data = 0 Then
            ' u is the last record to print: every record up to counter, or with selective
            ' printing the highest j whose onoff flag is 1; u = 0 or u < n makes the loop do
            ' nothing.
            u = RC6Mod.counter
        Else
            u = 0
            For j = 1 To RC6Mod.counter
                If RC6Mod.onoff(j) = 1 Then
                    u = j
                End If
            Next
        End If

        'V[405]
        For j = n To u
            ' print

            'V[407]
            v = 1
            ' With selective printing, unselected records are skipped and take no slot.
            If RC6Mod.pr_some_data = 1 Then
                v = RC6Mod.onoff(j)
            End If

            'V[278]
            If v Then

                'V[280]
                If beam_ref(datf, dati, resf, title, j) > 0 Then

                    ' v2 counts the records in the current column; a full column (pr_yn) either
                    ' switches to the second column or, if that is used or there is only one
                    ' column, returns j+1 so the next call resumes there; the last record (j =
                    ' counter) never triggers this, so it ends with 0.
                    beam_181(g, datf, dati, resf, title)

                    'V[288]
                    v2 = v2 + 1
                    If j < RC6Mod.counter And v2 = RC6Mod.pr_yn Then
                        v2 = 0
                        If RC6Mod.pr_xn = 1 Or v1 = 1 Then
                            Return j + 1
                        End If
                        v1 = 1
                    End If
                    RC6Mod.pr_set_info(v1, v2)
                Else
                    ' A failed read returns 0, which beam_pdf treats as the end of the data.
                    Return 0
                End If
            End If
        Next

        'V[261]
        Return 0

    End Function

    'V[93]
    'data print
    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Double, ByVal title As String)

        ' The font is disposed at the end of this method, after the chart has been drawn with its
        ' own fonts.
        Dim pr_font1 As Font = New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
        Dim s As String
        ' Text is printed at scale 1; beam_182 changes the scale for the chart, so each record
        ' resets it here.
        RC6Mod.pr_scale_x = 1
        RC6Mod.pr_scale_y = 1

        ' Box height in lines: 14 text rows plus the chart block (60 character widths plus 8
        ' character heights) turned into lines.
        RC6Mod.pr_yw = CInt(14 + (RC6Mod.chrx * 60 + RC6Mod.chry * 8) / RC6Mod.line_h)

        'V[67]
        RC6Mod.pr_title_print(g, title, 0)

        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)

        Dim k As Integer
        Dim t0 As Single = 12.0!
        Dim d() As String

        'V[51]
        RC6Mod.pr_print1(g, pr_font1, 1, 2, "梁の断面")
        ' dati(0) picks the section form: 0 prints width x depth with Fc and unit weight, any
        ' other value prints H-section sizes datf(2..5), adding datf(6) only when it exceeds 0.1.
        If dati(0) = 0 Then
            s = Format(datf(0), "#####0") & "x" & Format(datf(1), "#####0")
            s = s & " ( Fc" & Format(datf(16), "#####0")
            s = s & ", 単位重量 " & Format(datf(17), "####0.0") & " )"
        Else
            s = "H-" & RC6Mod.float_to_str(datf(2), 0) & "x" & RC6Mod.float_to_str(datf(3), 0)
            s = s & "x" & RC6Mod.float_to_str(datf(4), 0) & "x" & RC6Mod.float_to_str(datf(5), 0)
            If datf(6) > 0.1 Then
                s = s & "x" & RC6Mod.float_to_str(datf(6), 0)
            End If
        End If
        s = s & ", φ = " & Format(datf(8), "#####0.00")
        RC6Mod.pr_print1(g, pr_font1, 1, t0, s)

        'V[53]
        RC6Mod.pr_print1(g, pr_font1, 2, 2, "梁の条件")
        s = "L(m) = " & Format(datf(7), "#####0.00") & ", "
        ' Fixity ratio datf(9): below 0.001 is printed as simple support, above 0.99 as fixed,
        ' otherwise as a percentage, e.g. 0.35 prints 35%.
        If datf(9) < 0.001 Then
            s = s & "単純支持"
        ElseIf datf(9) > 0.99 Then
            s = s & "固定支持"
        Else
            s = s & "固定度 " & Format(100.0 * datf(9), "#####0") & "%"
        End If
        s = s & ", 作用している全荷重(kN) " & RC6Mod.float_to_str(datf(10), 0)
        RC6Mod.pr_print1(g, pr_font1, 2, t0, s)

        s = "衝撃力の大きさ  "
        d = New String() {s, "重量 ", RC6Mod.float_to_str(datf(13), 0), "N の物体が高さ ", RC6Mod.float_to_str(datf(14), 0)}
        s = String.Concat(d)
        s = s & "mm から自由落下した状態を想定"
        RC6Mod.pr_print1(g, pr_font1, 3, 2, s)

        s = "性能評価の指標  "
        ' dati(2) picks the evaluation standard; the same flag picks the result label below and
        ' the limit curves in beam_182.
        If dati(2) = 0 Then
            s = s & "日本建築学会「鉄筋コンクリート構造計算規準・同解説」による"
        Else
            s = s & "日本建築学会「建築物の振動に関する居住性能評価指針」による"
        End If
        RC6Mod.pr_print1(g, pr_font1, 4, 2, s)

        'V[67]
        RC6Mod.pr_print1(g, pr_font1, 5, 2, "計算結果")
        s = "固有振動数 fv(Hz) = " & Format(resf(0), "#####0.00")
        ' dati(1) says where the natural frequency came from: 0 estimated from the static
        ' deflection datf(11), 1 a theoretical formula, any other value direct input.
        If dati(1) = 0 Then
            s = s & " ( 静的たわみ量 " & RC6Mod.float_to_str(datf(11), 0) & "mm から推定 )"
        ElseIf dati(1) = 1 Then
            s = s & " ( 理論式による )"
        Else
            s = s & " ( 直接入力による )"
        End If
        RC6Mod.pr_print1(g, pr_font1, 5, t0, s)

        s = "変位振幅δd(μ) = " & Format(resf(1), "#####0.00")
        s = s & " ( δst = " & Format(resf(5), "#####0.00") & " )"
        RC6Mod.pr_print1(g, pr_font1, 6, t0, s)

        s = "変位振幅の実効値(μ) = " & Format(resf(3), "#####0.00")
        s = s & " ( Cr = " & Format(resf(2), "#####0.00") & " )"
        RC6Mod.pr_print1(g, pr_font1, 7, t0, s)

        ' These labels match the curve labels in beam_182: 2^dati(3) (dati(3) = 2 gives 4) or
        ' V-(10 + 20 * dati(4)) (dati(4) = 2 gives V-50); resf(4) must exceed 1 to count as met,
        ' so exactly 1 fails.
        If dati(2) = 0 Then
            k = 2 ^ dati(3)
            s = "環境係数 " & k
        Else
            k = 10 + 20 * dati(4)
            s = "レベル V-" & k
        End If

        If resf(4) > 1 Then
            s = s & " が確保されている"
        Else
            s = s & " が確保されていない"
        End If
        RC6Mod.pr_print2(g, pr_font1, 8, 2, "性能検証", t0, s)

        ' Shifts the drawing origin 20 character widths right and 13 lines down so the chart sits
        ' below the text rows inside the box.
        RC6Mod.cur_x = RC6Mod.cur_x + 20 * RC6Mod.chrx
        RC6Mod.cur_y = RC6Mod.cur_y + 13 * RC6Mod.line_h
        beam_182(g, dati, resf)
        pr_font1.Dispose()
    End Sub

    'V[135]
    'Display a graph
    Private Sub beam_182(ByVal g As Graphics, ByVal dati() As Integer, ByVal resf() As Double)

        ' Here datf is a local table of logarithms, not record data: datf(i-1) = log10(i) for i =
        ' 2 to 10, so datf(9) = 1 and datf(0) stays 0.
        Dim datf(9) As Single
        Dim pr_font1 As New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
        Dim pr_font0 As New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1, FontStyle.Bold)

        'V[199]
        RC6Mod.pr_scale_x = 20 * RC6Mod.chrx / pr_pr_unit1
        ' Equal x and y scales give a decade the same length on both axes, which keeps the
        ' diagonals drawn with equal steps at 45 degrees.
        RC6Mod.pr_scale_y = RC6Mod.pr_scale_x

        '====================================
        '      V[247] Graph Draw Routine
        '====================================
        Dim i As Integer, k As Integer, nn As Integer

        Dim pr_grid_h As Integer, txt As String, pr_grid_type As Integer
        Dim pr_chrx As Single = RC6Mod.chrx, pr_chry As Single = RC6Mod.chry

        'V[336]
        pr_grid_type = 0
        OriginX = 0
        OriginY = 318

        'V[337]
        For i = 2 To 10
            datf(i - 1) = Log10(i)
        Next

        'V[338]
        Dim x0, y0, x1, y1 As Single
        Dim xb, yb, xt, yt As Single

        yb = CSng(318 + pr_chry / 4.0)
        ' print 1
        RC6Mod.pr_print0(g, pr_font1, 0, yb, "1")

        ' Vertical grid at 2 to 10 and 20 to 100 Hz; only i = 5 and 10 get labels, giving 5, 10,
        ' 50 and 100.
        For i = 2 To 10
            For k = 0 To 1

                'V[284]
                xb = k * pr_unit1 + pr_unit1 * datf(i - 1)

                'V[282]
                RC6Mod.pr_line(g, xb, 318, xb, 0, 0, pr_grid_type)
                'V[285]
                If i Mod 5 = 0 Then
                    'V[286] print
                    pr_grid_h = CInt(i * 10 ^ k)
                    RC6Mod.pr_print0(g, pr_font1, xb - pr_chrx, yb, pr_grid_h)
                End If
            Next
        Next

        'V[348]
        xb = -6 * pr_chrx
        ' Horizontal grid over three decades, labeled 0.001*i*10^k, e.g. i = 5, k = 1 prints 0.050
        ' and the top line prints 1.000.
        For i = 2 To 10
            For k = 0 To 2

                'V[350]
                yb = 318 - k * pr_unit1 - pr_unit1 * datf(i - 1)

                'V[353]
                RC6Mod.pr_line(g, 0, yb, 212, yb, 0, pr_grid_type)
                'V[356]
                If i Mod 5 = 0 Then
                    'V[367]
                    pr_grid_h = CInt(i * 10 ^ k)

                    ' print 2
                    txt = Format(0.001 * pr_grid_h, "0.000")
                    RC6Mod.pr_print0(g, pr_font1, xb, yb - pr_chry / 2, txt)
                End If
            Next
        Next

        ' print 3
        xb = GetX(16)
        ' First diagonal family: xb = GetX(16) ≈ 127.6 and yb = GetY(0.00625) ≈ 233.6 are both
        ' 84.4 units from the right and bottom edges, so the line rises at 45 degrees; at 100 Hz
        ' GetV(100, 0.1) = 0.00625, so this is the d = 0.1 line.
        yb = GetY(0.00625)

        'V[357]
        x0 = xb
        y0 = OriginY
        x1 = OriginX + 212
        y1 = yb
        RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)
        RC6Mod.pr_print0(g, pr_font1, x1 + 2 * pr_chrx, y1 - pr_chry / 2, "0.1")

        'V[354]

        For k = 0 To 3
            ' Each later line moves both ends up-left by k decades plus log10(i), multiplying d by
            ' i*10^k, e.g. i = 5, k = 1 is labeled 5.0; a line past the left edge starts where it
            ' crosses that edge, and one past the top ends on the top edge without a label.
            For i = 2 To 10
                'V[340]
                xt = xb - k * pr_unit1 - pr_unit1 * datf(i - 1)
                yt = yb - k * pr_unit1 - pr_unit1 * datf(i - 1)
                x0 = xt
                y1 = yt

                'V[360]
                If xt < OriginX Then

                    'V[361]
                    x0 = OriginX
                    y0 = OriginY - (OriginX - xt)
                End If

                'V[362]
                If yt < OriginY - 318 Then

                    'V[364]
                    x1 = OriginX + 212 - (OriginY - 318 - yt)
                    y1 = OriginY - 318
                Else

                    'V[365]
                    If i Mod 5 = 0 Then
                        'V[366] print  Graph
                        pr_grid_h = CInt(i * 10 ^ k)
                        txt = Format(0.1 * pr_grid_h, "#0.0")

                        ' print 4
                        RC6Mod.pr_print0(g, pr_font1, x1 + pr_chrx + (4 - Len(txt)) * pr_chrx, y1 - pr_chry / 2, txt)
                    End If
                End If
                'V[343]
                RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)
            Next
        Next

        'V[375]
        x1 = OriginX + 212
        y0 = OriginY
        ' Lines below 0.1 step down-right by 1 - log10(i) decades (d = 0.01*i); i = 10 redraws the
        ' 0.1 line, and the loop stops once a start point passes the right edge.
        For i = 10 To 2 Step -1

            'V[347]
            x0 = xb + pr_unit1 - pr_unit1 * datf(i - 1)
            y1 = yb + pr_unit1 - pr_unit1 * datf(i - 1)
            If x0 > OriginX + 212 Then Exit For
            RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)
        Next

        xb = GetX(16)
        ' Second family rises to the left: from 16 Hz at 0.001 to 1 Hz at 0.016, so frequency
        ' times value stays 0.016 along it.
        yb = GetY(0.016)
        x0 = xb
        y0 = OriginY
        x1 = OriginX
        y1 = yb
        RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)

        For k = 0 To 3
            For i = 2 To 10
                ' Each later line moves up-right and is clipped at the right edge; a start above
                ' the top edge leaves the inner loop, and lines reaching the top are labeled there
                ' with i*10^k/10, e.g. i = 10, k = 2 prints 100.
                xt = xb + k * pr_unit1 + pr_unit1 * datf(i - 1)
                yt = yb - k * pr_unit1 - pr_unit1 * datf(i - 1)
                x0 = xt
                y1 = yt

                'V[376]
                If xt > OriginX + 212 Then
                    x0 = OriginX + 212
                    y0 = OriginY - (xt - OriginX - 212)
                End If

                'V[378]
                If y0 < OriginY - 318 Then
                    Exit For
                End If

                'V[380]
                If yt < OriginY - 318 Then

                    x1 = OriginX + (OriginY - 318 - yt)
                    y1 = OriginY - 318

                    If i Mod 5 = 0 Then
                        ' print Graph
                        pr_grid_h = CInt(i * 10 ^ k / 10)

                        ' print 5
                        RC6Mod.pr_print0(g, pr_font1, x1 - 2 * pr_chrx, CSng(y1 - pr_chry - pr_chry / 4.0), pr_grid_h)
                    End If

                End If
                RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)
            Next
        Next

        'V[385]
        x1 = OriginX
        y0 = OriginY
        ' Lower members of the second family step down-left and stop once a start point passes the
        ' left edge.
        For i = 10 To 2 Step -1
            x0 = xb - pr_unit1 * (1 - datf(i - 1))
            y1 = yb + pr_unit1 * (1 - datf(i - 1))

            'V[388]
            If x0 < OriginX Then Exit For
            RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)
        Next

        ' Line type 4 is passed to pr_line for the limit curves; the grid and the axes use 0.
        pr_grid_type = 4

        'V[392]
        If dati(2) = 0 Then

            ' Point 0 is 0.001*10^(log10(1000*v1) + log10(2)) = 2*v1 at 1 Hz, e.g. 0.028 gives
            ' 0.056; each curve is then a polyline to 80 Hz labeled 2^i, that is 1, 2, 4 or 8.
            For i = 0 To MAX_RESF

                'V[400]
                LimitVal1(i, 1, 0) = 0.001 * 10 ^ (Log10(1000 * LimitVal1(i, 1, 1)) + Log10(LimitVal1(i, 0, 1)))
                'V[402]

                'V[395]
                x0 = GetX(LimitVal1(i, 0, 0))
                y0 = GetY(LimitVal1(i, 1, 0))

                For nn = 1 To MAX_RESF
                    'V[398]

                    'V[405]
                    x1 = GetX(LimitVal1(i, 0, nn))
                    y1 = GetY(LimitVal1(i, 1, nn))

                    'V[408]

                    'V[412]
                    RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)
                    x0 = x1
                    y0 = y1
                Next

                'V[408]
                RC6Mod.pr_print0(g, pr_font0, x1 + pr_chrx, CSng(y1 - pr_chry / 2.0), 2 ^ i)
            Next

            'V[409]
        Else

            'V[411]
            k = 10

            ' Each of the five curves runs through points 1 to 3 and is labeled V-10 up to V-90 in
            ' steps of 20.
            For i = 0 To 4

                'V[418]
                x0 = GetX(LimitVal2(i, 0, 1))
                y0 = GetY(LimitVal2(i, 1, 1))

                For nn = 2 To MAX_RESF
                    'V[422]

                    'V[425]
                    x1 = GetX(LimitVal2(i, 0, nn))
                    y1 = GetY(LimitVal2(i, 1, nn))

                    'V[428]

                    RC6Mod.pr_line(g, x0, y0, x1, y1, 0, pr_grid_type)
                    x0 = x1
                    y0 = y1
                Next
                'V[427]
                RC6Mod.pr_print0(g, pr_font0, x1 + pr_chrx, CSng(y1 - pr_chry / 2.0), "V-" & k)
                'V[430]
                'V[438]
                k = k + 20

                'V[435]
            Next
        End If


        'V[130]
        pr_grid_type = 0
        ' The axes are drawn last, over the grid lines.
        RC6Mod.pr_line(g, 0, 318, 212, 318, 0, pr_grid_type)
        RC6Mod.pr_line(g, 0, 0, 0, 318, 0, pr_grid_type)

        RC6Mod.pr_print0(g, pr_font1, OriginX + pr_unit1 - 4 * pr_chrx, OriginY + 2 * pr_chry, "振動数 (Hz)")
        RC6Mod.pr_print0(g, pr_font1, OriginX + pr_unit1 - 4 * pr_chrx, OriginY - 318 - 3 * pr_chry, "加速度 (cm/s/s)")

        yb = OriginY - 148.4
        RC6Mod.pr_print0(g, pr_font1, OriginX - 14 * pr_chrx, yb - pr_chry, "速度 (cm/s)")
        yb = OriginY - 127.2
        RC6Mod.pr_print0(g, pr_font1, OriginX + 212 + 5 * pr_chrx, yb - pr_chry, "変位 (μm)")

        ' The result point uses the natural frequency resf(0) and the effective displacement
        ' resf(3).
        beam_183(g, resf(0), resf(3))
        pr_font1.Dispose()
        pr_font0.Dispose()

    End Sub

    'V[125]
    Private Sub beam_183(ByVal g As Graphics, ByVal h As Double, ByVal d As Double)
        ' Example: h = 20 and d = 5 give v = 0.0625, so x ≈ 106*1.301 = 137.9 and y ≈ 318 -
        ' 106*1.796 = 127.7.
        Dim v As Double = GetV(h, d)
        Dim x1 As Single = GetX(h)
        Dim y1 As Single = GetY(v)

        RC6Mod.pr_circle_fill(g, x1, y1, 0.5 * RC6Mod.chrx)
	End Sub

    ''' <summary>
    ''' Common logarithm from natural logarithms; zero input gives -Infinity and negative input NaN,
    ''' which GetX and GetY pass straight on.
    ''' </summary>
    Private Function Log10(ByVal x As Double) As Double
        'V[246]
        Return (Math.Log(x)) / Math.Log(10)
    End Function

    'V[126]
    Private Function GetV(ByVal h As Double, ByVal d As Double) As Double
        ' This relation makes each line of the first diagonal family one of constant d, since
        ' value grows in proportion to frequency.
        Return 0.000625 * h * d
    End Function

    Private Function GetX(ByVal hz As Double) As Single
        ' 1 Hz maps to 0, 10 Hz to 106 and 100 Hz to 212; hz must be positive for a finite
        ' coordinate.
        Return CSng(OriginX + pr_unit1 * Log10(hz))
    End Function

    Private Function GetY(ByVal v As Double) As Single
        ' 0.001 maps to 318 (bottom edge), 0.01 to 212 and 1 to 0 (top edge).
        Return CSng(OriginY - pr_unit1 * Log10(1000 * v))
    End Function


    '=============================================
    Private Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, _
                    ByRef title As String, ByVal n As Integer) As Integer

        'V[228]
        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)

        'V[233]
        RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)

        ' File number 1 is fixed, so FileOpen fails if that number is already open; FileGet
        ' without a position reads on from wherever title_fil left the file.
        Dim ss As Short
        Dim ix As Integer

        'V[246]
        For ix = 0 To Dn
            ' 25 Singles, 4 bytes each.
            FileGet(1, datf(ix))
        Next

        'V[257]
        For ix = 0 To Sn
            ' 15 Shorts of 2 bytes each, widened to Integer.
            FileGet(1, ss)
            dati(ix) = CInt(ss)
        Next

        'V[263]
        For ix = 0 To Rn
            ' 15 Doubles, 8 bytes each.
            FileGet(1, resf(ix))
        Next

        'V[275]
        FileClose(1)

        'V[276]
        Return 1
    End Function


    '***********************************************
    Public Sub beam_pdf()
        'V[463]
        RC6Mod.pr_page_count = 1
        ' Starts at page 1, record 1; each call prints one page, a nonzero return is the record
        ' for the next page and adds a PDF page, and 0 ends the loop and sets pr_page_count to 0.
        RC6Mod.pr_data_count = 1

        'V[479]
        Do
            RC6Mod.pr_data_count = beam_180(Nothing)

            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit Do
            Else
                'V[464]
                RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
                RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
                ' pr_global_page counts pages across the whole document, unlike pr_page_count,
                ' which belongs to this report.
                RC6Mod._c1pdf.NewPage()
            End If
        Loop
    End Sub

End Class
