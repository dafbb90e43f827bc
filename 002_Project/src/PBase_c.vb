' Prints the foundation result list, either to a Graphics surface or as PDF pages. ext_def fills
' the shared lookup tables and counters. base_c_180 walks records 1..counter, reads each through
' base_c_ref from the binary work file, and draws it with base_c_181. base_c_181 prints the
' long-term and short-term result table and then calls base_c_182 for the scaled elevation and
' plan sketch. base_c_pdf calls base_c_180 repeatedly, carrying the returned record index in
' pr_data_count and starting a new PDF page each time, until base_c_180 returns 0.
Option Strict Off
Option Explicit On

Public Class PBase_c
    Private Const Dn As Integer = 21
    Private Const Rn As Integer = 21
    ''' <summary>
    ''' Used as an index, not a count: datf(12) is printed as dt, resf(i, 12..13) are the τ values,
    ''' and dati2(12) is the flag that switches fa to 0.8fa.
    ''' </summary>
    Private Const Snmax As Integer = 12
    Private Const MAX_RESF As Integer = 35

    Private Const DATA_BYTE_OLD As Integer = 329
    ''' <summary>
    ''' Byte stride of one record in the work file. ext_def copies it into datsize, and base_c_ref
    ''' seeks record n at (n-1)*datsize+1; for n = 3 that is byte 739. DATA_BYTE_OLD only reaches
    ''' datsize_old here.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 369

