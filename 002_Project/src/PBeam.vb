' Renders a tabular printout of reinforced-concrete member records, one record per page section,
' with left-end, center and right-end columns. ext_def seeds the shared RC6Mod name tables and
' defaults, beam_180 lays out one page by reading records through beam_ref and drawing each with
' beam_181, and beam_pdf calls beam_180 repeatedly until it returns 0. Records are fixed-size
' binary blocks in RC6Mod.FilWrk, located by record number times RC6Mod.datsize. Paging state
' passes between calls through RC6Mod.pr_page_count and pr_data_count, so beam_180's return value
' is the record the next page starts from.
Imports C1.C1Pdf
Public Class PBeam
    ''' <summary>
    ''' Dn, Sn and Rn are column strides: datf, dati and resf each hold three column blocks at i*Dn,
    ''' i*Sn and i*Rn, so the right end (i = 2) reads its first datf value at datf(20).
    ''' </summary>
    Const Dn As Integer = 10                ' #define DN       10
    Const Sn As Integer = 6                 ' #define SN       6
    Const Rn As Integer = 21                ' #define RN       21
    ''' <summary>
    ''' These are the highest indices used, so arrays declared as (Dnmax) have Dnmax+1 elements;
    ''' beam_ref fills datf up to index 37 and resf up to 67.
    ''' </summary>
    Const Dnmax As Integer = 37             ' #define DNMAX    37
    Const Snmax As Integer = 26             ' #define SNMAX    26
    Const Rnmax As Integer = 67             ' #define RNMAX    67
    Const MAX_RESF As Integer = 31
    ''' <summary>
    ''' 275*2-1 = 549 is kept in datsize_old, while the 579-byte DATA_BYTE drives record offsets.
    ''' </summary>
    Const DATA_BYTE_OLD As Integer = 275 * 2 - 1  '549
    Const DATA_BYTE As Integer = 579
    '-------------------------------------------------------------------------------
    '   「各階柱脚リスト」コマンド
    '-------------------------------------------------------------------------------
    Public Sub ext_def()
        ' bar_m_c holds the grade names, indices 0..3, which beam_181 reaches through kei_mat.
        RC6Mod.bar_m_c(0) = "SD295"           '/* 主筋名称の初期化 */
        RC6Mod.bar_m_c(1) = "SD345"           ' ver014
        RC6Mod.bar_m_c(2) = "SD390"           'ver014
        RC6Mod.bar_m_c(3) = "SD490"           'ver014

        ' bar_d_c indices 0..10 are selected by dati(18), dati(19) and dati(23); beam_181
        ' substitutes other text when dati(19) exceeds 10.
        RC6Mod.bar_d_c(0) = "D10"           '/* 鉄筋名称の初期化 */
        RC6Mod.bar_d_c(1) = "D13"
        RC6Mod.bar_d_c(2) = "D16"
        RC6Mod.bar_d_c(3) = "D19"
        RC6Mod.bar_d_c(4) = "D22"
        RC6Mod.bar_d_c(5) = "D25"
        RC6Mod.bar_d_c(6) = "D29"
        RC6Mod.bar_d_c(7) = "D32"
        RC6Mod.bar_d_c(8) = "D35"
        RC6Mod.bar_d_c(9) = "D38"
        RC6Mod.bar_d_c(10) = "D41"             'ver013

        ' bar_at runs parallel to bar_d_c, so the same index picks the name and its value.
        RC6Mod.bar_at(0) = 0.71!
        RC6Mod.bar_at(1) = 1.27!
        RC6Mod.bar_at(2) = 1.99!
        RC6Mod.bar_at(3) = 2.87!
        RC6Mod.bar_at(4) = 3.87!
        RC6Mod.bar_at(5) = 5.07!
        RC6Mod.bar_at(6) = 6.42!
        RC6Mod.bar_at(7) = 7.94!
        RC6Mod.bar_at(8) = 9.57!
        RC6Mod.bar_at(9) = 11.4!
        RC6Mod.bar_at(10) = 13.4!          'ver013
        ' (とりあえず入れる)

        RC6Mod.con_use = 21.0F '  /* コンクリート使用Fc */
        RC6Mod.con_g = 24.0F
        RC6Mod.con_mat = 0    '/* ｺﾝｸﾘ-ﾄ種別 */

        ' counter bounds every record loop in beam_180, so after this reset nothing is printed
        ' until it is set again.
        RC6Mod.counter = 0    '/* データの数 */
        RC6Mod.current = 0    '/* 現在のデータカ-ソル */
        RC6Mod.mode = 0       '/* 処理のモ-ド 基準階をコントロール */

        RC6Mod.t_count = 0    '/* スト-ク セットカウンタ */

        ' beam_ref positions record n at (n-1)*datsize+1, so with 579 the third record starts at
        ' byte 1159.
        RC6Mod.datsize = DATA_BYTE '579         '/* データ構造体の大きさ */
        RC6Mod.datsize_old = DATA_BYTE_OLD  '549=275*2-1

        RC6Mod.cur_name = ""   '   /* ドライブ名 ~:\ */
        RC6Mod.cur_path = ""   '    /* パス名 カレントデ－タのパス－データありカレント */

        ' beam_181 draws its outer box pr_xw characters wide and pr_yw-1 lines tall, which gives
        ' 17 lines for 18.
        RC6Mod.pr_xw = 96        '/* シ-ト幅(文字数) */
        RC6Mod.pr_yw = 18        '/* シ-ト長さ */
    End Sub
    ''' <summary>
    ''' Draws one page and returns the record to resume from on the next page, 1 when the first-page
    ''' query selects return, or 0 when printing is finished.
    ''' </summary>
    Public Function beam_180(g As System.Drawing.Graphics) As Integer
        Dim j1, j2, i, num As Integer
        Dim datf(Dnmax) As Single
        Dim resf(Rnmax) As Single
        Dim dati(Snmax) As Integer
        Dim bv As Integer
        Dim title As String
        ' beam_ref writes opt(9), so this bound cannot shrink.
        Dim opt(9) As Integer
        Dim ud(2) As Integer
        Dim l_name As String
        Dim r_name As String
        Dim kei_mat(10) As Integer
        '-------------------------- 障害物デ-タ領域 2row;
        Dim vbPr_stat1, vbPr_stat2 As Integer
        Dim vbPr_page As Integer    '/* ﾍﾟｰｼﾞ数 */
        Dim d_im As Integer         '/* データｰ数 */
        '-------------------------- 障害物デ-タ領域 1ru
        vbPr_page = RC6Mod.pr_page_count
        d_im = RC6Mod.pr_data_count
        '-------------------------- ここまで
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y
        '-------------------------- 障害物デ-タ領域 6row;
        RC6Mod.pr_page(g, vbPr_page)
        '-------------------------- ここまで
        vbPr_stat1 = 0
        vbPr_stat2 = 0
        ' Before anything is drawn, the detail III pass scans every record to register its
        ' main-bar and stirrup types; slab bars are added only when opt(0) is not 1 and dati(22)
        ' is positive.
        If 0 < RC6Mod.pr_detail3 Then  '  /* 「詳細形式III」*/
            RC6Mod.init_bar_list()                    '/* 鉄筋リストを初期化 */
            For bv = 1 To RC6Mod.counter
                If beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, bv) > 0 Then
                    RC6Mod.set_bar_list(0, dati(18), kei_mat)  '/* 主筋の種類 */
                    RC6Mod.set_bar_list(0, dati(19), kei_mat)  '/* ｽﾄﾗｯﾌﾟの種類 */
                    If CBool(opt(0) <> 1 And dati(22) > 0) Then                 '/* 「スラブ付き」*/
                        RC6Mod.set_bar_list(0, dati(23), kei_mat)  '/* スラブの種類 */
                    End If
                End If
            Next bv
        End If

        ' Only page 1 gets the caption and three detail blocks; if the page query then chooses
        ' return, the function exits with 1, which beam_pdf treats as a resume point and opens a
        ' new page.
        If CBool(vbPr_page = 1) Then '     /* １頁目のみ */
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "R02")
            RC6Mod.write_detail(g, 2, "R02")
            RC6Mod.write_detail(g, 3, "R02")
            If CBool(RC6Mod.pr_query_page()) Then  '/* 改頁メニュー */
                If CBool(RC6Mod.pr_xn = 1 Or vbPr_stat1 = 1) Then   '/* 「戻る」選択時 */
                    '-------------------------- 障害物デ-タ領域 2row;
                    beam_180 = 1
                    '-------------------------- 障害物デ-タ領域 2row;
                    Exit Function
                End If
                ' Once vbPr_stat1 is 1, the next full page returns to the caller instead of
                ' continuing to draw on the same graphics.
                vbPr_stat1 = 1
            End If
        End If

        ' j2 is the last record to print: counter for all data, otherwise the highest index with
        ' onoff = 1, e.g. onoff 0,1,0,1,0 for records 1..5 gives j2 = 4.
        If CBool(RC6Mod.pr_some_data = 0) Then     '  /* 全てのデ－タを印刷	 */
            j2 = RC6Mod.counter
        Else                                     '/* 指定範囲のデ－タを印刷 */
            j2 = 0
            For j1 = 1 To RC6Mod.counter
                If RC6Mod.onoff(j1) = 1 Then
                    j2 = j1
                End If
            Next j1
        End If
        ' Starting at d_im continues where the previous page stopped; with pr_some_data = 1,
        ' records whose onoff is 0 are skipped.
        For num = d_im To j2                         '   /* デ－タ数のループ */
            i = 1
            If CBool(RC6Mod.pr_some_data = 1) Then
                i = RC6Mod.onoff(num)
            End If
            If CBool(i <> 0) Then
                If 0 < beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, num) Then
                    If CBool(vbPr_page = 1 And RC6Mod.pr_query_page()) Then  '   /* 改頁メニュー */
                        vbPr_stat2 = 0
                        If CBool(RC6Mod.pr_xn = 1 Or vbPr_stat1 = 1) Then   '/* 「戻る」選択時 */
                            Return num
                        Else
                            vbPr_stat1 = 1
                        End If
                    End If
                    beam_181(g, datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)   '/* 一柱脚につき1行 */
                    vbPr_stat2 = vbPr_stat2 + 1
                    ' After pr_yn rows the page breaks and returns num+1 so the next call starts
                    ' after this record; no break is taken at the last record, so no empty
                    ' trailing page is produced.
                    If CBool(num < RC6Mod.counter And vbPr_stat2 = RC6Mod.pr_yn) Then '/*  次頁へ */
                        vbPr_stat2 = 0
                        If CBool(RC6Mod.pr_xn = 1 Or vbPr_stat1 = 1) Then
                            Return num + 1
                        Else
                            vbPr_stat1 = 1
                        End If
                    End If

                    ' Publishes the page state and the row count after each record.
                    RC6Mod.pr_set_info(vbPr_stat1, vbPr_stat2)
                    '-------------------------- 障害物デ-タ領域 2row;
                Else
                    ' A non-positive beam_ref result ends printing with 0.
                    Return 0
                    '-------------------------- ここまで
                End If
            End If
        Next num
        '-------------------------- 障害物デ-タ領域 2row;
        Return 0
        '-------------------------- ここまで
    End Function
    ''' <summary>
    ''' Draws one record: a label column on the left and three value columns at x 13, 26 and 39,
    ''' boxed by vertical rules at 12, 25, 38 and 51. c5 is a row cursor that pp advances before
    ''' every print, so each pr_print call lands one line lower.
    ''' </summary>
    Private Sub beam_181(g As System.Drawing.Graphics, datf() As Single, dati() As Integer, resf() As Single, opt() As Integer, ud() As Integer, title As String, l_name As String, r_name As String, kei_mat() As Integer)
        Dim j1, i As Integer
        Dim str(2) As String
        Dim strf As System.Drawing.Font = New System.Drawing.Font(RC6Mod.pr_font_name, CSng(RC6Mod.pr_font_size1))
        Dim c5 As Single
        RC6Mod.pr_scale_x = 1.0!
        RC6Mod.pr_scale_y = 1.0!
        RC6Mod.pr_title_print(g, title, 0)    '/* タイトル印刷 {0 = title_line}*/

        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)
        c5 = 0.0!
        For i = 0 To 2
            str(i) = ""
        Next i
        ' A column heading stays blank when its end name is empty or its ud entry is -1.
        If CBool(Trim(l_name) <> "") Then
            str(0) = Trim(l_name) & "端"
        End If
        If ud(1) <> -1 Then
            str(1) = "中央"
        End If
        If ud(2) <> -1 Then
            str(2) = Trim(r_name) & "端"
        End If

        RC6Mod.pr_print3(g, strf, pp(c5), 16.0!, str(0), 29.0!, str(1), 42.0!, str(2))
        RC6Mod.pr_print1(g, strf, pp(c5), 1.0!, "断面")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "主筋", 6.0!, "上")
        RC6Mod.pr_print1(g, strf, pp(c5), 6.0!, "下")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "dt,", 6.0!, "pt(%)")
        RC6Mod.pr_print1(g, strf, pp(c5), 1.0!, "ST.")
        RC6Mod.pr_print1(g, strf, pp(c5), 6.0!, "pw(%)")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "ML", 5.0!, "(検定)")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "ME,", 6.0!, "ME'")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "MS上", 5.0!, "(検定)")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "MS下", 5.0!, "(検定)")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "QL", 5.0!, "(検定)")
        RC6Mod.pr_print1(g, strf, pp(c5), 1.0!, "QE")
        RC6Mod.pr_print2(g, strf, pp(c5), 1.0!, "QS", 5.0!, "(検定)")
        RC6Mod.pr_print1(g, strf, pp(c5), 1.0!, "αL, αS")
        RC6Mod.pr_print1(g, strf, pp(c5), 1.0!, "Mcr")

        ' Resetting c5 to 1 restarts the values at the first data row: pp raises it to 2, the row
        ' where the 断面 label was printed, so values line up with their labels.
        c5 = 1.0!
        For i = 0 To 2
            If CBool(ud(i) >= 0) Then
                ' ud(i) >= 0 marks a column as present; its first two datf values are printed as
                ' "first x second".
                str(i) = RC6Mod.float_to_str((datf(i * Dn)), 0)
                If CBool(str(i) <> "") Then
                    str(i) = str(i) & " x " & RC6Mod.float_to_str(datf(i * Dn + 1), 0)
                End If
            Else
                str(i) = ""
            End If
        Next i
        RC6Mod.pr_print3(g, strf, pp(c5), 13.0!, str(0), 26.0!, str(1), 39.0!, str(2))            '/* 断面寸法 */
        Dim j As Integer
        Dim str1 As String
        ' j = 0 prints the top bars and j = 1 the bottom bars; the second count appears after "/"
        ' only when positive, e.g. counts 4 and 2 with dati(18) = 5 give "4/2-D25", left-padded to
        ' 10 characters.
        For j = 0 To 1
            For j1 = 0 To 2
                If CBool(ud(j1) >= 0) Then
                    str(j1) = CStr(dati(j1 * Sn + 2 * j))
                    If CBool(dati(j1 * Sn + 2 * j + 1) > 0) Then
                        str(j1) = str(j1) & "/" & CStr(dati(j1 * Sn + 2 * j + 1))
                    End If
                    str(j1) = str(j1) & "-" & RC6Mod.bar_d_c(dati(18))
                    beam_183("9999999999", str(j1))
                Else
                    str(j1) = ""
                End If
            Next j1
            RC6Mod.pr_print3(g, strf, pp(c5), 13.0!, str(0), 26.0!, str(1), 39.0!, str(2))     '/* 主筋本数、径 */
        Next j
        For j1 = 0 To 2
            If CBool(ud(j1) >= 0) Then
                ' The datf value is scaled by 10 and the resf ratio by 100 to show a percentage
                ' before the two are joined with a comma.
                RC6Mod.num_out_60(10.0! * datf(j1 * Dn + 2), str(j1))
                RC6Mod.num_out_22(100.0! * resf(j1 * Rn + 2), str1)
                str(j1) = str(j1) & "," & str1
            Else
                str(j1) = ""
            End If
        Next j1
        RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))                                     '/* 引張鉄筋断面積 */

        For j1 = 0 To 2
            If CBool(ud(j1) >= 0) Then
                ' Stirrup text is built as count-name@spacing, e.g. "2-D13@100".
                str(j1) = Format(dati(j1 * Sn + 4), "0") & "-"
                ' Indices above 10 lie beyond bar_d_c, so hi_bar_name is printed instead.
                If dati(19) <= 10 Then
                    str(j1) = str(j1) & RC6Mod.bar_d_c(dati(19))
                Else
                    str(j1) = str(j1) & RC6Mod.hi_bar_name
                End If
                str(j1) = str(j1) & "@" & dati(j1 * Sn + 5)
                beam_183("9999999999", str(j1))
            Else
                str(j1) = ""
            End If
        Next j1
        RC6Mod.pr_print3(g, strf, pp(c5), 13.0!, str(0), 26.0!, str(1), 39.0!, str(2))                                      '/* ｽﾄﾗｯﾌﾟ筋本数、径@間隔 */
        For j1 = 0 To 2
            If CBool(ud(j1) >= 0) Then
                ' resf(j1*Rn+9) is a ratio, shown in percent.
                RC6Mod.num_out_22(100.0 * resf(j1 * Rn + 9), str(j1))
                beam_183("9999999999", str(j1))
            Else
                str(j1) = ""
            End If
        Next j1
        RC6Mod.pr_print3(g, strf, pp(c5), 13.0!, str(0), 26.0!, str(1), 39.0!, str(2))                                     '/* 横補強筋比（％） */
        ' beam_182 already returns "" for absent columns, so no ud test is needed here.
        For j1 = 0 To 2
            str(j1) = beam_182(datf(j1 * Dn + 3), resf(j1 * Rn + 6), ud(j1))
        Next j1
        RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))                                    '/* 長期荷重時のへりあき */

        ' When opt(7) is not 0 the row is not printed, but pp(c5) still advances the cursor so
        ' later rows stay aligned with their labels.
        If CBool(opt(7) = 0) Then
            For j1 = 0 To 2
                RC6Mod.num_out_60((datf(j1 * Dn + 7)), str(j1))
                If CBool(str(j1) <> "") Then
                    RC6Mod.num_out_50((datf(j1 * Dn + 4)), str1)
                    str(j1) = str(j1) & "," & str1
                End If
            Next j1
            RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))                '/* 長期荷重時の許容曲げモーメント */
        Else
            pp(c5)
        End If
        If CBool(opt(7) = 0) Then
            For j1 = 0 To 2
                str(j1) = beam_182(RC6Mod.t_to_kn((resf(j1 * Rn))), resf(j1 * Rn + 7), ud(j1))
            Next j1
            RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))         '/* 長期荷重時の支圧応力度、必要圧縮鉄筋断面積 */
        Else
            pp(c5)
        End If
        If CBool(opt(7) = 0) Then
            For j1 = 0 To 2
                str(j1) = beam_182(RC6Mod.t_to_kn((resf(j1 * Rn + 1))), resf(j1 * Rn + 8), ud(j1))
            Next j1
            RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))     '/* 短期荷重時の支圧応力度、必要圧縮鉄筋断面積 */
        Else
            pp(c5)
        End If

        ' Only the two ends get this row: the right end's indices are 5+2*Dn = 25 and 12+2*Rn =
        ' 54.
        str(0) = beam_182(datf(5), resf(12), ud(0))      '/* 長期荷重時のせん断応力度、必要pw */
        str(1) = ""
        str(2) = beam_182(datf(25), resf(54), ud(2))
        RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))
        ' When opt(7) is not 0, both rows and their cursor advances are skipped.
        If CBool(opt(7) = 0) Then                              '/* 引張・圧縮鉄筋断面積が入力値の時 */
            RC6Mod.num_out_60((datf(6)), str(0))
            RC6Mod.pr_print1(g, strf, pp(c5), 11.0!, str(0))

            For j1 = 0 To 2                  '/* R19または R27で 圧縮応力度、引張応力度の検定値 */
                str(j1) = beam_182(RC6Mod.t_to_kn((resf(j1 * Rn + 19))), resf(j1 * Rn + 13), ud(j1))
            Next j1
            RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))
        End If
        ' The center column (j1 = 1) is always blank; ends show resf +14, and with opt(7) = 0 also
        ' +15 after a comma.
        For j1 = 0 To 2
            str(j1) = ""
            If CBool(j1 <> 1 And ud(j1) <> -1) Then
                RC6Mod.num_out_22((resf(j1 * Rn + 14)), str(j1))
                If CBool(opt(7) = 0) Then '                      /* 鉄筋断面積が入力値 */
                    RC6Mod.num_out_22((resf(j1 * Rn + 15)), str1)
                    str(j1) = str(j1) & "," & str1
                End If
            End If
        Next j1
        RC6Mod.pr_print3(g, strf, pp(c5), 12.0!, str(0), 25.0!, str(1), 38.0!, str(2))   '/* 必要圧縮鉄筋断面積, 引張鉄筋断面積（2本） */

        For j1 = 0 To 2
            RC6Mod.num_out_60(RC6Mod.t_to_kn((resf(j1 * Rn + 20))), str(j1))
        Next j1
        RC6Mod.pr_print3(g, strf, pp(c5), 11.0!, str(0), 24.0!, str(1), 37.0!, str(2))                                    '/* 横補強筋量 */

        ' The second text block starts at column 52, just right of the table's rule at 51, and c5
        ' restarts at the top.
        Dim kt_x As Single
        kt_x = 52.0!
        c5 = 1.0!

        ' Face lengths are printed only when datf(8) exceeds 0.001; the clear length is
        ' datf(8)-datf(9)-datf(29), e.g. 6.00-0.30-0.25 = 5.45.
        If CBool(datf(8) > 0.001) Then '/* フェイス長 */
            str(0) = "フェイス長 左 " & Format((datf(9)), "#0.00")
            str(0) = str(0) & ", 右 " & Format((datf(29)), "#0.00")

            RC6Mod.pr_print1(g, strf, pp(c5), kt_x, str(0))
            str(0) = "内のり長 " & Format((datf(8) - datf(9) - datf(29)), "#0.00")
            RC6Mod.pr_print1(g, strf, pp(c5), kt_x, str(0))
        End If

        str(0) = "長期荷重時のせん断ひび割れ："

        If CBool(dati(25) = 0) Then
            str(1) = "許容する"

        Else
            str(1) = "許容しない"
        End If
        RC6Mod.pr_print1(g, strf, pp(c5), kt_x, str(0) + str(1))
        str(0) = "短期荷重時のせん断力の検討："
        If opt(0) = 4 Then                   '/* 損傷制御 */
            str(1) = "損傷制御"
        Else
            str(1) = "安全性の確保"
        End If

        RC6Mod.pr_print1(g, strf, pp(c5), kt_x, str(0) + str(1))

        ' opt(0) picks the QS formula: 1 uses the coefficient datf(32), 2 uses datf(33), 3 takes
        ' the min of both, and any other value gives the plain sum.
        If opt(0) = 1 Then                '/* 「係数指定」 */
            str(0) = "QS = QL + " & Format((datf(32)), "#0.00") + "QE"
        ElseIf opt(0) = 2 Then            '/* 「有効長指定」 */
            str(0) = "QS = QL + " & Format((datf(33)), "#0.00") + "ΣMy/L'"
        ElseIf opt(0) = 3 Then            '/* 両者指定 */
            str(0) = "QS = QL + min(" & Format((datf(32)), "#0.00") + "QE"
            str(0) = str(0) & ", " & Format((datf(33)), "#0.00") + "ΣMy/L')"
        Else                            '/* 指定なし */
            str(0) = "QS = QL + QE"
        End If
        RC6Mod.pr_print1(g, strf, pp(c5), kt_x + 2.0!, str(0))
        ' My values are listed except for opt(0) 1 or 4; the right end reads resf(58) and
        ' resf(59), i.e. 16+2*Rn and 17+2*Rn.
        If CBool(opt(0) <> 1 And opt(0) <> 4) Then ' /* 係数を指定しない場合 */
            RC6Mod.num_out_50(RC6Mod.t_to_kn(resf(16)), str(0))
            RC6Mod.num_out_50(RC6Mod.t_to_kn(resf(17)), str(1))
            str(2) = "左端 My" & str(0) & "(上)," & str(1) & "(下)"
            RC6Mod.pr_print1(g, strf, pp(c5), kt_x + 2.0!, str(2))
            RC6Mod.num_out_50(RC6Mod.t_to_kn(resf(58)), str(0))
            RC6Mod.num_out_50(RC6Mod.t_to_kn(resf(59)), str(1))
            str(2) = "右端 My" & str(0) & "(上)," & str(1) & "(下)"
            RC6Mod.pr_print1(g, strf, pp(c5), kt_x + 2.0!, str(2))
            If dati(22) > 0 Then
                str(0) = "考慮するスラブ筋 " & dati(22) & "-" & RC6Mod.bar_d_c(dati(23))
                RC6Mod.pr_print1(g, strf, pp(c5), kt_x + 2.0!, str(0))
            End If
        End If
        ' resf(63) is converted from radians to degrees, e.g. 0.5 gives 28.6.
        If dati(20) > 0 Then
            str(0) = "X形筋 " & CStr(dati(20)) & "-" & RC6Mod.bar_d_c(dati(18))
            str(1) = " (θ = " & Format((resf(63) * 180 / 3.14159), "#0.0") + "゜)"
            RC6Mod.pr_print1(g, strf, pp(c5), kt_x, str(0) + str(1))
            RC6Mod.num_out_60(RC6Mod.t_to_kn(resf(65)), str(0))
            str(0) = "dQa = " & RC6Mod.float_to_str(RC6Mod.t_to_kn(resf(65)), 1)
            str(1) = " (γ = " & Format(resf(64), "0.00") & " )"
            RC6Mod.pr_print1(g, strf, pp(c5), kt_x + 2.0!, str(0) + str(1))
            str(0) = "必要pw " & Format((100 * resf(66)), "#0.00")     '/* 必要横補強筋比 */
            RC6Mod.pr_print1(g, strf, pp(c5), kt_x + 2.0!, str(0))
        End If

        If opt(6) = 0 Then                  '/* 最下階柱補正前 */
            str(0) = "Fc"
        Else
            str(0) = "Lc"
        End If
        ' Adding 0.001 before Int keeps a value stored as 20.9999 from printing as 20.
        str(0) = str(0) & Format(Int(datf(30) + 0.001!), "####")
        ' kei_mat maps a bar index (0..10) to a grade index into bar_m_c.
        str(1) = RC6Mod.bar_m_c(kei_mat(dati(18))) & "(主筋)"
        ' Indices above 10 lie beyond bar_d_c and are printed as the high-strength name instead.
        If dati(19) > 10 Then
            str(2) = "高強度筋"
        Else
            str(2) = RC6Mod.bar_m_c(kei_mat(dati(19)))
        End If
        str(2) = str(2) & "(ST.)"
        '/* 使用材料の明示 */ 

        RC6Mod.pr_print1(g, strf, pp(c5), kt_x, "使用コンクリート " & str(0))
        RC6Mod.pr_print2(g, strf, pp(c5), kt_x, "使用鉄筋", kt_x + 9.0!, str(1) & ", " & str(2))
        If CBool(dati(24) = 1) Then
            RC6Mod.pr_print1(g, strf, pp(c5), kt_x, "(短期の許容応力度を使用)")
        End If

        '/* 罫線描画 */
        RC6Mod.pr_line(g, 0.0!, 2 * RC6Mod.line_h, 51.0! * RC6Mod.chrx, 2 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0.0!, 8 * RC6Mod.line_h, 51.0! * RC6Mod.chrx, 8 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0.0!, 12 * RC6Mod.line_h, 51.0! * RC6Mod.chrx, 12 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 0.0!, 16 * RC6Mod.line_h, 51.0! * RC6Mod.chrx, 16 * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 12.0! * RC6Mod.chrx, RC6Mod.line_h, 12.0! * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 25.0! * RC6Mod.chrx, RC6Mod.line_h, 25.0! * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 38.0! * RC6Mod.chrx, RC6Mod.line_h, 38.0! * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 0, 1)
        RC6Mod.pr_line(g, 51.0! * RC6Mod.chrx, RC6Mod.line_h, 51.0! * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 0, 1)
        ' The font is created on each call, so it is disposed here after the last print.
        strf.Dispose()
    End Sub
    ''' <summary>
    ''' Formats "v1(v2)" with num_out_60 and num_out_22; the result is "" when id is negative or
    ''' when v1 formats to an empty string.
    ''' </summary>
    Private Function beam_182(v1 As Single, v2 As Single, id As Integer) As String
        Dim str1 As String
        str1 = ""
        If CBool(id >= 0) Then
            RC6Mod.num_out_60(v1, str1)
            If CBool(str1 <> "") Then
                Dim str3 As String
                RC6Mod.num_out_22(v2, str3)
                str1 = str1 & "(" & str3 & ")"
            End If
        End If
        Beam_182 = str1
    End Function
    ''' <summary>
    ''' Left-pads str2 with spaces to the length of str1; against the 10-character template, "4-D25"
    ''' gains 5 spaces, and longer strings are left unchanged.
    ''' </summary>
    Private Sub beam_183(ByRef str1 As String, ByRef str2 As String)
        Dim j As Integer
        Dim len1, len2 As Integer
        len1 = Len(str1)
        len2 = Len(str2)
        If CBool(len1 > len2) Then
            For j = 1 To len1 - len2
                str2 = " " & str2
            Next j
        End If
    End Sub
    ''' <summary>
    ''' Increments the caller's variable and returns the new value, so pp(c5) used as a y argument
    ''' both advances and selects the row.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0!
        Return (k)
    End Function

    ''' <summary>
    ''' Opens file number 1, positions at record n through title_fil at (n-1)*datsize+1, then reads
    ''' fields sequentially in on-disk order; moving any FileGet shifts every later field. Returns 1
    ''' once the record is read.
    ''' </summary>
    Private Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef l_name As String, ByRef r_name As String, ByRef kei_mat() As Integer, n As Integer) As Integer
        Dim i As Integer
        Dim s As Short

        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
        RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
        ' The first block is datf 0..29, followed by resf 0..62.
        For i = 0 To 29
            FileGet(1, datf(i))
        Next i

        For i = 0 To 62
            FileGet(1, resf(i))
        Next i

        ' These three Singles follow in the order 31, 32, 30, not in index order.
        FileGet(1, datf(31))  '/* 最下階柱補正前のcon_useを格納 */

        FileGet(1, datf(32))    '  /* 損傷制御 */
        FileGet(1, datf(30))

        ' Snmax-9 = 17, so dati 0..17 are read as Shorts and widened to Integer.
        For i = 0 To Snmax - 9

            FileGet(1, s)
            dati(i) = s
        Next i

        For i = 0 To 5
            FileGet(1, s)
            opt(i) = s
        Next i 'for(i=0;i<6;i++)

        For i = 0 To 2
            FileGet(1, s)
            ud(i) = s
        Next i 'for(i=0;i<3;i++)

        ' kei_mat gets Dn+1 = 11 entries, matching bar_d_c indices 0..10.
        For i = 0 To Dn
            FileGet(1, s)
            kei_mat(i) = s
        Next i 'for(i=0;i<DN+1;i++)

        FileGet(1, s)
        opt(9) = s \ 100  '/* ｽﾄﾗｯﾌﾟ区分 */
        ' The packed short holds three decimal digits: s = 123 gives opt(9) = 1, opt(8) = 2,
        ' opt(7) = 3.
        opt(8) = (s Mod 100) \ 10     '/* 端部補強区分 */
        opt(7) = s Mod 10 '/* 長期、短期応力度の出力指定 */

        FileGet(1, s)
        dati(18) = s                        '/* 主筋種類 */
        FileGet(1, s)
        dati(19) = s                        '/* ｽﾄﾗｯﾌﾟ種類 */

        ' Two packed digits: s = 10 gives dati(25) = 1 (printed as 許容しない) and opt(6) = 0 (printed
        ' as Fc).
        FileGet(1, s)
        dati(25) = s \ 10 '/* 長期荷重時のせん断ひび割れ */
        opt(6) = s Mod 10 '/* 最下階柱補正前許容曲げモ－メント出力 */

        RC6Mod.name_fil(l_name, 1, 5)          '/* 左端名称 */
        RC6Mod.name_fil(r_name, 1, 5)          '/* 右端名称 */
        '/*---------テキストファイルの読み込み-----------------------------------------*/
        i = Dnmax
        While CBool(i >= 33)
            FileGet(1, datf(i))
            i = i - 1
        End While

        i = 24
        While CBool(i >= 20)
            FileGet(1, s)
            dati(i) = s
            i = i - 1
        End While

        i = Rnmax
        While CBool(i >= 63)
            FileGet(1, resf(i))
            i = i - 1
        End While

        ' Closing file number 1 frees it, since the next call opens it again.
        FileClose(1)
        Return (1)
    End Function
    ''' <summary>
    ''' Starts at page 1 and record 1, then calls beam_180 with no Graphics until it returns 0; each
    ''' nonzero return is stored as the next start record and opens a new PDF page with the page
    ''' counters advanced, and the loop ends with pr_page_count reset to 0.
    ''' </summary>
    Sub beam_pdf()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        Do
            RC6Mod.pr_data_count = beam_180(Nothing)
            If CBool(RC6Mod.pr_data_count = 0) Then
                RC6Mod.pr_page_count = 0
                Exit Do
            Else
                RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
                RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
                RC6Mod._c1pdf.NewPage()
            End If
        Loop
    End Sub
End Class
