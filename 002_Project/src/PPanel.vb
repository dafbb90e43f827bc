''' <summary>
''' Prints the inspection sheet for beam-column joints. panel_pdf calls panel_180 once per page.
''' panel_180 reads each record from the work file through panel_ref and passes it to panel_181 to
''' draw. type_ind records which of the four members (left beam, right beam, lower column, upper
''' column) exist for each of the nine joint types; it is filled at the start of panel_180 and read
''' by panel_181, so panel_180 has to run first. Paging state lives in the shared counters
''' pr_page_count and pr_data_count: panel_pdf sets them, and panel_180 returns the next record
''' index to print, or 0 when finished.
''' </summary>
Public Class PPanel

    '柱梁接合部
    Private Const Dnmax As Integer = 29       'パラメータ用配列
    Private Const Snmax As Integer = 19       'フラグ用配列
    Private Const Rnmax As Integer = 21       '計算結果用配列
    Private Const MAX_RESF As Integer = 4     '計算結果の数
    Private Const DATA_BYTE_OLD As Integer = 291  'Ｈ２３性能改定前の1データのバイト数
    ''' <summary>
    ''' Record stride in the work file: record n starts at byte (n-1)*datsize+1, so record 3 starts
    ''' at byte 643.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 321      '1データのバイト数
    Private Const MAX_TYPE As Integer = 9         '接合部のタイプ数
    ''' <summary>
    ''' Column indexes into the second dimension of type_ind; panel_181 uses the same four slots to
    ''' decide which member data to print.
    ''' </summary>
    Private Const BEAM_L As Integer = 0
    Private Const BEAM_R As Integer = 1
    Private Const COL_B As Integer = 2
    Private Const COL_T As Integer = 3

    ''' <summary>
    ''' Row is the joint type (0..8) and column is the member slot; a 1 means that member exists for
    ''' the type.
    ''' </summary>
    Private type_ind(MAX_TYPE - 1, 3) As Integer


    '=======================================================
    Public Sub ext_def()
        '=======================================================
        bar_m_c(0) = "SD295"
        ' bar_m_c holds steel grade names, reached through kei_mat; bar_d_c holds size labels,
        ' indexed directly by the size codes stored in dati(9..12).
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"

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

        ' Holds one value per entry of bar_d_c, in the same order, so both tables share the size
        ' code as index.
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

        con_use = 21.0
        con_g = 24.0
        con_mat = 0

        ' counter is the number of records panel_180 walks; zero here means nothing prints until
        ' it is set elsewhere.
        counter = 0
        current = 0
        mode = 0
        t_count = 0

        ' panel_ref uses datsize as the record stride; datsize_old keeps the shorter record size
        ' alongside it.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD

        cur_name = ""
        cur_path = ""

        ' Width in characters and height in lines of the frame panel_181 draws; the frame itself
        ' is pr_yw - 1 lines tall, so 13 lines here.
        pr_xw = 88
        pr_yw = 14

    End Sub


    '=======================================================
    Public Function panel_180(ByVal g As System.Drawing.Graphics) As Integer
        '=======================================================
        Dim size_x, size_y As Integer
        ' These buffers are reused for every record; panel_ref overwrites them in place on each
        ' read.
        Dim Datf(Dnmax) As Single
        Dim Dati(Snmax) As Integer
        Dim i, j, k As Integer
        Dim Kei_mat() As Integer
        Dim p_page As Integer
        Dim p_data As Integer
        Dim Resf(Rnmax) As Single

        ' Eleven slots (0..10), one per bar size code, matching the 11 values panel_ref reads into
        ' kei_mat.
        ReDim Kei_mat(10)

        Dim i_type As Integer

        ' The table is rewritten on every call. For example, type 0 has all four members, while
        ' type 5 has only the right beam and the lower column.
        type_ind(0, 0) = 1
        type_ind(0, 1) = 1
        type_ind(0, 2) = 1
        type_ind(0, 3) = 1

        type_ind(1, 0) = 0
        type_ind(1, 1) = 1
        type_ind(1, 2) = 1
        type_ind(1, 3) = 1

        type_ind(2, 0) = 1
        type_ind(2, 1) = 0
        type_ind(2, 2) = 1
        type_ind(2, 3) = 1

        type_ind(3, 0) = 1
        type_ind(3, 1) = 1
        type_ind(3, 2) = 0
        type_ind(3, 3) = 1

        type_ind(4, 0) = 1
        type_ind(4, 1) = 1
        type_ind(4, 2) = 1
        type_ind(4, 3) = 0

        type_ind(5, 0) = 0
        type_ind(5, 1) = 1
        type_ind(5, 2) = 1
        type_ind(5, 3) = 0

        type_ind(6, 0) = 1
        type_ind(6, 1) = 0
        type_ind(6, 2) = 1
        type_ind(6, 3) = 0

        type_ind(7, 0) = 0
        type_ind(7, 1) = 1
        type_ind(7, 2) = 0
        type_ind(7, 3) = 1

        type_ind(8, 0) = 1
        type_ind(8, 1) = 0
        type_ind(8, 2) = 0
        type_ind(8, 3) = 1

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
        '一覧表の出力====================================================================================
        Dim bl_flag As Integer = 0
        Dim cont2 As Integer = 0

        ' When pr_detail3 is set, a first pass reads every record, selected or not, and registers
        ' the beam bar sizes with set_bar_list before anything is printed. Slab bar sizes are
        ' added only when a slab bar count is positive.
        If pr_detail3 > 0 Then
            init_bar_list()
            For j = 1 To counter
                If (panel_ref(Datf, Dati, Resf, title, Kei_mat, j) > 0) Then
                    ' Mod keeps non-negative codes within the nine rows; for example, a stored 12
                    ' selects row 3.
                    i_type = Dati(0) Mod MAX_TYPE
                    If type_ind(i_type, BEAM_L) > 0 Then
                        set_bar_list(BEAM_L, Dati(9), Kei_mat)
                        If Dati(3) > 0 Then
                            set_bar_list(BEAM_L, Dati(10), Kei_mat)
                        End If
                    End If

                    If type_ind(i_type, BEAM_R) > 0 Then
                        set_bar_list(BEAM_L, Dati(11), Kei_mat)
                        If Dati(6) > 0 Then
                            set_bar_list(BEAM_L, Dati(12), Kei_mat)
                        End If
                    End If

                End If
            Next
        End If

        'PDF用にデザイン
        If p_page = 1 Then
            ' On the first page the caption and three detail blocks come before any record. If
            ' pr_query_page reports the page full and pr_xn is 1, the function returns 1 so the
            ' next call starts at record 1. Otherwise bl_flag marks the first block as used and
            ' printing continues.
            pr_caption_print(g)
            write_detail(g, 1, "R18")
            write_detail(g, 2, "R18")
            write_detail(g, 3, "R18")

            If pr_query_page() = True Then
                If pr_xn = 1 Or bl_flag = 1 Then
                    Return 1
                End If
                bl_flag = 1
            End If
        End If
        '=============================================================================================

        Dim Onflg As Integer
        '印字データ終了データの算出===================================
        If pr_some_data = 0 Then                    '全データ印字の時
            ' size_y is the last index to visit: every record, or the highest record flagged in
            ' onoff. For example, with counter 10 and only records 2 and 7 selected, size_y is 7.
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
            ' Unselected records are skipped without opening the work file.
            Onflg = 1
            If pr_some_data = 1 Then
                Onflg = onoff(i)
            End If

            If Onflg <> 0 Then
                If (panel_ref(Datf, Dati, Resf, title, Kei_mat, i) > 0) Then   'ファイルの読み込み
                    ' On the first page the fullness check runs before each record. Once one block
                    ' is already used, the current index i is returned, so the next page begins
                    ' with this record.
                    If p_page = 1 And pr_query_page() Then    'ページタイトルの印字
                        cont2 = 0
                        If pr_xn = 1 Or bl_flag = 1 Then
                            Return i
                        End If
                        bl_flag = 1
                    End If
                    panel_181(g, Datf, Dati, Resf, title, Kei_mat)             'データの印字
                    cont2 += 1
                    ' After pr_yn records a block is complete. If pr_xn is 1 or a block was
                    ' already used, the function returns i + 1 so the next page resumes after this
                    ' record. The i < counter test stops the final record from starting another
                    ' page.
                    If i < counter And cont2 = pr_yn Then
                        cont2 = 0
                        If pr_xn = 1 Or bl_flag = 1 Then
                            Return i + 1
                        End If
                        bl_flag = 1
                    End If
                    ' Passes the block flag and the row count to pr_set_info after each printed
                    ' record.
                    pr_set_info(bl_flag, cont2)
                Else                                                        'ファイルがオープンされていない
                    Return 0                                                '場合は終了
                End If
            End If                                                          'すべてのデータを印字した時も終了
        Next i

        ' Reaching the end of the range returns 0, which panel_pdf treats as the last page.
        Return 0
    End Function
    '=======================================================
    Public Sub panel_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        '=====================================================================================
        'タイトル等の印字
        Dim m_st(3) As String
        ' Both fonts are created on each call and disposed at the end; the second, fixed face is
        ' used for the section headings.
        Dim font_m As Font = New Font(pr_font_name, pr_font_size1)
        Dim font_m_c As Font = New Font("ＭＳ ゴシック", pr_font_size1)

        'プリンタあるいはPDFへの拡大率
        pr_scale_x = 1.0#
        pr_scale_y = 1.0#

        ' The record title comes first, then a frame pr_yw - 1 lines tall starting one line down.
        pr_title_print(g, title, 0)
        '記述的なデータの印字============================================================================
        pr_box(g, 0.0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        Dim k As Integer
        Dim ind As Integer
        Dim st As String
        ' ist is the running line number; pp increments it before each print, so the first body
        ' line is 1.
        Dim ist As Single = 0.0#

        ' Uses the same remainder as panel_180, so ind always indexes a type_ind row 0..8.
        ind = dati(0) Mod MAX_TYPE

        m_st(0) = "接合部の形式： "

        ' A box-drawing character shows the joint's arms and agrees with the type_ind rows; for
        ' example, type 1 (├) has no left beam.
        Select Case ind
            Case 0
                m_st(1) = "┼"
            Case 1
                m_st(1) = "├"
            Case 2
                m_st(1) = "┤"
            Case 3
                m_st(1) = "┴"
            Case 4
                m_st(1) = "┬"
            Case 5
                m_st(1) = "┌"
            Case 6
                m_st(1) = "┐"
            Case 7
                m_st(1) = "└"
            Case 8
                m_st(1) = "┘"
        End Select

        pr_print1(g, font_m, pp(ist), 2.0, m_st(0) + m_st(1))
        '左側の梁データ

        m_st(0) = "左側の梁： "
        m_st(2) = ""
        ' Left beam: datf(0..2) give its size and dt, dati(1..3) the top, bottom and slab bar
        ' counts, dati(9) the main bar size and dati(10) the slab bar size. Bar details print only
        ' when dati(19) is 0, the beam-yield-moment method.
        If type_ind(ind, BEAM_L) = 0 Then
            m_st(1) = "なし"
        Else
            m_st(1) = float_to_str(datf(0), 0) + " x " + float_to_str(datf(1), 0)
            m_st(1) += ", dt = " + float_to_str(datf(2), 0)
            If dati(19) = 0 Then
                m_st(2) = " ( 上端筋 " + CStr(dati(1)) + "-" + bar_d_c(dati(9))
                m_st(2) += ", 下端筋 " + CStr(dati(2)) + "-" + bar_d_c(dati(9))
                If dati(3) > 0 Then
                    m_st(2) += ", スラブ筋 " + CStr(dati(3)) + "-" + bar_d_c(dati(10))
                End If
                m_st(2) = m_st(2) + " )"
            End If
        End If
        pr_print1(g, font_m, pp(ist), 2.0, m_st(0) + m_st(1) + m_st(2))
        '右側の梁データ
        m_st(0) = "右側の梁： "
        m_st(2) = ""
        ' The right beam uses datf(3..5), dati(4..6), dati(11) and dati(12) in the same roles.
        If type_ind(ind, BEAM_R) = 0 Then
            m_st(1) = "なし"

        Else
            m_st(1) = float_to_str(datf(3), 0) + " x " + float_to_str(datf(4), 0)
            m_st(1) += ", dt = " + float_to_str(datf(5), 0)
            If dati(19) = 0 Then
                m_st(2) = " ( 上端筋 " + CStr(dati(4)) + "-" + bar_d_c(dati(11))
                m_st(2) += ", 下端筋 " + CStr(dati(5)) + "-" + bar_d_c(dati(11))
                If dati(6) > 0 Then
                    m_st(2) += ", スラブ筋 " + CStr(dati(6)) + "-" + bar_d_c(dati(12))
                End If
                m_st(2) = m_st(2) + " )"
            End If
        End If

        pr_print1(g, font_m, pp(ist), 2.0, m_st(0) + m_st(1) + m_st(2))

        m_st(0) = "下側の柱： "
        ' Columns print only their section sizes: datf(6..7) for the lower column and datf(9..10)
        ' for the upper.
        If type_ind(ind, COL_B) = 0 Then
            m_st(1) = "なし"
        Else
            m_st(1) = float_to_str(datf(6), 0) + " x " + float_to_str(datf(7), 0)
        End If

        m_st(2) = ", 上側の柱： "
        If type_ind(ind, COL_T) = 0 Then
            m_st(3) = "なし"
        Else
            m_st(3) = float_to_str(datf(9), 0) + " x " + float_to_str(datf(10), 0)
        End If
        pr_print1(g, font_m, pp(ist), 2.0, m_st(0) + m_st(1) + m_st(2) + m_st(3))
        ' Cleared so that absent members add empty strings to the length line below.
        For k = 0 To 3
            m_st(k) = ""
        Next k

        ' Lengths are taken from datf(13), datf(15), datf(17) and datf(19) in member order and
        ' shown with two decimals.
        If type_ind(ind, BEAM_L) > 0 Then
            m_st(0) = "左側の梁： "
            st = Format(datf(13), "##0.00")
            m_st(0) = m_st(0) + st
        End If
        If type_ind(ind, BEAM_R) > 0 Then
            m_st(1) = "右側の梁： "
            ' The comma separator is added only when a left-beam entry comes before it.
            If type_ind(ind, BEAM_L) > 0 Then
                m_st(1) = ", " + m_st(1)
            End If
            st = Format(datf(15), "##0.00")
            m_st(1) = m_st(1) + st
        End If
        If type_ind(ind, COL_B) > 0 Then
            m_st(2) = ", 下側の柱： "
            st = Format(datf(17), "##0.00")
            m_st(2) = m_st(2) + st
        End If
        If type_ind(ind, COL_T) > 0 Then
            m_st(3) = ", 上側の柱： "
            st = Format(datf(19), "##0.00")
            m_st(3) = m_st(3) + st
        End If

        pr_print1(g, font_m, pp(ist), 2.0, "部材の長さ(m)  " + m_st(0) + m_st(1) + m_st(2) + m_st(3))

        ' dati(18) chooses the Fc or Lc prefix, and datf(23) supplies the printed strength.
        If dati(18) = 0 Then
            st = "Fc"
        Else
            st = "Lc"
        End If
        m_st(0) = "コンクリート " + st + float_to_str(datf(23), 0)
        m_st(1) = ""
        m_st(2) = ""

        ' The grade lookup takes two steps: the size code indexes kei_mat, whose value indexes
        ' bar_m_c. For example, size code 5 with kei_mat(5) = 1 prints bar_m_c(1). When both beams
        ' exist, the left beam's bars are used.
        If dati(19) = 0 Then
            If type_ind(ind, BEAM_L) > 0 Then
                m_st(1) = ", 鉄筋 " + bar_m_c(kei_mat(dati(9))) + "(主筋)"
            ElseIf type_ind(ind, BEAM_R) > 0 Then
                m_st(1) = ", 鉄筋 " + bar_m_c(kei_mat(dati(11))) + "(主筋)"
            End If

            If type_ind(ind, BEAM_L) > 0 And dati(3) > 0 Then
                m_st(2) = " " + bar_m_c(kei_mat(dati(10))) + "(スラブ筋)"
            ElseIf type_ind(ind, BEAM_R) > 0 And dati(6) > 0 Then
                m_st(2) = " " + bar_m_c(kei_mat(dati(12))) + "(スラブ筋)"
            End If

        End If

        pr_print1(g, font_m, pp(ist), 2.0, m_st(0) + m_st(1) + m_st(2))

        If dati(19) = 0 Then
            m_st(0) = "梁の降伏曲げモーメントによる"
        Else
            m_st(0) = "柱の設計せん断力による"
        End If
        pr_print1(g, font_m, pp(ist), 2.0, "設計せん断力の算定方法： " + m_st(0))
        pr_print1(g, font_m_c, pp(ist), 2.0, "安全性の確保の検討")

        ' resf(5) is the design shear. For the beam method the bracket shows resf(12), resf(13)
        ' and datf(22); for the column method it shows the input shear datf(24) and resf(13).
        m_st(0) = "QDj ="
        num_out_60(resf(5), st)
        m_st(0) = m_st(0) + st + "kN"
        If dati(19) = 0 Then
            m_st(1) = "  ( ΣMy/j : "
            m_st(1) += Format(resf(12), "######0") + ", ξ : " + Format(resf(13), "##0.000")
            m_st(1) += ", Myの割増し : " + Format(datf(22), "##0.00") + " )"
        Else
            m_st(1) = "  ( QD : "
            num_out_60(datf(24), st)
            m_st(1) += Trim(st) + ", ξ : " + Format(resf(13), "##0.000") + " )"
        End If

        pr_print1(g, font_m, pp(ist), 4.0, m_st(0) + m_st(1))

        m_st(0) = "QAj ="
        num_out_60(resf(11), st)
        m_st(0) = m_st(0) + st + "kN"
        num_out_50(resf(5), st)
        ' The sign printed follows the numeric comparison of resf(11) with resf(5); equal values
        ' print <.
        If resf(11) > resf(5) Then
            m_st(0) += "  >" + st
        Else
            m_st(0) += "  <" + st
        End If
        ' Adding 0.1 before Int keeps a stored 2.9999 from truncating to 2.
        m_st(1) = "  ( κA :" + Str(Int(resf(14) + 0.1))
        num_out_22(resf(15), st)
        m_st(1) += ", fs :" + st

        ' resf(9) is scaled by ten for display, so 35.5 prints as 355.
        st = Format(10.0# * resf(9), "####0")
        m_st(1) = m_st(1) + ", bj : " + st + " )"
        pr_print1(g, font_m, pp(ist), 4.0, m_st(0) + m_st(1))

        ' The ultimate-strength block prints only when dati(17) is positive.
        If dati(17) > 0 Then


            m_st(0) = "Vju ="
            num_out_60(resf(16), st)
            m_st(0) += st + "kN"
            ' The comparison with datf(25) is shown only when datf(25) exceeds 0.1; otherwise Vju
            ' appears alone.
            If datf(25) > 0.1 Then
                num_out_50(datf(25), st)
                If resf(16) > datf(25) Then
                    m_st(0) += "  >" + st
                Else
                    m_st(0) += "  <" + st
                End If
            End If

            ' φ prints as 1.00 when dati(16) is 1; any other flag value gives 0.85.
            If dati(16) = 1 Then
                st = "1.00"
            Else
                st = "0.85"
            End If


            m_st(1) = "  ( φ : " + st + " )"

            pr_print1(g, font_m_c, pp(ist), 2.0, "終局強度による検討")

            pr_print1(g, font_m, pp(ist), 4.0, m_st(0) + m_st(1))
        End If

        font_m.Dispose()
        font_m_c.Dispose()

    End Sub


    ''' <summary>
    ''' Advances the caller's counter through ByRef and returns the new value, so each pp(ist) call
    ''' moves printing down one line.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1.0

        Return k
    End Function
    '=======================================================
    Private Function panel_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        '=======================================================
        'ファイルの読み込み
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)        'Wrkファイルのオープン
        ' title_fil fills title for record n (1-based) at offset (n-1)*datsize+1; the FileGet
        ' calls below read on from the current position of file 1.
        title_fil(title, 1, (n - 1) * datsize + 1)

        Dim i As Integer       '変数宣言
        ' Integer fields are stored as 2-byte Shorts and widened into the Integer arrays.
        Dim temp As Short

        ' The read order fixes the layout: 30 Singles, 22 Singles of results, 20 Shorts of flags,
        ' then 11 Shorts that index bar_m_c.
        For i = 0 To Dnmax                           '配列のデータの読み込み
            FileGet(1, datf(i))
        Next
        For i = 0 To Rnmax
            FileGet(1, resf(i))
        Next
        For i = 0 To Snmax
            FileGet(1, temp)
            dati(i) = temp
        Next
        For i = 0 To 10
            FileGet(1, temp)
            kei_mat(i) = temp
        Next
        ' The file is opened and closed for each record, so no handle stays open between records;
        ' a completed read returns 1.
        FileClose(1)                                 'ファイルのクローズ
        panel_ref = 1                                '関数値のセット

    End Function

    '点検表の印字
    Public Sub panel_pdf()

        '出力するページがある限り繰り返し
        pr_page_count = 1
        ' Printing starts at page 1, record 1. Each pass lays out one page with no Graphics object
        ' (Nothing), and the returned index becomes the next starting record.
        pr_data_count = 1

        While (1)
            pr_data_count = panel_180(Nothing)
            ' A return of 0 means nothing is left: the page counter is reset and the loop ends.
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit While
            End If

            'フィールドの書き替え
            pr_page_count = pr_page_count + 1
            ' Otherwise both page counters advance and the PDF gets a new page before the next
            ' pass.
            pr_global_page = pr_global_page + 1
            '改ページ
            _c1pdf.NewPage()
        End While
    End Sub

End Class
