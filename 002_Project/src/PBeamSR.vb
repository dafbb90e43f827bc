' Prints check results for beams that combine a steel shape with reinforcing bars and concrete,
' one table per member, onto a graphics page or into a PDF. ext_def sets the bar tables, material
' defaults, record sizes and page size, all held in shared fields. beam_pdf calls beam_180 once
' per page and passes the next record number back in through pr_data_count. beam_180 picks which
' records to print. For each one it calls beam_ref to read the fixed-size binary record from the
' work file, then beam_181 to draw it. beam_181 lays out five positions per member: left end,
' joint, centre, joint and right end.
Imports System.Drawing.Printing
Imports C1.C1Pdf

Public Class PBeamSR
    ''' <summary>
    ''' Stride of datf1 per section: left end uses 0–9, centre 10–19, right end 20–29. Elsewhere the
    ''' value 10 is also used as a plain index into bar_d_c, kei_mat and resf.
    ''' </summary>
    Const Dn1 As Integer = 10 'data_n1 : REAL
    Const Dn1max As Integer = 41
    Const Dn1maxOld As Integer = 29
    ''' <summary>
    ''' Stride of dati1 per section. Each section has six integers: top bars, an optional second top
    ''' value, bottom bars, an optional second bottom value, stirrup count and stirrup pitch.
    ''' </summary>
    Const Sn1 As Integer = 6 'strl_n1 : INTEGER
    Const Sn1max As Integer = 17
    Const Sn2 As Integer = 8 'strl_n2 : INTEGER
    Const Optmax As Integer = 19
    Const Rn As Integer = 28
    Const MAX_POS As Integer = 4 'Pos.数
    Const MAX_RESF As Integer = 64
    ''' <summary>
    ''' Byte length of one record. DATA_BYTE is used by beam_ref to find record n; the old length is
    ''' only copied into datsize_old.
    ''' </summary>
    Const DATA_BYTE_OLD As Integer = 1001
    Const DATA_BYTE As Integer = 1031
    Const MAX_SHAPE As Integer = 4   '鉄骨形状の数
    ''' <summary>
    ''' Index 4 holds 15, the same steel shape number beam_181 uses for any shape code of 4 or more.
    ''' </summary>
    Dim DATA_TO_SNUM As Integer() = New Integer() {0, 1, 2, 3, 15}

    ''' <summary>
    ''' Fills the shared lookup tables and defaults. These must be set before any printing, because
    ''' beam_181 indexes bar_d_c and bar_m_c directly with record values.
    ''' </summary>
    Sub ext_def()

        bar_m_c(0) = "SD295" '主筋の強度
        bar_m_c(1) = "SD345" '主筋の強度
        bar_m_c(2) = "SD390" '主筋の強度
        bar_d_c(0) = "D10" '主筋の太さ
        bar_d_c(1) = "D13" '
        bar_d_c(2) = "D16" '
        bar_d_c(3) = "D19" '
        bar_d_c(4) = "D22" '
        bar_d_c(5) = "D25" '
        bar_d_c(6) = "D29" '
        bar_d_c(7) = "D32" '
        bar_d_c(8) = "D35" '
        bar_d_c(9) = "D38" '主筋の太さ
        ' Index Dn1 (10) is the eleventh diameter. bar_d_c and bar_at must stay index-matched, so
        ' D41 pairs with 13.4 cm2.
        bar_d_c(Dn1) = "D41" '主筋の太さ
        bar_at(0) = 0.71 '主筋の太さ一覧のための面積[cm2]
        bar_at(1) = 1.27 '
        bar_at(2) = 1.99 '
        bar_at(3) = 2.87 '
        bar_at(4) = 3.87 '
        bar_at(5) = 5.07 '
        bar_at(6) = 6.42 '
        bar_at(7) = 7.94 '
        bar_at(8) = 9.57 '
        bar_at(9) = 11.4 '
        bar_at(Dn1) = 13.4 '

        Call stl_def()

        Call set_hp_shape(1)

        con_use = 21.0 'コンクリートの設計基準強度
        con_g = 24.0 'コンクリートの種類による重量
        con_mat = 0

        counter = 0

        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        '1ページの行数の初期値
        pr_xw = 82
        pr_yw = Dn1maxOld '柱、梁は２９行

    End Sub

    ''' <summary>
    ''' Draws one output page and returns the record number to continue from on the next page, or 0
    ''' when every selected record is done. Page number and start record come in through
    ''' pr_page_count and pr_data_count.
    ''' </summary>
    Function beam_180(ByVal g As Graphics) As Integer

        Dim i As Integer
        Dim datf1(Dn1max) As Single '(0) : 断面 Dn1max=41
        Dim datf2(2, 7) As Single '(0,0) : 断面応力
        Dim dati1(Sn1max) As Integer '(0) :  Sn1max=17
        Dim dati2(Sn2) As Integer '(0) :  Sn2=8
        Dim opt(Optmax) As Integer '(0) : Optmax=19
        Dim ud(MAX_POS) As Integer '() : MAX_POS==4
        Dim kei_mat(Dn1) As Integer '() : Dn1 = 10

        Dim resf(MAX_POS, Rn) As Single '() : MAX_POS==4 , Rn =28
        Dim title As String
        Dim over_f, flg, l_m, r_m, t_count As Integer
        Dim l_name, r_name As String

        Dim npos As Integer

        ' l_m is the page number (1 on the first page); r_m is the first record to try on this
        ' page.
        l_m = pr_page_count
        r_m = pr_data_count
        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, l_m)

        over_f = 0
        npos = 0

        ' Before printing, this reads every record once so that each main bar and stirrup
        ' diameter, with its grade from kei_mat, is registered in the bar list.
        If pr_detail3 > 0 Then
            init_bar_list()
            For i = 1 To counter
                If beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, i) > 0 Then

                    set_bar_list(0, opt(12), kei_mat)
                    set_bar_list(0, opt(13), kei_mat)

                End If
            Next
        End If

        'タイトル印刷  すべての部材に対するタイトル
        If l_m = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "P01")
            write_detail(g, 2, "P01")
            write_detail(g, 3, "P01")
            If pr_query_page() Then
                If pr_xn = 1 Or over_f = 1 Then Return 1
                over_f = 1
            End If
        End If

        ' With pr_some_data = 1, only records whose onoff flag is 1 print, so the loop ends at the
        ' highest selected index. For example, flags on at 2 and 5 give t_count = 5.
        If pr_some_data = 0 Then
            t_count = counter
        Else
            t_count = 0
            For i = 1 To counter
                If onoff(i) = 1 Then t_count = i
            Next
        End If

        ' npos counts members already placed in the current column. over_f becomes 1 after the
        ' first column fills. A second fill, or any fill when pr_xn = 1, ends the page.
        For i = r_m To t_count
            flg = 1
            If pr_some_data = 1 Then flg = onoff(i)
            If flg Then
                'データセット
                If beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, i) > 0 Then
                    If l_m = 1 And pr_query_page() Then
                        npos = 0
                        If pr_xn = 1 Or over_f = 1 Then Return i
                        over_f = 1
                    End If

                    beam_181(g, datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat)

                    npos = npos + 1
                    ' The page breaks once pr_yn members have been placed. Example: pr_yn = 3,
                    ' pr_xn = 2, all ten records selected. After record 3, over_f becomes 1; after
                    ' record 6 the function returns 7, so the next page starts there. No break is
                    ' taken after the last record.
                    If i < counter And npos = pr_yn Then
                        npos = 0
                        If pr_xn = 1 Or over_f = 1 Then Return i + 1
                        over_f = 1
                    End If
                    pr_set_info(over_f, npos)
                Else : Return 0
                End If
            End If
        Next

        Return 0

    End Function

    ''' <summary>
    ''' Draws the complete table for one member from the arrays beam_ref filled. In every pr_print
    ''' call the first number is the row and the second is the column, in characters.
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer)

        Dim steel_n As Integer
        Dim stnam As String
        Dim pcl(7), d_ss(6) As Single
        Dim d_ssn(5) As String
        Dim d, i, yy As Integer
        Dim font As Font = New Font(pr_font_name, pr_font_size1)
        Dim hh, ww As Single
        Dim str_t As String
        Dim lsp As Integer
        Dim cv As Single

        pr_scale_x = 1.0
        pr_scale_y = 1.0

        ''タイトル印刷  部材毎
        pr_title_print(g, title, 0)

        '枠線の描画
        Call pr_box(g, 0.0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' The five positions sit at columns 16 + 13·d: 16, 29, 42, 55 and 68.
        lsp = 13
        'タイトル記入
        cv = 4.0 : pr_print1(g, font, 1, 2, "断面")
        pr_print1(g, font, 2, 2, "主筋")
        pr_print1(g, font, 3, 2, "ST.")
        pr_print1(g, font, 4, 2, "鉄骨部材")

        pr_print1(g, font, 7, 0.0, "長期 ML  (検定)")
        pr_print1(g, font, 8, cv, "sMo, rMo")
        pr_print1(g, font, 9, 0.0, "長期 QL")
        pr_print1(g, font, 10, cv, "sQa, rQa")
        pr_print1(g, font, 11, cv, "sQd  (検定)")
        pr_print1(g, font, 12, cv, "rQd  (検定)")
        pr_print1(g, font, 13, 0.0, "短期 ME")
        pr_print1(g, font, 14, cv, "sMo")
        pr_print1(g, font, 15, cv, "rMo上, 下")
        pr_print1(g, font, 16, cv, " MS上(検定)")
        pr_print1(g, font, 17, cv, " MS下(検定)")
        pr_print1(g, font, 18, 0.0, "短期 QS,  QE")
        pr_print1(g, font, 19, cv, "sQa, rQa")
        pr_print1(g, font, 20, cv, "sQd  (検定)")
        pr_print1(g, font, 21, cv, "rQd  (検定)")
        pr_print1(g, font, 22, cv, "sMd/M")

        ' ww is the current row. pp advances it and returns the new value, so the header rows
        ' become rows 1 to 6 and the result rows start at row 7, matching the labels above.
        ww = 0.0
        For d = 0 To 2
            '断面
            If ud(d * 2) <> -1 And datf1(d * Dn1) > 0.1 And datf1(d * Dn1 + 1) > 0.1 Then
                d_ssn(d) = Format(datf1(d * Dn1), "#####0") + " x " + Format(datf1(d * Dn1 + 1), "#####0")
            Else
                d_ssn(d) = ""
            End If
        Next d
        pr_print3(g, font, pp(ww), 18, d_ssn(0), 39, d_ssn(1), 60, d_ssn(2))

        '鉄筋･鉄骨
        For d = 0 To 2
            '断面
            If ud(d * 2) <> -1 Then
                '上端
                d_ssn(d) = CStr(dati1(d * Sn1))
                ' A second top or bottom value is appended after "/" only when it is positive. For
                ' example, 4 and 2 give "4/2(上)".
                If dati1(d * Sn1 + 1) > 0 Then d_ssn(d) = d_ssn(d) + "/" + CStr(dati1(d * Sn1 + 1))
                d_ssn(d) = d_ssn(d) + "(上)"
                d_ssn(d) = d_ssn(d) + CStr(dati1(d * Sn1 + 2))
                If dati1(d * Sn1 + 3) > 0 Then d_ssn(d) = d_ssn(d) + "/" + CStr(dati1(d * Sn1 + 3))
                d_ssn(d) = d_ssn(d) + "(下)-" + bar_d_c(opt(12))
            Else
                d_ssn(d) = ""
            End If
        Next d
        pr_print3(g, font, pp(ww), 18, d_ssn(0), 39, d_ssn(1), 60, d_ssn(2))

        '鉄筋･鉄骨
        For d = 0 To 2
            '断面
            If ud(d * 2) <> -1 Then
                d_ssn(d) = CStr(dati1(d * Sn1 + 4))

                d_ssn(d) = d_ssn(d) + "-" + bar_d_c(opt(13))

                d_ssn(d) = d_ssn(d) + "@" + CStr(dati1(d * Sn1 + 5))
            Else
                d_ssn(d) = ""
            End If
        Next d
        pr_print3(g, font, pp(ww), 18, d_ssn(0), 39, d_ssn(1), 60, d_ssn(2))


        For d = 0 To 2
            '断面
            If ud(d * 2) <> -1 Then

                ' Shape codes 0–3 are passed on unchanged; any larger code becomes shape 15.
                If dati2(d) < 4 Then
                    steel_n = dati2(d)
                Else
                    steel_n = 15
                End If

                ' Except for shape code 3, stl_shp fills pcl from the section's entry at dati2(3 +
                ' d). Its first four values overwrite datf2(d, 4..7) before all eight are handed
                ' to prn_stl.
                If dati2(d) <> 3 Then
                    Call stl_shp(dati2(3 + d), pcl, d_ss)
                    For i = 0 To 3
                        datf2(d, 4 + i) = pcl(i)
                    Next
                End If
                For i = 0 To 7
                    pcl(i) = datf2(d, i)
                Next

                Call prn_stl(steel_n, pcl, -1, stnam)
                d_ssn(d) = Trim(stnam)
            Else
                d_ssn(d) = ""
            End If
        Next d
        ' Right-aligns the right-end steel name. With pr_xw = 82, a 20-character name starts at
        ' column 60.
        yy = pr_xw - (Len(d_ssn(2)) + 2)
        pr_print2(g, font, pp(ww), 18, d_ssn(0), yy, d_ssn(2))

        '継手長さ
        For d = 0 To 1
            ' ud(1) and ud(3) control the two joint lengths. They read datf1(9) and datf1(29).
            If ud(d * 2 + 1) <> -1 Then
                d_ssn(4 + d) = "(継手長：" + Format(datf1(2 * d * Dn1 + 9), "###0.00") + ")"
            Else
                d_ssn(4 + d) = ""
            End If
        Next d
        yy = pr_xw - (Len(d_ssn(5)) + 5)
        ' d_ssn(1) still holds the centre steel name from the loop above, so it prints at column
        ' 39 between the two joint lengths.
        pr_print3(g, font, pp(ww), 17, d_ssn(4), 39, d_ssn(1), yy, d_ssn(5))

        '断面番号
        For d = 0 To 4
            ' Positions 0 and 4 use the entered names, falling back to 左 and 右 when blank, and "端"
            ' is added to both. Position 2 is the centre; 1 and 3 are joints.
            If ud(d) <> -1 Then
                If d = 0 Then    '名称入力
                    d_ssn(d) = Trim(l_name)
                    If d_ssn(d) = "" Then d_ssn(d) = "左"
                    d_ssn(d) = d_ssn(d) + "端"
                ElseIf d = 4 Then
                    d_ssn(d) = Trim(r_name)
                    If d_ssn(d) = "" Then d_ssn(d) = "右"
                    d_ssn(d) = d_ssn(d) + "端"
                ElseIf d = 2 Then
                    d_ssn(d) = "中央"
                Else
                    d_ssn(d) = "継手"
                End If
            Else
                d_ssn(d) = ""
            End If
        Next d
        pr_print5(g, font, pp(ww), 20, d_ssn(0), 33, d_ssn(1), 46, d_ssn(2), 59, d_ssn(3), 72, d_ssn(4))

        hh = 16

        '梁
        'Ｚ軸方向ｵﾝﾘｰ  ML
        ww = ww + 1
        For d = 0 To 4
            If ud(d) <> -1 Then
                d_ssn(d) = Beam_182(resf(d, 0)) + Beam_183(resf(d, 13))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))

            End If
        Next

        'QL
        ww = ww + 1
        For d = 0 To 4
            If ud(d) <> -1 Then
                d_ssn(d) = Beam_182(resf(d, 7)) + ","
                ' The second value depends on the sign of resf(d, 0): column 9 when it is
                ' positive, otherwise column 10.
                If resf(d, 0) > 0.0 Then
                    d_ssn(d) = d_ssn(d) + Beam_184(resf(d, 9))
                Else
                    d_ssn(d) = d_ssn(d) + Beam_184(resf(d, Dn1))
                End If
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next

        'L
        ww = ww + 1
        ' Two values only, for the left block at column 16 and the right block at column 68.
        pr_print1(g, font, ww, hh, Beam_182(datf1(5)))
        pr_print1(g, font, ww, hh + 4 * lsp, Beam_182(datf1(25)))

        'sMo,rMo
        ww = ww + 1
        For d = 0 To 4
            ' The centre is skipped. Both divisors must exceed 0.001, so a zero or tiny value
            ' leaves the cell blank instead of dividing by it.
            If Not (ud(d) = -1) And d <> 2 And resf(d, 16) > 0.001 And resf(d, Sn1max) > 0.001 Then
                d_ssn(d) = Beam_182(resf(d, 3) / resf(d, 16)) + "," + Beam_184(resf(d, 4) / resf(d, Sn1max))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next d

        'sMo
        ww = ww + 1
        For d = 0 To 4
            If Not (ud(d) = -1) And d <> 2 Then
                d_ssn(d) = Beam_182(resf(d, 3)) + Beam_183(resf(d, 16))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next d

        ww = ww + 1
        For d = 0 To 4
            If Not (ud(d) = -1) And d <> 2 Then
                d_ssn(d) = Beam_182(resf(d, 4)) + Beam_183(resf(d, Sn1max))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next d

        'Q
        ww = ww + 1
        For d = 0 To 2
            If ud(d * 2) <> -1 Then
                d_ssn(d) = Beam_182(datf1(4 + d * Dn1))
                ' Only sections exist here, so the step is 2·lsp, which puts them under positions
                ' 0, 2 and 4.
                pr_print1(g, font, ww, hh + lsp * 2 * d, d_ssn(d))
            End If
        Next

        ww = ww + 1
        For d = 0 To 4
            If ud(d) <> -1 Then
                pr_print1(g, font, ww, hh + lsp * d, Beam_182(resf(d, 8)))
            End If
        Next

        ww = ww + 1
        For d = 0 To 4
            If ud(d) <> -1 Then
                d_ssn(d) = Beam_182(resf(d, 11)) + "," + Beam_184(resf(d, 12))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next

        ww = ww + 1
        For d = 0 To 4
            ' Rows 16 and 17 both print only when resf(d, 1) exceeds 0.001, even though row 17
            ' shows columns 2 and 15.
            If Not (ud(d) = -1) And resf(d, 1) > 0.001 Then
                d_ssn(d) = Beam_182(resf(d, 1)) + Beam_183(resf(d, 14))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next

        ww = ww + 1
        For d = 0 To 4
            If Not (ud(d) = -1) And resf(d, 1) > 0.001 Then
                d_ssn(d) = Beam_182(resf(d, 2)) + Beam_183(resf(d, 15))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next

        'MS
        ww = ww + 1
        For d = 0 To 4
            If Not ud(d) = -1 Then
                d_ssn(d) = Beam_182(resf(d, 5) + resf(d, 6))
                ' Only the left end appends datf1(6) to the summed value.
                If d = 0 Then d_ssn(d) = d_ssn(d) + "," + Beam_184(datf1(6))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next

        ww = ww + 1
        For d = 0 To 4
            ' Same divide guard as row 10, on columns 18 and 19.
            If Not (ud(d) = -1) And resf(d, 18) > 0.001 And resf(d, Optmax) > 0.001 Then
                d_ssn(d) = Beam_182(resf(d, 5) / resf(d, 18)) + "," + Beam_184(resf(d, 6) / resf(d, Optmax))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next d

        ww = ww + 1
        For d = 0 To 4
            If Not ud(d) = -1 Then
                d_ssn(d) = Beam_182(resf(d, 5)) + Beam_183(resf(d, 18))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next

        ww = ww + 1
        For d = 0 To 4
            If Not ud(d) = -1 Then
                d_ssn(d) = Beam_182(resf(d, 6)) + Beam_183(resf(d, Optmax))
                pr_print1(g, font, ww, hh + lsp * d, d_ssn(d))
            End If
        Next

        'sMd/M
        ww = ww + 1
        For d = 0 To 4
            If Not (ud(d) = -1) Then
                Call num_out_32(resf(d, 23), str_t)
                pr_print1(g, font, ww, hh + lsp * d, str_t)
            End If
        Next


        '短期せん断力の計算方法
        d_ssn(0) = "短期設計せん断力rQdの計算式： "


        ' opt(11) picks the formula text: 0 and 1 have their own forms, and any other value shows
        ' the QE factor from datf1(32).
        If opt(11) = 0 Then
            d_ssn(0) = d_ssn(0) + "(rMd/M)･Qd"
        ElseIf opt(11) = 1 Then
            'Q = 2M/l +QL
            d_ssn(0) = d_ssn(0) + "(rMd/M)･QL+ΣrMy/L'"

            ' L' is datf1(7) minus both end values datf1(8) and datf1(28). For example, 6.00 −
            ' 0.40 − 0.40 prints as 5.20.
            d_ssn(0) = d_ssn(0) + " (L' = " + Format(datf1(7) - datf1(8) - datf1(28), "##0.00") + ")"
        Else
            d_ssn(0) = d_ssn(0) + "(rMd/M)･(QL+" + Format(datf1(32), "0.00") + "QE)"
        End If
        pr_print1(g, font, pp(ww), 2, d_ssn(0))


        'ウェブの曲げ耐力: xxx(端部、継手部)

        d_ssn(2) = "ウェブの曲げ耐力: "
        If opt(6) = 1 Then
            d_ssn(3) = "考慮"
        Else
            d_ssn(3) = "無視"
        End If
        Call num_out_22(datf1(34), str_t)
        d_ssn(0) = ",  ウェブの有効率: " + str_t + "(端部)"
        Call num_out_22(datf1(35), str_t)
        d_ssn(0) = d_ssn(0) + str_t + "(継手部) "
        pr_print1(g, font, pp(ww), 2, d_ssn(2) + d_ssn(3) + d_ssn(0))


        '継手部の断面欠損:"
        'の有 無

        d_ssn(1) = "継手部の断面欠損: "
        If opt(7) = 1 Then
            d_ssn(2) = "あり(" + blt_c(opt(3)) + ")"
        Else
            d_ssn(2) = "なし"
        End If
        pr_print1(g, font, pp(ww), 2, d_ssn(1) + d_ssn(2))

        '使用材料
        pr_print1(g, font, pp(ww), 2, "使用材料")

        '鉄骨の材料
        'コンクリート
        '鉄筋の材料


        d_ssn(0) = "鉄骨: " + stl_c(opt(4)) + "(端部)" + "・" + stl_c(opt(5)) + "(中央)"

        If opt(2) = 0 Then
            d_ssn(1) = "Fc"
        Else
            d_ssn(1) = "Lc"
        End If

        d_ssn(1) = "コンクリート: " + d_ssn(1) + Format(datf1(30), "#####")

        ' kei_mat maps a diameter index to a grade index. For example, kei_mat(3) = 1 makes a D19
        ' bar print as SD345.
        d_ssn(2) = "鉄筋: " + bar_m_c(kei_mat(opt(12))) + "(主筋)・" + bar_m_c(kei_mat(opt(13))) + "(ST.)"

        ' Steel material shares the "使用材料" row, starting at column 12; the concrete and rebar line
        ' goes on the next row.
        pr_print1(g, font, ww, 12, d_ssn(0))
        pr_print1(g, font, pp(ww), 12, d_ssn(1) + ", " + d_ssn(2))


        '横罫線 梁系
        Call pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1)  '梁断面


        Call pr_line(g, 0, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)  ' Ｚ軸方向ｵﾝﾘｰ
        Call pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)  ' Z軸方向荷重
        Call pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)  ' Ｚ軸、曲げモーメント
        Call pr_line(g, 0, 18 * line_h, pr_xw * chrx, 18 * line_h, 0, 1)  ' Ｚ軸、シア
        Call pr_line(g, 0, 23 * line_h, pr_xw * chrx, 23 * line_h, 0, 1)  ' 設計用せん断力

        '縦罫線 梁系
        Call pr_line(g, 16 * chrx, 6 * line_h, pr_xw * chrx, 6 * line_h, 0, 1)
        ' The label column ends at character 16. Only the result rows, from 6 down to 23, are
        ' split into the five position columns.
        Call pr_line(g, 16 * chrx, line_h, 16 * chrx, 23 * line_h, 0, 1)  '左

        For d = 0 To 3
            ' lsp equals 13, so both ends of each line land on characters 30, 43, 56 and 69,
            ' between the position columns.
            Call pr_line(g, (30 + lsp * d) * chrx, 6 * line_h, (30 + 13 * d) * chrx, 23 * line_h, 0, 1)
        Next

        font.Dispose()

    End Sub

    ''' <summary>
    ''' Formats with num_out_60. An empty result becomes a right-aligned 0, so blank cells never
    ''' print as nothing.
    ''' </summary>
    Private Function beam_182(ByVal s As Single) As String
        '数値の編集(0)
        Dim k As String

        Call num_out_60(s, k)
        If k = "" Then k = "     0"
        beam_182 = k

    End Function

    ''' <summary>
    ''' Wraps the num_out_22 text in parentheses, for check ratios.
    ''' </summary>
    Private Function beam_183(ByVal s As Single) As String
        '数値の編集(-)
        Dim k As String

        Call num_out_22(s, k)
        beam_183 = "(" + k + ")"

    End Function

    ''' <summary>
    ''' Values above −10000 and below 100000 use num_out_50; anything outside that range uses
    ''' num_out_60.
    ''' </summary>
    Private Function beam_184(ByVal s As Single) As String
        '数値の編集(0)
        Dim k As String

        If -10000.0 < s And s < 100000.0 Then
            Call num_out_50(s, k)
        Else
            Call num_out_60(s, k)
        End If
        If k = "" Then k = "    0"
        beam_184 = k

    End Function

    ''' <summary>
    ''' Pre-increments the ByRef row counter and returns it, so pr_print(pp(ww), …) advances a row
    ''' and writes on it in one step.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function

    ''' <summary>
    ''' Reads record n from the work file into the caller's arrays. The read order must match the
    ''' record layout exactly, or every later field is misaligned. It returns 1 after the file is
    ''' closed.
    ''' </summary>
    Private Function beam_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef l_name As String, ByRef r_name As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim ii As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' Positions at byte (n − 1)·datsize + 1. With datsize 1031, record 3 starts at byte 2063.
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        ' Fields 41 down to 30 come first in the record, in descending order, before fields 0–29.
        For i = Dn1max To 30 Step -1
            FileGet(1, datf1(i))
        Next

        For i = 0 To Dn1maxOld
            FileGet(1, datf1(i))
        Next

        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next

        ' Five positions of 29 values each (columns 0–28). This fills resf exactly as it is
        ' dimensioned in beam_180.
        For i = 0 To 4
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next
        Next

        ' Integer fields are stored as 2-byte Short values and widened to Integer.
        For i = 0 To Sn1max
            FileGet(1, ii)
            dati1(i) = CInt(ii)
        Next

        For i = 0 To Sn2
            FileGet(1, ii)
            dati2(i) = CInt(ii)
        Next

        For i = 0 To Optmax
            FileGet(1, ii)
            opt(i) = CInt(ii)
        Next

        For i = 0 To MAX_POS
            FileGet(1, ii)
            ud(i) = CInt(ii)
        Next

        For i = 0 To Dn1
            FileGet(1, ii)
            kei_mat(i) = CInt(ii)
        Next

        ' The two end names follow the integer fields, read through name_fil on the same open
        ' file.
        Call name_fil(l_name, 1, 5)
        Call name_fil(r_name, 1, 5)
        FileClose(1)

        Return 1

    End Function

    ''' <summary>
    ''' Builds the PDF with no Graphics object. It loops until beam_180 returns 0, and starts a new
    ''' PDF page only when more records remain.
    ''' </summary>
    Sub beam_pdf()
        pr_page_count = 1
        pr_data_count = 1
        While True
            pr_data_count = beam_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            Else
                pr_page_count = pr_page_count + 1
            End If
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        End While
    End Sub

End Class
