' ****************************************************
'            壁を三角形分布荷重として計算する場合
' ****************************************************
Imports System.Math
Imports C1.C1Pdf
Imports C1.C1Zip
''' <summary>
''' Produces the printed calculation report for a cantilever retaining wall. set_pr_index builds a
''' list of pages from the records in the work file, and yoh_pdf calls yoh_180 once per page.
''' yoh_180 reads each record with yoh_ref and prints either a summary page or a member-stress
''' detail page. A summary page comes from yoh_181 and ends with a section drawing from yoh_182_a or
''' yoh_182_b; a detail page comes from yoh_184, fed by yoh_detail. Layout state, fonts and drawing
''' helpers live in the shared RC6Mod module, so page position and counters carry across calls.
''' </summary>
Public Class PYoh

    ''' <summary>
    ''' Upper bound of the input array datf, so a record carries 31 input values (indices 0 to 30).
    ''' </summary>
    Const Dn As Integer = 30
    ''' <summary>
    ''' Last datf index read in the first block of a record; datf(28) to datf(30) are stored later
    ''' in the record, after the first result vector.
    ''' </summary>
    Const DnOld As Integer = 27
    ''' <summary>
    ''' Upper bound of the result vectors res1 and res3, giving 38 values each (indices 0 to 37).
    ''' </summary>
    Const Rn As Integer = 37
    Const MAX_RESF As Integer = 30
    Const KeiErr As Integer = 9
    ''' <summary>
    ''' Serves two roles. It is the upper bound of bar_pla: twelve entries, made of four placement
    ''' flags, four bar-size indices and four pitch indices. In the drawings it is also the datf
    ''' index of the base-slab thickness at the slab's outer ends.
    ''' </summary>
    Const PitchErr As Integer = 11
    Const DATA_BYTE_OLD As Integer = 711
    ''' <summary>
    ''' Record stride: yoh_ref finds record n at (n - 1) * datsize + 1 in the work file, and ext_def
    ''' copies this value into RC6Mod.datsize.
    ''' </summary>
    Const DATA_BYTE As Integer = 741
    ''' <summary>
    ''' Upper bound of the three detail arrays filled by yoh_detail and printed by yoh_184.
    ''' </summary>
    Const NUM_DETAIL As Integer = 19
    '--------------------------------------------------------------------------------------
    '	初期値設定
    '--------------------------------------------------------------------------------------
    Public Sub ext_def()
        Dim xx(10) As Single
        '
        RC6Mod.bar_m_c(0) = "SD295"
        RC6Mod.bar_m_c(1) = "SD345"
        RC6Mod.bar_m_c(2) = "SD390"
        '
        RC6Mod.bar_d_c(0) = "D10"
        RC6Mod.bar_d_c(1) = "D13"
        RC6Mod.bar_d_c(2) = "D16"
        RC6Mod.bar_d_c(3) = "D19"
        RC6Mod.bar_d_c(4) = "D22"
        RC6Mod.bar_d_c(5) = "D25"
        RC6Mod.bar_d_c(6) = "D29"
        RC6Mod.bar_d_c(7) = "D32"
        RC6Mod.bar_d_c(8) = "D35"
        RC6Mod.bar_d_c(9) = "D38"
        RC6Mod.bar_d_c(10) = "D41"

        ' bar_at is index-parallel to bar_d_c: bar_at(k) is the area value for bar_d_c(k), so
        ' index 1 pairs "D13" with 1.27.
        RC6Mod.bar_at(0) = 0.71
        RC6Mod.bar_at(1) = 1.27
        RC6Mod.bar_at(2) = 1.99
        RC6Mod.bar_at(3) = 2.87
        RC6Mod.bar_at(4) = 3.87
        RC6Mod.bar_at(5) = 5.07
        RC6Mod.bar_at(6) = 6.42
        RC6Mod.bar_at(7) = 7.94
        RC6Mod.bar_at(8) = 9.57
        RC6Mod.bar_at(9) = 11.4
        RC6Mod.bar_at(10) = 13.4

        ' Each size label is padded to six characters so that, joined with a four-character pitch
        ' label, it fills a fixed-width field. yoh_181 builds kei(bar_pla(4 + i)) + at_n(bar_pla(8
        ' + i)), so indices 2 and 4 give "   D13@150".
        RC6Mod.kei(0) = "   D10"
        RC6Mod.kei(1) = "D10D13"
        RC6Mod.kei(2) = "   D13"
        RC6Mod.kei(3) = "D13D16"
        RC6Mod.kei(4) = "   D16"
        RC6Mod.kei(5) = "D16D19"
        RC6Mod.kei(6) = "   D19"
        RC6Mod.kei(7) = "   D22"
        RC6Mod.kei(8) = "   D25"

        RC6Mod.at_n(0) = "@50 "
        RC6Mod.at_n(1) = "@75 "
        RC6Mod.at_n(2) = "@100"
        RC6Mod.at_n(3) = "@125"
        RC6Mod.at_n(4) = "@150"
        RC6Mod.at_n(5) = "@175"
        RC6Mod.at_n(6) = "@200"
        RC6Mod.at_n(7) = "@225"
        RC6Mod.at_n(8) = "@250"
        RC6Mod.at_n(9) = "@275"
        RC6Mod.at_n(10) = "@300"

        ' con_use and con_g are starting values only; yoh_181 overwrites both from each record
        ' before its shear check.
        RC6Mod.con_use = 21.0
        RC6Mod.con_g = 24.0
        RC6Mod.con_mat = 0

        ' counter bounds the records that set_pr_index and yoh_180 visit (1 to counter).
        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0
        RC6Mod.datsize = DATA_BYTE
        RC6Mod.datsize_old = DATA_BYTE_OLD
        '
        RC6Mod.cur_name = ""
        RC6Mod.cur_path = ""

        RC6Mod.pr_xw = 80
        RC6Mod.pr_yw = 48

    End Sub
    '--------------------------------------------------------------------------------------
    '	印刷
    '	戻り値	0:終り	1:桁位置を変えて次ページにも続く  n:次ページに残りが有る	
    '--------------------------------------------------------------------------------------
    Public Function yoh_180(ByVal g As Graphics) As Integer
        Dim no_kui, no_gen, i_ref, n_case As Integer
        Dim num_title As Integer
        Dim kui_ok As Integer
        Dim n_line As Integer
        Dim at_size(Dn) As Single
        Dim num_range() As Integer
        Dim tmp_dep As Integer
        Dim yoh_int As Integer
        Dim load_cpy() As Integer
        Dim kei_num() As Integer
        '
        Dim yoh_res(Rn) As Single, yoh_res_c(5, 3) As Single
        Dim yoh_cpy(Rn) As Single, yoh_cpy_c(5, 3) As Single
        Dim title As String
        ' set data
        load_cpy = New Integer(18) {}
        num_range = New Integer(PitchErr) {}
        kei_num = New Integer(10) {}
        ' get point of start
        num_title = RC6Mod.pr_page_count
        no_kui = RC6Mod.pr_data_count
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y
        RC6Mod.pr_page(g, num_title)
        ' if detail print then create bar list for detail list
        kui_ok = 0
        n_line = 0
        ' With detail print on, the bar list is rebuilt from every record on every call, because
        ' yoh_180 runs once per page. Only records whose option 14 is 0 contribute; that is the
        ' layout that has a reinforcement table.
        If RC6Mod.pr_detail3 > 0 Then
            RC6Mod.init_bar_list()
            For i_ref = 1 To RC6Mod.counter
                yoh_int = yoh_ref(at_size, num_range, load_cpy, yoh_res, yoh_res_c, yoh_cpy, yoh_cpy_c, title, kei_num, i_ref)
                If yoh_int > 0 Then
                    If load_cpy(14) = 0 Then
                        yoh_bar_list(num_range, kei_num)
                    End If
                End If
            Next i_ref
        End If
        ' The caption and the three detail references appear only on the first page. If detail 1
        ' or 2 is requested and a page has one column, 1 is returned so the list starts on the
        ' next page; otherwise the caption fills the first column.
        If num_title = 1 Then
            ' print detail reference for title
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "R14")
            RC6Mod.write_detail(g, 2, "R14")
            RC6Mod.write_detail(g, 3, "R14")
            If RC6Mod.pr_detail1 = 1 Or RC6Mod.pr_detail2 = 1 Then
                If RC6Mod.pr_xn = 1 Or kui_ok = 1 Then
                    Return 1
                Else
                    kui_ok = 1
                End If
            End If
        End If
        ' decide print last range
        If RC6Mod.pr_some_data = 0 Then
            no_gen = RC6Mod.pr_index_count
        Else
            no_gen = 0
            For i_ref = 1 To RC6Mod.pr_index_count
                If RC6Mod.onoff(RC6Mod.pr_index(i_ref, 0)) = 1 Then
                    no_gen = i_ref
                End If
            Next i_ref
        End If
        ' print report
        tmp_dep = 0
        For n_case = no_kui To no_gen
            ' check if data is viewd or not
            yoh_int = 1
            ' With pr_some_data set, entries whose record has onoff 0 are skipped without using a
            ' line.
            If RC6Mod.pr_some_data = 1 Then
                yoh_int = RC6Mod.onoff(RC6Mod.pr_index(n_case, 0))
            End If
            ' if data is viewd then print report
            If yoh_int <> 0 Then
                If tmp_dep <> RC6Mod.pr_index(n_case, 0) Then
                    If yoh_ref(at_size, num_range, load_cpy, yoh_res, yoh_res_c, yoh_cpy, yoh_cpy_c, title, kei_num, RC6Mod.pr_index(n_case, 0)) = 0 Then
                        Return 0
                    End If
                    tmp_dep = RC6Mod.pr_index(n_case, 0)
                End If
                ' Column 2 of pr_index selects the page kind (0 summary, 1 detail), and column 1
                ' selects the load case (0 ordinary, 1 seismic), as set by set_pr_index.
                If RC6Mod.pr_index(n_case, 2) = 0 Then
                    yoh_181(g, at_size, num_range, load_cpy, yoh_res, yoh_res_c, yoh_cpy, yoh_cpy_c, title, kei_num, RC6Mod.pr_index(n_case, 1))
                Else
                    ' The detail page receives the input array plus both result vectors, the
                    ' ordinary yoh_res and the seismic yoh_cpy, and picks one by load case.
                    yoh_184(g, at_size, load_cpy, yoh_res, yoh_cpy, RC6Mod.pr_index(n_case, 1))
                End If
                n_line = n_line + 1
                ' Example with pr_yn = 1 and pr_xn = 2: the first entry fills the first column and
                ' sets kui_ok. The second fills the second column, and the function returns the
                ' following entry's index. No break is taken at no_gen itself, so the last page
                ' returns 0.
                If n_case < no_gen And n_line = RC6Mod.pr_yn Then
                    n_line = 0
                    If RC6Mod.pr_xn = 1 Or kui_ok = 1 Then
                        Return n_case + 1
                    Else
                        kui_ok = 1
                    End If
                End If
                ' pr_set_info gets the column flag and line count after each entry, including just
                ' after the count was reset for a new column.
                RC6Mod.pr_set_info(kui_ok, n_line)
            End If
        Next n_case
        Return 0
    End Function
    ''' <summary>
    ''' Prints the summary page for one record and load case in three parts. A right-hand block
    ''' shows inputs, stability results and, when option 14 is 0, the member check table. A
    ''' left-hand breakdown of the stability calculation follows, then the section drawing. Rows are
    ''' placed through pp(p_v), which moves p_v down one row and returns it; calls that pass p_v
    ''' directly print on the current row.
    ''' </summary>
    Private Sub yoh_181(ByVal g As Graphics, ByVal datf() As Single, ByVal bar_pla() As Integer, _
        ByVal opt() As Integer, ByVal res1() As Single, ByVal res2(,) As Single, _
        ByVal res3() As Single, ByVal res4(,) As Single, ByVal title As String, _
        ByVal kei_mat() As Integer, ByVal load_flg As Integer)

        Dim wk_str As String
        Dim rc_font1, rc_font2 As System.Drawing.Font, rc_font3 As System.Drawing.Font
        Dim str(7) As String
        Dim i_ref As Integer
        ' set font type
        rc_font1 = New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size1, Single))
        ' A font at 70 percent of body size, used only for the raised exponent "2" near the end.
        rc_font2 = New System.Drawing.Font(RC6Mod.pr_font_name, CType(0.7 * RC6Mod.pr_font_size1, Single))
        rc_font3 = New System.Drawing.Font("ＭＳ ゴシック", CType(RC6Mod.pr_font_size1, Single))
        ' set scale control
        RC6Mod.pr_scale_x = 1.0
        RC6Mod.pr_scale_y = 1.0
        '
        RC6Mod.pr_title_print(g, title, 0)
        '
        If load_flg = 0 Then
            str(0) = "● 常時に関する計算"
        Else
            str(0) = "● 地震時に関する計算"
            ' Copies the seismic results over res1 and res2 so the rest of the method reads a
            ' single set. Arrays are references even when passed ByVal, so this overwrites the
            ' caller's ordinary arrays until yoh_180 reloads the record. set_pr_index lists a
            ' record's ordinary entries before its seismic ones.
            For i_ref = 0 To Rn
                res1(i_ref) = res3(i_ref)
            Next i_ref
            For i_ref = 0 To 5
                For j_ref As Integer = 0 To 3
                    res2(i_ref, j_ref) = res4(i_ref, j_ref)
                Next j_ref
            Next i_ref
        End If
        ' print 1 character
        RC6Mod.pr_print1(g, rc_font3, 2.0, 2.0, str(0))
        ' set position
        Dim old_cur_x As Single
        Dim p_val As Single
        Dim u_kn, u_m, u_knm, u_kn2 As String
        ' The right-hand block starts 40 character widths right of the page origin. cur_x is
        ' restored before the breakdown, and the same 40 widths size the drawing scale.
        Dim p_h As Single = 40.0
        old_cur_x = RC6Mod.cur_x
        RC6Mod.cur_x = RC6Mod.cur_x + p_h * RC6Mod.chrx
        Dim p_v As Single = 15.0
        ' The block starts at row 5 instead of 2 in the layout without a member table; pp advances
        ' before printing, so the first row used is 6 or 3.
        If opt(14) = 0 Then
            p_v = 2.0
        Else
            p_v = 5.0
        End If
        '
        For i_ref = 0 To 4
            str(i_ref) = ""
        Next i_ref
        ' print title
        str(0) = "土の重量 " + RC6Mod.float_to_str(datf(3), 0)
        str(0) = str(0) + ", コンクリートの重量 " + RC6Mod.float_to_str(datf(20), 0)
        '
        str(1) = "摩擦係数 " + RC6Mod.float_to_str(datf(1), 0)
        If load_flg = 0 Then
            ' A surcharge of 0.001 or less prints as "0" instead of going through float_to_str.
            If datf(2) > 0.001 Then
                wk_str = RC6Mod.float_to_str(datf(2), 0)
            Else
                wk_str = "0"
            End If
            str(1) = str(1) + ", 表面載荷 " + wk_str
        Else
            str(1) = str(1) + ", 設計震度 " + RC6Mod.float_to_str(datf(21), 0)
        End If
        '
        If opt(12) > 0 Or load_flg = 1 Then
            wk_str = RC6Mod.float_to_str(datf(17), 0) + "ﾟ"
            str(2) = "内部摩擦角 " + wk_str
            If opt(12) = 3 Then
                str(2) = str(2) + "(試行くさび法による)"
            Else
                If load_flg = 1 Then
                    str(2) = str(2) + "(物部・岡部式による)"
                Else
                    If opt(12) = 1 Then
                        str(2) = str(2) + "(クーロン土圧式による)"
                    Else
                        If opt(12) = 2 Then
                            str(2) = str(2) + "(ランキン土圧式による)"
                        End If
                    End If
                End If
            End If
        Else
            str(2) = "(土圧係数は直接入力による)"
        End If
        '
        str(3) = "安定計算用の土圧係数 " + Format(res1(0), "#0.000")
        '
        If opt(14) = 0 Then
            str(4) = "壁体計算用の土圧係数 " + Format(res1(31), "#0.000")
        End If
        '
        For i_ref = 0 To 4
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(i_ref))
        Next i_ref
        ' print data:土の重量、コンクリートの重量
        For i_ref = 0 To 2
            str(i_ref) = yoh_183(RC6Mod.t_to_kn(res1(1 + i_ref)), 4)
        Next i_ref
        str(0) = "W1  =" + str(0)
        If opt(14) = 0 Then
            str(1) = ", W2  =" + str(1)
            str(2) = ", W3  =" + str(2)
        Else
            str(1) = ""
            str(2) = ""
        End If
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0) + str(1) + str(2))
        '
        If opt(14) = 0 And opt(13) = 1 Then
            str(0) = "W4  =" + yoh_183(RC6Mod.t_to_kn(res1(26)), 4) + ", "
        Else
            str(0) = ""
        End If
        ' Result indices, as printed: res1(5) and res1(18) are PH and PV, and res1(6) and res1(19)
        ' are PH' and PV' (res1(6) holds PE when seismic). res1(8) and res1(9) are Mt and Mr,
        ' res1(10) and res1(11) the overturning and sliding factors. res1(12), res1(13) and
        ' res1(25) are d, e and e/L, and res1(14) and res1(15) are the two edge pressures.
        str(1) = "PH  =" + yoh_183(RC6Mod.t_to_kn(res1(5)), 4)
        str(2) = ", PV  =" + yoh_183(RC6Mod.t_to_kn(res1(18)), 4)
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0) + str(1) + str(2))
        '
        If load_flg = 0 Then
            str(0) = "PH' =" + yoh_183(RC6Mod.t_to_kn(res1(6)), 4)
            str(1) = ", PV' =" + yoh_183(RC6Mod.t_to_kn(res1(19)), 4)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0) + str(1))
        Else
            str(0) = "PE  =" + yoh_183(RC6Mod.t_to_kn(res1(6)), 4)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0))
        End If
        '
        str(0) = "Mt  =" + yoh_183(RC6Mod.t_to_kn(res1(8)), 5)
        str(1) = ", Mr  =" + yoh_183(RC6Mod.t_to_kn(res1(9)), 5)
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0) + str(1))
        '
        str(0) = "d   =" + yoh_183(res1(12), 1)
        str(1) = ", e   =" + yoh_183(res1(13), 1)
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0) + str(1))

        str(0) = "e/L =" + yoh_183(res1(25), 1)
        ' The same e/L below 1/6 test chooses the pressure rows in the breakdown and the diagram
        ' formula, so the three places must stay in step.
        If res1(25) < 1.0 / 6.0 Then
            str(1) = " < 1/6"
        Else
            str(1) = " > 1/6"
        End If
        Dim p_wk As Single
        ' σmax is whichever edge pressure is larger, since either edge can carry the peak.
        If res1(14) > res1(15) Then
            p_wk = res1(14)
        Else
            p_wk = res1(15)
        End If
        p_wk = RC6Mod.t_to_kn(p_wk)
        str(2) = ", σmax =  " + LTrim(yoh_183(p_wk, 5))
        ' The allowable pressure datf(18) is doubled for the seismic case through (load_flg + 1),
        ' so 300 becomes 600. With no allowable value (0.001 or less) the comparison is left off.
        If datf(18) > 0.001F Then
            Call RC6Mod.num_out_50((load_flg + 1) * datf(18), wk_str)
            If p_wk < (load_flg + 1) * datf(18) Then
                str(3) = " < "
            Else
                str(3) = " > "
            End If
            str(3) = str(3) + Trim(wk_str)
        Else
            str(3) = ""
        End If
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0) + str(1) + str(2) + str(3))
        str(0) = "転倒安全率" + yoh_183(res1(10), 1)
        str(1) = ", 滑動安全率" + yoh_183(res1(11), 1)
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 2.0, str(0) + str(1))
        '
        If opt(14) = 0 Then
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 14.0, "M")
            RC6Mod.pr_print1(g, rc_font1, p_v, 22.0, "Q")
            RC6Mod.pr_print1(g, rc_font1, p_v, 31.0, "配筋")
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 11.0, "(     )")
            RC6Mod.pr_print1(g, rc_font1, p_v, 29.0, "( 検定 )")
            RC6Mod.pr_print1(g, rc_font1, p_v, 13.5, "at")
            For i_ref = 0 To 3
                For j_ref As Integer = 0 To 7
                    str(j_ref) = ""
                Next j_ref
                If i_ref = 0 Then
                    str(0) = "壁体基部"
                ElseIf i_ref = 1 Then
                    str(0) = "壁体中間"
                ElseIf i_ref = 2 Then
                    str(0) = "底版前部"
                Else
                    str(0) = "底版後部"
                End If
                ' For a front or rear slab of 0.001 or less, the jump skips the values. The
                ' strings were cleared at the top of the loop, so only the row name prints and the
                ' row spacing is unchanged.
                If i_ref = 2 And datf(6) < 0.001F Then
                    GoTo zzzz1
                End If
                If i_ref = 3 And datf(7) < 0.001F Then
                    GoTo zzzz1
                End If
                For j_ref As Integer = 0 To 3
                    If j_ref = 0 Or j_ref = 2 Then
                        str(j_ref + 1) = yoh_183(RC6Mod.t_to_kn(res2(j_ref, i_ref)), 4)
                    Else
                        Call RC6Mod.num_out_50(100.0 * res2(j_ref, i_ref), str(j_ref + 1))
                        str(j_ref + 1) = "(" + str(j_ref + 1) + ")"
                    End If
                Next j_ref
                str(5) = "(" + yoh_183(res2(5, i_ref), 1) + ")"
                ' bar_pla(i) above 0 marks position i as reinforced; bar_pla(4 + i) indexes the
                ' size label and bar_pla(8 + i) the pitch label.
                If bar_pla(i_ref) > 0 Then
                    str(6) = RC6Mod.kei(bar_pla(4 + i_ref)) + RC6Mod.at_n(bar_pla(8 + i_ref))
                End If
                ' The wall-middle row shows its position as a fraction of height, so datf(14) =
                ' 0.5 prints "(0.50*H)".
                If i_ref = 1 Then
                    str(7) = "(" + Format(datf(14), "0.00") + "*H)"
                End If
zzzz1:
                '
                str(4) = ""
                RC6Mod.pr_print4(g, rc_font1, pp(p_v), 1.0, str(0), 11.0, str(1), 19.0, str(3), 28.0, str(6))
                RC6Mod.pr_print4(g, rc_font1, pp(p_v), 1.0, str(7), 11.0, str(2), 19.0, str(4), 30.0, str(5))
            Next i_ref
            '
            ' print teisuu
            '
            str(0) = "τmax  壁体"
            str(1) = "       底版"
            ' Allowable shear without user material: con_use = 10 × datf(19), and p_val = con_use
            ' / 30, capped at 4.9 + con_use / 100. It is multiplied by 1.5 for seismic, then by
            ' 0.1. Example: datf(19) = 24 gives 240, and 8.0 is capped to 7.3, so 0.73 ordinary or
            ' 1.095 seismic. This overwrites the shared RC6Mod.con_use.
            If RC6Mod.user_mat = 0 Then
                RC6Mod.con_use = datf(19)
                RC6Mod.con_use = 10.0 * RC6Mod.con_use
                p_val = RC6Mod.con_use / 30.0
                If p_val > 4.9 + RC6Mod.con_use / 100.0 Then
                    p_val = CType(4.9 + RC6Mod.con_use / 100.0, Single)
                End If
                If load_flg = 1 Then p_val = 1.5 * p_val
                p_val = 0.1 * p_val
            Else
                p_val = RC6Mod.user_con(load_flg)
            End If
            ' con_g is recomputed from datf(20) in t. Below 2.101 the concrete is labelled Lc and,
            ' without user material, the allowable shear drops by 10 percent; otherwise it is
            ' labelled Fc.
            RC6Mod.con_g = RC6Mod.kn_to_t(datf(20))
            If RC6Mod.con_g < 2.101F Then
                If RC6Mod.user_mat = 0 Then
                    p_val = 0.9 * p_val
                End If
                str(3) = "Lc"
            Else
                str(3) = "Fc"
            End If
            str(3) = "( " + str(3) + RC6Mod.float_to_str(datf(19), 0) + " )"
            ' Wall shear stress is res2(4, 0), and slab shear is the larger of res2(4, 2) and
            ' res2(4, 3). Both are converted from kg/cm2 to N/mm2 before being compared with
            ' p_val.
            str(4) = yoh_183(RC6Mod.kgcm2_to_nmm2(res2(4, 0)), 0)
            If res2(4, 2) > res2(4, 3) Then
                p_wk = res2(4, 2)
            Else
                p_wk = res2(4, 3)
            End If
            p_wk = RC6Mod.kgcm2_to_nmm2(p_wk)
            str(5) = yoh_183(p_wk, 0)
            If RC6Mod.kgcm2_to_nmm2(res2(4, 0)) < p_val Then
                str(6) = " <"
            Else
                str(6) = " >"
            End If
            If p_wk < p_val Then
                str(7) = " <"
            Else
                str(7) = " >"
            End If
            str(6) = str(6) + yoh_183(p_val, 0)
            str(7) = str(7) + yoh_183(p_val, 0)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 1.0, str(0) + str(4) + str(6))
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 1.0, str(1) + str(5) + str(7), 26.0, str(3))
            ' The table frame spans rows 15 to 27 and 40 character widths. Horizontal rules run
            ' every two rows from row 17 to row 25, and vertical rules at columns 11, 19 and 27
            ' reach row 25. They must match the rows where the table text above was printed.
            p_v = 15.0
            RC6Mod.pr_box(g, 0.0, p_v * RC6Mod.line_h, 40.0 * RC6Mod.chrx, (p_v + 12.0) * RC6Mod.line_h, 1)
            For i_ref = 0 To 4
                RC6Mod.pr_line(g, 0.0, (p_v + 2.0 + 2 * i_ref) * RC6Mod.line_h, 40.0 * RC6Mod.chrx, (p_v + 2.0 + 2 * i_ref) * RC6Mod.line_h, 0, 1)
            Next i_ref
            For i_ref = 0 To 2
                RC6Mod.pr_line(g, (11 + 8 * i_ref) * RC6Mod.chrx, p_v * RC6Mod.line_h, (11 + 8 * i_ref) * RC6Mod.chrx, (p_v + 10.0) * RC6Mod.line_h, 0, 1)
            Next i_ref
        End If
        '
        RC6Mod.cur_x = old_cur_x
        p_v = 27.0
        ' print result detail
        RC6Mod.pr_print1(g, rc_font3, pp(p_v), 5.0, "安定計算の内訳")
        ' The breakdown is written in two passes over the same rows. This pass prints names at
        ' column 5, "=" or "(      )" at column 37 and explanations at column 50. The second pass
        ' restarts at row 28 and fills the arithmetic between columns 10 and 38. A row added or
        ' removed in one pass must be matched in the other, or the numbers shift against their
        ' labels.
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "PA   =", 37.0, "=", 50.0, "(安定計算用の土圧合力)")
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "PH   =", 37.0, "=", 50.0, "(PA の水平成分)")
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "PV   =", 37.0, "=", 50.0, "(PA の鉛直成分)")
        If load_flg = 0 Then
            RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "PA'  =", 37.0, "=", 50.0, "(安定計算用の上載荷重合力)")
            RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "PH'  =", 37.0, "=", 50.0, "(PA'の水平成分)")
            RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "PV'  =", 37.0, "=", 50.0, "(PA'の鉛直成分)")
        Else
            RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "PE   =", 37.0, "=", 50.0, "(自重による地震力. k･W )")
        End If
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "Mt   =", 37.0, "(      )", 50.0, "(PH による転倒モーメント)")
        If load_flg = 0 Then
            str(0) = "(PH'による転倒モーメント)"
        Else
            str(0) = "(PE による転倒モーメント)"
        End If
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 37.0, "(      )", 50.0, str(0))
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 37.0, "=", 50.0, "(全転倒モーメント)")
        If opt(14) = 0 Then
            str(0) = "(W1･W2 による抵抗モーメント)"
        Else
            str(0) = "(W1 による抵抗モーメント)"
        End If
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "Mr   =", 37.0, "(      )", 50.0, str(0))
        If opt(14) = 0 Then
            If opt(13) = 0 Then
                str(0) = "(W3 による抵抗モーメント)"
            Else
                str(0) = "(W3･W4  による抵抗モーメント)"
            End If
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 37.0, "(      )", 50.0, str(0))
        End If
        If load_flg = 0 Then
            str(0) = "(PV･PV' による抵抗モーメント)"
        Else
            str(0) = "(PV による抵抗モーメント)"
        End If
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 37.0, "(      )", 50.0, str(0))
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 37.0, "=", 50.0, "(全抵抗モーメント)")
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "転倒安全率", 37.0, "=", 50.0, "(Mr/Mt)")
        If opt(16) = 0 Then
            str(0) = "(底面摩擦による滑動抵抗. μ･∑W )"
        Else
            str(0) = "(突起による滑動抵抗. 土＋底面 )"
        End If
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "Hr   =", 37.0, "(      )", 50.0, str(0))
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 37.0, "(      )", 50.0, "(前面受動土圧による滑動抵抗)")
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 37.0, "=", 50.0, "(全滑動抵抗力)")
        If load_flg = 0 Then
            str(0) = "(Hr/(PH+PH') )"
        Else
            str(0) = "(Hr/(PH+PE) )"
        End If
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "滑動安全率", 37.0, "=", 50.0, str(0))
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "d    =", 37.0, "=", 50.0, "(合力作用位置. (Mr-Mt)/∑W )")
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 5.0, "e    =", 37.0, "=", 50.0, "(偏心距離. L/2-d )")
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 5.0, "e/L  =", 37.0, "=")
        If res1(25) < 1.0 / 6.0 Then
            ' The pressure rows use p_v + 1 and p_v + 2 without advancing p_v; nothing later in
            ' this pass depends on p_v.
            RC6Mod.pr_print3(g, rc_font1, p_v + 1.0, 5.0, "σmax", 37.0, "=", 50.0, "(最大接地圧. (ΣW/L)･(1+6e/L) )")
            RC6Mod.pr_print3(g, rc_font1, p_v + 2.0, 5.0, "σmin", 37.0, "=", 50.0, "(最小接地圧. (ΣW/L)･(1-6e/L) )")
        Else
            RC6Mod.pr_print3(g, rc_font1, p_v + 1.0, 5.0, "σmax", 37.0, "=", 50.0, "(最大接地圧. (ΣW/d)･2/3 )")
        End If
        '
        If opt(14) = 0 Then
            p_val = 0.001 * (datf(6) + datf(7) + datf(8))
        Else
            p_val = 0.001 * (datf(8) - datf(15) / 3.0)
        End If
        p_v = 28.0
        '
        u_kn = "kN"
        u_m = "m"
        u_knm = "kN･m"
        u_kn2 = "kN/m2"
        ' print result kabe1 : hたて
        str(0) = yoh_183(res1(0), 1) + "×"
        str(1) = yoh_183(datf(3), 3) + "×"
        str(2) = yoh_183(res1(16), 0) + " ×1/2"
        p_wk = res1(0) * datf(3) * res1(16) * res1(16) / 2.0
        str(3) = yoh_183(p_wk, 5)
        RC6Mod.pr_print4(g, rc_font1, pp(p_v), 11.0, str(0), 18.0, str(1), 24.0, str(2), 38.0, str(3) + u_kn)
        For i_ref = 0 To 1
            ' Adding 0.001 before one-decimal formatting keeps an angle such as 14.95, held as
            ' 14.9499, from printing as 14.9.
            str(4) = Format(res1(17) + 0.001F, "#0.0") + "ﾟ"
            If i_ref = 0 Then
                str(4) = "cos" + str(4)
            Else
                str(4) = "sin" + str(4)
            End If
            str(5) = yoh_183(RC6Mod.t_to_kn(res1(5 + 13 * i_ref)), 5) + u_kn
            RC6Mod.pr_print3(g, rc_font1, pp(p_v), 11.0, str(3) + "×", 19.0, str(4), 38.0, str(5))
        Next i_ref
        ' print result kabe2
        If load_flg = 0 Then
            str(1) = yoh_183(datf(2), 3) + "×"
            str(2) = yoh_183(res1(16), 0)
            p_wk = res1(0) * datf(2) * res1(16)
            str(3) = yoh_183(p_wk, 5)
            RC6Mod.pr_print4(g, rc_font1, pp(p_v), 11.0, str(0), 18.0, str(1), 24.0, str(2), 38.0, str(3))
            For i_ref = 0 To 1
                str(4) = Format(res1(17) + 0.001F, "#0.0") + "ﾟ"
                If i_ref = 0 Then
                    str(4) = "cos" + str(4)
                Else
                    str(4) = "sin" + str(4)
                End If
                str(5) = yoh_183(RC6Mod.t_to_kn(res1(6 + 13 * i_ref)), 5)
                RC6Mod.pr_print3(g, rc_font1, pp(p_v), 11.0, str(3) + "×", 19.0, str(4), 38.0, str(5))
            Next i_ref
        Else
            str(1) = yoh_183(datf(21), 1) + "×"
            str(2) = yoh_183(RC6Mod.t_to_kn(res1(4) - res1(18)), 5)
            str(3) = yoh_183(RC6Mod.t_to_kn(res1(6)), 5)
            RC6Mod.pr_print3(g, rc_font1, pp(p_v), 11.0, str(1), 18.0, str(2), 38.0, str(3))
        End If
        ' print top
        For i_ref = 0 To 1
            str(0) = yoh_183(RC6Mod.t_to_kn(res1(5 + i_ref)), 5) + "×"
            str(1) = yoh_183(res1(20 + i_ref), 0)
            If i_ref = 1 Then str(0) = "+" + str(0)
            str(2) = yoh_183(RC6Mod.t_to_kn(res1(5 + i_ref) * res1(20 + i_ref)), 5)
            RC6Mod.pr_print3(g, rc_font1, pp(p_v), CType(11 - i_ref, Single), str(0), 18.0, str(1), 38.0, str(2))
        Next i_ref
        str(0) = yoh_183(RC6Mod.t_to_kn(res1(8)), 5) + u_knm
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 38.0, str(0))
        ' print bottom
        If opt(14) = 0 Then
            str(0) = yoh_183(RC6Mod.t_to_kn(res1(1)), 5) + "×"
            str(1) = Trim(yoh_183(res1(22), 0)) + " + "
            str(2) = Trim(yoh_183(RC6Mod.t_to_kn(res1(2)), 5)) + "×"
            str(2) = str(2) + Trim(yoh_183(res1(23), 0))
            str(3) = yoh_183(RC6Mod.t_to_kn(res1(1) * res1(22) + res1(2) * res1(23)), 5)
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 11.0, str(0) + str(1) + str(2), 38.0, str(3))
            '
            str(0) = "+" + yoh_183(RC6Mod.t_to_kn(res1(3)), 5) + "×"
            str(1) = Trim(yoh_183(res1(24), 0))
            If opt(13) = 1 Then
                str(1) = str(1) + " + "
                str(2) = Trim(yoh_183(RC6Mod.t_to_kn(res1(26)), 5)) + "×"
                str(2) = str(2) + Trim(yoh_183(res1(27), 0))
                str(3) = yoh_183(RC6Mod.t_to_kn(res1(3) * res1(24) + res1(26) * res1(27)), 5)
            Else
                str(2) = ""
                str(3) = yoh_183(RC6Mod.t_to_kn(res1(3) * res1(24)), 5)
            End If
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 10.0, str(0) + str(1) + str(2), 38.0, str(3))
        Else
            str(0) = yoh_183(RC6Mod.t_to_kn(res1(1)), 5) + "×"
            str(1) = Trim(yoh_183(res1(22), 0))
            str(3) = yoh_183(RC6Mod.t_to_kn(res1(1) * res1(22)), 5)
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 11.0, str(0) + str(1), 38.0, str(3))
        End If
        ' anteisinn
        str(0) = "+" + yoh_183(RC6Mod.t_to_kn(res1(18) + res1(19)), 5) + "×"
        str(1) = Trim(yoh_183(p_val, 0))
        str(2) = yoh_183(RC6Mod.t_to_kn((res1(18) + res1(19)) * p_val), 5)
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 10.0, str(0) + str(1), 38.0, str(2))
        '
        str(3) = yoh_183(RC6Mod.t_to_kn(res1(9)), 5) + u_knm
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 38.0, str(3))
        ' The overturning factor Mr / Mt is printed from res1(10), not recomputed from the rounded
        ' values.
        str(0) = yoh_183(RC6Mod.t_to_kn(res1(9)), 5) + " / "
        str(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(8)), 5))
        str(2) = yoh_183(res1(10), 1)
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 15.0, str(0) + str(1), 38.0, str(2))
        '
        If opt(16) = 0 Then
            str(0) = yoh_183(datf(1), 1) + "×"
            str(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5))
            p_wk = datf(1) * res1(4)
            str(2) = yoh_183(RC6Mod.t_to_kn(p_wk), 5)
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 11.0, str(0) + str(1), 38.0, str(2))
        Else
            str(0) = yoh_183(RC6Mod.t_to_kn(res1(29)), 5) + " + "
            str(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(30)), 5))
            p_wk = res1(29) + res1(30)
            str(2) = yoh_183(RC6Mod.t_to_kn(p_wk), 5)
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 11.0, str(0) + str(1), 38.0, str(2))
        End If
        '
        str(0) = yoh_183(RC6Mod.t_to_kn(res1(28)), 5)
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 10.0, "+" + str(0), 38.0, str(0))
        p_wk = p_wk + res1(28)
        str(0) = yoh_183(RC6Mod.t_to_kn(p_wk), 5)
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 38.0, str(0) + u_kn)
        str(0) = str(0) + " / "
        str(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(5) + res1(6)), 5))
        str(2) = yoh_183(res1(11), 1)
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 15.0, str(0) + str(1), 38.0, str(2))
        ' e /L
        str(0) = "( " + Trim(yoh_183(RC6Mod.t_to_kn(res1(9)), 5)) + " - "
        str(1) = Trim(yoh_183(RC6Mod.t_to_kn(res1(8)), 5)) + " ) / "
        str(2) = Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5))
        str(3) = yoh_183(res1(12), 1) + u_m
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 12.0, str(0), 20.0, str(1) + str(2), 38.0, str(3))
        ' d
        If opt(14) = 1 Then
            p_val = 0.001 * datf(8)
        End If
        ' e = L/2 − d; for example L = 2.4 and d = 1.0 give e = 0.2 and e/L = 0.083, below 1/6.
        str(0) = yoh_183(CType(p_val / 2.0, Single), 1) + " - "
        str(1) = Trim(yoh_183(res1(12), 1))
        str(2) = yoh_183(res1(13), 1)
        RC6Mod.pr_print2(g, rc_font1, pp(p_v), 13.0, str(0) + str(1), 38.0, str(2) + u_m)
        str(2) = str(2) + " / "
        str(3) = Trim(yoh_183(p_val, 1))
        str(4) = yoh_183(res1(25), 1)
        If res1(25) < 1.0 / 6.0 Then
            str(5) = "< 1/6"
        Else
            str(5) = "> 1/6"
        End If
        RC6Mod.pr_print3(g, rc_font1, pp(p_v), 13.0, str(2) + str(3), 38.0, str(4), 50.0, str(5))
        ' sigmaF & sigmaR
        If res1(25) < 1.0 / 6.0 Then
            str(0) = "( " + Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5)) + " / "
            str(1) = Trim(yoh_183(p_val, 1)) + " )×"
            For i_ref = 0 To 1
                If i_ref = 0 Then
                    str(2) = Trim(yoh_183(CType(1.0 + 6.0 * res1(25), Single), 1))
                    If res1(14) > res1(15) Then
                        p_wk = res1(14)
                    Else
                        p_wk = res1(15)
                    End If
                Else
                    str(2) = Trim(yoh_183(CType(1.0 - 6.0 * res1(25), Single), 1))
                    If res1(14) > res1(15) Then
                        p_wk = res1(15)
                    Else
                        p_wk = res1(14)
                    End If
                End If
                str(3) = yoh_183(RC6Mod.t_to_kn(p_wk), 5) + u_kn2
                RC6Mod.pr_print2(g, rc_font1, pp(p_v), 12.0, str(0) + str(1) + str(2), 38.0, str(3))
            Next i_ref
        Else
            str(0) = "( " + Trim(yoh_183(RC6Mod.t_to_kn(res1(4)), 5)) + " / "
            str(1) = Trim(yoh_183(res1(12), 1)) + " )×2/3"
            str(2) = yoh_183(RC6Mod.t_to_kn(res1(14)), 5) + u_kn2
            RC6Mod.pr_print2(g, rc_font1, pp(p_v), 12.0, str(0) + str(1), 38.0, str(2))
        End If
        ' 2乗を作成
        RC6Mod.pr_print1(g, rc_font2, 28.6, 29.0, "2")
        '
        ' set scale factor
        RC6Mod.pr_scale_x = p_h * RC6Mod.chrx / 280.0
        RC6Mod.pr_scale_y = RC6Mod.pr_scale_x
        ' print plan view
        If opt(14) = 0 Then
            ' The slab drawing also gets the bar grade index chosen by yoh_bar_mat for its
            ' material text.
            yoh_182_a(g, datf, opt, res1, yoh_bar_mat(bar_pla, kei_mat), load_flg)
        Else
            yoh_182_b(g, datf, opt, res1, load_flg)
        End If
        rc_font1.Dispose()
        rc_font2.Dispose()
        rc_font3.Dispose()
        '
    End Sub
    '
    Private Sub yoh_182_a(ByVal g As Graphics, ByVal datf0() As Single, ByVal opt() As Integer, ByVal res1() As Single, _
                     ByVal nmat As Integer, ByVal load_flg As Integer)
        Dim datf(), k_len, p_xmin, p_xmax, p_ymin, p_ymax As Single
        Dim p_wx, p_slope, p_hk As Single
        Dim p_n(7, 1) As Single
        Dim rc_font0, rc_font1 As System.Drawing.Font, str As String
        Dim i_ref As Integer
        ' set font type
        datf = New Single(Dn) {}
        rc_font0 = New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size1, Single))
        rc_font1 = New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size2, Single))
        ' set data 
        For i_ref = 0 To Dn
            datf(i_ref) = datf0(i_ref)
        Next i_ref
        '
        For i_ref = 4 To 13
            datf(i_ref) = 0.1 * datf(i_ref)
        Next i_ref
        datf(15) = 0.1 * datf(15)
        datf(22) = 0.1 * datf(22)
        ' beam
        p_xmin = 90.0
        p_ymin = 260.0
        Dim dkx, dky As Single
        dkx = RC6Mod.chrx
        dky = RC6Mod.chry
        If datf(4) + datf(5) > 1.5 * (datf(6) + datf(7) + datf(8)) Then
            k_len = (datf(4) + datf(5)) / 150.0
        Else
            k_len = (datf(6) + datf(7) + datf(8)) / 100.0
        End If
        ' Outline points, with y growing upward toward smaller values from the base bottom at 260.
        ' Points 0 and 1 are the bottom front and rear corners. Points 2 and 5 are the slab top at
        ' those ends (thickness datf(11)). Points 3 and 4 are the slab top at the wall faces
        ' (thickness datf(10), wall width datf(8)). Point 7 is the back top corner, set in by
        ' datf(15), and point 6 lies datf(9) in front of it.
        p_n(0, 0) = p_xmin
        p_n(0, 1) = p_ymin
        p_n(1, 0) = p_xmin + (datf(6) + datf(7) + datf(8)) / k_len
        p_n(1, 1) = p_ymin
        p_n(2, 0) = p_xmin
        p_n(2, 1) = p_ymin - datf(PitchErr) / k_len
        p_n(3, 0) = p_xmin + datf(6) / k_len
        p_n(3, 1) = p_ymin - datf(10) / k_len
        p_n(4, 0) = p_n(3, 0) + datf(8) / k_len
        p_n(4, 1) = p_n(3, 1)
        p_n(5, 0) = p_n(1, 0)
        p_n(5, 1) = p_n(2, 1)
        p_n(7, 0) = p_n(4, 0) - datf(15) / k_len
        p_n(7, 1) = p_ymin - (datf(4) + datf(5)) / k_len
        p_n(6, 0) = p_n(7, 0) - datf(9) / k_len
        p_n(6, 1) = p_n(7, 1)
        ' print w1
        p_xmax = (p_n(3, 0) + p_n(4, 0)) / 2.0
        p_ymax = (p_n(3, 1) + p_n(4, 1)) / 2.0
        Call RC6Mod.pr_print0(g, rc_font1, p_xmax + dkx / 2.0, p_ymax - 1.5 * dky, "w1")
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax, p_ymax - 15, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax - 4.0, p_ymax - 4.0, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
        ' print w2
        p_xmax = (p_n(0, 0) + p_n(1, 0)) / 2.0
        p_ymax = (p_n(0, 1) + p_n(1, 1)) / 2.0
        Call RC6Mod.pr_print0(g, rc_font1, p_xmax + dkx / 2.0, p_ymax - 1.5 * dky, "w2")
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax, p_ymax - 15, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax - 4.0, p_ymax - 4.0, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
        ' print w3
        If datf(7) > 0.001F Then
            p_xmax = (p_n(4, 0) + p_n(5, 0)) / 2.0
            p_ymax = (p_n(4, 1) + p_n(5, 1)) / 2.0
            Call RC6Mod.pr_print0(g, rc_font1, p_xmax + dkx / 2.0, p_ymax - 1.5 * dky, "w3")
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax, p_ymax - 15, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax - 4.0, p_ymax - 4.0, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
        End If
        ' print w4
        If opt(13) > 0 And datf(6) > 0.001F Then
            p_xmax = (p_n(2, 0) + p_n(3, 0)) / 2.0
            p_ymax = (p_n(2, 1) + p_n(3, 1)) / 2.0
            Call RC6Mod.pr_print0(g, rc_font1, p_xmax - dkx, p_ymax - 1.5 * dky, "w4")
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax, p_ymax - 15, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax - 4.0, p_ymax - 4.0, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
        End If
        ' print PH, PV and PE
        p_xmax = p_n(5, 0) + 2.0
        p_ymax = p_n(0, 1) - (p_n(0, 1) - p_n(7, 1)) / 3.0
        Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 1.5 * dkx, p_ymax, "PH")
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 15, p_ymax, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 4.0, p_ymax + 4.0, 0, 1)
        Call RC6Mod.pr_print0(g, rc_font1, p_xmax + dkx / 2.0, p_ymax - 2.0 * dky, "PV")
        Call RC6Mod.pr_line(g, p_xmax, p_ymax - 20.0, p_xmax, p_ymax - 5.0, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 5.0 - 4.0, p_xmax, p_ymax - 5.0, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax - 4.0, p_ymax - 5.0 - 4.0, p_xmax, p_ymax - 5.0, 0, 1)
        ' PE is drawn only for seismic with a nonzero arm res1(21). Its height is 100 × res1(21) /
        ' k_len, which turns the arm in metres into the divided datf units. It stands beside the
        ' wall's back face, or in front of the wall when there is no rear slab.
        If load_flg = 1 And res1(21) > 0.001F Then
            If datf(7) > 0.001F Then
                p_xmax = p_n(4, 0) + 5.0
            Else
                p_xmax = p_n(3, 0) - 15.0 - 5.0
            End If
            p_ymax = p_n(0, 1) - 100.0 * res1(21) / k_len
            Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 5.0, p_ymax - 1.5 * dky, "PE")
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 15, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 4.0, p_ymax + 4.0, 0, 1)
        End If
        ' print width
        p_ymax = 30.0
        Dim k_l As Single
        k_l = 40.0
        If datf(6) > 0.001F Then
            str = RC6Mod.float_to_int_to_str(10.0 * datf(6))
            Call RC6Mod.pr_print0(g, rc_font1, (p_n(0, 0) + p_n(3, 0) - Len(str) * dkx) / 2.0, p_n(0, 1) + k_l + 4.0, str)
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(3, 0), p_n(0, 1) + k_l, 0, 0)
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + p_ymax, p_n(0, 0), p_n(0, 1) + k_l, 0, 0)
            Call RC6Mod.pr_line(g, p_n(3, 0), p_n(0, 1) + p_ymax, p_n(3, 0), p_n(0, 1) + k_l, 0, 0)
        End If
        str = RC6Mod.float_to_int_to_str(10.0 * datf(8))
        Call RC6Mod.pr_print0(g, rc_font1, (p_n(3, 0) + p_n(4, 0) - Len(str) * dkx) / 2.0, p_n(0, 1) + k_l + 4.0 + dky, str)
        Call RC6Mod.pr_line(g, p_n(3, 0), p_n(0, 1) + k_l, p_n(4, 0), p_n(0, 1) + k_l, 0, 0)
        Call RC6Mod.pr_line(g, p_n(3, 0), p_n(0, 1) + p_ymax, p_n(3, 0), p_n(0, 1) + k_l, 0, 0)
        Call RC6Mod.pr_line(g, p_n(4, 0), p_n(0, 1) + p_ymax, p_n(4, 0), p_n(0, 1) + k_l, 0, 0)
        If datf(7) > 0.001F Then
            str = RC6Mod.float_to_int_to_str(10.0 * datf(7))
            Call RC6Mod.pr_print0(g, rc_font1, (p_n(4, 0) + p_n(5, 0) - Len(str) * dkx) / 2.0, p_n(0, 1) + k_l + 4.0, str)
            Call RC6Mod.pr_line(g, p_n(4, 0), p_n(0, 1) + k_l, p_n(5, 0), p_n(0, 1) + k_l, 0, 0)
            Call RC6Mod.pr_line(g, p_n(5, 0), p_n(0, 1) + p_ymax, p_n(5, 0), p_n(0, 1) + k_l, 0, 0)
        End If
        ' hanary
        If opt(16) = 1 And datf(22) > 0.001F And datf(22) < (datf(6) + datf(7) + datf(8)) Then
            p_xmax = p_xmin + datf(22) / k_len
            p_ymax = 15.0
            k_l = 25.0
            str = RC6Mod.float_to_int_to_str(10.0 * datf(22))
            Call RC6Mod.pr_print0(g, rc_font1, (p_n(0, 0) + p_xmax) / 2.0 - Len(str) * dkx / 2.0, p_n(0, 1) + k_l - dky, str)
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + p_ymax, p_n(0, 0), p_n(0, 1) + k_l, 0, 0)
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_xmax, p_n(0, 1) + k_l, 0, 0)
            Call RC6Mod.pr_line(g, p_xmax, p_n(0, 1) + p_ymax, p_xmax, p_n(0, 1) + k_l, 0, 0)
        End If
        ' print hight
        p_ymax = p_ymin - datf(5) / k_len
        str = RC6Mod.float_to_int_to_str(10.0 * datf(4))
        Call RC6Mod.pr_print0(g, rc_font1, p_xmin - 34.0 - CType(Len(str) + 1, Single) * dkx, (p_ymax + p_n(6, 1)) / 2.0, str)
        str = RC6Mod.float_to_int_to_str(10.0 * datf(5))
        Call RC6Mod.pr_print0(g, rc_font1, p_xmin - 34.0 - CType(Len(str) + 1, Single) * dkx, (p_ymin + p_ymax - dky) / 2.0, str)
        Call RC6Mod.pr_print0(g, rc_font1, p_xmin - 2.0 * dkx, p_ymax - dky, "GL")
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_ymin, p_xmin - 5.0, p_ymin, 0, 0)
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_n(6, 1), p_xmin - 5.0, p_n(6, 1), 0, 0)
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_ymin, p_xmin - 34.0, p_n(6, 1), 0, 0)
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_ymax, p_xmin - 5.0, p_ymax, 0, 0)
        ' than
        str = RC6Mod.float_to_int_to_str(10.0 * datf(9))
        Call RC6Mod.pr_print0(g, rc_font1, p_n(6, 0) - Len(str) * dkx / 2.0, p_n(6, 1) - 16.0 - dky, str)
        Call RC6Mod.pr_line(g, p_n(6, 0), p_n(6, 1) - 8.0, p_n(6, 0), p_n(6, 1) - 16.0, 0, 0)
        Call RC6Mod.pr_line(g, p_n(7, 0), p_n(7, 1) - 8.0, p_n(7, 0), p_n(7, 1) - 16.0, 0, 0)
        Call RC6Mod.pr_line(g, p_n(6, 0), p_n(6, 1) - 16.0, p_n(7, 0), p_n(6, 1) - 16.0, 0, 0)
        If datf(15) > 0.001F Then
            str = RC6Mod.float_to_int_to_str(10.0 * datf(15))
            Call RC6Mod.pr_print0(g, rc_font1, p_n(4, 0), p_n(7, 1) - 16.0 - dky, str)
            Call RC6Mod.pr_line(g, p_n(4, 0), p_n(7, 1) - 8.0, p_n(4, 0), p_n(7, 1) - 16.0, 0, 0)
            Call RC6Mod.pr_line(g, p_n(7, 0), p_n(7, 1) - 16.0, p_n(4, 0), p_n(7, 1) - 16.0, 0, 0)
        End If
        '
        str = RC6Mod.float_to_int_to_str(10.0 * datf(10))
        Call RC6Mod.pr_print0(g, rc_font1, p_n(1, 0) + 26.0, (p_n(4, 1) + p_n(1, 1)) / 2.0 - dky / 2.0, str)
        Call RC6Mod.pr_line(g, p_n(1, 0) + 8.0, p_n(1, 1), p_n(1, 0) + 24.0, p_n(1, 1), 0, 0)
        Call RC6Mod.pr_line(g, p_n(5, 0) + 8.0, p_n(4, 1), p_n(5, 0) + 24.0, p_n(4, 1), 0, 0)
        Call RC6Mod.pr_line(g, p_n(1, 0) + 24.0, p_n(4, 1), p_n(1, 0) + 24.0, p_n(1, 1), 0, 0)
        If datf(10) - datf(PitchErr) > 0.001F Then
            str = RC6Mod.float_to_int_to_str(10.0 * datf(PitchErr))
            Call RC6Mod.pr_print0(g, rc_font1, p_n(1, 0), p_n(1, 1) + 4.0, str)
            Call RC6Mod.pr_line(g, p_n(5, 0) + 8.0, p_n(5, 1), p_n(5, 0) + 16.0, p_n(5, 1), 0, 0)
            Call RC6Mod.pr_line(g, p_n(5, 0) + 16.0, p_n(5, 1), p_n(5, 0) + 16.0, p_n(1, 1), 0, 0)
        End If
        '
        ' lean
        p_xmax = p_n(7, 0)
        p_ymax = p_n(7, 1)
        If datf(16) < 0.001F Then
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 50.0, p_ymax, 0, 1)
        Else
            k_l = 50.0 * System.Math.Tan(CSng(System.Math.PI) * datf(16) / 180.0)
            str = RC6Mod.float_to_str(datf(16), 0) + "ﾟ"
            Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 2.0 * dkx, p_ymax + 4.0, str)
            If datf(27) > 0.001F And opt(12) = 3 Then
                Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 2.0 * dkx, p_ymax + 4.0 + 1.2 * dky, "かさ上げ高 " + RC6Mod.float_to_str(datf(27), 0) + "m")
            End If
            Call RC6Mod.pr_line(g, p_xmax + 50.0, p_ymax - k_l, p_xmax, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 50.0, p_ymax, 0, 0)
            p_xmax = p_xmax + 25.0
            k_l = p_ymax - k_l / 2.0
            Call RC6Mod.pr_line(g, p_xmax, k_l, p_xmax, p_ymax, 0, 0)
            Call RC6Mod.pr_line(g, p_xmax, k_l, p_xmax - 4.0, k_l + 4.0, 0, 0)
            Call RC6Mod.pr_line(g, p_xmax, k_l, p_xmax + 4.0, k_l + 4.0, 0, 0)
        End If
        ' last hanary
        If opt(16) = 0 Or datf(22) < 0.001F Or datf(22) > (datf(6) + datf(7) + datf(8)) Then
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1), p_n(1, 0), p_n(1, 1), 0, 1)
        Else
            p_xmax = p_xmin + datf(22) / k_len
            p_wx = p_xmax + 30.0 / k_len
            p_ymax = p_ymin + (p_n(1, 0) - p_n(0, 0)) / 10.0
            k_l = p_ymax
            If p_wx >= p_n(1, 0) Then
                p_wx = p_n(1, 0)
            End If
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1), p_xmax, p_ymin, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymin, p_xmax, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_wx, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_wx, p_ymax, p_wx, p_ymin, 0, 1)
            Call RC6Mod.pr_line(g, p_wx, p_ymin, p_n(1, 0), p_n(1, 1), 0, 1)
        End If
        '
        Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1), p_n(2, 0), p_n(2, 1), 0, 1)
        Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1), p_n(5, 0), p_n(5, 1), 0, 1)
        If p_n(3, 0) - p_n(2, 0) > (p_n(2, 1) - p_n(3, 1)) Then
            Call RC6Mod.pr_line(g, p_n(3, 0), p_n(3, 1), p_n(2, 0), p_n(2, 1), 0, 1)
        Else
            Call RC6Mod.pr_line(g, p_n(2, 0), p_n(2, 1), p_n(3, 0), p_n(3, 1), 0, 1)
        End If
        Call RC6Mod.pr_line(g, p_n(4, 0), p_n(4, 1), p_n(5, 0), p_n(5, 1), 0, 1)
        Call RC6Mod.pr_line(g, p_n(3, 0), p_n(3, 1), p_n(6, 0), p_n(6, 1), 0, 1)
        Call RC6Mod.pr_line(g, p_n(4, 0), p_n(4, 1), p_n(7, 0), p_n(7, 1), 0, 1)
        Call RC6Mod.pr_line(g, p_n(6, 0), p_n(6, 1), p_n(7, 0), p_n(7, 1), 0, 1)
        '
        k_l = 60.0 + 2.0 * dky
        Dim p_yl As Single = 0.0
        If res1(12) > 0.001F And (res1(14) + res1(15)) > 0.001F And res1(10) > 1.0 Then
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l, 0, 0)
            ' Only the rear edge is loaded here, so the diagram is a triangle ending at the rear
            ' end. Its length is 3 × (L − d) in drawing units, with d turned from metres by 100.
            ' p_slope is negative, so the hatch height grows toward the rear.
            If res1(14) < 0.001F And res1(15) > 0.001F Then
                p_ymax = 20.0
                Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, 0, 0)
                p_wx = datf(6) + datf(7) + datf(8) - 100.0 * res1(12)
                p_xmax = 3.0 * p_wx / k_len
                Call RC6Mod.pr_line(g, p_n(1, 0) - p_xmax, p_n(1, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l + 20.0, 0, 0)
                p_slope = -20.0 / (3.0 * p_wx / k_len)
            ElseIf res1(15) > 0.001F Then
                If res1(14) > res1(15) Then
                    p_yl = 20.0
                    p_ymax = 20.0 * res1(15) / res1(14)
                Else
                    p_ymax = 20.0
                    p_yl = 20.0 * res1(14) / res1(15)
                End If
                Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(0, 0), p_n(0, 1) + k_l + p_yl, 0, 0)
                Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, 0, 0)
                If p_yl > p_ymax Then
                    Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, p_n(0, 0), p_n(0, 1) + k_l + p_yl, 0, 0)
                Else
                    Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l + p_yl, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, 0, 0)
                End If
                p_slope = (p_yl - p_ymax) / (p_n(1, 0) - p_n(0, 0))
            Else
                Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(0, 0), p_n(0, 1) + k_l + 20.0, 0, 0)
                p_xmax = 300.0 * res1(12) / k_len
                p_yl = 20.0
                Call RC6Mod.pr_line(g, p_n(0, 0) + p_xmax, p_n(0, 1) + k_l, p_n(0, 0), p_n(0, 1) + k_l + 20.0, 0, 0)
                p_slope = 20.0 / (300.0 * res1(12) / k_len)
            End If
            If res1(14) < 0.001F And res1(15) > 0.001F Then p_xmax = p_n(1, 0) - 3.0 * p_wx / k_len Else p_xmax = p_n(0, 0)
            p_hk = p_yl
            ' Hatches every 5 units from the toe, or from the triangle's start when only the heel is
            ' loaded, and stops at the heel or where the diagram height falls below 0.
            Do
                p_xmax = p_xmax + 5.0
                p_hk = p_hk - 5.0 * p_slope
                If p_xmax > p_n(1, 0) Or p_hk < 0 Then Exit Do
                Call RC6Mod.pr_line(g, p_xmax, p_n(0, 1) + k_l, p_xmax, p_n(0, 1) + k_l + p_hk, 0, 0)
            Loop
            ' print sigmak
            str = RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(res1(14)))
            Call RC6Mod.pr_print0(g, rc_font1, p_n(0, 0) - CType(Len(str) + 1, Single) * dkx, p_n(0, 1) + k_l, str)
            str = RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(res1(15)))
            Call RC6Mod.pr_print0(g, rc_font1, p_n(1, 0) + dkx, p_n(1, 1) + k_l, str)
            ' print material
            p_xmax = p_n(0, 0) - 40.0
            p_ymax = p_n(0, 1) + k_l + p_yl + 2.0 * dky
            str = "使用材料: Fc" + RC6Mod.float_to_str(datf(19), 0)
            str = str + " " + RC6Mod.bar_m_c(nmat)
            Call RC6Mod.pr_print0(g, rc_font0, p_xmax, p_ymax, str)
            p_ymax = p_ymax + 1.5 * dky
            Call RC6Mod.pr_print0(g, rc_font0, p_xmax, p_ymax, "コンクリート縁から引張鉄筋の")
            str = "重心まで：壁体 " + RC6Mod.float_to_str(10.0 * datf(12), 0) + ", 底版 " + _
            RC6Mod.float_to_str(10.0 * datf(13), 0)
            p_ymax = p_ymax + 1.2 * dky
            Call RC6Mod.pr_print0(g, rc_font0, p_xmax, p_ymax, str)
        End If
        rc_font0.Dispose()
        rc_font1.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the section for the layout without slab parts: a single block of base width datf(8)
    ''' narrowing to top width datf(9), with the back set in by datf(15). Scaling, dimensions,
    ''' backfill, notch and pressure diagram follow yoh_182_a. Here k_len compares height with
    ''' datf(8) alone, and no material text is printed.
    ''' </summary>
    Private Sub yoh_182_b(ByVal g As Graphics, ByVal datf0() As Single, ByVal opt() As Integer, ByVal res1() As Single, _
                     ByVal load_flg As Integer)
        Dim datf(), k_len, k_l, p_xmin, p_xmax, p_ymin, p_ymax As Single
        Dim p_wx, p_slope, p_hk As Single
        Dim p_n(4, 1) As Single
        Dim rc_font1 As System.Drawing.Font, str As String
        Dim i_ref As Integer
        ' set font type
        datf = New Single(Dn) {}
        rc_font1 = New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size2, Single))
        ' set data 
        For i_ref = 0 To Dn
            datf(i_ref) = datf0(i_ref)
        Next i_ref
        '
        For i_ref = 4 To 13
            datf(i_ref) = 0.1 * datf(i_ref)
        Next i_ref
        datf(15) = 0.1 * datf(15)
        datf(22) = 0.1 * datf(22)
        ' beam
        p_xmin = 90.0
        p_ymin = 260.0
        Dim dkx, dky As Single
        dkx = RC6Mod.chrx * RC6Mod.pr_font_size2 / RC6Mod.pr_font_size2
        dky = RC6Mod.chry * RC6Mod.pr_font_size2 / RC6Mod.pr_font_size2
        If datf(4) + datf(5) > 1.5 * datf(8) Then
            k_len = (datf(4) + datf(5)) / 150.0
        Else
            k_len = datf(8) / 100.0
        End If
        ' Points 0 and 1 are the bottom front and rear corners. Point 3 is the top rear corner,
        ' set in by datf(15), and point 2 lies datf(9) in front of it.
        p_n(0, 0) = p_xmin
        p_n(0, 1) = p_ymin
        p_n(1, 0) = p_xmin + datf(8) / k_len
        p_n(1, 1) = p_ymin
        p_n(3, 0) = p_n(1, 0) - datf(15) / k_len
        p_n(3, 1) = p_ymin - (datf(4) + datf(5)) / k_len
        p_n(2, 0) = p_n(3, 0) - datf(9) / k_len
        p_n(2, 1) = p_n(3, 1)
        ' leading line
        If res1(22) > 0.001F Then
            p_xmax = p_xmin + 100.0 * res1(22) / k_len
        Else
            p_xmax = (p_xmin + p_n(1, 0)) / 2.0
        End If
        p_ymax = p_ymin
        Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 10.0, p_ymax - 1.5 * dky, "w1")
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax, p_ymax - 15, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax - 4.0, p_ymax - 4.0, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
        ' print PH, PV and PE
        p_xmax = p_n(1, 0) + 2.0
        p_ymax = p_n(0, 1) - (p_n(0, 1) - p_n(3, 1)) / 3.0
        Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 1.5 * dkx, p_ymax, "PH")
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 15, p_ymax, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 4.0, p_ymax + 4.0, 0, 1)
        Call RC6Mod.pr_print0(g, rc_font1, p_xmax + dkx / 2.0, p_ymax - 2.0 * dky, "PV")
        Call RC6Mod.pr_line(g, p_xmax, p_ymax - 20.0, p_xmax, p_ymax - 5.0, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 5.0 - 4.0, p_xmax, p_ymax - 5.0, 0, 1)
        Call RC6Mod.pr_line(g, p_xmax - 4.0, p_ymax - 5.0 - 4.0, p_xmax, p_ymax - 5.0, 0, 1)
        ' PE sits at mid-base, at a height of 100 × res1(21) / k_len.
        If load_flg = 1 And res1(21) > 0.001F Then
            p_xmax = (p_n(0, 0) + p_n(1, 0)) / 2.0
            p_ymax = p_n(0, 1) - 100.0 * res1(21) / k_len
            Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 5.0, p_ymax - 1.5 * dky, "PE")
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 15, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax + 4.0, p_ymax - 4.0, p_xmax, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 4.0, p_ymax + 4.0, 0, 1)
        End If
        ' print width
        p_ymax = 30.0
        k_l = 40.0
        str = RC6Mod.float_to_int_to_str(10.0 * datf(8))
        Call RC6Mod.pr_print0(g, rc_font1, (p_n(0, 0) + p_n(1, 0) - Len(str) * dkx) / 2.0, p_n(0, 1) + k_l + 4.0, str)
        Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(1, 0), p_n(0, 1) + k_l, 0, 0)
        Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + p_ymax, p_n(0, 0), p_n(0, 1) + k_l, 0, 0)
        Call RC6Mod.pr_line(g, p_n(1, 0), p_n(0, 1) + p_ymax, p_n(1, 0), p_n(0, 1) + k_l, 0, 0)
        ' hanary
        If opt(16) = 1 And datf(22) > 0.001F And datf(22) < datf(8) Then
            p_xmax = p_xmin + datf(22) / k_len
            p_ymax = 15.0
            k_l = 25.0
            str = RC6Mod.float_to_int_to_str(10.0 * datf(22))
            Call RC6Mod.pr_print0(g, rc_font1, (p_n(0, 0) + p_xmax) / 2.0 - Len(str) * dkx / 2.0, p_n(0, 1) + k_l - dky, str)
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + p_ymax, p_n(0, 0), p_n(0, 1) + k_l, 0, 0)
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_xmax, p_n(0, 1) + k_l, 0, 0)
            Call RC6Mod.pr_line(g, p_xmax, p_n(0, 1) + p_ymax, p_xmax, p_n(0, 1) + k_l, 0, 0)
        End If
        ' print hight
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_ymin, p_xmin - 5.0, p_ymin, 0, 0)
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_n(2, 1), p_xmin - 5.0, p_n(2, 1), 0, 0)
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_ymin, p_xmin - 34.0, p_n(2, 1), 0, 0)
        p_ymax = p_ymin - datf(5) / k_len
        Call RC6Mod.pr_line(g, p_xmin - 34.0, p_ymax, p_xmin - 5.0, p_ymax, 0, 0)
        str = RC6Mod.float_to_int_to_str(10.0 * datf(4))
        Call RC6Mod.pr_print0(g, rc_font1, p_xmin - 34.0 - CType(Len(str) + 1, Single) * dkx, (p_ymax + p_n(2, 1)) / 2.0, str)
        str = RC6Mod.float_to_int_to_str(10.0 * datf(5))
        Call RC6Mod.pr_print0(g, rc_font1, p_xmin - 34.0 - CType(Len(str) + 1, Single) * dkx, (p_ymin + p_ymax - dky) / 2.0, str)
        Call RC6Mod.pr_print0(g, rc_font1, p_xmin - 2.0 * dkx, p_ymax - dky, "GL")
        ' than
        str = RC6Mod.float_to_int_to_str(10.0 * datf(9))
        Call RC6Mod.pr_print0(g, rc_font1, p_n(2, 0) - Len(str) * dkx / 2.0, p_n(2, 1) - 16.0 - dky, str)
        Call RC6Mod.pr_line(g, p_n(2, 0), p_n(2, 1) - 8.0, p_n(2, 0), p_n(2, 1) - 16.0, 0, 0)
        Call RC6Mod.pr_line(g, p_n(3, 0), p_n(3, 1) - 8.0, p_n(3, 0), p_n(3, 1) - 16.0, 0, 0)
        Call RC6Mod.pr_line(g, p_n(2, 0), p_n(2, 1) - 16.0, p_n(3, 0), p_n(2, 1) - 16.0, 0, 0)
        If datf(15) > 0.001F Then
            str = RC6Mod.float_to_int_to_str(10.0 * datf(15))
            Call RC6Mod.pr_print0(g, rc_font1, p_n(3, 0), p_n(3, 1) - 16.0 - dky, str)
            Call RC6Mod.pr_line(g, p_n(1, 0), p_n(3, 1) - 8.0, p_n(1, 0), p_n(3, 1) - 16.0, 0, 0)
            Call RC6Mod.pr_line(g, p_n(3, 0), p_n(3, 1) - 16.0, p_n(1, 0), p_n(3, 1) - 16.0, 0, 0)
        End If
        ' lean
        p_xmax = p_n(3, 0)
        p_ymax = p_n(3, 1)
        If datf(16) < 0.001F Then
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 50.0, p_ymax, 0, 1)
        Else
            k_l = 50.0 * System.Math.Tan(CSng(System.Math.PI) * datf(16) / 180.0)
            str = RC6Mod.float_to_str(datf(16), 0) + "ﾟ"
            Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 2.0 * dkx, p_ymax + 4.0, str)
            If datf(27) > 0.001F And opt(12) = 3 Then
                Call RC6Mod.pr_print0(g, rc_font1, p_xmax + 2.0 * dkx, p_ymax + 4.0 + 1.2 * dky, "かさ上げ高 " + RC6Mod.float_to_str(datf(27), 0) + "m")
            End If
            Call RC6Mod.pr_line(g, p_xmax + 50.0, p_ymax - k_l, p_xmax, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_xmax + 50.0, p_ymax, 0, 0)
            p_xmax = p_xmax + 25.0
            k_l = p_ymax - k_l / 2.0
            Call RC6Mod.pr_line(g, p_xmax, k_l, p_xmax, p_ymax, 0, 0)
            Call RC6Mod.pr_line(g, p_xmax, k_l, p_xmax - 4.0, k_l + 4.0, 0, 0)
            Call RC6Mod.pr_line(g, p_xmax, k_l, p_xmax + 4.0, k_l + 4.0, 0, 0)
        End If
        ' last hanary
        If opt(16) = 0 Or datf(22) < 0.001F Or datf(22) > datf(8) Then
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1), p_n(1, 0), p_n(1, 1), 0, 1)
        Else
            p_xmax = p_xmin + datf(22) / k_len
            p_wx = p_xmax + 30.0 / k_len
            p_ymax = p_ymin + (p_n(1, 0) - p_n(0, 0)) / 10.0
            k_l = p_ymax
            If p_wx >= p_n(1, 0) Then
                p_wx = p_n(1, 0)
            End If
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1), p_xmax, p_ymin, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymin, p_xmax, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_xmax, p_ymax, p_wx, p_ymax, 0, 1)
            Call RC6Mod.pr_line(g, p_wx, p_ymax, p_wx, p_ymin, 0, 1)
            Call RC6Mod.pr_line(g, p_wx, p_ymin, p_n(1, 0), p_n(1, 1), 0, 1)
        End If
        Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1), p_n(2, 0), p_n(2, 1), 0, 1)
        Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1), p_n(3, 0), p_n(3, 1), 0, 1)
        Call RC6Mod.pr_line(g, p_n(2, 0), p_n(2, 1), p_n(3, 0), p_n(3, 1), 0, 1)
        k_l = 60.0 + 2.0 * dky
        Dim p_yl As Single = 0.0
        If res1(12) > 0.001F And (res1(14) + res1(15)) > 0.001F And res1(10) > 1.0 Then
            Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l, 0, 0)
            If res1(14) < 0.001F And res1(15) > 0.001F Then
                p_ymax = 20.0
                Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, 0, 0)
                p_wx = datf(6) + datf(7) + datf(8) - 100.0 * res1(12)
                p_xmax = 3.0 * p_wx / k_len
                Call RC6Mod.pr_line(g, p_n(1, 0) - p_xmax, p_n(1, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l + 20.0, 0, 0)
                p_slope = -20.0 / (3.0 * p_wx / k_len)
            ElseIf res1(15) > 0.001F Then
                If res1(14) > res1(15) Then
                    p_yl = 20.0
                    p_ymax = 20.0 * res1(15) / res1(14)
                Else
                    p_ymax = 20.0
                    p_yl = 20.0 * res1(14) / res1(15)
                End If
                Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(0, 0), p_n(0, 1) + k_l + p_yl, 0, 0)
                Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1) + k_l, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, 0, 0)
                If p_yl > p_ymax Then
                    Call RC6Mod.pr_line(g, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, p_n(0, 0), p_n(0, 1) + k_l + p_yl, 0, 0)
                Else
                    Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l + p_yl, p_n(1, 0), p_n(1, 1) + k_l + p_ymax, 0, 0)
                End If
                p_slope = (p_yl - p_ymax) / (p_n(1, 0) - p_n(0, 0))
            Else
                Call RC6Mod.pr_line(g, p_n(0, 0), p_n(0, 1) + k_l, p_n(0, 0), p_n(0, 1) + k_l + 20.0, 0, 0)
                p_xmax = 300.0 * res1(12) / k_len
                p_yl = 20.0
                Call RC6Mod.pr_line(g, p_n(0, 0) + p_xmax, p_n(0, 1) + k_l, p_n(0, 0), p_n(0, 1) + k_l + 20.0, 0, 0)
                p_slope = 20.0 / (300.0 * res1(12) / k_len)
            End If
            If res1(14) < 0.001F And res1(15) > 0.001F Then p_xmax = p_n(1, 0) - 3.0 * p_wx / k_len Else p_xmax = p_n(0, 0)
            p_hk = p_yl
            Do
                p_xmax = p_xmax + 5.0
                p_hk = p_hk - 5.0 * p_slope
                If p_xmax > p_n(1, 0) Or p_hk < 0 Then Exit Do
                Call RC6Mod.pr_line(g, p_xmax, p_n(0, 1) + k_l, p_xmax, p_n(0, 1) + k_l + p_hk, 0, 0)
            Loop
            ' print sigmak
            If RC6Mod.unit_si = 0 Then
                Call RC6Mod.num_out_22(res1(14), str)
            Else
                Call RC6Mod.num_out_50(RC6Mod.t_to_kn(res1(14)), str)
            End If
            str = RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(res1(14)))
            Call RC6Mod.pr_print0(g, rc_font1, p_n(0, 0) - CType(Len(str) + 1, Single) * dkx, p_n(0, 1) + k_l, str)
            str = RC6Mod.float_to_int_to_str(RC6Mod.t_to_kn(res1(15)))
            Call RC6Mod.pr_print0(g, rc_font1, p_n(1, 0) + dkx, p_n(1, 1) + k_l, str)
        End If
        rc_font1.Dispose()
    End Sub
    ''' <summary>
    ''' Formats n in a fixed-width style chosen by flg. Mode 0 uses num_out_22, modes 1 and 2 use
    ''' num_out_32, and mode 5 uses num_out_60. Modes 3 and 4 switch on unit_si, between 22 and 31
    ''' or between 32 and 41. An empty helper result is replaced by a zero of matching width so
    ''' columns stay aligned; callers Trim the result when embedding it inline.
    ''' </summary>
    Private Function yoh_183(ByVal n As Single, ByVal flg As Integer) As String
        Dim str As String
        If flg = 0 Then
            Call RC6Mod.num_out_22(n, str)
            If str = "" Then
                str = " 0.00"
            End If
        ElseIf flg < 3 Then
            Call RC6Mod.num_out_32(n, str)
            If str = "" Then
                str = "  0.00"
            End If
        ElseIf flg = 3 Then
            If RC6Mod.unit_si = 0 Then
                Call RC6Mod.num_out_22(n, str)
                If str = "" Then
                    str = " 0.00"
                End If
            Else
                Call RC6Mod.num_out_31(n, str)
                If str = "" Then
                    str = "  0.0"
                End If
            End If
        ElseIf flg = 4 Then
            If RC6Mod.unit_si = 0 Then
                Call RC6Mod.num_out_32(n, str)
                If str = "" Then
                    str = "  0.00"
                End If
            Else
                Call RC6Mod.num_out_41(n, str)
                If str = "" Then
                    str = "   0.0"
                End If
            End If
        ElseIf flg = 5 Then
            Call RC6Mod.num_out_60(n, str)
            If str = "" Then
                str = "     0"
            End If
        End If
        yoh_183 = str
    End Function
    ''' <summary>
    ''' Prints the member-stress detail page: the cantilever formulas, then the wall, the rear slab
    ''' and the front slab. Each part is shown as component loads with their M and Q and a net
    ''' total. Values come from yoh_detail, fed with res1 for the ordinary case and res3 for the
    ''' seismic case.
    ''' </summary>
    Private Sub yoh_184(ByVal g As Graphics, ByVal datf() As Single, ByVal opt() As Integer, ByVal res1() As Single, _
        ByVal res3() As Single, ByVal l_case As Integer)
        '
        Dim detail1(NUM_DETAIL) As Single
        Dim detail2(NUM_DETAIL) As Single
        Dim detail3(NUM_DETAIL) As Single
        Dim str(4) As String
        Dim rc_font1 As System.Drawing.Font, rc_font2 As System.Drawing.Font
        Dim p_v, p_h As Single
        Dim i_ref As Integer
        ' set font
        rc_font1 = New System.Drawing.Font(RC6Mod.pr_font_name, CType(RC6Mod.pr_font_size1, Single))
        rc_font2 = New System.Drawing.Font("ＭＳ ゴシック", CType(RC6Mod.pr_font_size1, Single))
        '
        ' initial value
        '
        For i_ref = 0 To NUM_DETAIL
            detail1(i_ref) = 0.0
            detail2(i_ref) = 0.0
            detail3(i_ref) = 0.0
        Next i_ref
        ' set detal
        If l_case = 0 Then
            Call yoh_detail(datf, opt, res1, l_case, detail1, detail2, detail3)
        Else
            Call yoh_detail(datf, opt, res3, l_case, detail1, detail2, detail3)
        End If
        ' print detail
        p_v = 0.0
        p_h = 4.0
        RC6Mod.pr_print1(g, rc_font2, pp(p_v), p_h, "片持梁の応力の計算式")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "固定端の分布荷重w1(kN/m)・自由端の分布荷重w2(kN/m)・固定端からの荷重の作用長さL(m)")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "の等変分布荷重が作用する時の固定端の曲げM(kN･m)とせん断力Q(kN)は下式で計算される")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, "M = ( w1 + 2 × w2 ) × L × L / 6")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, "Q = ( w1 + w2 ) × L / 2")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "固定端からD(m)の位置に集中荷重P(kN)が作用する時の固定端の曲げM(kN･m)とせん断力Q(kN)")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "は下式で計算される")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, "M = P × D")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, "Q = P")
        ' print detail
        p_v = p_v + 1.0
        RC6Mod.pr_print1(g, rc_font2, pp(p_v), p_h, "壁体の応力計算の内訳")

        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "下端固定・上端自由の単位幅の片持梁として計算する")

        ' detail1 holds the wall: 0 the loaded length, 1 the load angle, 2 its cosine, 3 the
        ' coefficient, 5 and 6 the earth-pressure and surcharge intensities. Entries 7 and 8 are
        ' the wall weight per height at bottom and top, multiplied by the seismic coefficient when
        ' printed. Entries 9 to 11 are the moments and 12 to 14 the shears of parts A, B and C.
        str(0) = Format(detail1(0), "###0.000")
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "荷重の作用長さ L = " + str(0) + " m")

        str(0) = Format(detail1(1), "###0.0")
        str(1) = Format(detail1(2), "0.000")
        str(0) = "荷重の作用角 ( 壁面摩擦角を含む )  θ = " + str(0) + "゜"
        str(1) = ", cosθ = " + str(1)
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, str(0) + str(1))

        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(A)土圧による三角形荷重 ( 土圧係数 × 土の単位重量 × 作用長さ × cosθ)")

        str(0) = Format(detail1(3), "0.000")
        str(1) = Format(datf(3), "###0.0")
        str(2) = Format(detail1(0), "###0.000")
        str(3) = Format(detail1(2), "0.000")
        str(4) = Format(detail1(5), "###0.0") + " kN/m"
        str(0) = "w1 = " + str(0) + " × " + str(1) + " × " + str(2) + " × " + str(3) + " = " + str(4)
        str(0) = str(0) + ", w2 = 0.0 kN/m"
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))

        str(0) = "→ M = " + Format(detail1(9), "###0.0") + " kN･m"
        str(1) = ", Q = " + Format(detail1(12), "###0.0") + " kN"
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1))
        '
        RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(B)表面載荷による等分布荷重 ( 土圧係数 × 表面載荷 × cosθ)")
        ' The ordinary case adds the surcharge as part B, and a surcharge of 0.1 or less prints as
        ' zero load. The seismic case prints B as zero and adds part C, the inertia of the wall
        ' itself.
        If l_case = 0 Then
            If datf(2) > 0.1 Then
                str(0) = Format(detail1(3), "0.000")
                str(1) = Format(datf(2), "###0.0")
                str(2) = Format(detail1(2), "0.000")
                str(3) = Format(detail1(6), "###0.0") + " kN/m"
                str(0) = "w1 = w2 = " + str(0) + " × " + str(1) + " × " + str(2) + " = " + str(3)
                RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
                str(0) = "→ M = " + Format(detail1(10), "###0.0") + " kN･m"
                str(1) = ", Q = " + Format(detail1(13), "###0.0") + " kN"
            Else
                str(0) = "w1 = w2 = 0.0 kN/m"
                str(1) = ""
            End If
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1))

            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "下端に生じる最大応力は (A)+(B) により以下のように算出される")

            ' Totals are summed from unrounded values, so a total can differ in its last digit
            ' from the sum of the printed parts; empty helper results become "   0.0" to hold the
            ' width.
            Call RC6Mod.num_out_41(detail1(9), str(0))
            Call RC6Mod.num_out_41(detail1(10), str(1))

            Call RC6Mod.num_out_41(detail1(9) + detail1(10), str(2))
            For i_ref = 0 To 2
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(2) = str(2) + " kN･m"
            str(0) = "ΣM =" + str(0) + " +" + str(1) + " =" + str(2)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
            '
            Call RC6Mod.num_out_41(detail1(12), str(0))
            Call RC6Mod.num_out_41(detail1(13), str(1))
            Call RC6Mod.num_out_41(detail1(12) + detail1(13), str(2))
            For i_ref = 0 To 2
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(2) = str(2) + " kN"
            str(0) = "ΣQ =" + str(0) + " +" + str(1) + " =" + str(2)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
        Else
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, "w1 = w2 = 0.0 kN/m")
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(C)壁板の重量により生じる地震力の値 ( 震度 × 壁体重量 )")

            ' Seismic wall load is k × γ × width at each end. For example k = 0.2, γ = 24 and
            ' widths 0.4 and 0.3 m give 1.92 at the bottom and 1.44 at the top.
            str(0) = Format(datf(21), "###0.000")
            str(1) = Format(detail1(7), "###0.0")
            str(2) = Format(datf(21) * detail1(7), "###0.0") + " kN"
            str(3) = "下端 w1 = " + str(0) + " × " + str(1) + " = " + str(2)
            str(1) = Format(detail1(8), "###0.0")
            str(2) = Format(datf(21) * detail1(8), "###0.0") + " kN"
            str(4) = ", 上端 w2 = " + str(0) + " × " + str(1) + " = " + str(2)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(3) + str(4))
            str(0) = "→ M = " + Format(detail1(11), "###0.0") + " kN･m"
            str(1) = ", Q = " + Format(detail1(14), "###0.0") + " kN"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1))
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "下端に生じる最大応力は (A)+(B)+(C) により以下のように算出される")

            Call RC6Mod.num_out_41(detail1(9), str(0))
            Call RC6Mod.num_out_41(detail1(10), str(1))
            Call RC6Mod.num_out_41(detail1(11), str(2))
            Call RC6Mod.num_out_41(detail1(9) + detail1(10) + detail1(11), str(3))
            For i_ref = 0 To 3
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(3) = str(3) + " kN･m"
            str(0) = "ΣM =" + str(0) + " +" + str(1) + " +" + str(2) + " =" + str(3)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
            '
            Call RC6Mod.num_out_41(detail1(12), str(0))
            Call RC6Mod.num_out_41(detail1(13), str(1))
            Call RC6Mod.num_out_41(detail1(14), str(2))
            Call RC6Mod.num_out_41(detail1(12) + detail1(13) + detail1(14), str(3))
            For i_ref = 0 To 3
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(3) = str(3) + " kN"
            str(0) = "ΣQ =" + str(0) + " +" + str(1) + " +" + str(2) + " =" + str(3)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
        End If
        ' 
        p_v = p_v + 1.0
        RC6Mod.pr_print1(g, rc_font2, pp(p_v), p_h, "底版後部の応力計算の内訳")

        ' A rear slab length below 0.1 in datf units is reported as absent, and its loads are not
        ' printed.
        If datf(7) < 0.1 Then
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "該当する部位がない")
        Else
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "左端固定・右端自由の単位幅の片持梁として計算する")
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(A)接地圧により下から上に向けて作用する等変分布荷重")
            ' detail2 holds the rear slab: 0 and 1 the ground pressures at the fixed and free
            ' ends, 2 the loaded length, 3 and 4 the slab and soil loads per length, 5 and 6 the
            ' point load and its distance. Entries 7 to 10 are the moments and 11 to 14 the shears
            ' of parts A to D.
            str(0) = "左端 w1 = " + Format(detail2(0), "###0.0") + " kN/m"
            str(1) = ", 右端 w2 = " + Format(detail2(1), "###0.0") + " kN/m"
            str(2) = ", 荷重の作用長さ L = " + Format(detail2(2), "###0.000") + " m"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1) + str(2))

            str(0) = "→ M = " + Format(detail2(7), "###0.0") + " kN･m"
            str(1) = ", Q = " + Format(detail2(11), "###0.0") + " kN"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1))
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(B)底版の自重により上から下に向けて作用する等分布荷重")

            str(0) = "w1 = w2 = " + Format(detail2(3), "###0.0") + " kN/m"
            str(0) = str(0) + ", L = " + Format(0.001 * datf(7), "###0.000") + " m"
            str(1) = " → M = " + Format(detail2(8), "###0.0") + " kN･m"
            str(2) = ", Q = " + Format(detail2(12), "###0.0") + " kN"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1) + str(2))
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(C)上部の土の重量及び表面載荷により上から下に向けて作用する等分布荷重")

            str(0) = "w1 = w2 = " + Format(detail2(4), "###0.0") + " kN/m"
            str(0) = str(0) + ", L = " + Format(0.001 * datf(7), "###0.000") + " m"
            str(1) = " → M = " + Format(detail2(9), "###0.0") + " kN･m"
            str(2) = ", Q = " + Format(detail2(13), "###0.0") + " kN"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1) + str(2))
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(D)土圧の鉛直成分により上から下に向けて作用する集中荷重")

            If detail2(5) > 0.1 Then
                str(0) = "P = " + Format(detail2(5), "###0.0") + " kN"
                str(0) = str(0) + ", 荷重の作用位置 D = " + Format(detail2(6), "###0.000") + " m"
                RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
                str(0) = "→ M = " + Format(detail2(10), "###0.0") + " kN･m"
                str(1) = ", Q = " + Format(detail2(14), "###0.0") + " kN"
            Else
                str(0) = "P = 0.0 kN"
                str(1) = ""
            End If
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1))

            ' Ground pressure acts upward against the downward loads, so the net values subtract
            ' B, C and D from A.
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "左端に生じる最大応力は (A)-(B)-(C)-(D) により以下のように算出される")

            Call RC6Mod.num_out_41(detail2(7), str(0))
            Call RC6Mod.num_out_41(detail2(8), str(1))
            Call RC6Mod.num_out_41(detail2(9), str(2))
            Call RC6Mod.num_out_41(detail2(10), str(3))
            Call RC6Mod.num_out_41(detail2(7) - detail2(8) - detail2(9) - detail2(10), str(4))
            For i_ref = 0 To 4
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(4) = str(4) + " kN･m"
            str(0) = "ΣM =" + str(0) + " -" + str(1) + " -" + str(2) + " -" + str(3) + " = " + str(4)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))

            Call RC6Mod.num_out_41(detail2(11), str(0))
            Call RC6Mod.num_out_41(detail2(12), str(1))
            Call RC6Mod.num_out_41(detail2(13), str(2))
            Call RC6Mod.num_out_41(detail2(14), str(3))
            Call RC6Mod.num_out_41(detail2(11) - detail2(12) - detail2(13) - detail2(14), str(4))
            For i_ref = 0 To 4
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(4) = str(4) + " kN"
            str(0) = "ΣQ =" + str(0) + " -" + str(1) + " -" + str(2) + " -" + str(3) + " = " + str(4)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
        End If
        '
        p_v = p_v + 1.0
        RC6Mod.pr_print1(g, rc_font2, pp(p_v), p_h, "底版前部の応力計算の内訳")

        ' As for the rear slab, a front slab below 0.1 in datf units is reported as absent.
        If datf(6) < 0.1 Then
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "該当する部位がない")
        Else
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "左端自由・右端固定の単位幅の片持梁として計算する")
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(A)接地圧により下から上に向けて作用する等変分布荷重")
            ' The front slab's fixed end is on the right, so detail3(1), the pressure at the wall
            ' face, prints as w1, and detail3(0), the front-edge pressure, as w2.
            str(0) = "右端 w1 = " + Format(detail3(1), "###0.0") + " kN/m"
            str(1) = ", 左端 w2 = " + Format(detail3(0), "###0.0") + " kN/m"
            str(2) = ", 荷重の作用長さ L = " + Format(detail3(2), "###0.000") + " m"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1) + str(2))
            '
            str(0) = "→ M = " + Format(detail3(5), "###0.0") + " kN･m"
            str(1) = ", Q = " + Format(detail3(8), "###0.0") + " kN"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1))
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(B)底版の自重により上から下に向けて作用する等分布荷重")

            str(0) = "w1 = w2 = " + Format(detail3(3), "###0.0") + " kN/m"
            str(0) = str(0) + ", L = " + Format(0.001 * datf(6), "###0.000") + " m"
            str(1) = " → M = " + Format(detail3(6), "###0.0") + " kN･m"
            str(2) = ", Q = " + Format(detail3(9), "###0.0") + " kN"
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1) + str(2))
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "(C)前面の土の重量により上から下に向けて作用する等分布荷重")
            '
            str(0) = "w1 = w2 = " + Format(detail3(4), "###0.0") + " kN/m"
            str(0) = str(0) + ", L = " + Format(0.001 * datf(6), "###0.000") + " m"
            ' Front soil of 0.1 or less prints only its intensity, but its M and Q still enter the
            ' subtraction below.
            If detail3(4) > 0.1 Then
                str(1) = " → M = " + Format(detail3(7), "###0.0") + " kN･m"
                str(2) = ", Q = " + Format(detail3(10), "###0.0") + " kN"
            Else
                str(1) = ""
                str(2) = ""
            End If
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0) + str(1) + str(2))
            '
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), p_h, "右端に生じる最大応力は (A)-(B)-(C) により以下のように算出される")

            Call RC6Mod.num_out_41(detail3(5), str(0))
            Call RC6Mod.num_out_41(detail3(6), str(1))
            Call RC6Mod.num_out_41(detail3(7), str(2))
            Call RC6Mod.num_out_41(detail3(5) - detail3(6) - detail3(7), str(3))
            For i_ref = 0 To 3
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(3) = str(3) + " kN･m"
            str(0) = "ΣM =" + str(0) + " -" + str(1) + " -" + str(2) + " = " + str(3)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))

            Call RC6Mod.num_out_41(detail3(8), str(0))
            Call RC6Mod.num_out_41(detail3(9), str(1))
            Call RC6Mod.num_out_41(detail3(10), str(2))
            Call RC6Mod.num_out_41(detail3(8) - detail3(9) - detail3(10), str(3))
            For i_ref = 0 To 3
                If str(i_ref) = "" Then
                    str(i_ref) = "   0.0"
                End If
            Next i_ref
            str(3) = str(3) + " kN"
            str(0) = "ΣQ =" + str(0) + " -" + str(1) + " -" + str(2) + " = " + str(3)
            RC6Mod.pr_print1(g, rc_font1, pp(p_v), 7.0, str(0))
        End If
        rc_font1.Dispose()
        rc_font2.Dispose()
    End Sub
    '--------------------------------------------------------------------------------------
    '	detail set
    '--------------------------------------------------------------------------------------
    Private Sub yoh_detail(ByVal datf() As Single, ByVal opt() As Integer, ByVal res1() As Single, ByVal l_case As Integer, _
        ByRef detail1() As Single, ByRef detail2() As Single, ByRef detail3() As Single)
        Dim d1, d2, d3, l_all, gamma, k_len As Single
        Dim l1, l2, l3, b1, b2, b3, h1, h2, h3 As Single
        Dim p1, p2, p3, p4, m1 As Single
        Dim ppe As Single
        '
        h1 = 0.001 * datf(4)
        h2 = 0.001 * datf(5)
        l1 = 0.001 * datf(6)
        l2 = 0.001 * datf(7)
        l3 = 0.001 * datf(8)
        b1 = 0.001 * datf(9)
        b2 = 0.001 * datf(10)
        b3 = 0.001 * datf(11)
        ' d2 is the mean slab thickness used for self-weight, d3 the wall's loaded length (full
        ' height less the slab thickness at the wall), and l_all the base length L.
        d2 = 0.5 * (b2 + b3)
        d3 = h1 + h2 - b2
        d1 = h1 + h2
        l_all = l1 + l2 + l3
        gamma = datf(20)
        h3 = res1(31)
        If l_case = 0 Then
            ppe = RC6Mod.t_to_kn(res1(19))
        Else
            ppe = 0.0
        End If
        ' With e/L below 1/6, pressure varies linearly from p1 at the front edge to p2 at the
        ' rear. p3 and p4 interpolate it at the wall's front and back faces: p1 = 150, p2 = 50, L
        ' = 2.4, l1 = 0.5 and l3 = 0.4 give p3 = 129.2 and p4 = 112.5.
        If res1(25) < 1.0 / 6.0 Then
            p1 = RC6Mod.t_to_kn(res1(14))
            p2 = RC6Mod.t_to_kn(res1(15))
            p3 = p2 + (p1 - p2) / l_all * (l_all - l1)
            p4 = p2 + (p1 - p2) / l_all * (l_all - l1 - l3)
            '
            If l2 > 0.1 Then
                detail2(0) = p4
                detail2(1) = p2
                detail2(2) = l2
                ' Rear slab: uniform p2 plus a triangle rising to p4 at the fixed end. So M = p2
                ' L²/2 + (p4 − p2) L²/6 and Q = p2 L + (p4 − p2) L/2, which equal the printed
                ' formula with w1 = p4 and w2 = p2.
                detail2(7) = p2 * l2 * l2 / 2.0 + (p4 - p2) * l2 * l2 / 6.0
                detail2(11) = p2 * l2 + (p4 - p2) * l2 / 2.0
            End If
            '
            If l1 > 0.1 Then
                detail3(0) = p1
                detail3(1) = p3
                detail3(2) = l1
                ' Front slab: the triangle peaks at the free front edge, so its resultant acts
                ' 2L/3 from the fixed end and the moment term uses L²/3.
                detail3(5) = p3 * l1 * l1 / 2.0 + (p1 - p3) * l1 * l1 / 3.0
                detail3(8) = p3 * l1 + (p1 - p3) * l1 / 2.0
            End If
        Else
            ' Otherwise the pressure is a triangle of length m1 = 3d from the front edge, peaking
            ' at p1. The rear slab takes only the part beyond l1 + l3, and only when the pressure
            ' there exceeds 0.1.
            p1 = RC6Mod.t_to_kn(res1(14))
            m1 = 3.0 * res1(12)
            If l2 > 0.1 Then
                p4 = p1 * (m1 - l1 - l3) / m1
                If p4 > 0.1 Then
                    detail2(0) = p4
                    detail2(2) = m1 - l1 - l3
                    detail2(7) = p4 * (m1 - l1 - l3) * (m1 - l1 - l3) / 6.0
                    detail2(11) = p4 * (m1 - l1 - l3) / 2.0
                End If
            End If
            If l1 > 0.1 Then
                detail3(0) = p1
                ' When the triangle reaches past the front slab, the trapezoid formulas apply.
                ' When it ends inside the slab, the whole resultant p1 × m1 / 2 acts l1 − m1/3
                ' from the fixed end: p1 = 200, d = 0.3 and l1 = 1.2 give m1 = 0.9, M = 81 and Q =
                ' 90.
                If l1 < m1 Then
                    p3 = p1 * (m1 - l1) / m1
                    detail3(1) = p3
                    detail3(2) = l1
                    detail3(5) = p3 * l1 * l1 / 2.0 + (p1 - p3) * l1 * l1 / 3.0
                    detail3(8) = p3 * l1 + (p1 - p3) * l1 / 2.0
                Else
                    detail3(2) = m1
                    detail3(5) = p1 * m1 / 2.0 * (l1 - m1 / 3.0)
                    detail3(8) = p1 * m1 / 2.0
                End If
            End If
        End If
        '
        detail2(3) = gamma * d2
        detail2(4) = RC6Mod.t_to_kn(res1(3)) / l2
        detail2(5) = RC6Mod.t_to_kn(res1(18)) + ppe
        detail2(6) = l2
        detail2(8) = gamma * d2 * l2 * l2 / 2.0
        detail2(9) = RC6Mod.t_to_kn(res1(3)) * l2 / 2.0
        detail2(10) = (RC6Mod.t_to_kn(res1(18)) + ppe) * l2
        detail2(12) = gamma * d2 * l2
        detail2(13) = RC6Mod.t_to_kn(res1(3))
        detail2(14) = RC6Mod.t_to_kn(res1(18)) + ppe
        detail3(3) = gamma * d2
        detail3(4) = RC6Mod.t_to_kn(res1(26)) / l1
        detail3(6) = gamma * d2 * l1 * l1 / 2.0
        detail3(7) = RC6Mod.t_to_kn(res1(26)) * l1 / 2.0
        detail3(9) = gamma * d2 * l1
        detail3(10) = RC6Mod.t_to_kn(res1(26))
        'detail_kabe
        k_len = Cos(GtoR(res1(32)))
        detail1(0) = d3
        detail1(1) = res1(32)
        detail1(2) = k_len
        detail1(3) = h3
        detail1(5) = k_len * h3 * datf(3) * d3
        detail1(9) = k_len * h3 * datf(3) * d3 * d3 * d3 / 6.0
        detail1(12) = k_len * h3 * datf(3) * d3 * d3 / 2.0
        ' The ordinary case adds surcharge uniform along the wall, with M = w L²/2 and Q = w L.
        ' The seismic case adds wall inertia varying from k γ l3 at the bottom to k γ b1 at the
        ' top. That gives M = γ L² (l3 + 2 b1) k / 6 and Q = γ L (l3 + b1) k / 2.
        If l_case = 0 Then
            detail1(6) = k_len * h3 * datf(2)
            detail1(10) = k_len * h3 * datf(2) * d3 * d3 / 2.0
            detail1(13) = k_len * h3 * datf(2) * d3
        Else
            detail1(4) = gamma * d3 * (l3 + b1) / 2.0
            detail1(7) = gamma * l3
            detail1(8) = gamma * b1
            detail1(11) = gamma * d3 * d3 * (l3 + 2.0 * b1) * datf(21) / 6.0
            detail1(14) = gamma * d3 * (l3 + b1) * datf(21) / 2.0
        End If

    End Sub
    ''' <summary>
    ''' Advances the row counter passed by reference and returns the new value, so successive
    ''' pp(p_v) calls print one row lower each time. Passing an expression instead of a variable
    ''' would leave the counter unchanged.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0
        Return k
    End Function
    ''' <summary>
    ''' Reads record n from the work file into the caller's arrays in place. title_fil locates the
    ''' record at (n − 1) × datsize + 1 and returns its title. The fields then follow in a fixed
    ''' order that must match the writer of the file. File number 1 is opened and closed here, so
    ''' the caller must not hold it open. Every shown path returns 1.
    ''' </summary>
    Private Function yoh_ref(ByRef datf() As Single, ByRef bar_pla() As Integer, ByRef opt() _
        As Integer, ByRef res1() As Single, ByRef res2(,) As Single, ByRef res3() As Single, ByRef res4(,) _
        As Single, ByRef title As String, ByRef kei_mat() As Integer, ByRef n As Integer) As Integer
        Dim i_ref, j_ref As Integer
        Dim i_sh As Short
        '
        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)
        '
        Call RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1) '表題を見つける
        '
        Dim dumy As Single
        ' The first block is datf(0) to datf(27), then the ordinary results res1(0 to 37);
        ' datf(28) to datf(30) come after those results.
        For i_ref = 0 To DnOld
            FileGet(1, datf(i_ref))
        Next i_ref
        For i_ref = 0 To Rn
            FileGet(1, res1(i_ref))
        Next i_ref
        FileGet(1, datf(28))
        FileGet(1, datf(29))
        FileGet(1, datf(30))
        ' res2 is read row by row: res2(0, 0 to 3), then row 1, through row 5; res4 uses the same
        ' order.
        For i_ref = 0 To 5
            For j_ref = 0 To 3
                FileGet(1, res2(i_ref, j_ref))
            Next j_ref
        Next i_ref
        For i_ref = 0 To Rn
            FileGet(1, res3(i_ref))
        Next i_ref
        ' Three values between res3 and res4 are read into dumy and discarded so the following
        ' reads stay aligned.
        FileGet(1, dumy)
        FileGet(1, dumy)
        FileGet(1, dumy)
        For i_ref = 0 To 5
            For j_ref = 0 To 3
                FileGet(1, res4(i_ref, j_ref))
            Next j_ref
        Next i_ref
        ' These integers are stored as 16-bit values and widened on read: twelve bar placement
        ' values, eleven material indices and option flags 12 to 16.
        For i_ref = 0 To PitchErr
            FileGet(1, i_sh)
            bar_pla(i_ref) = i_sh
        Next i_ref
        For i_ref = 0 To 10
            FileGet(1, i_sh)
            kei_mat(i_ref) = i_sh
        Next i_ref
        For i_ref = 12 To 16
            FileGet(1, i_sh)
            opt(i_ref) = i_sh
        Next i_ref
        FileGet(1, i_sh)
        ' One stored value packs two flags as decimal digits: 23 gives opt(17) = 3 and opt(18) =
        ' 2.
        opt(17) = i_sh Mod 10
        opt(18) = i_sh \ 10
        FileClose(1)
        '
        Return 1
    End Function
    ''' <summary>
    ''' Builds RC6Mod.pr_index, the ordered list of pages, with entries from index 1: column 0 the
    ''' record, column 1 the load case, column 2 the page kind. A record gets its ordinary summary,
    ''' plus an ordinary detail page when rc7r3 is above 0 and option 14 is 0. When option 15 is set
    ''' and datf(21) exceeds 0.001, it also gets a seismic summary and, under the same condition, a
    ''' seismic detail. Two fully enabled records give eight entries.
    ''' </summary>
    Public Sub set_pr_index()
        Dim datf(Dn) As Single, res1(Rn) As Single, bar_pla() As Integer, _
            opt() As Integer, kei_mat() As Integer, _
            res2(5, 3) As Single, res3(Rn) As Single, _
            res4(5, 3) As Single, title As String, i_ref, j_ref As Integer
        '
        opt = New Integer(18) {}
        bar_pla = New Integer(PitchErr) {}
        kei_mat = New Integer(10) {}
        ' Sized for six entries per record plus index 0; no record adds more than four.
        ReDim RC6Mod.pr_index(6 * RC6Mod.counter + 1, 3)
        For i_ref = 0 To 3 * RC6Mod.counter
            For j_ref = 0 To 2
                RC6Mod.pr_index(i_ref, j_ref) = 0
            Next j_ref
        Next i_ref
        RC6Mod.pr_index_count = 0
        For i_ref = 1 To RC6Mod.counter
            ' Listing stops at the first record for which yoh_ref returns 0 or less.
            If yoh_ref(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, i_ref) <= 0 Then Exit For
            RC6Mod.pr_index_count = RC6Mod.pr_index_count + 1
            RC6Mod.pr_index(RC6Mod.pr_index_count, 0) = i_ref
            If RC6Mod.rc7r3 > 0 And opt(14) = 0 Then
                RC6Mod.pr_index_count = RC6Mod.pr_index_count + 1
                RC6Mod.pr_index(RC6Mod.pr_index_count, 0) = i_ref
                RC6Mod.pr_index(RC6Mod.pr_index_count, 2) = 1
            End If
            If opt(15) <> 0 And datf(21) > 0.001F Then
                RC6Mod.pr_index_count = RC6Mod.pr_index_count + 1
                RC6Mod.pr_index(RC6Mod.pr_index_count, 0) = i_ref
                RC6Mod.pr_index(RC6Mod.pr_index_count, 1) = 1
                If RC6Mod.rc7r3 > 0 And opt(14) = 0 Then
                    RC6Mod.pr_index_count = RC6Mod.pr_index_count + 1
                    RC6Mod.pr_index(RC6Mod.pr_index_count, 0) = i_ref
                    RC6Mod.pr_index(RC6Mod.pr_index_count, 1) = 1
                    RC6Mod.pr_index(RC6Mod.pr_index_count, 2) = 1
                End If
            End If
        Next i_ref
    End Sub
    ''' <summary>
    ''' Prints the report as successive pages, starting at page 1 and entry 1. It calls yoh_180 with
    ''' no Graphics object and stores the returned resume entry in pr_data_count. A new PDF page is
    ''' added only when more remains, so none follows the last page. pr_page_count returns to 0 at
    ''' the end, and pr_global_page advances once per page break.
    ''' </summary>
    Public Sub yoh_pdf()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do While True
            RC6Mod.pr_data_count = yoh_180(Nothing)
            If RC6Mod.pr_data_count = 0 Then
                RC6Mod.pr_page_count = 0
                Exit Do
            End If
            RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
            RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
            RC6Mod._c1pdf.NewPage()
        Loop
    End Sub
    ''' <summary>
    ''' Registers the size index of each reinforced position, 0 to 3, in the shared bar list along
    ''' with the record's material table.
    ''' </summary>
    Private Sub yoh_bar_list(ByVal bar_pla() As Integer, ByVal kei_mat() As Integer)
        Dim i_ref As Integer
        For i_ref = 0 To 3
            If bar_pla(i_ref) > 0 Then
                RC6Mod.set_bar_list(1, bar_pla(4 + i_ref), kei_mat)
            End If
        Next i_ref
    End Sub
    ''' <summary>
    ''' Picks the material for the drawing text. Among reinforced positions, the smallest value
    ''' get_kei_num returns for their size index selects the kei_mat entry, so values 3 and 1 return
    ''' kei_mat(1). With no reinforced position it falls back to kei_mat(10).
    ''' </summary>
    Private Function yoh_bar_mat(ByVal bar_pla() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim i_ref, i_kei As Integer
        Dim i_mat As Integer = 10
        '
        For i_ref = 0 To 3
            If bar_pla(i_ref) > 0 Then
                i_kei = RC6Mod.get_kei_num(bar_pla(4 + i_ref))
                If i_kei < i_mat Then
                    i_mat = i_kei
                End If
            End If
        Next i_ref
        Return (kei_mat(i_mat))
    End Function
    ''' <summary>
    ''' Degrees to radians: 30 gives 0.5236.
    ''' </summary>
    Private Function GtoR(ByVal g As Single) As Single
        Dim k_r As Single
        '
        k_r = CSng(Math.PI) * g / 180.0
        GtoR = k_r
        '
    End Function
End Class
