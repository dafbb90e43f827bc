''' <summary>
''' Reads fixed-size beam records from the work file and prints each one as a framed block of text
''' with cross-section pictograms, paging through the records for PDF output. beam_t_pdf drives
''' beam_t_180 one page at a time. beam_t_180 picks the records for a page, reads each through
''' beam_t_ref and passes the filled arrays to beam_t_181. beam_t_181 formats the text, gets the
''' check-ratio strings from beam_t_dsp through the shared m_dsp buffer, and draws pictograms with
''' beam_s_182. ext_def must run first because every file offset depends on the record size it
''' stores in RC6Mod; shape_check repairs member type and size codes in the same file.
''' </summary>
Public Class PBeam_t
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    Const Dn As Int32 = 2
    Const Rn As Int32 = 31
    Const MAX_RESF As Int32 = 14
    Const MAX_PIC As Int32 = 3    'ピクトの数
    Const MAX_SHAPE As Int32 = 10 '断面の種類
    Const DATA_BYTE_OLD As Int32 = 327
    ''' <summary>
    ''' Record length in bytes: the title area plus the 63 singles and 12 shorts that beam_t_ref
    ''' reads end at byte 327, where dati3(0) starts, and the 15 shorts of dati3(0..9) and opt add
    ''' 30 more to reach 357.
    ''' </summary>
    Const DATA_BYTE As Int32 = 357
    ''' <summary>
    ''' Has the same values as the member-type remapping in beam_t_181: types 0 to 5 stay as they
    ''' are, 6 and 7 become 8 and 9, and 8 to 10 become 13 to 15.
    ''' </summary>
    Dim DATA_TO_SNUM() As Int32 = New Int32() {0, 1, 2, 3, 4, 5, 8, 9, 13, 14, 15}
    ''' <summary>
    ''' Formatted check values indexed 0 to MAX_RESF. Slots 0 to 6 are long-term, 7 to 13 are
    ''' short-term and 14 is the end-bolt ratio.
    ''' </summary>
    Dim m_dsp(14) As String

    '================================================================
    Public Sub ext_def()
        ' Clears the record counters and the current file name so that no earlier data is carried
        ' into the next job.
        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0
        ' beam_t_ref and shape_check compute every record position from datsize.
        RC6Mod.datsize = DATA_BYTE
        RC6Mod.datsize_old = DATA_BYTE_OLD
        RC6Mod.cur_name = ""
        RC6Mod.cur_path = ""

        ' The block is 76 characters wide and 17 lines tall; beam_t_181 sizes its frame and rules
        ' from these values.
        RC6Mod.pr_xw = 76
        RC6Mod.pr_yw = 17

        RC6Mod.stl_def()
        RC6Mod.read_user_shape()
        RC6Mod.set_hp_shape(0)

        ext_def_cmq()
    End Sub

    '================================================================
    Function beam_t_180(ByVal g As Graphics) As Integer

        Dim tcounter, i, n, j, prn As Int32
        Dim datf1(2) As Single
        Dim datf2(3, 4) As Single
        Dim datf3(7) As Single
        Dim dati1(3) As Int32
        Dim dati2(3) As Int32
        Dim dati3(11) As Int32
        Dim dat_o(4) As Int32
        Dim resf2(31) As Single
        Dim title As String

        ' pr_data_count is the 1-based record to start from. The function returns the record to
        ' start the next page with, or 0 when no records are left.
        prn = pr_page_count
        tcounter = pr_data_count
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y
        RC6Mod.pr_page(g, prn)

        Dim p_com, p_page As Int32
        p_com = 0
        p_page = 0
        ' Only the first page carries the caption and detail header, and that header alone can
        ' fill the first slot.
        If prn = 1 Then
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "S03")
            RC6Mod.write_detail(g, 2, "S03")
            If RC6Mod.pr_query_page() Then
                ' p_com marks which horizontal slot is in use. When there is only one slot across
                ' (pr_xn = 1) or the second slot is already taken, the page is full and the
                ' function returns.
                If pr_xn = 1 Or p_com = 1 Then
                    beam_t_180 = 1
                    Exit Function
                Else
                    p_com = 1
                End If
            End If
        End If

        Dim tend As Int32
        ' With selective printing (pr_some_data = 1), the loop stops at the last record whose
        ' onoff flag is 1 rather than at the record count.
        If pr_some_data = 0 Then
            tend = RC6Mod.counter
        Else
            tend = 0
            For n = 1 To RC6Mod.counter
                If RC6Mod.onoff(n) = 1 Then tend = n
            Next
        End If

        Dim kk, pline As Int32
        pline = 0
        For n = tcounter To tend
            ' Records switched off are skipped, and they do not count toward pline.
            j = 1 : If pr_some_data = 1 Then j = RC6Mod.onoff(n)
            If j = 0 Then GoTo Fin
            ' A failed read ends the whole print by returning 0, the same value that marks normal
            ' completion.
            If beam_t_ref(datf1, datf2, datf3, dati1, dati2, dati3, dat_o, resf2, title, n) <= 0 Then
                beam_t_180 = 0
                Exit Function
            End If
            If prn = 1 And RC6Mod.pr_query_page() Then
                pline = 0
                If pr_xn = 1 Or p_com = 1 Then
                    beam_t_180 = n
                    Exit Function
                Else
                    p_com = 1
                End If
            End If
            beam_t_181(g, datf1, datf2, datf3, dati1, dati2, dati3, dat_o, resf2, title)
            pline = pline + 1
            ' Example: pr_yn = 3 and the page starts at record 1. After records 1, 2 and 3, pline
            ' reaches 3, so with one slot across the function returns 4 for the next page.
            If n < RC6Mod.counter And pline = pr_yn Then
                pline = 0
                If pr_xn = 1 Or p_com = 1 Then
                    beam_t_180 = n + 1
                    Exit Function
                Else
                    p_com = 1
                End If
            End If
            ' Passes the current slot and line to RC6Mod so the next block is placed below this
            ' one.
            RC6Mod.pr_set_info(p_com, pline)
