''' <summary>
''' Turns fixed-size binary records from the work file into printed check sheets, one table per
''' record, laid out in pages and added to the PDF document. ext_def must run first: it fills the
''' bar name, grade and area tables and sets datsize, the record stride that col_REF uses to find
''' record n. col_pdf calls col_180 once per page. col_180 calls col_REF to read each record into
''' local arrays and col_181 to draw it. The return value and pr_page_count / pr_data_count carry
''' the next start record across calls. slide_p lets a full page move on to a second horizontal slot
''' before the page ends.
''' </summary>
Public Class PColBaseA
    '///////////////////////////
    Const Dn1 As Integer = 14
    ''' <summary>
    ''' datf1 holds Dn1max+1 = 38 singles. X-direction values start at index 0 and Y-direction
    ''' values at index Dn1 (14), so field f of direction i is datf1(i*Dn1+f). For example, the base
    ''' plate width is at 9 and 23.
    ''' </summary>
    Const Dn1max As Integer = 37
    ''' <summary>
    ''' Indices Dn1maxOld+1 to Dn1max (28 to 37) come first in each record and are read in
    ''' descending order, before indices 0 to 27.
    ''' </summary>
    Const Dn1maxOld As Integer = 27
    ''' <summary>
    ''' dati1 uses a stride of 6 per direction. The main bar count is at 0 and 6, the anchor bolt
    ''' count at 1 and 7, and the vertical shear bar count at 2 and 8.
    ''' </summary>
    Const Sn1 As Integer = 6
    Const Sn1max As Integer = 11
    Const Sn2 As Integer = 5
    ''' <summary>
    ''' col_181 reads these opt entries: 4 for the steel shape kind, 6 for the bar diameter index, 8
    ''' for the concrete label, 9 for the bolt size and 10 for the bolt material.
    ''' </summary>
    Const Optmax As Integer = 15
    '------
    Const Rn As Integer = 35
    '------
    Const MAX_RESF As Integer = 27
    '------
    Const LOAD_IND As Integer = 10
    '/////////////////////////////////////
    Const DATA_BYTE_OLD As Integer = 619
    ''' <summary>
    ''' Byte stride between records. The numeric fields after the title take 598 bytes of it: 126
    ''' singles at 4 bytes and 47 shorts at 2 bytes.
    ''' </summary>
    Const DATA_BYTE As Integer = 649
    '///////////////////////////////////////////////
    Const UNT1 As Single = 0.001
    Const UNT2 As Single = 0.00001
    '-------------------------
    Sub ext_def()
        ' bar_m_c holds grade names, indexed by kei_mat entries.
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"

        ' bar_d_c and bar_at are parallel tables over the same index, which records store in
        ' opt(6).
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
        ' Load_ind is the constant LOAD_IND, because VB names are case-insensitive, so this is
        ' index 10.
        bar_d_c(Load_ind) = "D41"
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
        bar_at(Load_ind) = 13.4

        Call stl_def()
        Call set_hp_shape(1)

        con_use = 21
        con_g = 24.0!
        '/////////////////////////

        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' col_REF seeks record n at (n-1)*datsize+1, so this value must match the work file
        ' layout.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""
        pr_xw = 82
        pr_yw = 22
    End Sub
    '------------
    Function col_180(ByVal g As Graphics) As Integer
        ' Draws one page and returns where the next page should start. It returns 1 when the
        ' caption block on page 1 overflows, i+1 when a page fills after record i, and 0 once all
        ' records are printed.
        Dim k1, k2 As Integer
        Dim datf1(Dn1max) As Single
        Dim datf2(1, 7) As Single
        Dim dati1(Sn1max) As Integer
        Dim dati2(5) As Integer
        Dim t_sw As Integer
        Dim i As Integer
        Dim kei_mat() As Integer
        Dim opt(Optmax) As Integer
        Dim slide_p As Integer
        Dim resf(1, 35) As Single
        Dim title As String
        Dim dm As Integer
        Dim ud(1) As Integer
        Dim i_page As Integer

        ' Indices 0 to 10 match the Load_ind+1 values that col_REF reads into kei_mat.
        ReDim kei_mat(Sn1max - 1)
        '----------------------
        i_page = pr_page_count
        ' First record for this page; col_pdf passes it back from the previous call.
        k1 = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, i_page)
        slide_p = 0
        '-------------
        Dim dcount As Integer = 0
        ' Reads every record, whatever its onoff selection, and collects each record's diameter
        ' index and grade table into the bar list. This pass runs on every page call.
        If (pr_detail3 > 0) Then
            Call init_bar_list()
            For i = 1 To counter
                t_sw = col_REF(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i)
                If (t_sw > 0) Then
                    Call set_bar_list(0, opt(6), kei_mat)
                End If
            Next
        End If
        '-------------

        If i_page = 1 Then
            ' Only page 1 carries the caption and the three detail blocks, so later pages begin
            ' directly with records.
            pr_caption_print(g)
            Call write_detail(g, 1, "P03")
            Call write_detail(g, 2, "P03")
            Call write_detail(g, 3, "P03")
            ' When the page is full after the captions, a single-slot layout (pr_xn = 1) ends the
            ' page. A two-slot layout first switches slide_p to 1, and a second overflow then ends
            ' it.
            If pr_query_page() Then
                If pr_xn = 1 Or slide_p = 1 Then
                    Return 1
                Else
                    slide_p = 1
                End If
            End If
        End If

        ' With selective printing, k2 is the highest selected index. For example, with onoff =
        ' 1,0,1,0 it is 3, so no empty trailing iterations run.
        If pr_some_data = 0 Then
            k2 = counter
        Else
            k2 = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    k2 = i
                End If
            Next
        End If

        ' Unselected records inside the range are skipped without consuming a table slot.
        For i = k1 To k2
            dm = 1
            If (pr_some_data = 1) Then
                dm = onoff(i)
            End If

            If dm <> 0 Then

                ' col_REF reopens the file for every record, so records can be read in any order.
                t_sw = col_REF(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, i)
                If t_sw > 0 Then
                    ' Page 1 can also fill between records, because its caption already used
                    ' space. dcount restarts at 0 for the new slot or page.
                    If i_page = 1 And pr_query_page() Then
                        dcount = 0
                        If pr_xn = 1 Or slide_p = 1 Then
                            Return i
                        Else
                            slide_p = 1
                        End If
                    End If
                    col_181(g, datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                    dcount = dcount + 1
                    ' Example: with pr_yn = 2, pr_xn = 2 and records 1 to 5, the first slot gets
                    ' records 1 and 2. slide_p becomes 1, and the second slot gets records 3 and
                    ' 4. Then 5 is returned, so record 5 starts the next page. The test against
                    ' counter stops an empty page after the last record.
                    If i < counter And dcount = pr_yn Then
                        dcount = 0
                        If pr_xn = 1 Or slide_p = 1 Then
                            Return i + 1
                        Else
                            slide_p = 1
                        End If
                    End If
                    ' Passes the slot and row position on so the next table is placed after this
                    ' one.
                    Call pr_set_info(slide_p, dcount)
                Else
                    Return 0
                End If
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Draws one record as a grid, with X and Y values in two columns under fixed labels and bolt,
    ''' plate and material details on the right. The label rows 2 to 20 must stay aligned with the k
    ''' counter below.
    ''' </summary>
    Sub col_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        'アンカーボルト回りの検討 
        Dim font As New System.Drawing.Font(pr_font_name, pr_font_size1)
        'X方向, Y方向
        Dim i, j As Integer
        Dim str As String
        '//////////////
        Dim g_shape(7) As Single
        Dim g_f() As Single
        Dim s() As String
        Dim s1(1) As String
        Dim s2(5) As String
        Dim t_r1 As Single
        Dim z_max As Integer
        Dim k As Single
        '
        ReDim g_f(6)
        ReDim s(3)
        '
        pr_scale_x = 1
        pr_scale_y = 1
        'タイトル
        pr_title_print(g, title, 0)
        'ボックス
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)


        z_max = 16
        k = 4
        '
        pr_print1(g, font, 1, 22, "X方向")
        pr_print1(g, font, 1, 38, "Y方向")
        pr_print1(g, font, 2, 2, "断面")
        pr_print1(g, font, 3, 2, "主筋")
        pr_print1(g, font, 4, 2, "鉄骨部材")
        pr_print1(g, font, 6, 0, "長期 NL")
        pr_print1(g, font, 7, k, " ML  (検定)")
        pr_print1(g, font, 8, k, " QL  (検定)")
        pr_print1(g, font, 9, 0, "短期 NE, QE")
        pr_print1(g, font, 10, k, " ME")
        pr_print1(g, font, 11, k, " NS+, NS-")
        pr_print1(g, font, 12, k, "aNt, aMo")
        pr_print1(g, font, 13, k, "bNc")
        pr_print1(g, font, 14, k, "mNt, mMo")
        pr_print1(g, font, 15, k, "cNc")
        pr_print1(g, font, 16, k, "cN1, cM1")
        pr_print1(g, font, 17, k, " MS+ (検定)")
        pr_print1(g, font, 18, k, " MS- (検定)")
        pr_print1(g, font, 19, k, "sQa, rQa")
        pr_print1(g, font, 20, k, " QS  (検定)")

        ' The Y section size shows the X dimensions swapped. This overwrites the values col_REF
        ' read into indices 14 and 15.
        datf1(Dn1) = datf1(1)
        datf1(Dn1 + 1) = datf1(0)

        t_r1 = 18
        k = 1

        For i = 0 To 1
            If (ud(i) = -1) Then
                s1(i) = ""
            Else

                ' Example: datf1(0) = 600 and datf1(1) = 500 give "600 x 500" for X and "500 x
                ' 600" for Y.
                s1(i) = Format(datf1(i * Dn1), "#####0") + " x " + Format(datf1(i * Dn1 + 1), "#####0")

            End If
        Next

        ' pp increments k before returning it, so k = 1 prints on row 2, the section row.
        Call pr_print2(g, font, pp(k), t_r1, s1(0), t_r1 + 16, s1(1))

        For i = 0 To 1
            ' dati1(0) and dati1(6) give the counts. Both directions use the single diameter
            ' opt(6).
            s2(i) = dati1(i * 6) & "-" & bar_d_c(opt(6))
        Next
        Call pr_print2(g, font, pp(k), t_r1, s2(0), t_r1 + 16, s2(1))


        For i = 0 To 3
            s(i) = ""
        Next
        ' opt(4) below 5 means H or T shapes. A value of 3 prints only X, 4 only Y, and 0, 1 or 2
        ' both. A value of 1 makes Y a T shape and 2 makes X a T shape.
        If opt(4) < 5 Then
            For i = 0 To 1
                If (i = 0 And opt(4) = 4) Then
                    Continue For
                End If

                If (i = 1 And opt(4) = 3) Then
                    Exit For
                End If

                ' dati2(i) below 3 takes the dimensions from the stl_shp table at dati2(2+i),
                ' above 3 takes the stored dimensions with the H/T prefix, and exactly 3 takes the
                ' stored dimensions with the BH/BT prefix.
                If dati2(i) <> 3 Then
                    If dati2(i) < 3 Then
                        Call stl_shp(dati2(2 + i), g_shape, g_f)
                    Else
                        For j = 0 To 3
                            g_shape(j) = datf2(i, j)
                        Next
                    End If
                    If ((opt(4) = 1 And i = 1) Or (opt(4) = 2 And i = 0)) Then
                        str = "T-"
                    Else
                        str = "H-"
                    End If
                Else
                    For j = 0 To 3
                        g_shape(j) = datf2(i, j)
                    Next
                    If ((opt(4) = 1 And i = 1) Or (opt(4) = 2 And i = 0)) Then
                        str = "BT-"
                    Else
                        str = "BH-"
                    End If
                End If
                ' Each shape is split over two rows, the first two dimensions on row 4 and the
                ' last two on row 5.
                s(2 * i) = str + float_to_str(g_shape(0), 0) & "x" & float_to_str(g_shape(1), 0)
                s(2 * i + 1) = "x" & float_to_str(g_shape(2), 0) & "x" & float_to_str(g_shape(3), 0)
            Next
            Call pr_print2(g, font, pp(k), t_r1, s(0), t_r1 + 16, s(2))
            Call pr_print2(g, font, pp(k), t_r1, s(1), t_r1 + 16, s(3))

        Else
            ' 5 is a box section, with a fourth dimension added only when it exceeds 0.01. Any
            ' larger value is a circular section with two dimensions.
            If opt(4) = 5 Then
                s(0) = "□-" + float_to_str(datf2(0, 0), 0) + "x" + float_to_str(datf2(0, 1), 0) + "x" + float_to_str(datf2(0, 2), 0)
                If (datf2(0, 3) > 0.01) Then
                    s(0) = s(0) + "x" + float_to_str(datf2(0, 3), 0)
                End If
            Else
                s(0) = "○-" + float_to_str(datf2(0, 0), 0) + "x" + float_to_str(datf2(0, 1), 0)
            End If
            ' s(1) is empty here. It is still printed so that k advances past row 5, as in the H/T
            ' branch.
            Call pr_print1(g, font, pp(k), t_r1, s(0))
            Call pr_print1(g, font, pp(k), t_r1, s(1))
        End If
        ' The value columns start at 16 and 32, from t_r1 + z_max*i. k = 6 puts the next line on
        ' the NL row.
        t_r1 = 16
        k = k + 1

        '--------------
        For i = 0 To 1
            If ud(i) <> -1 Then
                s1(i) = col_182(resf(i, 0))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next
        k = k + 1

        For i = 0 To 1
            If Not (ud(i) = -1) And resf(i, 3) > 0.01 Then
                ' A load value of 0.01 or less leaves the row blank for that direction, and no
                ' ratio is shown. This applies to every row gated on > 0.01.
                s1(i) = col_182(resf(i, 3)) + col_183(resf(i, 27))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next
        k = k + 1

        For i = 0 To 1
            If Not (ud(i) = -1) And resf(i, 5) > 0.01 Then
                s1(i) = col_182(resf(i, 5)) + col_183(resf(i, 30))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next
        k = k + 1

        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(datf1(i * Dn1 + 4)) + "," + col_182(datf1(i * Dn1 + 8))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(datf1(i * Dn1 + 6))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(resf(i, 1))
                s1(i) = s1(i) + "," + col_182(resf(i, 2))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next
        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                ' resf(i,17) and resf(i,19) are negated for display, while their paired values are
                ' shown as stored.
                s1(i) = col_182(-resf(i, 17)) + "," + col_182(resf(i, 22))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(resf(i, 18))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(-resf(i, 19)) + "," + col_182(resf(i, 23))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(resf(i, 20))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(resf(i, 21)) & "," & col_182(resf(i, 24))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If Not (ud(i) = -1) And resf(i, 4) > 0.01 Then
                s1(i) = col_182(resf(i, 4)) + col_183(resf(i, 28))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If Not (ud(i) = -1) And resf(i, 4) > 0.01 Then
                ' The MS- row shows only its ratio. The seven spaces stand in for the value field
                ' so the parenthesis lines up with the MS+ row. Both rows are gated on resf(i,4).
                s1(i) = "       " + col_183(resf(i, 29))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next


        k = k + 1
        For i = 0 To 1
            If (ud(i) <> -1) Then
                s1(i) = col_182(resf(i, 25)) + "," + col_182(resf(i, 26))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        k = k + 1
        For i = 0 To 1
            If Not (ud(i) = -1) And resf(i, 6) > 0.01 Then
                s1(i) = col_182(resf(i, 6)) + col_183(resf(i, 31))
                Call pr_print1(g, font, k, t_r1 + z_max * i, s1(i))
            End If
        Next

        '-------------
        t_r1 = 50
        ' Restarting k at 1 puts the right-hand panel at row 2, beside the table.
        k = 1
        Call pr_print1(g, font, pp(k), t_r1, "ベースプレートの幅(mm)")

        s1(0) = "X方向:" + col_184(datf1(9))
        s1(1) = "Y方向:" + col_184(datf1(23))


        Call pr_print1(g, font, pp(k), t_r1 + 2, s1(0))
        Call pr_print1(g, font, pp(k), t_r1 + 2, s1(1))

        '---------------------
        Call pr_print1(g, font, pp(k), t_r1, "アンカーボルトの本数・径")

        ' dati1(1) and dati1(7) are the bolt counts. opt(9) follows the "M" for both directions.
        s1(0) = "X方向: " & dati1(1) & "-M" & opt(9)
        s1(1) = "Y方向: " & dati1(7) & "-M" & opt(9)
        Call pr_print1(g, font, pp(k), t_r1 + 2, s1(0))
        Call pr_print1(g, font, pp(k), t_r1 + 2, s1(1))

        Call pr_print1(g, font, pp(k), t_r1, "アンカーボルトの間隔(mm)")
        s1(0) = "X方向:" + col_184(datf1(Load_ind))
        s1(1) = "Y方向:" + col_184(datf1(24))
        Call pr_print1(g, font, pp(k), t_r1 + 2, s1(0))
        Call pr_print1(g, font, pp(k), t_r1 + 2, s1(1))
        '#####################
        If dati1(2) + dati1(8) > 0 Then
            ' This block only prints, and only takes rows, when either direction has vertical
            ' shear bars.
            Call pr_print1(g, font, pp(k), t_r1, "せん断補強用縦筋")
            If dati1(2) > 0 Then
                s1(0) = "X方向: " & dati1(2) & "-" & bar_d_c(opt(6))
                Call pr_print1(g, font, pp(k), t_r1 + 2, s1(0))
            End If
            If dati1(8) > 0 Then
                s1(0) = "Y方向: " & dati1(8) & "-" & bar_d_c(opt(6))

                Call pr_print1(g, font, pp(k), t_r1 + 2, s1(0))
            End If
        End If
        ' The extra increment leaves one blank row before the materials block.
        k = k + 1
        Call pr_print1(g, font, pp(k), t_r1, "使用材料")
        If opt(8) = 0 Then
            s(0) = "Fc"
        Else
            s(0) = "Lc"
        End If
        s(0) = "コンクリート: " + s(0) + Format(datf1(28), "#####")
        ' kei_mat maps the diameter index to a grade index in bar_m_c.
        s(1) = "鉄筋: " + bar_m_c(kei_mat(opt(6))) + "(主筋)"
        s(2) = "アンカーボルト: " + stl_c(opt(Load_ind))
        For i = 0 To 2
            Call pr_print1(g, font, pp(k), t_r1, s(i))
        Next

        t_r1 = 49
        ' The horizontal rules at rows 2, 4, 6 and 9 and the vertical rules at columns 17 and 33
        ' separate the label and value columns in the left table.
        Call pr_line(g, 0, 2 * line_h, t_r1 * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, 0, 4 * line_h, t_r1 * chrx, 4 * line_h, 0, 1)
        Call pr_line(g, 0, 6 * line_h, t_r1 * chrx, 6 * line_h, 0, 1)
        Call pr_line(g, 0, 9 * line_h, t_r1 * chrx, 9 * line_h, 0, 1)

        Call pr_line(g, 17 * chrx, line_h, 17 * chrx, 21 * line_h, 0, 1)
        Call pr_line(g, 33 * chrx, line_h, 33 * chrx, 21 * line_h, 0, 1)

        Call pr_line(g, t_r1 * chrx, line_h, t_r1 * chrx, (pr_yw - 1) * line_h, 0, 1)
        ' A font is created per record, so it is disposed before returning.
        font.Dispose()
        '#############################
        '
    End Sub

    ''' <summary>
    ''' Formats with num_out_70 and returns a right-aligned "0" when that routine gives an empty
    ''' string.
    ''' </summary>
    Private Function col_182(ByVal s As Single) As String
        Dim s2 As String
        '
        Call num_out_70(s, s2)
        If s2 = "" Then
            s2 = "      0"
        End If
        col_182 = s2
    End Function
    '----------
    Private Function col_183(ByVal s As Single) As String
        ' Wraps the ratio in parentheses after two spaces and falls back to " 0.00" when
        ' formatting gives an empty string.
        Dim s2 As String
        '
        Call num_out_22(s, s2)
        If s2 = "" Then
            s2 = " 0.00"
        End If
        col_183 = "  (" + s2 + ")"
    End Function

    ''' <summary>
    ''' There is no fallback here, so an empty result prints nothing after the direction label.
    ''' </summary>
    Private Function col_184(ByVal s As Single) As String
        Dim s2 As String
        '
        Call num_out_60(s, s2)
        col_184 = s2
    End Function

    ''' <summary>
    ''' k is passed ByRef, so each call advances the caller's row counter and returns the new row.
    ''' Callers rely on this side effect.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function
    '//////////////////////////////////////////////
    Private Function col_REF(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        ' Reads record n (1-based) from FilWrk through file number 1 into the caller's ByRef
        ' arrays. The reads must follow the record layout exactly, since every field is read
        ' sequentially after the title.
        Dim i, j As Integer
        '-----------------------------
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' Positions the file at the record start and reads the title. The FileGet calls below
        ' continue from where it stops.
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        '-----

        For i = Dn1max To Dn1maxOld + 1 Step -1
            ' The tail fields (37 down to 28) are stored first and in reverse order. datf1(28)
            ' later supplies the concrete strength.
            FileGet(1, datf1(i))
        Next
        For i = 0 To Dn1maxOld
            FileGet(1, datf1(i))
        Next

        For i = 0 To 1
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next

        For i = 0 To 1
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next
        Next

        ' The integer fields are stored as 2-byte shorts and widened into the Integer arrays.
        Dim v As Short
        For i = 0 To Sn1max
            FileGet(1, v)
            dati1(i) = v
        Next

        For i = 0 To 5
            FileGet(1, v)
            dati2(i) = v
        Next

        For i = 0 To Optmax
            FileGet(1, v)
            opt(i) = v
        Next

        For i = 0 To 1
            FileGet(1, v)
            ud(i) = v

        Next
        For i = 0 To Load_ind
            FileGet(1, v)
            kei_mat(i) = v
        Next
        '-------------------------
        Dim ii(0) As Integer
        ' Closes file number 1 only, so the next call can open it again with the same number.
        ii(0) = 1
        FileClose(ii)
        ' Every path that reaches this line returns 1.
        col_REF = 1

    End Function

    '--------------------
    Public Sub col_pdf()
        '初期化
        pr_page_count = 1
        ' Printing starts on page 1 at record 1.
        pr_data_count = 1

        Do
            ' Nothing is passed as the Graphics object, so the page routines draw into the PDF
            ' document.
            pr_data_count = Me.col_180(Nothing)
            If (pr_data_count = 0) Then
                pr_page_count = 0
                Exit Do
            End If

            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            ' A page is added only when col_180 reports more records. Returning 0 ends the loop
            ' and resets pr_page_count.
            _c1Pdf.NewPage()

        Loop

    End Sub

End Class
