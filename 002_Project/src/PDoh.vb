''' <summary>
''' Lays out a report of stored design records, one block per record, from fixed-size record slots
''' in the binary work file FilWrk, using the shared pr_ drawing routines. doh_pdf drives paging by
''' calling doh_180 repeatedly, each time starting from the record number the previous call
''' returned, until it returns 0. doh_180 chooses the records: all of them, or only those with onoff
''' set. It reads each one with doh_ref and passes the arrays to doh_181, which formats the text
''' rows using strings that doh_dsp leaves in m_dsp. shape_check rewrites out-of-range section
''' selections in the same file.
''' </summary>
Public Class PDoh
    Const EPS As Single = 0.001
    Const EPP As Single = 0.0001
    ''' <summary>
    ''' Upper index for the datf1 values read per record, so five Singles are read.
    ''' </summary>
    Const Dn As Integer = 4
    ''' <summary>
    ''' Upper index for resf, so 25 result values are read; resf(Rn) is printed as the strong-axis
    ''' short-term load.
    ''' </summary>
    Const Rn As Integer = 24
    ''' <summary>
    ''' Highest index of m_dsp; slot 10 holds the end-bolt ratio.
    ''' </summary>
    Const MAX_RESF As Integer = 10
    Const DATA_BYTE_OLD As Integer = 195
    ''' <summary>
    ''' Size of one record slot; record n starts at byte (n - 1) * datsize + 1 in doh_ref and
    ''' shape_check.
    ''' </summary>
    Const DATA_BYTE As Integer = 225
    Const MAX_SHAPE As Integer = 8
    Dim DATA_TO_SNUM() As Integer = {0, 1, 2, 4, 5, 6, 13, 14, 15}

    ''' <summary>
    ''' Resets the shared counters and record sizes, then calls stl_def, read_user_shape and
    ''' set_hp_shape(0) in that order.
    ''' </summary>
    Sub ext_def()
        counter = 0
        current = 0
        mode = 0 'communic with main module
        t_count = 0

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        pr_xw = 76
        pr_yw = 16
        stl_def()
        read_user_shape()
        set_hp_shape(0)
    End Sub

    ''' <summary>
    ''' Draws one page starting at record pr_data_count and returns the record number that the next
    ''' page must start with, or 0 when nothing is left.
    ''' </summary>
    Public Function doh_180(ByVal g As Graphics) As Integer
        Dim l_data As Integer		' 最初の印刷をするデータ・ファイルの番号
        Dim last_data As Integer	' 最後の印刷をするデータ・ファイルの番号
        Dim datf1(4) As Single
        Dim datf2(7) As Single
        Dim dati(4) As Integer, opt(7) As Integer
        Dim i As Integer, dt As Integer, not_qa As Integer
        Dim dt_flag As Integer
        Dim l_page As Integer
        Dim resf(Rn) As Single
        Dim page_no As Integer
        Dim title As String
        Dim line_no As Integer

        l_page = pr_page_count
        l_data = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        pr_page(g, l_page)

        line_no = 0
        not_qa = 0
        ' On the first page the caption and detail blocks come first. not_qa records that one
        ' overflow was already absorbed, so a second overflow ends the page, and when pr_xn is 1
        ' the first overflow already does.
        If (l_page = 1) Then
            pr_caption_print(g)
            write_detail(g, 1, "S04")
            write_detail(g, 2, "S04")
            If pr_query_page() Then
                If pr_xn = 1 Or not_qa = 1 Then
                    Return 1
                Else
                    not_qa = 1
                End If
            End If
        End If

        ' With selective printing, last_data becomes the highest index whose onoff is 1, or 0 if
        ' none is set, so the loop does not run; e.g. counter 5 with only 3 and 4 set gives
        ' last_data 4, and records below l_data or unflagged are skipped.
        If pr_some_data = 0 Then
            last_data = counter
        Else
            last_data = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    last_data = i
                End If
            Next i
        End If

        For dt = l_data To last_data
            dt_flag = 1
            If pr_some_data = 1 Then
                dt_flag = onoff(dt)
            End If

            If dt_flag Then
                If doh_ref(datf1, datf2, dati, opt, resf, title, dt) > 0 Then
                    If (l_page = 1 And pr_query_page()) Then
                        line_no = 0
                        If pr_xn = 1 Or not_qa = 1 Then
                            Return dt
                        Else
                            not_qa = 1
                        End If
                    End If
                    doh_181(g, datf1, datf2, dati, opt, resf, title)
                    line_no += 1
                    ' After pr_yn records the page is full and the next record number is returned;
                    ' e.g. pr_yn 2, pr_xn 1, starting at 1 returns 3. The dt < counter test keeps
                    ' it from returning a number past the last record.
                    If dt < counter And line_no = pr_yn Then
                        line_no = 0
                        If pr_xn = 1 Or not_qa = 1 Then
                            Return dt + 1
                        Else
                            not_qa = 1
                        End If
                    End If
                    ' Stores the overflow state and row count for the shared layout routines.
                    pr_set_info(not_qa, line_no)
                Else
                    Return 0
                End If
            End If
        Next dt
        Return 0
    End Function

    ''' <summary>
    ''' Draws one record as numbered text rows 1 to 14 inside a box, with rules under rows 7 and 10.
    ''' </summary>
    Private Sub doh_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim str_tmp As String
        Dim s_msg(10) As String
        Dim disp_flag(10) As Integer
        Dim fnt As Font

        fnt = New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1.0
        pr_scale_y = 1.0
        pr_title_print(g, title, 0)

        pr_box(g, 0.0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Dim s_tmp As String
        num_out_32(datf1(0), s_tmp)
        ' datf1(2) is in metres and printed in millimetres. EPS keeps a value like 0.6 from
        ' truncating to 599 through float error.
        str_tmp = "スパン長: " & Trim(s_tmp) & "m, 胴縁間隔: " & Format(Int(1000.0 * datf1(2) + EPS), "#####") & "@"
        pr_print1(g, fnt, 1.0, 2, str_tmp)

        s_msg(0) = "kN/m2"
        s_msg(1) = "kN/m"
        s_msg(2) = "kN･m"
        s_msg(3) = "kN"

        num_out_32(datf1(3), s_tmp)
        str_tmp = s_tmp & s_msg(0) & " → 弱軸方向の長期荷重"
        ' The weak-axis long-term line load is resf(23) + resf(6). dati(1) = 0 adds a note that
        ' beam self weight is included.
        num_out_32(resf(23) + resf(6), s_tmp)
        str_tmp = str_tmp & s_tmp & s_msg(1)
        If (dati(1) = 0) Then
            str_tmp = str_tmp & " (梁自重を含む)"
        End If
        pr_print2(g, fnt, 2, 2, "仕上材の重量", 15, str_tmp)

        num_out_32(datf1(4), s_tmp)
        str_tmp = s_tmp & s_msg(0) & " → 強軸方向の短期荷重"
        num_out_32(resf(Rn), s_tmp)
        str_tmp = str_tmp & s_tmp & s_msg(1)
        pr_print2(g, fnt, 3, 2, "風圧力", 15, str_tmp)

        str_tmp = "支持条件: "
        If dati(0) = 0 Then
            str_tmp = str_tmp & "単純梁"
        Else
            str_tmp = str_tmp & "二連梁"
        End If
        ' dati(6) is the tens digit unpacked in doh_ref: 1 prints one intermediate support and any
        ' larger value prints two.
        If (dati(6) > 0) Then
            str_tmp = str_tmp & " (弱軸方向の中間支点"
            If (dati(6) = 1) Then
                str_tmp = str_tmp & ": 一個所)"
            Else
                str_tmp = str_tmp & ": 二個所)"
            End If
        ElseIf dati(0) = 1 And dati(7) = 0 Then
            str_tmp = str_tmp & " (弱軸方向は単純梁として計算）"
        End If
        pr_print1(g, fnt, 4, 2, str_tmp)

        num_out_42(resf(1), s_tmp)
        str_tmp = "弱軸回り M =" & s_tmp & s_msg(2)
        pr_print2(g, fnt, 5, 2, "応力", 10, str_tmp)
        num_out_42(resf(2), s_tmp)
        str_tmp = "強軸回り M =" & s_tmp & s_msg(2) & ", Q = "
        num_out_42(resf(3), s_tmp)
        str_tmp = str_tmp & Trim(s_tmp) & s_msg(3)
        pr_print1(g, fnt, 6, 10, str_tmp)

        str_tmp = "部材  "
        Dim j As Integer
        ' Maps dati(2) to the shape index for prn_stl: 0 to 2 stay the same, 3 to 5 shift by one,
        ' and 6 and up shift by seven; e.g. 4 becomes 5 and 6 becomes 13.
        If dati(2) < 3 Then
            j = dati(2)
        ElseIf dati(2) < 6 Then
            j = dati(2) + 1
        Else
            j = dati(2) + 6 + 1
        End If
        prn_stl(j, datf2, opt(0), s_tmp)
        str_tmp = str_tmp & s_tmp & ", 端部ボルト "
        str_tmp = str_tmp & dati(3) & "-" & blt_c(opt(4))
        If opt(1) = 0 Then
            str_tmp = str_tmp & " (H.T.B. " & htb_c(opt(2))
        Else
            str_tmp = str_tmp & " (中ボルト"
        End If
        If opt(3) = 0 Then
            str_tmp = str_tmp & " 一面)"
        Else
            str_tmp = str_tmp & " 二面)"
        End If
        pr_print1(g, fnt, 7, 2, str_tmp)

        ' dati(2) = 5 prints the principal-axis values Iu and Iv instead of Ix, Iy, Zx and Zy.
        ' Large Ix or Zx go through float_to_str so they fit the field.
        If dati(2) <> 5 Then
            If resf(19) > 1.0E+7 Then
                s_tmp = float_to_str(resf(19), 1)
            Else
                s_tmp = Format(resf(19), "#######.0")
            End If
            str_tmp = "Ix = " & s_tmp
            str_tmp = str_tmp & ", Iy = " & Format(resf(20), "#######.0")
            If resf(21) > 1.0E+6 Then
                s_tmp = float_to_str(resf(21), 1)
            Else
                s_tmp = Format(resf(21), "######.0")
            End If
            str_tmp = str_tmp & ", Zx = " & s_tmp
            str_tmp = str_tmp & ", Zy = " & Format(resf(22), "######.0")
        Else
            str_tmp = "Iu = " & Format(resf(19), "#######.0")
            str_tmp = str_tmp & ", Iv = " & Format(resf(20), "#######.0")
        End If
        pr_print1(g, fnt, 8, 10, str_tmp)

        str_tmp = "ft = " & Trim(num_out_f(resf(4)))
        str_tmp = str_tmp & ", fb = " & Trim(num_out_f(resf(5)))
        ' The lb value is only printed when datf1(1) is meaningfully above zero.
        If datf1(1) > EPS Then
            num_out_32(datf1(1), s_tmp)
            str_tmp = str_tmp & " (lb = " & Trim(s_tmp) & ")"
        End If
        pr_print1(g, fnt, 9, 10, str_tmp)

        ' doh_dsp must run first. Copying slots 0 to MAX_RESF overwrites the unit strings in
        ' s_msg, which have already been used above.
        doh_dsp(resf, disp_flag, MAX_RESF)
        For j = 0 To MAX_RESF
            s_msg(j) = m_dsp(j)
        Next j
        If dati(2) <> 5 Then
            pr_print2(g, fnt, 10, 2, "検定比", 10, "長期  σby/ft =" & s_msg(1))
            pr_print1(g, fnt, 11, 10, "短期  σbx/fb + σby/ft =" & s_msg(5) & " +" & s_msg(6) & " =" & s_msg(7))
        Else
            pr_print2(g, fnt, 10, 2, "検定比", 10, "長期  (σu+σv)/ft =" & s_msg(1))
            pr_print1(g, fnt, 11, 10, "短期  (σu+σv)/ft =" & s_msg(5) & "(X) +" & s_msg(6) & "(Y) =" & s_msg(7))
        End If
        str_tmp = "端部ボルト " & s_msg(MAX_RESF)
        pr_print1(g, fnt, 12, 10, str_tmp)

        pr_print2(g, fnt, 13, 2, "変位量", 10, "長期  " & Trim(s_msg(2)) & "mm " & s_msg(3))
        pr_print1(g, fnt, 14, 10, "短期  " & Trim(s_msg(8)) & "mm " & s_msg(9))


        pr_line(g, 0.0, line_h * 7.0, pr_xw * chrx, line_h * 7.0, 0, 1)
        pr_line(g, 0.0, line_h * 10.0, pr_xw * chrx, line_h * 10.0, 0, 1)
        fnt.Dispose()

    End Sub
    ''' <summary>
    ''' Written by doh_dsp and read by doh_181; index matches the display slot, not the resf index.
    ''' </summary>
    Private m_dsp(10) As String
    ''' <summary>
    ''' Clears every slot first, so when both moments are below EPS the caller gets empty strings.
    ''' Otherwise dsp_flag marks each ratio above 1.
    ''' </summary>
    Private Sub doh_dsp(ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
        Dim i As Integer
        Dim str As String

        For i = 0 To max_dsp
            m_dsp(i) = ""
            dsp_flag(i) = 0
        Next i
        If resf(1) < EPS And resf(2) < EPS Then
            Exit Sub
        End If

        m_dsp(0) = Format(resf(1), "####0.00")
        num_out_22(resf(7), m_dsp(1))
        If resf(7) > 1 Then
            dsp_flag(1) = 1
        End If
        m_dsp(2) = Format(10.0 * resf(14), "####0.0")

        m_dsp(4) = Format(resf(2), "####0.00")
        num_out_22(resf(8), m_dsp(5))
        If resf(8) > 1 Then
            dsp_flag(5) = 1
        End If
        num_out_22(resf(9), m_dsp(6))
        If resf(9) > 1 Then
            dsp_flag(6) = 1
        End If
        num_out_22(resf(10), m_dsp(7))
        If resf(10) > 1 Then
            dsp_flag(7) = 1
        End If
        m_dsp(8) = Format(10.0 * resf(16), "####0.0")
        num_out_22(resf(11), m_dsp(MAX_RESF))
        If resf(11) > 1 Then
            dsp_flag(MAX_RESF) = 1
        End If
        ' The deflection ratios resf(17) and resf(18) go to slots 3 and 9 as "(1/n)", truncated
        ' and capped at 9999; e.g. 350.7 gives "(1/350)".
        For i = 0 To 1
            If resf(17 + i) > 9999 Then
                str = "9999"
            Else
                str = Int(resf(17 + i))
            End If
            m_dsp(3 + 6 * i) = "(1/" & str & ")"
        Next i
    End Sub

    ''' <summary>
    ''' Reads record n field by field in stored order: the title from the slot start, then 5 datf1,
    ''' 8 datf2 and 25 resf Singles, then Short flags. Changing the order breaks the layout.
    ''' </summary>
    Private Function doh_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer) As Integer
        Dim i As Integer, itmp As Short

        ' File number 1 is opened and closed within this call, so it must not already be open
        ' elsewhere.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To Dn
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 7
            FileGet(1, datf2(i))
        Next i
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        For i = 0 To 5
            FileGet(1, itmp)
            dati(i) = itmp
        Next i
        For i = 0 To 2
            FileGet(1, itmp)
            opt(i) = itmp
        Next i
        ' The last Short packs three flags: ones digit to opt(3), tens to dati(6) and hundreds to
        ' dati(7); e.g. 121 gives 1, 2 and 1.
        FileGet(1, itmp)
        opt(4) = itmp
        FileGet(1, itmp)
        opt(3) = itmp Mod 10
        dati(6) = (itmp Mod 100) \ 10
        dati(7) = itmp \ 100
        FileClose(1)
        ' Overwrites the sixth Short read above with a copy of the shape selector.
        dati(5) = dati(2)
        doh_ref = 1
    End Function

    ''' <summary>
    ''' For each record, reads the shape type, snum and val at offset 207 in its slot. It caps val
    ''' at a base value when it exceeds that base plus the pattern count. Type 8 is always
    ''' rewritten: to h_pat when positive, otherwise to type 2 with val 73. Only changed records are
    ''' written back.
    ''' </summary>
    Sub shape_check()
        Dim total As Integer
        Dim err_flag As Integer
        Dim sptr As Integer
        Dim dt, dp As Integer
        Dim snum As Short
        Dim [type] As Short
        Dim val As Short
        Dim k As Integer
        
        total = 0

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
        For dt = 1 To counter
            err_flag = 0
            sptr = (dt - 1) * datsize + 1
            sptr = sptr + 51 + 156
            FileGet(1, [type], sptr)
            FileGet(1, snum)
            FileGet(1, val)
            If [type] = 3 Then
                If val > 85 + w_pat Then
                    err_flag = 1
                    val = 85
                End If
            ElseIf [type] = 4 Then
                If val > 114 + c_pat Then
                    err_flag = 1
                    val = 114
                End If
            ElseIf [type] = 5 Then
                If val > 141 + l_pat Then
                    err_flag = 1
                    val = 141
                End If
            ElseIf [type] = 8 Then
                If (h_pat > 0) Then
                    err_flag = 1
                    val = h_pat
                Else
                    err_flag = 1
                    [type] = 2
                    val = 73
                End If
            End If
            If err_flag > 0 Then
                FilePut(1, [type], sptr)
                FilePut(1, snum)
                FilePut(1, val)
            End If
            total = total + err_flag
        Next dt
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Lays out the document without a Graphics object, calling doh_180 until it returns 0 and
    ''' resetting pr_page_count to 0 at the end.
    ''' </summary>
    Sub doh_pdf()
        pr_page_count = 1
        pr_data_count = 1

        While (True)
            pr_data_count = doh_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            ' A new page is added only when doh_180 reports more records to print.
            _c1pdf.NewPage()
        End While
    End Sub
End Class
