' Prints stored deck-plate design records, one block per record, either to a Graphics surface or
' to a PDF. ext_def sets the shared counters, record sizes and tables, and must run before
' printing. deck_pdf calls deck_180 once per page and feeds the returned record index back through
' pr_data_count, so each page resumes where the last one stopped. For each selected record,
' deck_180 reads it from the work file with deck_ref, and deck_181 writes its text lines and calls
' deck_184 to draw the scaled cross-section. Cursor, page and scale state lives in variables
' shared outside this class, so the order of calls matters.
Option Strict Off
Option Explicit On

Public Class PDeck
    'デッキのプリンタ(PDFも)モジュール

    Private Const Dn As Integer = 17
    Private Const Sn As Integer = 5
    Private Const Rn As Integer = 22
    Private Const MAX_RESF As Integer = 6
    Private Const MAX_DECK_NUM As Integer = 9
    Private Const MAX_DECK_COUNT As Integer = 9
    ''' <summary>
    ''' These are record lengths in bytes. ext_def copies them into datsize and datsize_old, and
    ''' deck_ref multiplies datsize by the record number to find a record's offset.
    ''' </summary>
    Private Const DATA_BYTE_OLD As Integer = 197
    Private Const DATA_BYTE As Integer = 227

    '------------------------------------------------------------
    '   外部変数の定義
    '------------------------------------------------------------
    Private bar_c(5) As String
    ''' <summary>
    ''' Resets the shared counters, the current name and path, and the page size, which is 77
    ''' characters wide and 16 lines tall per record box.
    ''' </summary>
    Public Sub ext_def()
        Dim i As Integer

        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        pr_xw = 77
        pr_yw = 16
        '---  荷重の単位が"N/m2"に変更されたための対応 1995/04/10
        bar_si(0) = 195
        bar_si(1) = 295
        bar_si(2) = 215
        bar_si(3) = 345
        bar_si(4) = 215
        bar_si(5) = 395
        bar_si(6) = 195
        bar_si(7) = 195
        bar_si(8) = 295
        ' Scales the nine base values by ten, so 195 becomes 1950 and 395 becomes 3950.
        For i = 0 To 8
            bar_si(i) = 10 * bar_si(i)
        Next
        stl_def()
    End Sub

    ''' <summary>
    ''' Prints one page and returns the record number to resume from on the next page, or 0 when the
    ''' loop runs past the last record. When g is Nothing, output goes to the PDF. flgp records
    ''' whether the page has already moved on once. A second break with flgp = 1, or any break when
    ''' pr_xn = 1, ends the page.
    ''' </summary>
    Public Function deck_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim pk, sk As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Single
        Dim data_count As Integer
        Dim onn As Integer
        Dim title As String
        Dim pr_pcc, pr_dc As Integer
        Dim flgp, line_c As Integer

        bar_c(0) = "D10"
        bar_c(1) = "D13"
        bar_c(2) = "D16"
        bar_c(3) = "D19"
        bar_c(4) = "D22"
        bar_c(5) = "D25"

        pr_pcc = pr_page_count
        pr_dc = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, pr_pcc) '  PrintDocument9->BeginPage() とヘッダー印字
        flgp = 0
        line_c = 0
        ' The caption and two detail blocks appear only on the first page. If they already fill
        ' the space, returning 1 restarts the next page at the first record.
        If pr_pcc = 1 Then
            Call pr_caption_print(g)
            Call write_detail(g, 1, "S09")
            Call write_detail(g, 2, "S09")
            If pr_query_page() Then
                If pr_xn = 1 Or flgp = 1 Then Return (1)
                flgp = 1
            End If
        End If
        ' pk is the last record to print. With pr_some_data = 0 it is every record up to counter;
        ' otherwise it is the highest index whose onoff flag is 1, and 0 if none is set, which
        ' leaves the loop empty.
        If pr_some_data = 0 Then
            pk = counter
        Else
            pk = 0
            For sk = 1 To counter
                If onoff(sk) = 1 Then pk = sk
            Next
        End If
        For sk = pr_dc To pk
            onn = 1
            If pr_some_data = 1 Then onn = onoff(sk)
            If onn <> 0 Then
                data_count = deck_ref(datf, dati, resf, title, sk)
                If data_count > 0 Then
                    ' On the first page the space left is checked before each record. Returning sk
                    ' means this record has not been printed yet, so the next page starts with it.
                    If pr_pcc = 1 And pr_query_page() Then
                        line_c = 0
                        If pr_xn = 1 Or flgp = 1 Then Return (sk)
                        flgp = 1
                    End If
                    Call deck_181(g, datf, dati, resf, title)
                    line_c = line_c + 1
                    ' After a record fills the last of pr_yn lines, more records remain beyond
                    ' this one, and the page ends, sk + 1 is returned so the next page starts
                    ' after it. The test compares against counter, not pk.
                    If sk < counter And line_c = pr_yn Then
                        line_c = 0
                        If pr_xn = 1 Or flgp = 1 Then Return (sk + 1)
                        flgp = 1
                    End If
                    Call pr_set_info(flgp, line_c)
                Else
                    Return (0) 'error
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Writes one record's block: the title, a frame, the design conditions, construction-stage,
    ''' positive-moment and negative-moment results, and the deflection. It then draws the section
    ''' below the separator lines. setx is the row number and grows by one per line, including lines
    ''' skipped when a condition fails.
    ''' </summary>
    Private Sub deck_181(ByVal g As System.Drawing.Graphics,
                         ByVal datf() As Single, ByVal dati() As Integer,
                         ByVal resf() As Single, ByVal title As String)

        Dim lstr(3) As String
        Dim lfont As System.Drawing.Font
        Dim spanl As Single
        Dim k As Integer
        Dim dstr As String
        Dim ln_y_start, setx As Single
        Dim save_cur_y As Single

        lfont = New Font(pr_font_name, CType(pr_font_size1, Single))
        pr_scale_x = 1
        pr_scale_y = 1
        Call pr_title_print(g, title, 0)
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ln_y_start = 37
        setx = 0
        lstr(0) = "設計条件: "
        ' dati(0) selects the slab type (0, 1, or any other value). Type 1 adds the rebar line,
        ' type 0 adds t/lx, and type 2 changes the moment and deflection lines.
        If dati(0) = 0 Then
            lstr(1) = "合成スラブ"
        ElseIf dati(0) = 1 Then
            lstr(1) = "複合スラブ"
        Else
            lstr(1) = "構造スラブ"
        End If
        setx = setx + 1
        Call pr_print2(g, lfont, setx, 2, lstr(0) & lstr(1), ln_y_start, "デッキプレートの断面性能 (幅1mあたり)")
        lstr(0) = "A = " & float_to_str(datf(5), 0)
        lstr(1) = ", I = " & float_to_str(datf(7), 0)
        setx = setx + 1
        Call pr_print1(g, lfont, setx, ln_y_start + 2, lstr(0) & lstr(1))

        lstr(0) = "Ze+ = " & float_to_str(datf(8), 0)
        lstr(1) = ", Ze- = " & float_to_str(datf(9), 0)
        '---  Ftの名称をfcより変更 1995/04/10
        lstr(2) = ", ft = "
        ' ft comes from deck_si(0) when dati(4) is 0, and from deck_si(1) otherwise.
        If dati(4) = 0 Then
            k = deck_si(0)
        Else
            k = deck_si(1)
        End If
        setx = setx + 1
        Call pr_print1(g, lfont, setx, ln_y_start + 2, lstr(0) & lstr(1) & lstr(2) & k)

        setx = setx + 1
        ' The concrete line is printed only when datf(10), the thickness above the deck, exceeds
        ' 0.001. deck_184 uses the same test for the top line and its dimension.
        If datf(10) > 0.001F Then
            lstr(0) = "コンクリート Fc" & Format(Int(datf(11) + 0.001F), "####")
            lstr(1) = " (単位重量 "
            lstr(1) = lstr(1) & float_to_str(datf(12), 0) & "kN/m3)"
            Call pr_print1(g, lfont, setx, ln_y_start, lstr(0) & lstr(1))
        End If
        setx = setx + 1
        ' Rebar line for type 1: the count, the size from bar_c(dati(3)), and a grade picked by
        ' dati(5), where 0 gives SD295, 1 gives SD345 and any other value gives SD390.
        If dati(0) = 1 Then
            lstr(0) = "鉄筋 " & Format(dati(2), "##") & "-" & bar_c(dati(3))
            If dati(5) = 0 Then
                lstr(1) = "(SD295)"
            ElseIf dati(5) = 1 Then
                lstr(1) = "(SD345)"
            Else
                lstr(1) = "(SD390)"
            End If
            Call pr_print1(g, lfont, setx, ln_y_start, lstr(0) & " " & lstr(1))
        End If

        dstr = deck_182(resf(0))
        dstr = dstr & "kN/㎡"
        lstr(0) = "固定荷重   " & dstr
        setx = setx + 1
        Call pr_print1(g, lfont, setx, ln_y_start, lstr(0))

        lstr(0) = "仕上荷重   " & deck_182(datf(14))
        setx = setx + 1
        Call pr_print1(g, lfont, setx, ln_y_start, lstr(0))
        Call num_out_32(datf(13), dstr)
        lstr(0) = "スパン長 " & Trim(dstr) & "m"
        If dati(0) = 0 Then
            spanl = get_t_lx(datf)
            If spanl > 0.001 Then
                lstr(0) = lstr(0) & ", t/lx = 1/" & Format(Int(spanl + 0.001), "######")
            End If
        End If
        lstr(1) = "積載荷重   常時: " & deck_182(datf(15))
        lstr(2) = ", 施工時: " & deck_182(datf(16))
        setx = setx + 1
        Call pr_print2(g, lfont, setx, 2, lstr(0), ln_y_start, lstr(1) & lstr(2))

        lstr(0) = "施工時   w = " & deck_182(resf(10))
        lstr(0) = lstr(0) & ", M+ = " & deck_183(resf(13))
        Call num_out_22(resf(1), dstr)
        lstr(1) = " → σt/ft =" & dstr
        If dati(1) = 1 Then
            lstr(2) = ", M- = " & deck_183(resf(14))
            Call num_out_22(resf(2), dstr)
            lstr(2) = lstr(2) & " → σt/ft =" & dstr
        Else
            lstr(2) = ""
        End If
        setx = setx + 1
        Call pr_print1(g, lfont, setx, 2, lstr(0) & lstr(1) & lstr(2))
        If dati(1) = 0 Then
            lstr(0) = "(単純梁) "
        Else
            lstr(0) = "(二連梁) "
        End If
        ' The stored deflection is multiplied by 10 before it is shown as mm; for example, 0.85
        ' prints as 8.5.
        Call num_out_41(CType((10.0 * resf(3)), Single), dstr)
        lstr(1) = "δ = " & Trim(dstr) & "mm = 1/"
        ' A span-to-deflection ratio above 10000 is printed as 9999 so it fits the "####" field.
        If resf(4) > 10000.0 Then
            dstr = "9999"
        Else
            dstr = Format(Int(resf(4)), "####")
        End If
        setx = setx + 1
        Call pr_print1(g, lfont, setx, 1, lstr(0) & lstr(1) & dstr)
        lstr(0) = "正曲げ  w = " & deck_182(resf(11))
        lstr(1) = ", M = " & deck_183(resf(15))
        Call num_out_51(resf(17), dstr)
        ' Type 2 labels the positive-moment modulus Z; the other types label it cZt and also get a
        ' cZc line.
        If dati(0) = 2 Then
            lstr(2) = "Z = " & Trim(dstr)
        Else
            lstr(2) = "cZt =" & dstr
        End If
        Call num_out_22(resf(6), dstr)
        lstr(3) = ", σt/ft =" & dstr

        setx = setx + 1
        Call pr_print3(g, lfont, setx, 2, "常時", 7, lstr(0) & lstr(1), ln_y_start, lstr(2) & lstr(3))

        ' Types 0 and 1 print the negative-moment line with σt compared against resf(21). Type 2
        ' prints a negative-moment line only for the two-span case; otherwise it just advances a
        ' row so the later lines stay aligned.
        If dati(0) < 2 Then
            Call num_out_51(resf(18), dstr)
            lstr(0) = "cZc =" & dstr
            Call num_out_22(resf(5), dstr)
            lstr(1) = ", σc/fc =" & dstr
            setx = setx + 1
            Call pr_print1(g, lfont, setx, ln_y_start, lstr(0) & lstr(1))
            lstr(0) = "負曲げ  w = " & deck_182(resf(12))
            lstr(1) = ", M = " & deck_183(resf(16))
            Call num_out_51(resf(19), dstr)
            lstr(2) = " Z  =" & dstr
            Call num_out_32(resf(20), dstr)
            lstr(3) = ", σt =" & dstr
            ' The sign shows whether resf(20) exceeds resf(21); equal values print " < ".
            If resf(20) > resf(21) Then
                lstr(3) = lstr(3) & " > "
            Else
                lstr(3) = lstr(3) & " < "
            End If
            Call num_out_22(resf(21), dstr)
            lstr(3) = lstr(3) & dstr
            setx = setx + 1
            Call pr_print2(g, lfont, setx, 7, lstr(0) & lstr(1), ln_y_start, lstr(2) & lstr(3))
        Else
            If dati(1) = 1 Then
                lstr(0) = "負曲げ   M = " & deck_183(resf(16))
                Call num_out_51(resf(18), dstr)
                lstr(1) = ", Z =" & dstr
                Call num_out_22(resf(7), dstr)
                lstr(2) = ", σt/ft =" & dstr
                setx = setx + 1
                Call pr_print1(g, lfont, setx, 2, lstr(0) & lstr(1) & lstr(2))
            Else
                setx = setx + 1
            End If
        End If
        Call num_out_41(CType((10.0 * resf(8)), Single), dstr)
        lstr(0) = "変位量 δ = " & Trim(dstr) & "mm = 1/"
        If resf(9) > 10000.0 Then
            dstr = "9999"
        Else
            dstr = Format(Int(resf(9)), "####")
        End If
        lstr(0) = lstr(0) & dstr
        dstr = Format(resf(22), "#######.0")
        If dati(0) = 2 Then
            lstr(1) = " ( I = " & dstr & " )"
        Else
            lstr(1) = " ( I = " & dstr & ", 変形増大係数 1.5 )"
        End If
        setx = setx + 1
        Call pr_print1(g, lfont, setx, 7, lstr(0) & lstr(1))

        ' The horizontal rules at 9 and 11 line heights mark the boundary of the drawing area.
        Call pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        Call pr_line(g, 0, 11 * line_h, pr_xw * chrx, 11 * line_h, 0, 1)

        save_cur_y = cur_y
        ' pr_scale_x = 23 * chrx / 200 maps the drawing units used by deck_184 onto the page. The
        ' cursor then moves one character right and one line down. Only cur_y is restored
        ' afterwards.
        pr_scale_x = 23 * chrx / 200.0
        pr_scale_y = pr_scale_x
        cur_x = cur_x + chrx
        cur_y = cur_y + line_h

        '   y座標のみをずらせば、pr_line 底から始まる
        Call deck_184(g, datf, dati)

        cur_y = save_cur_y
        lfont.Dispose()
    End Sub
    ''' <summary>
    ''' Formats a value with num_out_42 and trims the padding, so it can be joined into a text line.
    ''' </summary>
    Private Function deck_182(ByVal s As Single) As String
        Dim dummy As String

        Call num_out_42(s, dummy)
        deck_182 = Trim(dummy)
    End Function
    ''' <summary>
    ''' Same as deck_182, but uses num_out_31; it is used for moment values.
    ''' </summary>
    Private Function deck_183(ByVal s As Single) As String
        Dim dummy As String

        Call num_out_31(s, dummy)
        deck_183 = Trim(dummy)
    End Function
    ''' <summary>
    ''' Draws two troughs of the deck profile with dimension marks. Y grows downward: the deck top
    ''' is at fy = 80, the concrete top is above it at resy(0), and the trough bottom is below it at
    ''' resy(1).
    ''' </summary>
    Private Sub deck_184(ByRef g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer)
        Dim r, ch_av, x_start, rr, bw, tw, bb, ch_d, ch_l As Single
        Dim th As Single
        Dim i As Integer
        Dim val_str As String
        Dim lfont As System.Drawing.Font
        Dim adrs(9) As Single
        Dim resy(2) As Single
        Dim ln_x_start As Single = 60
        Dim fy As Single = 80

        lfont = New Font(pr_font_name, CType(pr_font_size2, Single))
        ch_av = chry * pr_font_size2 / pr_font_size1
        ch_d = ch_av / 2
        '---  寸法の変更 1995/04/20
        ch_l = 2.0 * datf(1) / 100.0
        '---  計算寸法mmに対するm単位の係数 1995/04/20
        r = datf(0) / ch_l
        bw = datf(1) / ch_l
        bb = datf(2) / ch_l
        tw = datf(3) / ch_l
        ' adrs holds x positions from left to right: top flange ends (0..5), then the bottom edges
        ' of the two troughs (6..9). Each bottom edge of width bb is centred under its top opening
        ' of width tw.
        adrs(0) = ln_x_start
        adrs(1) = ln_x_start + (bw - tw) / 2
        adrs(2) = adrs(1) + tw
        adrs(3) = adrs(2) + bw - tw
        adrs(4) = adrs(3) + tw
        adrs(5) = adrs(4) + (bw - tw) / 2
        adrs(6) = adrs(1) + (tw - bb) / 2
        adrs(7) = adrs(6) + bb
        adrs(8) = adrs(3) + (tw - bb) / 2
        adrs(9) = adrs(8) + bb
        ' resy(0) lies above the deck top by the topping thickness; resy(1) lies below it by the
        ' deck height.
        resy(0) = CType((fy - 1.0 * datf(10) / ch_l), Single)
        resy(1) = fy + r

        ' Three top flange pieces, two trough bottoms and four sloping webs that join adrs(1..4)
        ' at the top to adrs(6..9) at the bottom.
        Call pr_line(g, adrs(0), fy, adrs(1), fy, 0, 1)
        Call pr_line(g, adrs(2), fy, adrs(3), fy, 0, 1)
        Call pr_line(g, adrs(4), fy, adrs(5), fy, 0, 1)
        Call pr_line(g, adrs(6), resy(1), adrs(7), resy(1), 0, 1)
        Call pr_line(g, adrs(8), resy(1), adrs(9), resy(1), 0, 1)
        Call pr_line(g, adrs(1), fy, adrs(6), resy(1), 0, 1)
        Call pr_line(g, adrs(2), fy, adrs(7), resy(1), 0, 1)
        Call pr_line(g, adrs(3), fy, adrs(8), resy(1), 0, 1)
        Call pr_line(g, adrs(4), fy, adrs(9), resy(1), 0, 1)
        If datf(10) > 0.001F Then
            Call pr_line(g, adrs(0), resy(0), adrs(5), resy(0), 0, 1)
        End If

        th = 0
        '============ 腹   幅
        x_start = (adrs(0) + adrs(1)) / 2
        ' rr equals the scaled topping thickness, so each pair of lines, 2 units apart, runs at 45
        ' degrees from the concrete top down to the deck top. With no topping, rr = 0 and resy(0)
        ' = fy, so the lines have no length.
        rr = CType(1.0 * datf(10) / ch_l, Single)

        Call pr_line(g, x_start + rr, resy(0) + th, x_start, fy - th, 0, 0)
        Call pr_line(g, x_start + rr + 2, resy(0) + th, x_start + 2, fy - th, 0, 0)

        x_start = (adrs(2) + adrs(3)) / 2
        Call pr_line(g, x_start + rr, resy(0) + th, x_start, fy - th, 0, 0)
        Call pr_line(g, x_start + rr + 2, resy(0) + th, x_start + 2, fy - th, 0, 0)
        val_str = float_to_str(datf(3), 0)
        Call pr_print0(g, lfont, (adrs(3) + adrs(4)) / 2, resy(0) - 16 - ch_av, val_str)
        Call pr_line(g, adrs(3), resy(0) - 12, adrs(4), resy(0) - 12, 0, 0)
        Call pr_line(g, adrs(3), resy(0) - 12, adrs(3), resy(0) - 4, 0, 0)
        Call pr_line(g, adrs(4), resy(0) - 12, adrs(4), resy(0) - 4, 0, 0)

        '============ 山   幅
        val_str = float_to_str(datf(1), 0)
        ' The value is centred between the centres of the two troughs. Those centres lie exactly
        ' bw apart, so this dimension spans one pitch.
        Call pr_print0(g, lfont, ((adrs(1) + adrs(2) + adrs(3) + adrs(4)) / 4) - Len(val_str) * ch_d / 2, resy(0) - 24 - ch_av, val_str)
        Call pr_line(g, (adrs(1) + adrs(2)) / 2, resy(0) - 20, (adrs(3) + adrs(4)) / 2, resy(0) - 20, 0, 0)
        Call pr_line(g, (adrs(1) + adrs(2)) / 2, resy(0) - 20, (adrs(1) + adrs(2)) / 2, resy(0) - 4, 0, 0)
        Call pr_line(g, (adrs(3) + adrs(4)) / 2, resy(0) - 20, (adrs(3) + adrs(4)) / 2, resy(0) - 4, 0, 0)

        '============ 腹   幅
        val_str = float_to_str(datf(2), 0)
        Call pr_print0(g, lfont, (adrs(8) + adrs(9)) / 2 - Len(val_str) * ch_d / 2, resy(1) + 12, val_str)
        Call pr_line(g, adrs(8), resy(1) + 12, adrs(9), resy(1) + 12, 0, 0)
        Call pr_line(g, adrs(8), resy(1) + 4, adrs(8), resy(1) + 12, 0, 0)
        Call pr_line(g, adrs(9), resy(1) + 4, adrs(9), resy(1) + 12, 0, 0)

        '============ 上端,下端敷金
        If datf(10) > 0.001F Then
            val_str = float_to_str(datf(10), 0)
            Call pr_print0(g, lfont, adrs(5) + 12, (resy(0) + fy) / 2 - ch_av / 2.0, val_str)
        End If
        '============ 高   さ
        val_str = float_to_str(datf(0), 0)
        Call pr_print0(g, lfont, adrs(5) + 12, (fy + resy(1)) / 2 - ch_av / 2.0, val_str)
        '============ デッキの厚さ
        val_str = float_to_str(datf(4), 0)

        val_str = "(t = " & val_str & ")"
        Call pr_print0(g, lfont, (adrs(5)), resy(1) + 12, val_str)
        '============ 台   形
        Call pr_line(g, adrs(5) + 4, resy(0), adrs(5) + 12, resy(0), 0, 0)
        Call pr_line(g, adrs(5) + 4, fy, adrs(5) + 12, fy, 0, 0)
        Call pr_line(g, adrs(5) + 4, resy(1), adrs(5) + 12, resy(1), 0, 0)
        Call pr_line(g, adrs(5) + 12, resy(0), adrs(5) + 12, resy(1), 0, 0)
        '============ 補強リブ
        If dati(0) = 1 And datf(17) > 0.001F Then
            r = resy(0) + datf(17) / ch_l
            For i = 0 To 1
                x_start = (adrs(i * 2 + 1) + adrs(i * 2 + 2)) / 2
                Call pr_circle(g, x_start, r, 2, 1)
            Next
            val_str = float_to_str(datf(17), 0)
            Call pr_print0(g, lfont, ln_x_start - 16 - (Len(val_str) + 1) * ch_d, (resy(0) + r) / 2 - ch_av / 2.0, val_str)
            Call pr_line(g, ln_x_start - 12, resy(0), ln_x_start - 4, resy(0), 0, 0)
            Call pr_line(g, ln_x_start - 12, r, ln_x_start - 4, r, 0, 0)
            Call pr_line(g, ln_x_start - 12, resy(0), ln_x_start - 12, r, 0, 0)
        End If
        lfont.Dispose()
    End Sub
    ''' <summary>
    ''' Reads record n from FilWrk in file number 1 into the caller's arrays: the title first, then
    ''' datf(0..17), resf(0..22), and six Short values widened into dati(0..5). It always returns 1.
    ''' </summary>
    Private Function deck_ref(ByRef datf() As Single,
                              ByRef dati() As Integer,
                              ByRef resf() As Single,
                              ByRef title As String, ByVal n As Integer) As Integer
        Dim i As Integer
        Dim sint As Short
        Dim sfil(0) As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        ' Record n starts at byte (n - 1) * datsize + 1. With datsize = 227, record 3 starts at
        ' byte 455.
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn ': DN = 17, SN = 5, RN = 22
            FileGet(1, datf(i))
        Next
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        For i = 0 To Sn
            FileGet(1, sint)
            dati(i) = sint
        Next
        ' FileClose takes an array of file numbers, so file 1 is passed in a one-element array.
        sfil(0) = 1
        FileClose(sfil)
        deck_ref = 1
    End Function
    ''' <summary>
    ''' Starts with page 1 and record 1 and builds PDF pages until deck_180 returns 0. pr_page_count
    ''' is then reset to 0. Otherwise it counts the page both locally and in pr_global_page and
    ''' opens a new PDF page.
    ''' </summary>
    Public Sub deck_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Do
            pr_data_count = deck_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If

            pr_page_count = pr_page_count + 1

            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop
    End Sub
    ''' <summary>
    ''' Returns lx / (height + topping) with the span in m and the thicknesses in mm, so 1000 * 3.0
    ''' / (75 + 80) ≈ 19.4, which prints as 1/19. It returns 0 when the total thickness is under
    ''' 0.001, which avoids dividing by zero.
    ''' </summary>
    Private Function get_t_lx(ByVal datf() As Single) As Single

        If datf(0) + datf(10) < 0.001 Then
            get_t_lx = 0
        Else
            get_t_lx = 1000.0 * datf(13) / (datf(0) + datf(10))
        End If
    End Function
End Class
