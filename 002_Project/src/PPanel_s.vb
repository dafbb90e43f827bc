''' <summary>
''' Prints the inspection sheet comparing column and beam strengths at joints, one record per block.
''' panel_s_pdf loops over pages, panel_s_180 walks the selected records, and panel_s_ref reads each
''' one from the work file before panel_s_181 draws it. Which members appear is controlled by opt
''' flags stored in each record. Paging uses the shared pr_page_count and pr_data_count counters:
''' panel_s_180 returns the next record index, or 0 when done.
''' </summary>
Public Class PPanel_s
    '柱梁接合部
    Private Const EPS As Single = 0.001   '0.1t/mの単位でゼロを定義
    Private Const EPP As Single = 0.0001  '0.1t/m2の単位でゼロを定義
    Private Const Dn As Integer = 9       'パラメータ用配列
    Private Const Sn As Integer = 5       'フラグ用配列
    Private Const Rn As Integer = 9       '計算結果用配列
    Private Const MAX_RESF As Integer = 7     '計算結果の数
    Private Const DATA_BYTE_OLD As Integer = 209  'Ｈ２３性能改定前の1データのバイト数
    ''' <summary>
    ''' Record stride: record n starts at byte (n-1)*239+1, so record 2 starts at byte 240.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 239      '1データのバイト数

    '=======================================================
    Public Sub ext_def()
        '=======================================================
        counter = 0
        current = 0
        mode = 0
        t_count = 0

        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        ' The frame is 76 characters wide and 6 lines high (pr_yw - 1), room for the five printed
        ' lines.
        pr_xw = 76
        pr_yw = 7
        stl_def()
        stl_def_add()
    End Sub


    '=======================================================
    Public Function panel_s_180(ByVal g As System.Drawing.Graphics) As Integer
        '=======================================================
        Dim size_x, size_y As Integer
        ' Buffer sizes match the read loops in panel_s_ref: 10, 18 and 10 Singles, plus 6 slots
        ' each for dati, opt and resi.
        Dim Datf1(9) As Single
        Dim Datf2(17) As Single
        Dim Dati() As Integer
        Dim i, j, k As Integer
        Dim opt() As Integer
        Dim p_page As Integer
        Dim p_data As Integer
        Dim Resf(9) As Single
        Dim Resi() As Integer

        ReDim Dati(5)
        ReDim opt(5)
        ReDim Resi(5)

        'ページ単位印字時のページカウンターのセット
        p_page = pr_page_count
        '項目単位印字時のカウンターのセット
        p_data = pr_data_count

        '現在位置をページの先頭に移動
        cur_x = origin_x
        cur_y = origin_y

        '帳票様式の出力===================================
        pr_page(g, p_page)

        Dim title As String
        Dim bl_flag As Integer = 0
        Dim cont2 As Integer = 0

        'PDF用にデザイン
        If p_page = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "S14")
            write_detail(g, 2, "S14")
            If pr_query_page() = True Then
                If pr_xn = 1 Or bl_flag = 1 Then
                    Return 1
                End If
                bl_flag = 1
            End If
        End If
        '印字データ終了データの算出===================================
        If pr_some_data = 0 Then                    '全データ印字の時
            ' size_y is the last record index: all records, or the highest index flagged in onoff.
            size_y = counter
        Else                                        '選択されたページ
            size_y = 0
            For k = 1 To counter                    '時選択された時
                If onoff(k) = 1 Then
                    size_y = k
                End If
            Next
        End If
        'データの印字================================================
        For i = p_data To size_y                    'すべてのデータに対して
            Dim Onflg As Integer
            Onflg = 1
            ' In selective mode, a record whose onoff flag is 0 is skipped without being read.
            If pr_some_data = 1 Then
                Onflg = onoff(i)
            End If

            If Onflg <> 0 Then
                If (panel_s_ref(Datf1, Datf2, Dati, opt, Resf, Resi, title, i) > 0) Then   'ファイルの読み込み
                    If p_page = 1 And pr_query_page() Then    'ページタイトルの印字
                        cont2 = 0
                        If pr_xn = 1 Or bl_flag = 1 Then
                            Return i
                        End If
                        bl_flag = 1
                    End If
                    panel_s_181(g, Datf1, Datf2, Dati, opt, Resf, Resi, title)             'データの印字
                    cont2 += 1
                    ' Once pr_yn records fill a block, i + 1 is returned if no block is left, so
                    ' the next page starts after this record.
                    If i < counter And cont2 = pr_yn Then
                        cont2 = 0
                        If pr_xn = 1 Or bl_flag = 1 Then
                            Return i + 1
                        End If
                        bl_flag = 1
                    End If
                    pr_set_info(bl_flag, cont2)
                Else                                                        'ファイルがオープンされていない
                    Return 0                                                '場合は終了
                End If
            End If                                                          'すべてのデータを印字した時も終了
        Next i

        Return 0
    End Function
    '=======================================================
    Private Sub panel_s_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
        '=====================================================================================
        'タイトル等の印字
        Dim m_st(2) As String
        Dim font_m As Font = New Font(pr_font_name, pr_font_size1)
        Dim i As Integer
        Dim st As String
        ' Scratch input for prn_stl, refilled for each member from a slice of datf2; it is zeroed
        ' first so unused slots hold 0.
        Dim datf(7) As Single

        'プリンタあるいはPDFへの拡大率
        pr_scale_x = 1.0#
        pr_scale_y = 1.0#

        pr_title_print(g, title, 0)

        '記述的なデータの印字============================================================================
        pr_box(g, 0.0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Dim ls As Single

        ' Offset passed to pr_print2 for the second text on each line, the Mu part.
        ls = 44.0#

        '左側の梁Muの表示（記述データ）
        For i = 0 To 7
            datf(i) = 0.0#
        Next i

        m_st(0) = "左側の梁: "
        ' opt(0..3) flag the left beam, right beam, lower column and upper column; a zero prints
        ' なし.
        If opt(0) = 0 Then
            m_st(1) = " なし"
            m_st(2) = ""
        Else
            ' Beams pass five values (datf2 0..4 on the left, 5..9 on the right) with code 15 and
            ' dati(0). Columns pass four values (10..13 lower, 14..17 upper) with code 13 and
            ' dati(1).
            For i = 0 To 4
                datf(i) = datf2(i)
            Next i
            Call prn_stl(15, datf, dati(0), st)
            m_st(1) = st
            num_out_60(resf(0), st)
            m_st(2) = "→ Mu = " + st
        End If

        pr_print2(g, font_m, 1, 2.0, m_st(0) + m_st(1), ls, m_st(2))

        '右側の梁Muの表示（記述データ）

        m_st(0) = "右側の梁: "
        If opt(1) = 0 Then
            m_st(1) = " なし"
            m_st(2) = ""
        Else
            For i = 0 To 4
                datf(i) = datf2(i + 5)
            Next i
            Call prn_stl(15, datf, dati(0), st)
            m_st(1) = st
            num_out_60(resf(1), st)
            m_st(2) = "→ Mu = " + st
        End If
        pr_print2(g, font_m, 2, 2.0, m_st(0) + m_st(1), ls, m_st(2))

        '下側の柱Muの表示（記述データ）

        datf(4) = 0.0#

        m_st(0) = "下側の柱: "
        If opt(2) = 0 Then
            m_st(1) = " なし"
            m_st(2) = ""
        Else
            For i = 0 To 3
                datf(i) = datf2(i + 10)
            Next i
            Call prn_stl(13, datf, dati(1), st)
            m_st(1) = st
            num_out_60(resf(2), st)
            m_st(2) = "→ Mu = " + st
            ' Axial force for the lower column is datf1(0)+datf1(1); a sum inside EPS is replaced
            ' by the fixed text "    0".
            num_out_50(datf1(0) + datf1(1), st)
            If System.Math.Abs(datf1(0) + datf1(1)) < EPS Then
                st = "    0"
            End If
            m_st(2) += " ( N =" + st + " )"
        End If
        pr_print2(g, font_m, 3, 2.0, m_st(0) + m_st(1), ls, m_st(2))

        '上側の柱Muの表示（記述データ）

        m_st(0) = "上側の柱: "
        If opt(3) = 0 Then
            m_st(1) = " なし"
            m_st(2) = ""
        Else
            For i = 0 To 3
                datf(i) = datf2(i + 14)
            Next i
            Call prn_stl(13, datf, dati(1), st)
            m_st(1) = st
            num_out_60(resf(3), st)
            m_st(2) = "→ Mu = " + st
            ' The upper column uses datf1(2)+datf1(3) the same way.
            num_out_50(datf1(2) + datf1(3), st)
            If System.Math.Abs(datf1(2) + datf1(3)) < EPS Then
                st = "    0"
            End If
            m_st(2) += " ( N =" + st + " )"
        End If
        pr_print2(g, font_m, 4, 2.0, m_st(0) + m_st(1), ls, m_st(2))

        '柱・梁の耐力比の表示（記述データ）

        m_st(0) = "柱・梁の耐力比: "
        m_st(1) = ""
        m_st(2) = ""
        ' The ratio line is filled only when the beam sum resf(0)+resf(1) exceeds EPS. It shows
        ' the column sum over the beam sum, the ratio resf(4), and the limit datf1(4), with > when
        ' resi(0) is positive and < otherwise.
        If resf(0) + resf(1) > EPS Then
            num_out_60(resf(2) + resf(3), st)
            m_st(1) = " " + Trim(st)
            num_out_60(resf(0) + resf(1), st)
            m_st(1) += " / " + Trim(st)
            num_out_32(resf(4), st)
            m_st(1) += " =" + st
            num_out_32(datf1(4), st)
            If resi(0) > 0 Then
                m_st(2) = " > " + Trim(st)
            Else
                m_st(2) = " < " + Trim(st)
            End If
        End If

        ' This line is placed at fixed row 5, after the four member rows.
        pr_print1(g, font_m, 5.0, 2.0, m_st(0) + m_st(1) + m_st(2))
        font_m.Dispose()

    End Sub

    '=======================================================
    'ファイルから点検表に必要なデータを読み込む
    Private Function panel_s_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
        '=======================================================
        'ファイルの読み込み
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)        'Wrkファイルのオープン
        ' Record positioning works as in PPanel, with stride datsize. The reads that follow take
        ' 10+18+10 Singles and then 6+6+6 Shorts, 188 bytes after what title_fil reads.
        title_fil(title, 1, (n - 1) * datsize + 1)

        Dim i As Integer
        Dim temp As Short       '変数宣言

        For i = 0 To 9
            FileGet(1, datf1(i))
        Next
        For i = 0 To 17
            FileGet(1, datf2(i))
        Next
        For i = 0 To 9
            FileGet(1, resf(i))
        Next
        For i = 0 To 5
            FileGet(1, temp)
            dati(i) = temp
        Next
        For i = 0 To 5
            FileGet(1, temp)
            opt(i) = temp
        Next
        For i = 0 To 5
            FileGet(1, temp)
            resi(i) = temp
        Next

        ' The file is closed after each record; a completed read returns 1.
        FileClose(1)                                 'ファイルのクローズ
        panel_s_ref = 1                                '関数値のセット

    End Function

    '点検表の印字
    Public Sub panel_s_pdf()

        '出力するページがある限り繰り返し
        pr_page_count = 1
        ' Printing starts at page 1, record 1; each pass lays out one page and returns the next
        ' starting record.
        pr_data_count = 1

        While (1)
            pr_data_count = panel_s_180(Nothing)
            ' A return of 0 means no records are left: the page counter is reset and the loop
            ' ends.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If
            'フィールドの書き替え
            pr_page_count = pr_page_count + 1
            ' Otherwise both page counters advance and a new PDF page is opened before the next
            ' pass.
            pr_global_page = pr_global_page + 1
            '改ページ
            _c1pdf.NewPage()
        End While
    End Sub

End Class