Fin:
        Next
        beam_t_180 = 0
    End Function

    '================================================================
    Sub beam_t_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal datf3() As Single, _
                        ByVal dati1() As Int32, ByVal dati2() As Int32, ByVal dati3() As Int32, ByVal opt() As Int32, _
                        ByVal resf() As Single, ByVal title As String)
        Dim buf, word, bufn(14) As String
        Dim i, dspf(14) As Int32
        ' Released at the end of this method; every line of text below is drawn with this font.
        Dim pfont As Font = New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)

        'グラフィックスのスケールを記録
        RC6Mod.pr_scale_x = 1
        RC6Mod.pr_scale_y = 1

        'タイトル　スパン名
        RC6Mod.pr_title_print(g, title, 0)

        '断面　枠
        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)

        'はり施工条件
        Dim bufc As String
        RC6Mod.num_out_32(datf1(0), bufc)
        buf = "スパン長: " & Trim(bufc) & "m"
        ' dati3(11) is the tens digit of a packed code decoded in beam_t_ref: 1 means a double
        ' beam and any higher value a triple beam.
        If dati3(11) > 0 Then
            buf = buf & ", 弱軸方向: "
            If dati3(11) = 1 Then
                buf = buf & "二連梁"
            Else
                buf = buf & "三連梁"
            End If
        End If
        If dati3(3) <> 0 Then
            RC6Mod.num_out_31(resf(29), bufc)
            buf = buf & ", 梁自重: " & Trim(bufc)
            buf = buf & "kN/m"
            If dati3(3) = 1 Then
                buf = buf & " (強軸に作用)"
            Else
                buf = buf & " (弱軸に作用)"
            End If
        End If
        RC6Mod.pr_print1(g, pfont, 1, 2, buf)

        'はり棒部材荷重形（常時・風圧時等）
        bufn(0) = "強軸方向荷重形: "
        If dati3(8) = 0 Then
            bufn(1) = "常時"
        Else
            bufn(1) = "風圧時"
        End If
        bufn(2) = "弱軸方向荷重形: "
        If dati3(9) = 0 Then
            bufn(3) = "常時"
        Else
            bufn(3) = "風圧時"
        End If
        RC6Mod.pr_print2(g, pfont, 2, 2, bufn(0) & bufn(1), 40, bufn(2) & bufn(3))

        'はりの応力度
        bufn(0) = "応力   M = " & Trim(RC6Mod.num_out_str(resf(10 * dati3(8))))
        bufn(0) = bufn(0) & ", Q = " & Trim(RC6Mod.num_out_str(resf(20)))
        bufn(1) = "応力   M = " & Trim(RC6Mod.num_out_str(resf(1 + 10 * dati3(9))))
        RC6Mod.pr_print2(g, pfont, 8, 2, bufn(0), 40, bufn(1))

        '材料および端部ボルト
        buf = "部材 "
        Dim tbf As Int32 = 0
        ' Example: dati3(0) = 7 gives tbf = 9 and dati3(0) = 9 gives 14, which lines up with
        ' DATA_TO_SNUM.
        If dati3(0) < 6 Then
            tbf = dati3(0)
        ElseIf dati3(0) < 8 Then
            tbf = dati3(0) + 2
        Else
            tbf = dati3(0) + 5
        End If
        RC6Mod.prn_stl(tbf, datf3, opt(0), bufc)
        buf = buf & bufc
        buf = buf & ", 端部ボルト "
        ' The bolt text is the count, then the bolt code from opt(4). opt(1) chooses high-strength
        ' bolts (whose grade comes from opt(2)) or ordinary bolts, and opt(3) chooses single or
        ' double shear.
        buf = buf & dati3(2) & "-" & RC6Mod.blt_c(opt(4))
        If opt(1) = 0 Then
            buf = buf & " (H.T.B. " & RC6Mod.htb_c(opt(2))
        Else
            buf = buf & " (中ボルト"
        End If
        If opt(3) = 0 Then
            buf = buf & " 一面)"
        Else
            buf = buf & " 二面)"
        End If
        RC6Mod.pr_print1(g, pfont, 9, 2, buf)

        '断面性能
        If resf(24) > 10000000.0! Then
            bufc = RC6Mod.float_to_str(resf(24), 0)
        Else
            bufc = Format(resf(24), "#######.0")
        End If
        buf = "Ix = " & bufc
        If resf(25) > 10000000.0! Then
            bufc = RC6Mod.float_to_str(resf(25), 0)
        Else
            bufc = Format(resf(25), "#######.0")
        End If
        buf = buf & ", Iy = " & bufc
        If resf(26) > 1000000.0! Then
            bufc = RC6Mod.float_to_str(resf(26), 0)
        Else
            bufc = Format(resf(26), "#######.0")
        End If
        buf = buf & ", Zx = " & bufc
        If resf(27) > 1000000.0! Then
            bufc = RC6Mod.float_to_str(resf(27), 0)
        Else
            bufc = Format(resf(27), "#######.0")
        End If
        buf = buf & ", Zy = " & bufc
        RC6Mod.pr_print1(g, pfont, 10, 9, buf)

        '梁の許容応力度
        buf = "許容応力度  ft = " & RC6Mod.num_out_f(resf(22))
        buf = buf & ", fb = " & RC6Mod.num_out_f(resf(23))
        ' The unbraced length appears only for types 0 to 3 and type 10. Example: lb = 3 m and
        ' resf(28) = 5 give lb/i = 100·3/5 = 60, and the check on resf(28) prevents division by
        ' zero.
        If (dati3(0) <= 3 Or dati3(0) = 10) And datf1(1) > EPS Then
            RC6Mod.num_out_32(datf1(1), bufc)
            buf = buf & " ( lb = " & Trim(bufc) & "m"
            If resf(28) > EPS Then
                RC6Mod.num_out_41(100.0 * datf1(1) / resf(28), bufc)
                buf = buf & ", lb/i = " & Trim(bufc)
            End If
            buf = buf & " )"
        End If
        RC6Mod.pr_print1(g, pfont, 11, 2, buf)

        '長期応力度
        RC6Mod.pr_print2(g, pfont, 12, 25, "長期", 57, "短期")
        ' Fills m_dsp; if both strong-axis moments are near zero, every slot stays empty.
        beam_t_dsp(datf1, dati3, resf, dspf, MAX_RESF)
        For i = 0 To MAX_RESF
            bufn(i) = m_dsp(i)
        Next i
        ' Long-term ratios print at column 13 and short-term ratios at column 45, which match the
        ' ruled columns at 12 and 44.
        RC6Mod.pr_print2(g, pfont, 13, 2, "検定比", 13, bufn(2) & "(強軸)+ " & bufn(3) & "(弱軸) = " & bufn(4))
        RC6Mod.pr_print1(g, pfont, 13, 45, bufn(9) & "(強軸)+ " & bufn(10) & "(弱軸) = " & bufn(11))

        ' The value is multiplied by 10 and printed as mm. An empty result is replaced with 0.0 so
        ' the line is never blank.
        RC6Mod.num_out_31(10.0 * resf(8), bufc)
        If bufc = "" Then bufc = "  0.0"
        RC6Mod.pr_print2(g, pfont, 14, 2, "変位量", 13, Trim(bufc) & "mm " & bufn(6))
        RC6Mod.num_out_31(10.0 * resf(18), bufc)
        If bufc = "" Then bufc = "  0.0"
        RC6Mod.pr_print1(g, pfont, 14, 45, Trim(bufc) & "mm " & bufn(13))

        buf = "端部ボルトの検定比 " & bufn(MAX_RESF)
        ' The bolt ratio goes under the long-term column for ordinary loading (13 + 32·0) and
        ' under the short-term column for wind (13 + 32·1 = 45).
        RC6Mod.pr_print1(g, pfont, 15, 13 + 32 * dati3(8), buf)

        '各枠
        RC6Mod.pr_line(g, 0, 2 * RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, 2 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 9 * RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, 9 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 12 * RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, 12 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0, 13 * RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, 13 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 38 * RC6Mod.chrx, 2 * RC6Mod.line_h, 38 * RC6Mod.chrx, 9 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 12 * RC6Mod.chrx, 12 * RC6Mod.line_h, 12 * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 44 * RC6Mod.chrx, 12 * RC6Mod.line_h, 44 * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 0, 1)

        'はりピクト図
        beam_s_182(g, datf1, datf2, dati1, dati2, dati3(11))
        pfont.Dispose()

    End Sub

    '================================================================
    Private Sub beam_s_182(ByVal g As Graphics, ByVal wk0() As Single, ByVal wkf(,) As Single, ByVal wki0() As Int32, ByVal wki1() As Int32, ByVal jaku As Int32)
        Dim i, n, m, p As Int32
        Dim wid, px, py, pys, leng, bifx, sc As Single
        Dim bufi() As Int32
        Dim datf(5) As Single
        Dim pfont As Font

        ' Each pictogram is drawn in a 160-unit space and scaled to 18 character widths. For
        ' example, chrx = 10 gives a scale of 180/160 = 1.125.
        p = 18 '画面占有幅指定

        pfont = New Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size2)
        wid = 160.0!
        py = RC6Mod.cur_y '.............cur_ yを保存
        RC6Mod.pr_scale_x = p * RC6Mod.chrx / wid
        RC6Mod.pr_scale_y = RC6Mod.pr_scale_x
        RC6Mod.cur_x = RC6Mod.cur_x + 3 * RC6Mod.chrx
        RC6Mod.cur_y = RC6Mod.cur_y + 2.5 * RC6Mod.line_h

        datf(0) = wk0(0)
        If jaku > 0 Then
            leng = datf(0) / (jaku + 1)
        Else
            leng = datf(0)
        End If
        ' Each of the four slots moves the cursor one scaled width to the right, including empty
        ' ones (index 0), so every pictogram keeps a fixed position.
        For i = 0 To 3
            n = get_cmq_index(wki0(i))
            If i > 0 Then RC6Mod.cur_x = RC6Mod.cur_x + RC6Mod.pr_scale_x * wid
            If n > 0 Then
                For NXY As Int32 = 0 To 4
                    ' datf(0) holds the span and datf(1..5) the five dimensions of row i, which is
                    ' the layout pr_shape_r receives.
                    datf(NXY + 1) = wkf(i, NXY)
                Next
                pr_shape_r(g, n, datf, 40, 70)
                ' A flag of 1 in wki1 adds a "both sides" label under that pictogram.
                If wki1(i) = 1 Then
                    RC6Mod.pr_print0(g, pfont, 50, 20, "（両側）")
                End If
            End If
        Next
        ' Only cur_y is put back; cur_x is left at the last slot.
        RC6Mod.cur_y = py '...........................cur_ yを元に戻す
        pfont.Dispose()
    End Sub

    '================================================================
    Private Sub beam_t_dsp(ByVal datf() As Single, ByVal dati() As Int32, ByVal resf() As Single, ByRef dsp_flag() As Int32, ByVal max_dsp As Int32)
        Dim i, j As Int32
        Dim bufc As String

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next
        ' If there is no strong-axis moment for either loading, all outputs stay blank and every
        ' flag stays 0.
        If Math.Abs(resf(0)) + Math.Abs(resf(10)) < 0.001 Then Exit Sub
        ' j = 0 is long-term and j = 1 is short-term. resf groups are 10 apart and m_dsp groups 7
        ' apart, so j = 1 reads resf(10..19) into m_dsp(7..13).
        For j = 0 To 1
            For i = 0 To 1
                '１.長期応力度
                m_dsp(0 + 7 * j + i) = Format(resf(10 * j + i), "####0.0")
                m_dsp(2 + 7 * j + i) = Format(resf(2 + 10 * j + i), "##0.00")
                If resf(2 + 10 * j + i) > 1.0 Then dsp_flag(2 + 7 * j + i) = 1
            Next i
            ' The combined ratio is the sum of the two axis ratios. Example: 0.45 + 0.30 prints
            ' 0.75, and a sum above 1.0 sets the exceed flag.
            m_dsp(4 + 7 * j) = Format((resf(2 + 10 * j) + resf(3 + 10 * j)), "##0.00")
            If resf(2 + 10 * j) + resf(3 + 10 * j) > 1.0 Then dsp_flag(4 + 7 * j) = 1
            m_dsp(5 + 7 * j) = Format(10.0 * resf(8 + 10 * j), "####0.0")
            ' The deflection ratio is truncated and capped at 9999. Example: 523.7 prints (1/523).
            If resf(9 + 10 * j) > 9999.0 Then
                bufc = "9999"
            Else
                bufc = Format(Int(resf(9 + 10 * j)), "####")
            End If
            m_dsp(6 + 7 * j) = "(1/" & bufc & ")"
        Next j
        '２．端部ボルトの検定比
        m_dsp(MAX_RESF) = Format(resf(21), "##0.00")
        If resf(21) > 1.0 Then dsp_flag(MAX_RESF) = 1
    End Sub

    '================================================================
    '================================================================
    Private Function beam_t_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef datf3() As Single, _
                                ByRef dati1() As Int32, ByRef dati2() As Int32, ByRef dati3() As Int32, ByRef opt() As Int32, _
                                ByRef resf() As Single, ByRef title As String, ByVal n As Int32) As Integer
        Dim i, j As Int32
        Dim datw As Short

        ' File number 1 is fixed and also used by shape_check, so the two must not run with the
        ' file open at the same time.
        FileOpen(1, RC6Mod.FilWrk, Microsoft.VisualBasic.OpenMode.Binary, OpenAccess.Read)

        ' Example: n = 3 with datsize 357 starts at byte 715; every FileGet after this reads in
        ' sequence from that point.
        title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
        '一般形状
        For i = 0 To 1
            FileGet(1, datf1(i))
        Next
        '建方、部位
        For j = 0 To 3
            For i = 0 To 4
                FileGet(1, datf2(j, i))
            Next
        Next
        '梁部材材料、長さ
        For i = 0 To 7
            FileGet(1, datf3(i))
        Next
        '計算結果
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        ' datf1(2) is stored after the results block, not next to datf1(0..1).
        FileGet(1, datf1(2))
        For i = 0 To 1
            FileGet(1, datw)
            dati1(i) = datw
        Next
        ' This short is read and thrown away to keep the sequence aligned; the same happens at
        ' each lone FileGet into datw below.
        FileGet(1, datw)
        For i = 0 To 1
            FileGet(1, datw)
            dati2(i) = datw
        Next
        FileGet(1, datw)
        For i = 2 To 3
            FileGet(1, datw)
            dati1(i) = datw
        Next
        FileGet(1, datw)
        For i = 2 To 3
            FileGet(1, datw)
            dati2(i) = datw
        Next
        ' Packed code: the units digit goes to dati3(10) and the tens digit to dati3(11). Example:
        ' 21 gives 1 and 2.
        FileGet(1, datw)
        dati3(10) = datw Mod 10
        dati3(11) = datw \ 10
        For i = 0 To 9
            FileGet(1, datw)
            dati3(i) = datw
        Next

        For i = 0 To 2
            FileGet(1, datw)
            opt(i) = datw
        Next
        ' In the file, opt(4) comes before opt(3).
        FileGet(1, datw)
        opt(4) = datw
        FileGet(1, datw)
        opt(3) = datw

        FileClose(1)
        ' dati3(5) is always overwritten with the member type, whatever the file held in it.
        dati3(5) = dati3(0)
        ' Always returns 1; beam_t_180 treats anything at or below 0 as a failure.
        beam_t_ref = 1
    End Function

    Public Sub shape_check()
        Dim n, m, cm, i_err, i_fix As Int32
        Dim stype, size As Int16

        i_err = 0
        FileOpen(1, RC6Mod.FilWrk, Microsoft.VisualBasic.OpenMode.Binary, OpenAccess.ReadWrite)
        For n = 1 To RC6Mod.counter
            i_fix = 0
            m = (n - 1) * RC6Mod.datsize + 1
            ' The offset 51 + 276 lands on dati3(0), so stype is the member type and size is the
            ' next short, dati3(1).
            cm = m + 51 + 276
            FileGet(1, stype, cm)
            FileGet(1, size)

            ' Sizes above the built-in range plus the user pattern count are reset to a fixed
            ' default.
            If stype = 4 Or stype = 6 Then
                If size > 85 + RC6Mod.w_pat Then
                    i_fix = 1
                    size = 85
                End If
            ElseIf stype = 5 Or stype = 7 Then
                If size > 114 + RC6Mod.c_pat Then
                    i_fix = 1
                    size = 114
                End If
            ElseIf stype = 11 Then
                If RC6Mod.h_pat > 0 Then
                    i_fix = 1
                    size = RC6Mod.h_pat
                Else
                    i_fix = 1
                    stype = 2
                    size = 73
                End If
            End If
            ' Only repaired records are written back, at the same offset.
            If i_fix > 0 Then
                FilePut(1, stype, cm)
                FilePut(1, size)
            End If
            i_err = i_err + i_fix
        Next
        FileClose(1)
    End Sub
    '================================================================
    Public Sub beam_t_pdf()

        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1

        Do
            ' A Nothing graphics object is passed, so drawing goes through RC6Mod's PDF output.
            RC6Mod.pr_data_count = beam_t_180(Nothing)
            ' 0 means every record has been printed; the page counter is reset and no trailing
            ' blank page is added.
            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit Do
            End If
            ' Both counters advance before NewPage so the next call prints the correct page
            ' header.
            RC6Mod.pr_page_count = pr_page_count + 1
            RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
            '.. Define new page ..............................................
            RC6Mod._c1pdf.NewPage()
        Loop

    End Sub

End Class
