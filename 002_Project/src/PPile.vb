' Prints pile reinforcement check sheets, one boxed block per pile record, either on a Graphics
' surface or through pile_pdf, which passes Nothing and starts a new C1Pdf page between calls.
' pile_180 is called once per page: it reads each selected record from the binary work file
' through pile_ref, hands it to pile_181 for layout, and returns the record number to resume from,
' or 0 when finished. pile_181 prints head and foot values in two side-by-side columns and calls
' pile_fsm for the allowable shear stress. pile_fsm reads the class-level con_use and con_mat, so
' the current record's values must be set before it is called.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports C1.C1Pdf
Imports C1.C1Pdf.Text

Public Class PPile
    ''' <summary>
    ''' Per-record layout: each pile end (head at i = 0, foot at i = 1) owns Dn singles, Sn integers
    ''' and Rn results, addressed as i * Dn + k, i * Sn + k and i * Rn + k.
    ''' </summary>
    Const Dn As Integer = 6
    Const Sn As Integer = 3
    Const Rn As Integer = 9
    ''' <summary>
    ''' Dnmax is both the upper bound of datf and the index where the cover thickness is stored;
    ''' datf(12) holds the concrete strength.
    ''' </summary>
    Const Dnmax As Integer = 13
    Const Snmax As Integer = 9
    ''' <summary>
    ''' Rnmax results are read per record; the extra slot resf(Rnmax) receives the computed
    ''' allowable stress.
    ''' </summary>
    Const Rnmax As Integer = 18
    Const MAX_RESF As Integer = 15
    Const DATA_BYTE_OLD As Integer = 191
    Const DATA_BYTE As Integer = 221
    ''' <summary>
    ''' In the shown code UNT1 serves as a small threshold and rounding offset (0.001) rather than
    ''' as a unit factor.
    ''' </summary>
    Const UNT1 As Single = 0.001 ' kNから[t]への変換
    Const UNT2 As Single = 0.00001
    ''' <summary>
    ''' Fills the lookup tables used by the printing code and resets shared state; bar_d_c and
    ''' bar_at share an index, so index 4 means D22 with 3.87.
    ''' </summary>
    Sub ext_def()

        bar_m_c(0) = "SD295"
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

        con_use = 21
        con_g = 24
        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        ' datsize is the byte length of one record, used by pile_ref to find record n at (n - 1) *
        ' datsize + 1.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        ' 印刷処理変数
        cur_name = ""
        cur_path = ""
        ' pr_xw and pr_yw size the box drawn by pile_181: 76 character widths by pr_yw - 1 = 10
        ' lines.
        pr_xw = 76
        pr_yw = 11
    End Sub
    ''' <summary>
    ''' Prints one page starting at record pr_data_count and returns the record to start the next
    ''' page with, or 0 when the last record has been printed.
    ''' </summary>
    Function pile_180(g As Graphics) As Integer
        Dim lp As Integer
        Dim stp As Integer
        Dim datf(Dnmax) As Single
        Dim dati(Dn + Sn) As Integer
        Dim i, rs As Integer
        Dim resf(Rnmax) As Single
        Dim kei_mat(Dn + Sn + 1) As Integer
        Dim title As String
        Dim pnum As Integer
        Dim endp As Integer
        Dim m_c As Integer

        Dim i_flag As Integer
        Dim lcount As Integer
        pnum = pr_page_count
        stp = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        ' i_flag and lcount track the page break: with pr_xn other than 1, the first break only
        ' sets i_flag and printing goes on, and the second break returns.
        pr_page(g, pnum)
        i_flag = 0
        lcount = 0
        ' 　全ての鉄筋径をバーテーブルに登録
        If (pr_detail3 > 0) Then
            Call init_bar_list()
            For i = 1 To counter
                rs = pile_ref(datf, dati, resf, title, kei_mat, i)
                If (rs > 0) Then
                    Call set_bar_list(0, dati(6), kei_mat)
                    Call set_bar_list(0, dati(7), kei_mat)
                End If
            Next
        End If
        ' ページ印刷の場合ヘッダ印刷
        If (pnum = 1) Then
            Call pr_caption_print(g)
            ' title
            Call write_detail(g, 1, "R04")
            Call write_detail(g, 2, "R04")
            Call write_detail(g, 3, "R04")
            ' If the header alone triggers pr_query_page, returning 1 makes the next page start
            ' again from record 1.
            If (pr_query_page) Then
                If (pr_xn = 1 Or i_flag = 1) Then
                    Return (1)
                End If
                i_flag = 1
            End If
        End If
        ' 全行印刷か、ONOFFをチェックして印刷するか決定（pr_some_data)
        If (pr_some_data = 0) Then
            endp = counter
        Else
            endp = 0
            For i = 1 To counter
                If (onoff(i) = 1) Then endp = i
            Next i
        End If
        ' 一行のデータを印刷
        For lp = stp To endp
            m_c = 1
            ' Records whose onoff flag is 0 are skipped without counting toward lcount.
            If (pr_some_data = 1) Then m_c = onoff(lp)
            If (m_c <> 0) Then
                rs = pile_ref(datf, dati, resf, title, kei_mat, lp)
                If (rs > 0) Then
                    ' ページ印刷の判定
                    If (pnum = 1 And pr_query_page()) Then
                        lcount = 0
                        If (pr_xn = 1 Or i_flag = 1) Then
                            Return (lp)
                        End If
                        i_flag = 1
                    End If
                    ' １データ印刷処理
                    Call pile_181(g, datf, dati, resf, title, kei_mat)
                    lcount = lcount + 1
                    ' ページの最後で行印字範囲を行なう場合
                    If (lp >= counter) Then
                    ElseIf (lcount = pr_yn) Then
                        lcount = 0
                        If (pr_xn = 1 Or i_flag = 1) Then
                            Return (lp + 1)
                        End If
                        i_flag = 1
                    End If
                    Call pr_set_info(i_flag, lcount)
                Else
                    ' pile_ref returns 1 on every path that returns, so in the shown code this
                    ' branch is not reached.
                    Return (0)
                End If
            End If
        Next lp
        Return (0)
    End Function
    ''' <summary>
    ''' Lays out one record: labels in the left column, head values in the middle and foot values in
    ''' the right, then the shear check, concrete and bar notes from column 39.
    ''' </summary>
    Private Sub pile_181(g As Graphics, datf() As Single, dati() As Integer, resf() As Single, title As String, kei_mat() As Integer)
        Dim outstr(2) As String
        Dim fs As Single
        Dim list_t As System.Drawing.Font
        Dim i As Integer
        Dim ltmp As Single
        Dim ftmp As String
        ' The font is created per record and disposed at the end of this method.
        list_t = New System.Drawing.Font(pr_font_name, CSng(pr_font_size1))

        ' 印刷の拡大・倍率
        pr_scale_x = 1.0#
        pr_scale_y = 1.0#
        ' タイトル印刷
        Call pr_title_print(g, title, 0)
        ' ボックス
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' Detail1
        ' 鉄筋部 6:3:9 = top:bot:ref
        ltmp = 0
        ' pp increments ltmp before returning it, so with ltmp = 0 this first call prints on row
        ' 1. Each later call moves down one row.
        Call pr_print2(g, list_t, pp(ltmp), 16, "杭頭", 29, "杭脚")
        Call pr_print1(g, list_t, pp(ltmp), 1, "直径")
        Call pr_print1(g, list_t, pp(ltmp), 1, "主筋")
        Call pr_print2(g, list_t, pp(ltmp), 1, "dt,", 6, "pg(%)")

        Call pr_print1(g, list_t, pp(ltmp), 1, "HOOP")
        Call pr_print2(g, list_t, pp(ltmp), 1, "NL,", 6, "NE")
        Call pr_print2(g, list_t, pp(ltmp), 1, "NS+,", 6, "NS-")
        Call pr_print2(g, list_t, pp(ltmp), 1, "MS+", 5, "(検定)")
        Call pr_print2(g, list_t, pp(ltmp), 1, "MS-", 5, "(検定)")

        ' Resetting ltmp to 1 makes the values start on row 2, level with the 直径 label.
        ltmp = 1
        num_out_60(datf(0), outstr(0))
        num_out_60(datf(6), outstr(1))
        Call pr_print2(g, list_t, pp(ltmp), 11, outstr(0), 24, outstr(1))
        For i = 0 To 1
            ' Both ends use the main-bar diameter index dati(6); an end with a bar count of 0
            ' prints blank.
            fs = CSng(dati(i * Sn))
            If (fs > 0) Then
                outstr(i) = CStr(dati(i * Sn)) + "-" + bar_d_c(dati(6))
                Call pile_183("9999999999", outstr(i))
            Else
                outstr(i) = ""
            End If
        Next i
        Call pr_print2(g, list_t, pp(ltmp), 13, outstr(0), 26, outstr(1))
        For i = 0 To 1
            fs = resf(i * Rn + 6)
            ' Both columns print 10 * datf(1); resf(i * Rn + 6) is printed as a percentage, so
            ' 0.0123 shows as 1.23.
            If (fs > 0.00001) Then
                num_out_60(10.0# * datf(1), outstr(i))
                num_out_22(100.0# * resf(i * Rn + 6), ftmp)
                outstr(i) = outstr(i) + "," + ftmp
            Else
                outstr(i) = ""
            End If
        Next i
        Call pr_print2(g, list_t, pp(ltmp), 11, outstr(0), 24, outstr(1))


        For i = 0 To 1
            If (dati(i * Sn + 2) > 0) Then
                outstr(i) = CStr(dati(i * Sn + 1)) + "-" + bar_d_c(dati(Dn + 1))
                outstr(i) = outstr(i) + "@" + CStr(dati(i * Sn + 2))
                Call pile_183("9999999999", outstr(i))
            Else
                outstr(i) = ""
            End If
        Next i
        Call pr_print2(g, list_t, pp(ltmp), 13, outstr(0), 26, outstr(1))

        For i = 0 To 1
            num_out_60(datf(i * Dn + 2), outstr(i))
            num_out_50(datf(i * Dn + 3), ftmp)
            outstr(i) = outstr(i) + "," + ftmp
        Next i
        Call pr_print2(g, list_t, pp(ltmp), 11, outstr(0), 24, outstr(1))

        For i = 0 To 1
            num_out_60(t_to_kn(resf(i * Rn)), outstr(i))
            num_out_50(t_to_kn(resf(i * Rn + 1)), ftmp)
            outstr(i) = outstr(i) + "," + ftmp
        Next i
        Call pr_print2(g, list_t, pp(ltmp), 11, outstr(0), 24, outstr(1))

        ' MS_PLUS
        For i = 0 To 1
            outstr(i) = pile_182(datf(i * Dn + 4), resf(i * Rn + 4))
        Next i
        Call pr_print2(g, list_t, pp(ltmp), 11, outstr(0), 24, outstr(1))

        ' MS_MINUS
        For i = 0 To 1
            outstr(i) = pile_182(datf(i * Dn + 4), resf(i * Rn + 5))
        Next i
        Call pr_print2(g, list_t, pp(ltmp), 11, outstr(0), 24, outstr(1))

        Dim outx As Single
        outx = 39
        ltmp = 1
        ' con_use and con_mat are reset from this record because pile_fsm reads them; fs then
        ' holds the allowable stress in the same ×10 scale as τ.
        con_use = datf(12)
        con_use = 10.0# * con_use
        con_mat = dati(8)

        Call pile_fsm(fs)
        Call pr_print1(g, list_t, pp(ltmp), outx, "せん断力に関する計算")
        For i = 0 To 1
            ' An end's shear lines are printed only when its Qd exceeds 0.001; τ and fs are both
            ' divided by ten for display.
            If (datf(Dn * i + 5) > UNT1) Then
                If (i = 0) Then
                    outstr(0) = "杭頭"
                Else
                    outstr(0) = "杭脚"
                End If
                outstr(1) = "Qd = " + float_to_str(datf(Dn * i + 5), 1)
                outstr(1) = outstr(1) + ", τ = " + Format(resf(Rn * i + 7) / 10.0#, "##0.00")
                If (resf(Rn * i + 7) > fs) Then
                    outstr(2) = " > "
                Else
                    outstr(2) = " < "
                End If
                outstr(2) = outstr(2) + Format(0.1 * fs, "##0.00")
                Call pr_print2(g, list_t, pp(ltmp), outx + 2, outstr(0), outx + 7, outstr(1) + outstr(2))
                If (resf(Rn * i + 8) > UNT1) Then
                    outstr(1) = "Qa = " + float_to_str(t_to_kn(resf(Rn * i + 8)), 1) + " (HOOP筋を考慮)"
                    Call pr_print1(g, list_t, pp(ltmp), outx + 7, outstr(1))
                End If
            End If
        Next

        outstr(0) = "Fc"
        ' Adding UNT1 before Int keeps a stored 23.9999 from printing as Fc23.
        outstr(0) = outstr(0) + Format(Int(datf(12) + UNT1), "####")
        If (dati(8) = 0) Then
            outstr(0) = outstr(0) + "(泥水無)"
        Else
            outstr(0) = outstr(0) + "(泥水有)"
        End If
        Call pr_print1(g, list_t, pp(ltmp), outx, "使用コンクリート " + outstr(0))
        ' kei_mat maps a diameter index to a material index; for example, dati(6) = 4 with
        ' kei_mat(4) = 1 prints SD345.
        outstr(0) = bar_m_c(kei_mat(dati(6))) + "(主筋)"
        outstr(0) = outstr(0) + ", " + bar_m_c(kei_mat(dati(7))) + "(HOOP)"
        Call pr_print1(g, list_t, pp(ltmp), outx, "使用鉄筋 " + outstr(0))
        outstr(0) = float_to_str(datf(Dnmax), 0)
        Call pr_print1(g, list_t, pp(ltmp), outx, "鉄筋のかぶり厚 " + outstr(0))

        ' 線
        Call pr_line(g, 0, 2 * line_h, 38 * chrx, 2 * line_h, 0, 1)
        Call pr_line(g, 0, 6 * line_h, 38 * chrx, 6 * line_h, 0, 1)
        Call pr_line(g, 12 * chrx, line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 25 * chrx, line_h, 25 * chrx, (pr_yw - 1) * line_h, 0, 1)
        Call pr_line(g, 38 * chrx, line_h, 38 * chrx, (pr_yw - 1) * line_h, 0, 1)
        list_t.Dispose()
    End Sub
    ''' <summary>
    ''' Formats v1 and, only when that text is not empty, appends v2 in parentheses, as in
    ''' "value(ratio)".
    ''' </summary>
    Private Function pile_182(v1 As Single, v2 As Single) As String
        Dim outstr As String
        Dim tmp As String
        outstr = ""
        num_out_60(v1, outstr)
        If (outstr <> "") Then
            num_out_22(v2, tmp)
            outstr = outstr + "(" + tmp + ")"
        End If
        pile_182 = outstr
    End Function
    ''' <summary>
    ''' Left-pads str2 with spaces to the length of str1, so a 10-character template turns "8-D22"
    ''' into five spaces plus "8-D22". Longer strings are left unchanged.
    ''' </summary>
    Private Sub pile_183(ByRef str1 As String, ByRef str2 As String)
        Dim len1, len2 As Integer
        Dim Count As Integer

        len1 = Len(str1)
        len2 = Len(str2)
        If (len1 > len2) Then
            For Count = 1 To len1 - len2
                str2 = " " + str2
            Next Count
        End If
    End Sub
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return k
    End Function
    ' データベース読み込み関数
    Private Function pile_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, n As Integer) As Integer
        Dim i As Integer
        Dim tmp As Short
        Dim mode As Single
        ' File number 1 is opened and closed on each call, so every record read reopens the file.
        FileSystem.FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Call title_fil(title, 1, (n - 1) * datsize + 1)
        For i = 0 To (Dn * 2) - 1
            FileSystem.FileGet(1, datf(i))
        Next i
        For i = 0 To Rnmax - 1
            FileSystem.FileGet(1, resf(i))
        Next i
        FileSystem.FileGet(1, datf(Dnmax))
        FileSystem.FileGet(1, datf(Dn * 2))
        For i = 0 To (Sn * 2) - 1
            FileSystem.FileGet(1, tmp)
            dati(i) = tmp
        Next i
        For i = 0 To 10
            FileSystem.FileGet(1, tmp)
            kei_mat(i) = tmp
        Next
        For i = Dn To Dn + Sn
            FileSystem.FileGet(1, tmp)
            dati(i) = tmp
        Next i
        FileSystem.FileClose(1)
        ' The local mode shadows the class field of the same name, so the field is not changed
        ' here.
        con_use = 10 * datf(Dn * 2)
        con_mat = dati(Sn * 2 + 2)
        Call pile_fsm(mode)
        ' The extra slot resf(Rnmax) holds the allowable stress from pile_fsm, worked out from
        ' datf(12) scaled by ten as in the print, so Fc 21 gives fs 7.0 when con_mat is 1.
        resf(Rnmax) = mode
        pile_ref = 1
    End Function

    ''' <summary>
    ''' When user_mat is 0, the stress is derived from con_use: the smaller of con_use / 40 and (4.9
    ''' + con_use / 100) × 3/4, or with slurry (con_mat = 1) of con_use / 45 and (4.9 + con_use /
    ''' 100) / 1.5, times 1.5. For example, Fc 24 without slurry gives 240 / 40 = 6, capped to
    ''' 5.475, so fs = 8.2125.
    ''' </summary>
    Private Sub pile_fsm(ByRef fs As Single)
        If (user_mat = 0) Then
            Dim wk As Single

            If (con_mat = 1) Then
                wk = con_use / 45.0#
                If (wk > ((4.9 + (con_use / 100.0#)) / 1.5)) Then
                    wk = (4.9 + (con_use / 100.0#)) / 1.5
                End If
            Else
                wk = con_use / 40.0#
                If (wk > ((4.9 + (con_use / 100.0#)) * 3# / 4)) Then
                    wk = (4.9 + (con_use / 100.0#)) * 3# / 4
                End If
            End If
            fs = CSng(1.5 * wk)
        Else
            ' User-defined stress is used as given when unit_si is 0 and scaled by ten otherwise.
            If (unit_si = 0) Then
                fs = user_con(1)
            Else
                fs = 10.0# * user_con(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Begins at page 1, record 1 so that pile_180 prints the header. It loops until pile_180
    ''' returns 0, adding a C1Pdf page and advancing both page counters after each nonzero return.
    ''' </summary>
    Sub pile_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Do
            pr_data_count = pile_180(Nothing)
            If (pr_data_count = 0) Then
                ' データ終了
                pr_page_count = 0
                Exit Do
            Else
                ' 複数ページ発行のため、次のページ
                pr_page_count = pr_page_count + 1
                pr_global_page = pr_global_page + 1
                _c1pdf.NewPage()
            End If
        Loop

    End Sub
End Class