#Region "雑壁の初期設定"
    ''' <summary>
    ''' Fills the shared tables that base_c_181 indexes: steel grade names, bar size labels and
    ''' their areas. It also resets the counters and the record size. base_c_ref depends on datsize
    ''' being set here.
    ''' </summary>
    Public Sub ext_def()

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"

        ' bar_ft is indexed (grade, 0|1), with row k matching bar_m_c(k).
        bar_ft(0, 0) = 2000
        bar_ft(0, 1) = 3000
        bar_ft(1, 0) = 2200
        bar_ft(1, 1) = 3500
        bar_ft(2, 0) = 2200
        bar_ft(2, 1) = 4000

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

        ' bar_at is parallel to bar_d_c by index, so bar_at(1) = 1.27 belongs to "D13".
        bar_at(0) = CSng(0.71)
        bar_at(1) = CSng(1.27)
        bar_at(2) = CSng(1.99)
        bar_at(3) = CSng(2.87)
        bar_at(4) = CSng(3.87)
        bar_at(5) = CSng(5.07)
        bar_at(6) = CSng(6.42)
        bar_at(7) = CSng(7.94)
        bar_at(8) = CSng(9.57)
        bar_at(9) = CSng(11.4)
        bar_at(10) = CSng(13.4)

        ' base_c_181 overwrites con_use with 10 × datf(20) before it calls con_fs, so this value
        ' only lasts until the first record is drawn.
        con_use = 21
        con_g = 24

        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        ' Frame size in character cells. base_c_181 draws its box from these values, and its table
        ' rules run pr_xw - 36 cells wide.
        pr_xw = 77
        pr_yw = 26
    End Sub

#End Region
#Region "基礎リスト印刷"
    ''' <summary>
    ''' Draws one page of records starting at pr_data_count. It returns the record index where the
    ''' next page must start, or 0 when the list is finished. A return of 1 means the caption alone
    ''' filled the first page. When pr_xn is not 1, new_page gives one extra fill before returning,
    ''' and it is passed to pr_set_info after every record.
    ''' </summary>
    Public Function base_c_180(ByVal g As Graphics) As Integer

        Dim pdt_count As Integer
        Dim last As Integer        'LIB_INT32

        Dim datf(21) As Single
        Dim dati1(1) As Integer
        Dim dati2(12) As Integer
        Dim resf(1, 21) As Single
        Dim resi(1, 1) As Integer
        Dim ls(1) As Integer

        Dim onff As Integer        'LIB_INT32

        Dim title As String       'LIB_CHAR*
        Dim p_page_count As Integer  'LIB_INT32
        Dim kei_mat(10) As Integer      'LIB_INT32
        Dim DI1, _DI1_max As Integer
        Dim i As Integer

        ' The page and start-record counters are copied from shared state so the caller's values
        ' change only through the return value.
        p_page_count = pr_page_count
        pdt_count = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, p_page_count)
        last = 0

        Dim new_page As Integer
        new_page = 0

        ' The bar list is built from every record, ignoring the onoff selection, before anything
        ' is drawn. That way a page already has the complete list.
        If pr_detail3 > 0 Then
            init_bar_list()
            For i = 1 To counter
                If (base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, i) > 0) Then
                    set_bar_list(0, dati2(1), kei_mat)
                    set_bar_list(0, dati2(2), kei_mat)
                End If
            Next
        End If

        ' Only the first page carries the caption and detail blocks, so only there can the page
        ' fill before any record is drawn.
        If (p_page_count = 1) Then
            pr_caption_print(g)
            write_detail(g, 1, "R12")
            write_detail(g, 2, "R12")
            write_detail(g, 3, "R12")

            If pr_query_page() Then
                If pr_xn = 1 Or new_page = 1 Then
                    Return 1
                Else
                    new_page = 1
                End If

            End If
        End If

        ' With a partial selection, the loop stops at the highest selected record instead of
        ' counter. Unselected records below it are skipped through onff.
        If pr_some_data = 0 Then
            _DI1_max = counter
        Else
            _DI1_max = 0
            For DI1 = 1 To counter
                If (onoff(DI1) = 1) Then
                    _DI1_max = DI1
                End If
            Next
        End If


        ' The loop resumes at the record index returned by the previous call. The first call
        ' passes 1.
        For DI1 = pdt_count To _DI1_max
            onff = 1
            If (pr_some_data = 1) Then
                onff = onoff(DI1)
            End If

            If (onff <> 0) Then
                If (base_c_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, DI1) > 0) Then
                    ' The fullness check before a record happens only on page 1, where the caption
                    ' has used space. Later pages rely on the pr_yn count below.
                    If (p_page_count = 1 And pr_query_page()) Then
                        last = 0
                        If pr_xn = 1 Or new_page = 1 Then
                            Return DI1
                        Else
                            new_page = 1
                        End If
                    End If

                    ' Each record is drawn first and counted after. With pr_yn = 2 and pr_xn = 1,
                    ' a page starting at record 3 of 5 draws 3 and 4 and then returns 5.
                    base_c_181(g, datf, dati1, dati2, resf, resi, ls, title, kei_mat)
                    last = last + 1

                    ' The DI1 < counter test stops a page that is filled exactly by the last
                    ' record from asking for an empty next page. In that case the loop ends and 0
                    ' is returned.
                    If DI1 < counter And last = pr_yn Then
                        last = 0
                        If pr_xn = 1 Or new_page = 1 Then
                            Return (DI1 + 1)
                        Else
                            new_page = 1
                        End If

                    End If
                    pr_set_info(new_page, last)
                Else
                    Return 0
                End If

            End If

        Next
        ' Reaching the end of the loop means every requested record has been drawn.
        Return 0
    End Function
    ''' <summary>
    ''' Lays out one record. The heading and the two result columns go in a box shifted 36 cells
    ''' right, with long-term at row offset 0 and short-term at offset 10. cur_x is then restored
    ''' and pr_scale_x is set so the 240-unit sketch from base_c_182 fits those 36 cells.
    ''' </summary>
    Private Sub base_c_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal resi(,) As Integer, ByVal ls() As Integer, ByVal title As String, ByVal kei_mat() As Integer)


        Dim meisho() As String
        Dim tmp_st As String       '  LIB_CHAR[100], 

        Dim datf_ff_c As Single
        Dim datf_ff_min As Single
        Dim p_font1 As Font
        Dim p_font2 As Font
        Dim p_font3 As Font
        Dim fa() As Single
        Dim qa() As Single

        Dim j_st As Integer
        Dim i_st As Integer
        Dim l_st As Integer
        Dim i_fc As Single
        Dim dim_m As Integer
        Dim table1() As Integer
        Dim fc() As Integer
        Dim tmp_x As Single        'LIB_DBL

        '   印刷用テーブル  /*デフォルト用(j_st = 10d)*/
        ReDim table1(8)
        ' meisho holds 23 formatted cells: 0 is the heading, 1..20 are the column values (reused
        ' per column), and 21..22 are the design bars.
        ReDim meisho(22)
        ReDim qa(1)
        ReDim fa(1)
        p_font1 = New Font(pr_font_name, pr_font_size1)
        p_font2 = New Font(pr_font_name, CSng(0.7 * pr_font_size1))
        p_font3 = New Font("ＭＳ ゴシック", pr_font_size1)
        ' Rows, in line_h units, where the horizontal table rules are drawn at the end, in three
        ' bands of three.
        table1(0) = 3              '  長期テーブル
        table1(1) = 6
        table1(2) = 10
        table1(3) = 11              '  短期テーブル
        table1(4) = 13
        table1(5) = 16
        table1(6) = 20             '  設計配筋テーブル縦
        table1(7) = 21
        table1(8) = 23

        ' fc(k) is the pile count for pile type k and equals the number of circles base_c_182
        ' draws for that type. For example, type 7 gives 3 + 4 = 7 and type 10 gives a 4×2 grid =
        ' 8.
        ReDim fc(10)
        fc(0) = 1
        fc(1) = 2
        fc(2) = 3
        fc(3) = 3
        fc(4) = 4
        fc(5) = 5
        fc(6) = 6
        fc(7) = 7
        fc(8) = 8
        fc(9) = 9
        fc(10) = 8
        ' j_st is the row distance between the long-term and short-term blocks, so a label at row
        ' 3 also appears at row 13. It is reused later as a loop index.
        j_st = 10
        pr_scale_x = 1
        pr_scale_y = 1
        pr_title_print(g, title, 0)
        pr_box(g, chrx, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        '   直径、ピッチの表示
        meisho(0) = Trim(fc(dati2(4))) & "-"
        ' The heading reads as count-diameterφ, where the count comes from fc through the pile
        ' type in dati2(4).
        meisho(0) = meisho(0) & Format(datf(0), "####") & "φ"
        pr_print1(g, p_font1, 1.5, 2, meisho(0))
        '   dtの表示
        tmp_st = "dt = " & float_to_int_to_str(datf(Snmax))
        ' Df is added only when it is non-zero and dati2(7) is 0.
        If (datf(13) > 0.001 And dati2(7) = 0) Then
            tmp_st = tmp_st & ", Df = " & float_to_int_to_str(datf(13))
        End If
        pr_print1(g, p_font1, 23, 2, tmp_st)

        '   使用材料の表示
        tmp_st = "使用材料: Fc" & Format(datf(20), "####")
        ' The smaller of the two bar indices selects the kei_mat entry whose grade name is shown.
        ' kei_mat values must therefore stay within bar_m_c (0..2).
        If (dati2(1) < dati2(2)) Then
            dim_m = dati2(1)
        Else
            dim_m = dati2(2)
        End If
        tmp_st = tmp_st & " " & bar_m_c(kei_mat(dim_m))
        pr_print1(g, p_font1, 24, 2, tmp_st)
        '   縦の枠表示
        tmp_x = 36
        ' i_fc saves the origin so it can be restored at the end, before the sketch is drawn at
        ' the unshifted position.
        i_fc = cur_x
        cur_x = cur_x + tmp_x * chrx
        pr_print1(g, p_font1, 1.5, 1, "長期荷重")
        pr_print1(g, p_font1, 11.5, 1, "短期荷重")

        ' This do-loop runs exactly twice (i_st = 0, 1) and prints the same row labels for both
        ' load cases.
        i_st = 0
        Do
            pr_print1(g, p_font3, 1.5 + (j_st * (i_st)), 17, "→")
            pr_print1(g, p_font3, 1.5 + (j_st * (i_st)), 16.25, "←")
            pr_print1(g, p_font3, 1.75 + (j_st * (i_st)), 32, "↓")
            pr_print1(g, p_font3, 1.25 + (j_st * (i_st)), 32, "↑")
            pr_print1(g, p_font1, 3 + (j_st * (i_st)), 3, "N   N'")
            pr_print1(g, p_font1, 4 + (j_st * (i_st)), 3, "Mt")
            pr_print1(g, p_font1, 5 + (j_st * (i_st)), 2, "R   R")
            pr_print1(g, p_font1, 6 + (j_st * (i_st)), 3, "M  (at)")
            pr_print1(g, p_font1, 7 + (j_st * (i_st)), 3, "Q")
            pr_print1(g, p_font1, 8 + (j_st * (i_st)), 2.5, "τ  fs")
            ' The header label and the design tag (a1 or a2) follow the same dati2(Snmax) flag
            ' that scales fa by 0.8 below.
            If (dati2(Snmax) = 0) Then
                pr_print1(g, p_font1, 9 + (j_st * (i_st)), 1.5, "τ   fa")
            Else
                pr_print1(g, p_font1, 9 + (j_st * (i_st)), 1.5, "τ  .8fa")
            End If
            pr_print1(g, p_font1, 10 + (j_st * (i_st)), 1, "必要配筋")
            i_st = i_st + 1
        Loop While (i_st <= 1)
        pr_print1(g, p_font1, 22, 1, "設計配筋")
        '   設計配筋                    
        If (dati2(Snmax) = 0) Then
            tmp_st = "a1"
        Else
            tmp_st = "a2"
        End If
        ' The two branches differ only in small column offsets for the small-font labels when _pdf
        ' is non-zero.
        If (_pdf = 0) Then
            i_st = 0
            Do
                pr_print1(g, p_font2, 5.25 + (j_st * (i_st)), 3.3, "min")
                pr_print1(g, p_font2, 5.25 + (j_st * (i_st)), 7.3, "max")
                pr_print1(g, p_font2, 9.25 + (j_st * (i_st)), 3.5, tmp_st)
                i_st += 1
            Loop While (i_st <= 1)
        Else
            i_st = 0
            Do
                pr_print1(g, p_font2, 5.25 + (j_st * (i_st)), 3, "min")
                pr_print1(g, p_font2, 5.25 + (j_st * (i_st)), 7, "max")
                pr_print1(g, p_font2, 9.25 + (j_st * (i_st)), 3.25, tmp_st)
                i_st += 1
            Loop While (i_st <= 1)
        End If
        ' Every cell starts empty, so any cell skipped below prints as nothing.
        For i_st = 0 To 22
            meisho(i_st) = ""
        Next

        '  少数下２ケタ以降の違いにより，採用鉄筋が異なってくる（双対差）．
        con_use = datf(20)
        ' con_fs takes the concrete strength multiplied by ten, as its own comment says. qa(0) and
        ' qa(1) then give the long-term and short-term limits.
        con_use = 10 * con_use
        con_fs(qa) '10倍にして与える
        con_fa(fa, 0) 'デフォルト
        ' With the flag set, both limits are reduced to 80%, which matches the ".8fa" header
        ' printed above.
        If (dati2(Snmax) = 1) Then
            fa(0) = CSng(0.8 * fa(0))
            fa(1) = CSng(0.8 * fa(1))
        End If
        ' The cells are cleared per column so short-term values never inherit long-term text.
        For i_st = 0 To 1
            For l_st = 0 To 22
                meisho(l_st) = ""
            Next
            ' A column whose ls entry is 0 or less is left blank, but its header labels are still
            ' printed.
            If (ls(i_st) > 0) Then
                For l_st = 0 To 2
                    num_out_60(t_to_kn(resf(i_st, l_st)), tmp_st)
                    meisho(l_st) = " " & tmp_st
                Next
                ' Only the third of the three N values is relabelled as the sum, after the shared
                ' leading space is trimmed.
                meisho(2) = "ΣN = " & Trim(meisho(2))
                pr_print3(g, p_font1, 3 + (j_st * (i_st)), 10, meisho(0), 17, meisho(1), 28, meisho(2))
                For l_st = 0 To 1
                    num_out_60(t_to_kn(resf(i_st, 16 + l_st)), tmp_st)
                    meisho(3 + l_st) = " " & tmp_st
                Next
                pr_print2(g, p_font1, 4 + (j_st * (i_st)), 10, meisho(3), 25, meisho(4))
                ' These track the minimum and maximum of resf(18..21). The maximum starts at 0, so
                ' if all four values are negative the printed maximum is 0.
                datf_ff_min = 100000 '  *0.01
                datf_ff_c = 0
                For l_st = 18 To 21
                    If (resf(i_st, l_st) < datf_ff_min) Then datf_ff_min = resf(i_st, l_st)
                    If (resf(i_st, l_st) > datf_ff_c) Then datf_ff_c = resf(i_st, l_st)
                Next
                num_out_60(t_to_kn(datf_ff_min), meisho(5))
                num_out_60(t_to_kn(datf_ff_c), meisho(6))
                pr_print2(g, p_font1, 5 + (j_st * (i_st)), 11, meisho(5), 18, meisho(6))
                ' Entries 4..11 alternate between a force converted by t_to_kn and a value scaled
                ' by 100. Only cells 7–11 and 13 are printed; cells 12 and 14 are filled but not
                ' shown.
                For l_st = 0 To 7
                    If (l_st Mod 2 = 0) Then
                        num_out_60(t_to_kn(resf(i_st, 4 + l_st)), meisho(7 + l_st))
                    Else
                        num_out_60(100 * resf(i_st, 4 + l_st), meisho(7 + l_st))
                    End If
                    ' A blank cell is padded to six spaces so the parenthesised pair keeps its
                    ' width.
                    If (meisho(7 + l_st) = "") Then
                        meisho(7 + l_st) = "      "
                    End If
                Next
                pr_print1(g, p_font1, 6 + (j_st * (i_st)), 11, meisho(7) & "(" & meisho(8) & ")")
                pr_print1(g, p_font1, 6 + (j_st * (i_st)), 26, meisho(9) & "(" & meisho(10) & ")")
                pr_print1(g, p_font1, 7 + (j_st * (i_st)), 11, meisho(11))
                pr_print1(g, p_font1, 7 + (j_st * (i_st)), 26, meisho(13))

                ' A τ value is shown only above 0.001. The limit is printed with num_out_31, or
                ' with num_out_32 at one tenth when unit_si is set.
                For l_st = 0 To 1
                    If (resf(i_st, Snmax + l_st) > 0.001) Then
                        num_out_32(kgcm2_to_nmm2(resf(i_st, Snmax + l_st)), meisho(15 + (2 * l_st)))
                        If unit_si = 0 Then
                            num_out_31(qa(i_st), meisho(16 + (2 * l_st)))
                        Else
                            num_out_32(0.1 * qa(i_st), meisho(16 + (2 * l_st)))
                        End If
                        ' The < or > sign compares the raw values, not the converted numbers shown
                        ' beside it.
                        If resf(i_st, Snmax + l_st) < qa(i_st) Then
                            meisho(16 + (2 * l_st)) = " < " & Trim(meisho(16 + (2 * l_st)))
                        Else
                            meisho(16 + (2 * l_st)) = " > " & Trim(meisho(16 + (2 * l_st)))
                        End If
                    End If
                Next
                pr_print2(g, p_font1, 8 + (j_st * (i_st)), 11, meisho(15) & meisho(16), 26, meisho(17) & meisho(18))

                ' This row appears only when dati2(11) is positive. Cells 15–18 are reused, and an
                ' empty τ is forced to "  0.00".
                If dati2(11) > 0 Then
                    For l_st = 0 To 1
                        num_out_32(kgcm2_to_nmm2(resf(i_st, 9 + (2 * l_st))), meisho(15 + (2 * l_st)))
                        If (meisho(15 + (2 * l_st)) = "") Then
                            meisho(15 + (2 * l_st)) = "  0.00"
                        End If
                        If unit_si = 0 Then
                            num_out_32(fa(i_st), meisho(16 + (2 * l_st)))
                        Else
                            num_out_32(0.1 * fa(i_st), meisho(16 + (2 * l_st)))
                        End If
                        If resf(i_st, 9 + (2 * l_st)) < fa(i_st) Then
                            meisho(16 + (2 * l_st)) = " < " & Trim(meisho(16 + (2 * l_st)))
                        Else
                            meisho(16 + (2 * l_st)) = " > " & Trim(meisho(16 + (2 * l_st)))
                        End If
                    Next
                    pr_print2(g, p_font1, 9 + (j_st * (i_st)), 11, meisho(15) & meisho(16), 26, meisho(17) & meisho(18))
                End If
                ' Required bars are printed as count-size, with the size label taken from bar_d_c
                ' through dati2(1) or dati2(2).
                For l_st = 0 To 1
                    If (resi(i_st, l_st) > 0) Then
                        num_out_30(resi(i_st, l_st), meisho(19 + l_st))
                        meisho(19 + l_st) = meisho(19 + l_st) + "-" + bar_d_c(dati2(1 + l_st))  '  11.18
                    End If
                Next
                pr_print2(g, p_font1, 10 + (j_st * (i_st)), 17, meisho(19), 32, meisho(20))
            End If
        Next
        ' The design bars come from dati1 and are printed once, below both columns, with the same
        ' size labels.
        For l_st = 0 To 1
            If (dati1(l_st) > 0) Then
                num_out_30(dati1(l_st), meisho(21 + l_st))
                meisho(21 + l_st) = meisho(21 + l_st) + "-" + bar_d_c(dati2(1 + l_st))  '  11.18
            End If
        Next
        pr_print2(g, p_font1, 22, 17, meisho(21), 32, meisho(22))
        ' The rules are drawn after the text, relative to the shifted origin, and are pr_xw - 36 =
        ' 41 cells wide.
        pr_line(g, 0, line_h, 0, (pr_yw - 1) * line_h, 0, 1) 'LIB_SNG
        For j_st = 0 To 8
            pr_line(g, 0, table1(j_st) * line_h, (pr_xw - tmp_x) * chrx, table1(j_st) * line_h, 0, 1)
        Next

        ' These vertical rules split each value band into columns at cells 11 and 26.
        pr_line(g, 11 * chrx, 3 * line_h, 11 * chrx, 11 * line_h, 0, 1)
        pr_line(g, 26 * chrx, 3 * line_h, 26 * chrx, 11 * line_h, 0, 1)
        pr_line(g, 11 * chrx, 13 * line_h, 11 * chrx, 21 * line_h, 0, 1)
        pr_line(g, 26 * chrx, 13 * line_h, 26 * chrx, 21 * line_h, 0, 1)

        ' With pr_xw and chrx unchanged, a scale of 36·chrx/240 lets the sketch's roughly 240-unit
        ' extent fill the 36 cells freed by the shift.
        cur_x = i_fc       '戻す
        pr_scale_x = CSng(tmp_x * chrx / 240)
        pr_scale_y = pr_scale_x
        base_c_182(g, datf, dati2(4))
        p_font1.Dispose()
        p_font2.Dispose()
        p_font3.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the foundation elevation (baseline at y_base+100) and plan (bottom edge at y_base+230)
    ''' in sketch units. The larger plan width is mapped to 100 units. Dimension chains run below
    ''' and to the right, with labels printed at ten times the scaled values.
    ''' </summary>
    Private Sub base_c_182(ByVal g As Graphics, ByVal datf0() As Single, ByVal pile_t As Integer)
        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim d As Single
        Dim e As Single
        Dim f As Single
        Dim datf() As Single
        Dim hh_l As Single    'LIB_DBL
        Dim hh_m As Single       'LIB_DBL
        Dim edge_l As Single
        Dim edge_m As Single
        Dim tmp_f As Single          '  LIB_DBL 
        Dim tmp_f_c As Single       '  LIB_DBL
        Dim p_font1 As Font
        Dim i_st As Integer
        Dim j_st As Integer
        Dim w_l As Single     'LIB_DBL
        Dim w_m As Single     'LIB_DBL
        Dim tmp_str As String       '  LIB_CHAR[100]; 

        Dim zoom_dw As Single
        Dim zoom_dl As Single
        Dim x_base As Single      '      /* PR_TEST用*/
        Dim y_base As Single      '      /* PR_TEST用*/
        Dim y_under As Single

        Dim zl(5) As Single, zm(4) As Single
        Dim y_blevel As Integer, z_blevel As Integer

        ' The data is copied because an array passed ByVal still shares its elements, and the
        ' scaling below would otherwise alter the caller's datf.
        datf = New Single(21) {}
        p_font1 = New Font(pr_font_name, pr_font_size2)

        For i_st = 0 To 21
            datf(i_st) = datf0(i_st)
        Next
        '   mmに統一16/0/9 /*すべてmm単位にする*/

        datf(0) = CSng(0.1 * datf(0))

        ' Indices 0, 4..13 and 18..19 are scaled by 0.1. Labels multiply by 10 again, so they show
        ' the stored values.
        For i_st = 4 To 13
            datf(i_st) = CSng(0.1 * datf(i_st))
        Next
        For i_st = 18 To 19
            datf(i_st) = CSng(0.1 * datf(i_st))
        Next

        '      /*基礎スケールのラインサイズ設定*/
        hh_l = chrx * pr_font_size2 / pr_font_size1   'LIB_DBL
        hh_m = chry * pr_font_size2 / pr_font_size1   'LIB_DBL
        x_base = 35
        y_base = 10

        ' The widths are edge × 2 plus the span times the number of bays for each pile type. Type
        ' 10, for example, has three datf(4) bays across.
        Select Case (pile_t)
            Case 0
                w_l = CSng(2 * datf(5))   'LIB_DBL
                w_m = CSng(2 * datf(7))   'LIB_DBL
                Exit Select
            Case 1
                w_l = CSng(datf(4) + 2 * datf(5))    ' LIB_DBL
                w_m = CSng(2 * datf(7))    'LIB_DBL
                Exit Select
            Case 2, 4
                w_l = CSng(datf(4) + 2 * datf(5))   'LIB_DBL
                w_m = CSng(datf(6) + 2 * datf(7))   'LIB_DBL
                Exit Select
            Case 3
                w_l = CSng(2 * datf(4) + 2 * datf(5))  'LIB_DBL
                w_m = CSng(2 * datf(7))   'LIB_DBL
                Exit Select
            Case 6
                w_l = CSng(2 * datf(4) + 2 * datf(5))  'LIB_DBL
                w_m = CSng(datf(6) + 2 * datf(7))   'LIB_DBL
                Exit Select
            Case 10
                w_l = CSng(3 * datf(4) + 2 * datf(5))  'LIB_DBL
                w_m = CSng(datf(6) + 2 * datf(7))   'LIB_DBL
                Exit Select
            Case Else
                w_l = CSng(2 * datf(4) + 2 * datf(5))   'LIB_DBL
                w_m = CSng(2 * datf(6) + 2 * datf(7))   'LIB_DBL
                Exit Select
        End Select

        '1999.06.22 新型杭への対応

        If w_l < 0.001 Or w_m < 0.001 Then
            ' Zero widths would divide by zero below, so nothing is drawn. The font is still
            ' disposed.
            p_font1.Dispose()
            Exit Sub
        End If

        '   最大のスケールで作図
        If w_l > w_m Then
            ' y_under is the data length per sketch unit. With w_l = 250 and w_m = 150, y_under =
            ' 2.5, so zoom_dw = 100 and zoom_dl = 60.
            y_under = w_l / 100               'LIB_DBL
        Else
            y_under = w_m / 100               'LIB_DBL
        End If
        '        1999.02.26 中央柱が太い時は1/50に固定
        If (datf(10) / y_under > 50) Then
            ' The datf(10) height is limited to 50 units. With datf(10) = 200 and y_under = 2.5 it
            ' would be 80, so y_under becomes 4 and both widths shrink to match.
            y_under = datf(10) / 50         'LIB_DBL
        End If
        zoom_dw = w_l / y_under                  'LIB_DBL
        zoom_dl = w_m / y_under                  'LIB_DBL

        'コンバート    
        b = datf(10) / y_under                   'LIB_DBL
        ' a and e are the block's x and y widths, and b and c are the heights at the block and at
        ' the outer edge. All are in sketch units.
        c = datf(11) / y_under                   'LIB_DBL
        a = datf(8) / y_under                   'LIB_DBL
        e = datf(9) / y_under                   'LIB_DBL

        tmp_f = datf(4) / y_under                   'LIB_DBL
        tmp_f_c = datf(6) / y_under                 'LIB_DBL
        'LIB_DBL
        edge_l = datf(5) / y_under
        edge_m = datf(7) / y_under

        ' d and f centre the block in x and y before the datf(18) and datf(19) offsets are added.
        d = (zoom_dw - a) / 2

        ' For type 2 the block is centred on the centroid of three piles: two on row zm(1) and one
        ' on zm(2). That puts it a third of the span above the edge row.
        If (pile_t <> 2) Then
            f = (zoom_dl - e) / 2
        Else
            f = edge_m + tmp_f_c / 3 - e / 2
        End If
        '      /* 偏心 */ 
        d = d + (datf(18) / y_under)
        f = f + (datf(19) / y_under)

        '   base表示

        pr_line(g, x_base, y_base + 100, x_base + zoom_dw, y_base + 100, 0, 1)
        ' These lines draw the top slope from the block face to the outer edge at height c, a
        ' 20-unit stub above the block, and a downward arrow labelled N.
        pr_line(g, x_base + d, y_base + 100 - b, x_base, y_base + 100 - c, 0, 1)
        pr_line(g, x_base + d + a, y_base + 100 - b, x_base + zoom_dw, y_base + 100 - c, 0, 1)
        pr_line(g, x_base + d, y_base + 100 - b, x_base + d, y_base + 100 - b - 20, 0, 1)
        pr_line(g, x_base + d + a, y_base + 100 - b, x_base + d + a, y_base + 100 - b - 20, 0, 1)
        pr_line(g, x_base, y_base + 100 - c, x_base, y_base + 100, 0, 1)
        pr_line(g, x_base + zoom_dw, y_base + 100 - c, x_base + zoom_dw, y_base + 100, 0, 1)
        pr_line(g, x_base + d + a / 2, y_base + 70 - b, x_base + d + a / 2, y_base + 90 - b, 0, 1)
        pr_line(g, x_base + d + a / 2, y_base + 90 - b, x_base + d + a / 2 - 4, y_base + 86 - b, 0, 1)
        pr_line(g, x_base + d + a / 2 + 4, y_base + 86 - b, x_base + d + a / 2, y_base + 90 - b, 0, 1)
        pr_print0(g, p_font1, x_base + d + a / 2 + 8, y_base + 62 - b, "N")
        ' ///  under

        pr_box(g, x_base, y_base + 230 - zoom_dl, x_base + zoom_dw, y_base + 230, 1)
        ' The outer plan rectangle is drawn first, then the block at its offset position.
        pr_box(g, x_base + d, y_base + 230 - f - e, x_base + d + a, y_base + 230 - f, 1)

        ' zl holds the x grid: the outer edge, the first pile line at edge_l, interior lines by
        ' type, the last pile line and the far edge. y_blevel is the index of the far edge.
        zl(0) = x_base
        zl(1) = x_base + edge_l

        Select Case (pile_t)
            Case 0
                y_blevel = 2
                Exit Select
            Case 1, 2, 4
                y_blevel = 3
                Exit Select
            Case 10
                y_blevel = 5
                zl(2) = zl(1) + tmp_f
                zl(3) = zl(2) + tmp_f
                Exit Select
            Case Else
                zl(2) = x_base + zoom_dw / 2         'LIB_DBL
                y_blevel = 4
                Exit Select
        End Select

        ' These two assignments come after the Select because they depend on y_blevel, for example
        ' zl(3) and zl(2) when y_blevel is 3.
        zl(y_blevel) = x_base + zoom_dw
        zl(y_blevel - 1) = zl(y_blevel) - edge_l

        ' zm is the same grid in y, measured upward from the plan's bottom edge at y_base+230.
        zm(0) = y_base + 230
        zm(1) = zm(0) - edge_m

        Select Case (pile_t)
            Case 0, 1, 3
                z_blevel = 2
                Exit Select
            Case 2, 4, 6, 10
                z_blevel = 3
                Exit Select
            Case Else
                z_blevel = 4
                zm(2) = zm(0) - zoom_dl / 2          'LIB_DBL
                Exit Select
        End Select

        zm(z_blevel) = zm(0) - zoom_dl
        zm(z_blevel - 1) = zm(z_blevel) + edge_m

        '   Line表示
        tmp_str = float_to_int_to_str(10 * datf(5))
        ' The edge distance is labelled at both ends of the lower chain.
        pr_print0(g, p_font1, (zl(0) + zl(1)) / 2 - (Len(tmp_str) * hh_l / 2), y_base + 246, tmp_str)
        pr_print0(g, p_font1, (zl(y_blevel - 1) + zl(y_blevel)) / 2 - (Len(tmp_str) * hh_l / 2), y_base + 246, tmp_str)    '下表示
        tmp_str = float_to_int_to_str(10 * datf(4))

        ' For type 10, the middle span label goes on the first row and the outer spans on a row
        ' 1.5 × hh_m lower, so neighbouring labels do not overlap.
        If (y_blevel > 2) Then
            For i_st = 1 To (y_blevel - 2)
                If (pile_t <> 10) Or (i_st <> 2) Then
                    pr_print0(g, p_font1, (zl(i_st) + zl(i_st + 1)) / 2 - (Len(tmp_str) * hh_l / 2), y_base + 246 + 1.5 * hh_m, tmp_str)
                Else
                    pr_print0(g, p_font1, (zl(i_st) + zl(i_st + 1)) / 2 - (Len(tmp_str) * hh_l / 2), y_base + 246, tmp_str)
                End If
            Next
        End If

        ' The gaps on each side of the block are labelled only when they are wider than 0.001, so
        ' a block flush with an edge gets no zero label.
        If (w_l - datf(8)) / 2 + datf(18) > 0.001 Then 'LIB_DBL
            tmp_str = float_to_int_to_str(10 * ((w_l - datf(8)) / 2 + datf(18)))
            pr_print0(g, p_font1, x_base + d / 2 - (Len(tmp_str) * hh_l / 2), y_base + 254 + 3 * hh_m, tmp_str)
        End If

        If (w_l - datf(8)) / 2 - datf(18) > 0.001 Then
            tmp_str = float_to_int_to_str(10 * ((w_l - datf(8)) / 2 - datf(18)))
            pr_print0(g, p_font1, x_base + (d + a + zoom_dw) / 2 - (Len(tmp_str) * hh_l / 2), y_base + 254 + 3 * hh_m, tmp_str)
        End If

        tmp_str = float_to_int_to_str(10 * datf(8))
        pr_print0(g, p_font1, x_base + d + a / 2 - (Len(tmp_str) * hh_l / 2), y_base + 254 + 4.5 * hh_m, tmp_str)

        ' A tick is drawn at every grid line, from the outer edge to the far edge.
        For i_st = 0 To y_blevel
            pr_line(g, zl(i_st), y_base + 238, zl(i_st), y_base + 246, 0, 0)
        Next

        pr_line(g, x_base, y_base + 246, x_base + zoom_dw, y_base + 246, 0, 0)                  '横枠
        pr_line(g, x_base, y_base + 246 + 3 * hh_m, x_base, y_base + 254 + 3 * hh_m, 0, 0)      '縦枠(左)
        pr_line(g, x_base + zoom_dw, y_base + 246 + 3 * hh_m, x_base + zoom_dw, y_base + 254 + 3 * hh_m, 0, 0)     '    (右)
        pr_line(g, x_base + d, y_base + 246 + 3 * hh_m, x_base + d, y_base + 254 + 3 * hh_m, 0, 0)      '     (パイル左)
        pr_line(g, x_base + d + a, y_base + 246 + 3 * hh_m, x_base + d + a, y_base + 254 + 3 * hh_m, 0, 0)   '    (パイル右)
        pr_line(g, x_base, y_base + 254 + 3 * hh_m, x_base + zoom_dw, y_base + 254 + 3 * hh_m, 0, 0)        '   横枠

        ' The right-hand chain mirrors the lower one: edge distances at both ends and interior
        ' spans between.
        tmp_str = float_to_int_to_str(10 * datf(7))
        pr_print0(g, p_font1, x_base + zoom_dw + 18, (zm(0) + zm(1)) / 2 - hh_m / 2, tmp_str)
        pr_print0(g, p_font1, x_base + zoom_dw + 18, (zm(z_blevel) + zm(z_blevel - 1)) / 2 - hh_m / 2, tmp_str)

        tmp_str = float_to_int_to_str(10 * datf(6))
        If (z_blevel > 2) Then
            For i_st = 1 To (z_blevel - 2)
                pr_print0(g, p_font1, x_base + zoom_dw + 18, (zm(i_st) + zm(i_st + 1)) / 2 - hh_m / 2, tmp_str)
            Next

        End If
        ' These are the unscaled forms of f and of the gap above the block. They use the same
        ' one-third centroid rule for type 2.
        If pile_t <> 2 Then
            tmp_f = (w_m - datf(9)) / 2 + datf(19)        'LIB_DBL
        Else
            tmp_f = datf(7) + (datf(6) / 3) - (datf(9) / 2) + datf(19)
        End If
        If tmp_f > 0.001 Then       'LIB_DBL
            tmp_str = float_to_int_to_str(10 * tmp_f)
            pr_print0(g, p_font1, x_base + zoom_dw + 58, y_base + 226 - f / 2, tmp_str)
        End If
        If (pile_t <> 2) Then
            tmp_f = (w_m - datf(9)) / 2 - datf(19)        'LIB_DBL
        Else
            tmp_f = datf(7) + (datf(6) * 2 / 3) - (datf(9) / 2) - datf(19)
        End If
        '  end 1999.06.22

        If tmp_f > 0.001 Then      'LIB_DBL
            tmp_str = float_to_int_to_str(10 * tmp_f)
            pr_print0(g, p_font1, x_base + zoom_dw + 58, y_base + 230 - f - e - (zoom_dl - f - e) / 2 - hh_m / 2, tmp_str)
        End If

        tmp_str = float_to_int_to_str(10 * datf(9))
        pr_print0(g, p_font1, x_base + zoom_dw + 58, y_base + 230 - f - e / 2 - hh_m / 2, tmp_str)

        For i_st = 0 To z_blevel
            pr_line(g, x_base + zoom_dw + 8, zm(i_st), x_base + zoom_dw + 16, zm(i_st), 0, 0)
        Next

        pr_line(g, x_base + zoom_dw + 16, y_base + 230, x_base + zoom_dw + 16, y_base + 230 - zoom_dl, 0, 0)
        pr_line(g, x_base + zoom_dw + 56, y_base + 230, x_base + zoom_dw + 56, y_base + 230 - zoom_dl, 0, 0)
        pr_line(g, x_base + zoom_dw + 48, y_base + 230, x_base + zoom_dw + 56, y_base + 230, 0, 0)    '横線
        pr_line(g, x_base + zoom_dw + 48, y_base + 230 - zoom_dl, x_base + zoom_dw + 56, y_base + 230 - zoom_dl, 0, 0)    '横線
        pr_line(g, x_base + zoom_dw + 48, y_base + 230 - f, x_base + zoom_dw + 56, y_base + 230 - f, 0, 0)
        pr_line(g, x_base + zoom_dw + 48, y_base + 230 - f - e, x_base + zoom_dw + 56, y_base + 230 - f - e, 0, 0)

        ' The edge height c gets its own dimension only when the top slopes, that is, when b
        ' exceeds c.
        If b - c > 0.001 Then
            tmp_str = float_to_int_to_str(10 * datf(11))
            pr_print0(g, p_font1, x_base + zoom_dw + 18, y_base + 100 - c / 2 - hh_m / 2, tmp_str)
            pr_line(g, x_base + zoom_dw + 8, y_base + 100, x_base + zoom_dw + 16, y_base + 100, 0, 0)
            pr_line(g, x_base + zoom_dw + 8, y_base + 100 - c, x_base + zoom_dw + 16, y_base + 100 - c, 0, 0)
            pr_line(g, x_base + zoom_dw + 16, y_base + 100, x_base + zoom_dw + 16, y_base + 100 - c, 0, 0)
        End If

        tmp_str = float_to_int_to_str(10 * datf(10))
        pr_print0(g, p_font1, x_base + zoom_dw + 58, y_base + 100 - b / 2 - hh_m / 2, tmp_str)
        pr_line(g, x_base + zoom_dw + 56, y_base + 100, x_base + zoom_dw + 56, y_base + 100 - b, 0, 0)
        pr_line(g, x_base + zoom_dw + 48, y_base + 100, x_base + zoom_dw + 56, y_base + 100, 0, 0)
        pr_line(g, x_base + zoom_dw + 48, y_base + 100 - b, x_base + zoom_dw + 56, y_base + 100 - b, 0, 0)

        ' From here, d is reused as the pile radius in sketch units, datf(0) / y_under / 2.
        d = CSng(datf(0) / y_under / 2)  'LIB_DBL
        For i_st = 1 To (y_blevel - 1)
            pr_line(g, zl(i_st) - d, y_base + 100, zl(i_st) - d, y_base + 120, 0, 0)
            pr_line(g, zl(i_st) + d, y_base + 100, zl(i_st) + d, y_base + 120, 0, 0)
        Next

        For i_st = 1 To (y_blevel - 1)
            pr_line(g, zl(i_st) - d, y_base + 120, zl(i_st) + d, y_base + 120, 1, 0)
        Next

        '   zlにiで1から, m[]にjで0からへの変更0609
        Select Case (pile_t)
            ' Types 2, 5, 7 and 8 place piles at midpoints between grid lines, giving 3, 5, 7 and
            ' 8 circles.
            Case 2
                For i_st = 0 To 1
                    pr_circle(g, zl(i_st + 1), zm(1), d, 1)
                Next

                pr_circle(g, (zl(1) + zl(2)) / 2, zm(2), d, 1)

                Exit Select
            Case 5
                For i_st = 0 To 1
                    For j_st = 0 To 1
                        pr_circle(g, zl((i_st * 2) + 1), zm((j_st * 2) + 1), d, 1)
                    Next
                Next

                pr_circle(g, zl(2), zm(2), d, 1)

                Exit Select
            Case 7
                For i_st = 0 To 2
                    pr_circle(g, zl(i_st + 1), zm(2), d, 1)
                Next

                For i_st = 0 To 1
                    For j_st = 1 To 2
                        pr_circle(g, (zl(j_st) + zl(j_st + 1)) / 2, zm((i_st * 2) + 1), d, 1)
                    Next
                Next

                Exit Select
            Case 8
                For i_st = 1 To 2
                    pr_circle(g, (zl(i_st) + zl(i_st + 1)) / 2, zm(2), d, 1)
                Next

                For i_st = 0 To 1
                    For j_st = 0 To 2
                        pr_circle(g, zl(j_st + 1), zm((i_st * 2) + 1), d, 1)
                    Next
                Next

                Exit Select
            ' Other types fill a regular grid of (y_blevel-1) × (z_blevel-1) circles. Type 9, for
            ' example, gives 3 × 3.
            Case Else
                For i_st = 1 To (y_blevel - 1)
                    For j_st = 1 To (z_blevel - 1)
                        pr_circle(g, zl(i_st), zm(j_st), d, 1)
                    Next
                Next
        End Select
        ' Centre lines run through every pile line, from above the block in elevation down through
        ' the plan.
        For i_st = 1 To (y_blevel - 1)
            pr_line(g, zl(i_st), y_base + 90 - b, zl(i_st), y_base + 235, 2, 0)
        Next

        For j_st = 1 To (z_blevel - 1)
            pr_line(g, x_base - 10, zm(j_st), x_base + zoom_dw + 10, zm(j_st), 2, 0)

        Next

        p_font1.Dispose()
    End Sub
    ''' <summary>
    ''' Reads record n (1-based) from the work file into the caller's arrays. Fields are read in a
    ''' fixed order after the title: 22 and 2×22 Singles, then 27 Shorts (318 bytes). dati2(0) is
    ''' never set. The function returns 1 once all fields are read.
    ''' </summary>
    Private Function base_c_ref(ByRef datf() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef resi(,) As Integer, ByRef ls() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim dat_t As Short
        Dim i_st As Integer
        Dim j_st As Integer

        ' File number 1 is opened for each record and closed again before returning.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' The record offset places the read pointer. Every FileGet below continues sequentially
        ' from there, so adding or reordering reads shifts every later field.
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i_st = 0 To 21
            FileGet(1, datf(i_st))
        Next

        For i_st = 0 To 1
            For j_st = 0 To 21
                FileGet(1, resf(i_st, j_st))
            Next
        Next

        For i_st = 0 To 1
            For j_st = 0 To 1
                FileGet(1, dat_t)
                resi(i_st, j_st) = CInt(dat_t)
            Next
        Next

        FileGet(1, dat_t)
        dati1(0) = dat_t
        FileGet(1, dat_t)
        dati1(1) = dat_t
        FileGet(1, dat_t)
        ls(0) = dat_t
        FileGet(1, dat_t)
        ls(1) = dat_t
        For i_st = 0 To 10
            FileGet(1, dat_t)
            kei_mat(i_st) = dat_t
        Next

        ' Two bar indices are packed into one value: 203 gives dati2(1) = 3 and dati2(2) = 2. If
        ' the remainder exceeds 10, single digits are used instead, so 34 gives 4 and 3.
        FileGet(1, dat_t)
        dati2(1) = dat_t Mod 100
        dati2(2) = dat_t \ 100
        If (dati2(1) > 10) Then
            dati2(1) = dat_t Mod 10
            dati2(2) = dat_t \ 10
        End If

        ' Three digits are unpacked: 123 gives dati2(3) = 3, dati2(5) = 2 and dati2(6) = 1.
        FileGet(1, dat_t)
        dati2(3) = dat_t Mod 10
        dati2(5) = (dat_t Mod 100) \ 10
        dati2(6) = dat_t \ 100

        FileGet(1, dat_t)
        dati2(4) = dat_t
        For i_st = 7 To 10
            FileGet(1, dat_t)
            dati2(i_st) = dat_t
        Next

        ' The ones digit enables the τ fa row and the tens digit selects 0.8fa. For example, 11
        ' sets both.
        FileGet(1, dat_t)
        dati2(11) = dat_t Mod 10
        dati2(Snmax) = dat_t \ 10

        FileClose(1)
        base_c_ref = 1
    End Function
#End Region

#Region "PDF作成"
    '8/8/26 print からの移行 
    Public Sub base_c_pdf()
        ' Starts at page 1, record 1, so the first call prints the caption. Each non-zero return
        ' becomes the next start record, and a new PDF page is added. A return of 0 resets
        ' pr_page_count and ends the loop.
        pr_page_count = 1
        pr_data_count = 1
        Do
            ' No Graphics is passed, so every drawing call receives Nothing for g.
            pr_data_count = base_c_180(Nothing)
            If (pr_data_count = 0) Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop
    End Sub
#End Region

End Class
