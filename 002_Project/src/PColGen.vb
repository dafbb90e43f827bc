' Builds paginated report pages that check the transverse reinforcement of concrete columns, and
' sets the default tables and settings used elsewhere. col_pdf calls col_180 once per page until
' it returns 0, adding a new PDF page after each call. col_180 walks the members from the start
' number it is given, reads each one's record from the binary work file through col_ref, and draws
' it with col_181. It returns the member number the next page must start from. The page and member
' counters live in shared pr_ variables that col_180 reads and col_pdf writes.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class PColGen
    ''' <summary>
    ''' Dn, Sn and Rn are the last indices col_ref reads into the real, integer and result arrays,
    ''' so they must match the array bounds declared in col_180 (14, 19 and 69).
    ''' </summary>
    Const Dn As Integer = 14
    Const Sn As Integer = 19
    Const Rn As Integer = 69
    Const MAX_RESF As Integer = 16          '結果配列の回数
    Const DATA_BYTE_OLD As Integer = 453
    ''' <summary>
    ''' Record stride in the work file: member n starts at byte (n-1)*453+1, so member 3 starts at
    ''' 907.
    ''' </summary>
    Const DATA_BYTE As Integer = 453
    ''' <summary>
    ''' Offset in resf between the first and second bar layers: layer 1 uses resf(0..10) and layer 2
    ''' uses resf(11..21).
    ''' </summary>
    Const POS_GAP As Integer = 11

    'SFC_DEF - メインメニューで定義した変数をデフォルト値にする
    Sub ext_def()
        ' ext_def resets the shared settings; every other routine in this class assumes these
        ' tables are filled.
        bar_m_c(0) = "SD295"        '鉄筋材質
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"

        ' The index into bar_d_c is the diameter code stored in dati(5) and dati(6); valid codes
        ' are 0 to 10.
        bar_d_c(0) = "D10"          '鉄筋径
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

        ' bar_at is parallel to bar_d_c, so both arrays use the same diameter code.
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
        bar_at(10) = 13.4

        con_use = 21.0      'コンクリートの使用強度
        con_g = 24.0        'コンクリートの単位重量
        con_mat = 0
        counter = 0             '部材数
        current = 0             '作業中の部材番号
        mode = 0
        t_count = 0             '全部材数
        ' col_ref uses datsize to seek, so it must equal the record length of the work file.
        datsize = DATA_BYTE     'データサイズ
        datsize_old = DATA_BYTE_OLD 'データサイズ
        cur_name = ""           '作業中のファイル名
        cur_path = ""

        pr_xw = 72    '文字幅
        pr_yw = 14    '文字高さ
    End Sub

    '柱横筋の照査
    Function col_180(ByVal g As Graphics) As Integer
        ' col_180 prints one page starting at member pr_data_count. It returns the first member
        ' for the next page, or 0 when nothing remains.
        Dim i As Integer        '部材の通し番号
        Dim ii As Integer       '選択された部材数
        Dim datf(14) As Single  '実進入データ
        Dim dati(19) As Integer '整数進入データ
        Dim resf(69) As Single  '実結果データ
        Dim title As String     '柱名称
        Dim np As Integer       '現在のページ数
        Dim cs As Integer       '列数のカウンタ
        Dim kei_mat(10) As Integer
        Dim kk As Integer

        np = pr_page_count      '現在のページ数を保存
        ii = pr_data_count      '開始する部材番号

        'XYの座標はページ毎に原点に戻す
        cur_x = origin_x
        cur_y = origin_y

        '現在のページをクリア
        Call pr_page(g, np)

        Dim page_over As Integer = 0
        Dim itm As Integer = 0      '項目のカウンター
        ' Before printing, a pre-pass reads every member and registers its main and hoop bar codes
        ' with the bar list.
        If pr_detail3 > 0 Then
            init_bar_list()
            For i = 1 To counter
                If col_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                    Call set_bar_list(0, dati(5), kei_mat)     '主筋
                    Call set_bar_list(0, dati(6), kei_mat)     'せん断補強筋
                End If
            Next i
        End If

        'タイトル行の印刷
        If np = 1 Then          'タイトル行の印刷
            ' The caption and details appear only on page 1.
            pr_caption_print(g)
            Call write_detail(g, 1, "R21")
            Call write_detail(g, 2, "R21")
            Call write_detail(g, 3, "R21")
            ' If the caption already fills page 1, it returns 1 so the next page starts again from
            ' member 1. With more than one horizontal panel, page_over lets printing continue into
            ' the second panel first.
            If pr_query_page() Then
                If pr_xn = 1 Or page_over = 1 Then
                    col_180 = 1    '印刷した項目数
                    Exit Function
                End If
                page_over = 1
            End If
        End If
        '部材選択の場合
        Dim ep As Integer
        ' ep is the last member to visit. In selection mode it is the highest index with onoff =
        ' 1, or 0 if none is selected, so the loop does not run.
        If pr_some_data = 0 Then      'すべてのデータ印刷
            ep = counter          '最後の部材まで
        Else
            ep = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    ep = i
                End If
            Next
        End If
        For i = ii To ep
            kk = 1
            '全てを印刷
            If pr_some_data = 1 Then
                ' In selection mode, kk takes the member's on/off flag, so unselected members are
                ' skipped without using a row.
                kk = onoff(i)
            End If
            If kk Then
                If col_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                    ' The page-full check runs before drawing, so a member that would not fit
                    ' becomes the start of the next page.
                    If np = 1 And pr_query_page() Then
                        cs = 0          '列のカウンタリセット
                        If pr_xn = 1 Or page_over = 1 Then
                            col_180 = i    '開始すべき部材番号
                            Exit Function
                        End If
                        page_over = 1
                    End If
                    Call col_181(g, datf, dati, resf, title, kei_mat)
                    cs = cs + 1             '列のカウンタ増
                    ' When cs reaches pr_yn rows, the page or panel is full. The last member is
                    ' excluded so that finishing exactly on a full page still returns 0.
                    If i < counter And cs = pr_yn Then
                        cs = 0          'カウンタリセット
                        If pr_xn = 1 Or page_over = 1 Then
                            col_180 = i + 1             '開始すべき部材番号
                            Exit Function
                        End If
                        page_over = 1
                    End If
                    ' Passes the panel and row state to the layout so the next member block is
                    ' placed below or beside this one.
                    pr_set_info(page_over, cs)
                Else
                    ' If a record cannot be read, printing stops as if finished.
                    col_180 = 0
                    Exit Function
                End If

            End If
        Next i
        col_180 = 0
    End Function
    Private Sub col_181(ByVal g As Graphics, _
                        ByVal datf() As Single, _
                        ByVal dati() As Integer, _
                        ByVal resf() As Single, _
                        ByVal title As String, _
                        ByVal kei_mat() As Integer)
        Dim s(9) As String              '文字列の保存
        Dim my_font As New Font(pr_font_name, pr_font_size1)
        Dim text1 As String
        Dim i, j As Integer

        pr_scale_x = 1.0
        pr_scale_y = 1.0
        '矩形の印刷
        pr_title_print(g, title, 0)

        ' The frame is pr_xw characters wide and pr_yw-1 rows tall, starting one row down under
        ' the title.
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        '===
        s(0) = "柱断面( B x D ): " & float_to_str(datf(0), 0) & " x " & _
            float_to_str(datf(1), 0)
        s(1) = ", 内のり高さ: " & Format(datf(2), "##0.00") & "m"

        ' s(2) is still Nothing here, and it concatenates as an empty string.
        Call pr_print1(g, my_font, 1, 2, s(0) & s(1) & s(2))

        '3行目
        text1 = bar_d_c(dati(5))    '主筋の呼び径
        s(0) = CStr(dati(0))                        '主筋の本数
        If dati(1) > 0 Then
            s(i) = s(0) & "/" & CStr(dati(1))      '主筋の本数
        End If
        s(0) = s(0) & "-" & text1
        ' Hoop codes above 10 fall outside bar_d_c; they print the high-strength bar name and the
        ' label 高強度筋.
        If dati(6) > 10 Then
            text1 = hi_bar_name
        Else
            text1 = bar_d_c(dati(6))                'HOOP筋の呼び径
        End If
        s(1) = CStr(dati(2)) & "-" & text1 & "@" & CStr(dati(3))   'HOOP筋の呼び径とピッチ
        s(2) = CStr(dati(4)) & "-" & bar_d_c(dati(5))               '全主筋の呼び径


        Call pr_print1(g, my_font, 2, 2, "主筋 " & s(0) & ", HOOP " & s(1) & _
            ", 全主筋 " & s(2))

        '4行目
        s(0) = "Fc" & float_to_str(datf(9), 0)
        ' kei_mat maps a diameter code to an index in bar_m_c, so the material is looked up per
        ' bar size.
        s(1) = bar_m_c(kei_mat(dati(5))) & "(主筋)"
        If dati(6) > 10 Then
            text1 = "高強度筋"
        Else
            text1 = bar_m_c(kei_mat(dati(6)))
        End If
        s(2) = text1 & "(HOOP)"

        s(0) = "コンクリート " & s(0) & ", 鉄筋 " & s(1) & _
            ", " & s(2)
        Call pr_print1(g, my_font, 3, 2, s(0))

        '5行目
        s(0) = " ( 降伏ヒンジの位置: "
        ' Code 0 means hinges at both ends, 1 means one end only, and any other value means none.
        If dati(7) = 0 Then
            s(1) = "両端"
        ElseIf dati(7) = 1 Then
            s(1) = "一端のみ"
        Else
            s(1) = "なし"
        End If
        s(1) = s(1) & " )"

        Call pr_print1(g, my_font, 4, 2, "付着強度(N/mm2)" & s(0) & s(1))

        '6行目
        Call pr_print4(g, my_font, 5, 12, "d", 16, "⊿σ", 22, "τf", 30, "bsi")
        Call pr_print4(g, my_font, 5, 37, "bci", 44, "kst", 50, "αt", 57, "τbu")
        Call pr_print1(g, my_font, 5, 63, "τbu/τf")

        For i = 0 To 1  '主筋の段数
            If i = 0 Then
                s(0) = "一段筋"
            Else
                s(0) = "二段筋"
            End If
            For j = 1 To 9
                s(j) = ""
            Next j
            ' dati(0) and dati(1) are the bar counts of layers 1 and 2; a layer with zero bars
            ' prints only its label with blank cells.
            If dati(i) > 0 Then
                Call num_out_50(resf(1 + i * POS_GAP), s(1))    '⊿σ
                Call num_out_60(resf(0 + i * POS_GAP), s(2))    'τf
                Call num_out_33(resf(2 + i * POS_GAP), s(3))    'bsi
                Call num_out_33(resf(5 + i * POS_GAP), s(4))    'bci
                ' The loop index is only 0 or 1, so kst is printed for the first layer only.
                If i = 0 Or i = 2 Then
                    Call num_out_33(resf(6 + i * POS_GAP), s(5))    'kst
                End If
                Call num_out_33(resf(8 + i * POS_GAP), s(6))    'τbu
                Call num_out_33(resf(3 + i * POS_GAP), s(7))    'dbar
                Call num_out_33(resf(9 + i * POS_GAP), s(8))    'LD
                Call num_out_32(resf(10 + i * POS_GAP), s(9))
            End If
            Call pr_print4(g, my_font, 6 + i, 2, s(0), 9, s(1), 14, s(2), 20, s(3))
            Call pr_print4(g, my_font, 6 + i, 27, s(4), 34, s(5), 41, s(6), 48, s(7))
            Call pr_print2(g, my_font, 6 + i, 55, s(8), 64, s(9))
        Next i

        '8行目  せん断ひび割れ強度
        s(0) = "せん断ひび割れ強度(kN) Vc = " & _
            float_to_int_to_str(resf(55))
        Call pr_print1(g, my_font, 8, 2, s(0))

        ' dati(10) chooses which shear-strength label is printed; the value always comes from
        ' resf(53).
        If dati(10) = 0 Then
            s(0) = "せん断強度"
        Else
            s(0) = "付着破壊を考慮したせん断強度"
        End If
        s(0) = s(0) & "(kN) Vu = "
        s(0) = s(0) & float_to_int_to_str(resf(53))

        ' The design shear Q and the ratio Vu/Q are shown only when Q exceeds 0.01.
        If datf(8) > 0.01 Then
            s(1) = ", Q = " & float_to_int_to_str(datf(8))
            s(1) = s(1) & ", Vu/Q = " & Format(resf(54), "##0.00")
        Else
            s(1) = ""
        End If

        Call pr_print1(g, my_font, 9, 2, s(0) & s(1))


        '10、11行目
        If dati(8) = 0 Then 'ＲＰ値の表示
            s(0) = "Rp = 0"
        Else
            If dati(8) = 1 Then
                s(0) = "Rp = 1/50"
            Else
                s(0) = "Rp = 1/" & float_to_str(datf(6), 0)
            End If
        End If
        s(1) = ", μ = " & Format(resf(45), "##0.000")
        s(2) = ", ν = " & Format(resf(47), "##0.000")
        s(3) = ", λ = " & Format(resf(48), "##0.000")
        s(4) = ", tanθ = " & Format(resf(49), "##0.000")
        Call pr_print1(g, my_font, 10, 2, "( " & s(0) & s(1) & s(2) & s(3) & s(4) & " )")

        '12行目
        Call num_out_60(resf(60), s(0))
        ' The comparison with the tension-side axial force is shown only when resf(58) is below
        ' -0.1, which means tension.
        If resf(58) < -0.1 Then
            If resf(60) < resf(58) Then
                s(1) = " < "
            Else
                s(1) = " > "
            End If
            s(1) = s(1) & "N = " & float_to_str(resf(58), 0)
        Else
            s(1) = ""
        End If
        Call pr_print3(g, my_font, 11, 2, "軸力の制限値(kN)", _
                20, "引張側", 27, s(0) & s(1))

        '13行目
        Call num_out_60(resf(61), s(0))
        ' The compression-side limit is always compared with resf(59). dati(9) chooses the k1
        ' label 2/3 or 1/3.
        If resf(61) < resf(59) Then
            s(1) = " < "
        Else
            s(1) = " > "
        End If
        s(1) = s(1) & "N = " & float_to_str(resf(59), 0)
        If dati(9) = 0 Then
            s(2) = " ( k1 = 2/3 )"
        Else
            s(2) = " ( k1 = 1/3 )"
        End If
        Call pr_print2(g, my_font, 12, 20, "圧縮側", _
                27, s(0) & s(1) & s(2))

        '<LINE_SET>
        For i = 0 To 3
            ' Draws the horizontal rules at rows 5 to 8 around the two table rows.
            Call pr_line(g, 0 * chrx, (5 + i) * line_h, pr_xw * chrx, (5 + i) * line_h, 0, 1)
        Next i

        ' The vertical separators run from row 5 to row 8 and are placed between the column
        ' positions used by pr_print4 and pr_print2 above.
        Call pr_line(g, 10 * chrx, 5 * line_h, 10 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 15 * chrx, 5 * line_h, 15 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 21 * chrx, 5 * line_h, 21 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 28 * chrx, 5 * line_h, 28 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 35 * chrx, 5 * line_h, 35 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 42 * chrx, 5 * line_h, 42 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 49 * chrx, 5 * line_h, 49 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 56 * chrx, 5 * line_h, 56 * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 63 * chrx, 5 * line_h, 63 * chrx, 8 * line_h, 0, 1)
        my_font.Dispose()

    End Sub

    '柱横筋の照査データの引用
    Private Function col_ref( _
                        ByRef datf() As Single, _
                        ByRef dati() As Integer, _
                        ByRef resf() As Single, _
                        ByRef title As String, _
                        ByRef kei_mat() As Integer, _
                        ByVal n As Integer) As Integer
        ' col_ref loads member n from the work file into the caller's arrays. Each record holds
        ' 402 bytes of numbers: 15 Singles, 20 Shorts, 70 Singles and 11 Shorts.
        Dim i As Integer
        Dim d As Short


        'ファイルのオープン
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        '部材名称の読み込み
        Call title_fil(title, 1, (n - 1) * datsize + 1)

        '実数データの読み込み
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i

        '整数データの読み込み
        For i = 0 To Sn
            ' The integer fields are stored as 2-byte Short values and widened into dati.
            FileGet(1, d)
            dati(i) = d
        Next i

        '結果データの読み込み
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        '鉄筋材質の読み込み
        For i = 0 To 10
            ' The 11 material indices follow the results, one for each diameter code from 0 to 10.
            FileGet(1, d)
            kei_mat(i) = d
        Next i

        ' File number 1 is closed after every member, so each call opens and closes the file
        ' again.
        FileClose(1)
        ' It returns 1 unconditionally, so col_180's zero branch is not reached through this
        ' function.
        col_ref = 1
    End Function
    Public Sub col_pdf()
        ' Both counters start at 1, so the first call to col_180 prints the caption page from
        ' member 1.
        pr_page_count = 1  'ページ数のカウンター
        pr_data_count = 1  'データ数のカウンター
        Do
            ' Nothing is passed as the Graphics; the pr_ drawing routines are expected to draw
            ' into the PDF instead.
            pr_data_count = col_180(Nothing)
            ' A return of 0 means every member has been printed. pr_page_count is reset to 0, and
            ' no extra blank page is added.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1       '1ページ追加
            ' 次ページの追加
            pr_global_page += 1
            ' A new page is started only when col_180 has returned a next start member.
            _c1pdf.NewPage()
        Loop
    End Sub
End Class
