' Prints a boxed list of concrete wall shear-strength records read from the binary work file
' FilWrk, one block per record, and adds the pages to a C1 PDF document. ext_def fills the shared
' bar, material and print-layout tables that the printing reads. swall_pdf calls swall_180 once
' per page. swall_180 reads records through swall_ref and draws each one with swall_181, then
' returns the record to resume from, or 0 when done. The shared pr_page_count and pr_data_count
' carry the page number and start record from one call to the next.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports C1.C1Pdf

Public Class PSwallGen

    ''' <summary>
    ''' Dn, Rn and Sn are the last indices swall_ref reads into datf, resf and dati, so they must
    ''' match those arrays' bounds (19, 29, 14) and the record layout; swall_181 also uses Sn and
    ''' MAX_RESF directly as resf indices.
    ''' </summary>
    Private Const Dn As Integer = 19 '側柱データの個数
    Private Const Sn As Integer = 14
    Private Const Rn As Integer = 29
    Private Const MAX_RESF As Integer = 12

    Private Const DATA_BYTE_OLD As Integer = 303 'データ長
    ''' <summary>
    ''' Becomes datsize, the stride for seeking record n; after the title, swall_ref reads 20*4 +
    ''' 30*4 + 15*2 + 11*2 = 252 bytes of fields.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 303 'データ長

    ''' <summary>
    ''' Must run before printing, since swall_181 indexes these shared tables with values stored in
    ''' each record.
    ''' </summary>
    Public Sub ext_def()

        '#####################################################################################
        '鉄筋などの設定
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"

        ' bar_d_c and bar_at share index order 0 to 10; a hoop index above 10 falls outside this
        ' table and is printed as hi_bar_name instead.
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

        ' Labels are padded to six characters; swall_181 trims them before printing, e.g. "   D13"
        ' becomes "D13".
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"

        con_use = 21.0
        con_g = 24.0

        con_mat = 0
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        '#####################################################################################

        'プリンターへの出力の範囲の指定
        pr_xw = 80
        pr_yw = 13 '行ピッチ

    End Sub

    '#############################################################################
    '   コンクリート壁の診断・補強設計プログラム
    '#############################################################################
    Public Function swall_180(ByVal g As System.Drawing.Graphics) As Integer
        ' Prints one page, starting at record pr_data_count. It returns the record the next page
        ' should start from, 1 when page one is filled by the caption block, or 0 when every
        ' wanted record has been printed.
        Dim j As Integer, k As Integer

        Dim datf(19) As Single
        Dim dati(14) As Integer
        Dim resf(29) As Single
        Dim kei_mat(10) As Integer

        Dim title As String

        Dim i As Integer

        Dim bcol As Integer

        Dim pr_count1 As Integer
        Dim pr_start As Integer
        Dim pr_count2 As Integer
        Dim pr_caption_start As Integer

        '#####################################################################################

        pr_count1 = pr_page_count
        pr_start = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        ' The cursor is reset to the origin before the page is set up, so each page draws from the
        ' same starting point.
        pr_page(g, pr_count1) 'ページの設定

        pr_caption_start = 0

        pr_count2 = 0

        '表記用資材リストを初期化する。
        If pr_detail3 > 0 Then
            ' When pr_detail3 is set, every record is read once to register its wall and hoop bars
            ' in the material list before anything is printed.
            init_bar_list() '鉄筋の初期設定

            For i = 1 To counter
                If swall_ref(datf, dati, resf, title, kei_mat, i) > 0 Then
                    set_bar_list(1, dati(3), kei_mat) '側柱
                    set_bar_list(0, dati(4), kei_mat) '並列筋
                    set_bar_list(0, dati(5), kei_mat) '直交筋
                End If
            Next i
        End If

        ' The caption and the three R22 detail blocks appear only on page one. If they fill the
        ' page and pr_xn is 1 or the flag is already set, printing restarts at record 1 on the
        ' next page.
        If pr_count1 = 1 Then
            pr_caption_print(g) '見出し文 印字
            write_detail(g, 1, "R22")
            write_detail(g, 2, "R22")
            write_detail(g, 3, "R22")
            If pr_query_page() = True Then
                If pr_xn = 1 Or pr_caption_start = 1 Then
                    Return 1
                End If
                pr_caption_start = 1
            End If
        End If

        ' k is the last record to print: all records, or the highest one with onoff set. For
        ' counter=5 and onoff 0,1,0,1,0, k=4.
        If pr_some_data = 0 Then
            k = counter
        Else
            k = 0
            For j = 1 To counter
                If onoff(j) = 1 Then k = j
            Next j
        End If

        For i = pr_start To k

            bcol = 1
            If pr_some_data = 1 Then
                bcol = onoff(i)
            End If

            ' Under Option Strict Off the integer onoff value acts as a Boolean, so any nonzero
            ' value selects the record.
            If bcol Then
                If swall_ref(datf, dati, resf, title, kei_mat, i) > 0 Then

                    ' On page one the caption can fill the page part way through the records. The
                    ' first time this happens with pr_xn not 1, the flag is set and printing goes
                    ' on; the second time, the page ends here.
                    If pr_count1 = 1 And pr_query_page() = True Then
                        pr_count2 = 0
                        If pr_xn = 1 Or pr_caption_start = 1 Then
                            Return i
                        End If
                        pr_caption_start = 1
                    End If

                    swall_181(g, datf, dati, resf, title, kei_mat)

                    pr_count2 = pr_count2 + 1

                    ' When pr_yn records have been drawn, the page ends and the next record index
                    ' is returned. The last record never triggers this, which avoids an empty
                    ' trailing page. If k is less than counter, a return of k+1 makes the next
                    ' call loop zero times and return 0.
                    If i < counter And pr_count2 = pr_yn Then
                        pr_count2 = 0

                        If pr_xn = 1 Or pr_caption_start = 1 Then
                            Return i + 1
                        End If
                        pr_caption_start = 1
                    End If

                    pr_set_info(pr_caption_start, pr_count2)
                Else
                    Return 0
                End If
            End If

        Next i

        ' Reaching k without the page filling means the list is finished.
        Return 0

    End Function

    ''' <summary>
    ''' Draws one record as a titled box of text lines. Rows 1 to 3 give the wall and column
    ''' geometry and materials, and rows 5 to 11 give the shear results. dati(6)=0 means no side
    ''' columns are checked, so their size text and axial check are replaced by notes.
    ''' </summary>
    Private Sub swall_181(ByVal g As Graphics, _
               ByVal datf() As Single, _
               ByVal dati() As Integer, _
               ByVal resf() As Single, _
               ByVal title As String, _
               ByVal kei_mat() As Integer)

        'SWall 180, 181
        '一覧印刷

        Dim str() As String 'カラムのインデックス
        Dim pf As New Drawing.Font(pr_font_name, pr_font_size1) '印字フォント

        Dim rc_shape As String 'BOXタイプ

        ReDim str(5)

        pr_scale_x = 1.0 '縮尺
        pr_scale_y = 1.0 '縮尺

        pr_title_print(g, title, 0)

        ' The box starts one line down and is pr_yw-1 lines tall, 12 lines with pr_yw=13, enough
        ' for rows up to 11.
        pr_box(g, 0.0, line_h, pr_xw * chrx, CInt(pr_yw - 1) * line_h, 1)

        '#####################################################################################

        str(0) = "壁のスパン長: " & VB.Format(datf(1), "##0.00") & "m"
        str(1) = ", 壁の高さ: " & VB.Format(datf(2), "##0.00") & "m"
        str(2) = ", 壁厚: " & float_to_int_to_str(datf(0))
        ' With dati(3)=2 and dati(0)=200 this gives " ( 2-D13@200 )".
        str(3) = " ( 2-" & Trim(kei(dati(3))) & "@" & CStr(dati(0)) & " )"

        pr_print1(g, pf, 1, 2, str(0) & str(1) & str(2) & str(3))

        str(0) = "側柱の断面( B x D ) " & float_to_int_to_str(datf(5)) & " x " & float_to_int_to_str(datf(6))
        If dati(6) = 1 Then
            str(1) = ", 主筋径 " + bar_d_c(dati(5))
            str(2) = ", HOOP " & CStr(dati(1)) & "-"
            If dati(4) > 10 Then
                rc_shape = hi_bar_name
            Else
                rc_shape = bar_d_c(dati(4))
            End If
            str(2) = str(2) & rc_shape & "@" & CStr(dati(2))
        Else
            str(1) = ""
            str(2) = ""
        End If
        pr_print1(g, pf, 2, 2, str(0) & str(1) & str(2))

        str(0) = "コンクリート Fc" & float_to_int_to_str(datf(9))
        ' The wall-bar material comes from kei_mat at the index get_kei_num returns for the kei
        ' arrangement, not directly at dati(3).
        str(1) = ", 鉄筋 " & bar_m_c(kei_mat(get_kei_num(dati(3)))) & "(壁筋)"
        If dati(4) > 10 Then
            rc_shape = "高強度"
        Else
            rc_shape = bar_m_c(kei_mat(dati(4)))
        End If
        str(1) = str(1) & " " & rc_shape & "(HOOP)"

        pr_print1(g, pf, 3, 2, str(0) & str(1))

        str(0) = "せん断強度(kN)"
        If dati(6) = 0 Then
            str(0) = str(0) + " ( ⊿lwa = ⊿lwb = 0 とする )"
        End If
        pr_print1(g, pf, 5, 2, str(0))

        str(0) = "Vu = " & float_to_int_to_str(resf(9))
        ' Q and the ratio Vu/Q are printed only when Q exceeds 0.1, i.e. when a design shear was
        ' given.
        If datf(3) > 0.1 Then
            str(1) = ", Q = " & float_to_int_to_str(datf(3))
            str(2) = ", Vu/Q = " & VB.Format(resf(10), "##0.00")
        Else
            str(1) = ""
            str(2) = ""
        End If
        pr_print1(g, pf, 6, 2, str(0) & str(1) & str(2))

        str(0) = "( lwa = " & VB.Format(resf(0), "#######0")
        str(0) = str(0) & ", ⊿lwa = " & VB.Format(resf(2), "#######0")
        str(0) = str(0) & ", lwb = " & VB.Format(resf(1), "#######0")
        str(0) = str(0) & ", ⊿lwb = " & VB.Format(resf(3), "#######0")
        pr_print1(g, pf, 7, 2, str(0))

        str(0) = "  Ru = 1/" & VB.Format(datf(4), "######0")
        str(0) = str(0) & ", ν = " & VB.Format(resf(6), "##0.000")
        str(0) = str(0) & ", tanθ = " & VB.Format(resf(7), "##0.000")
        str(0) = str(0) & ", β = " & VB.Format(resf(8), "##0.000")
        str(0) = str(0) & " )"
        pr_print1(g, pf, 8, 2, str(0))

        str(0) = "側柱の検証"
        pr_print1(g, pf, 9, 2, str(0))

        If dati(6) = 0 Then
            str(0) = "⊿lwa = ⊿lwb = 0 としたので軸力の検証は行わない"
            pr_print1(g, pf, 10, 2, str(0))
        ElseIf resf(11) > 0.1 Then ' Ace > 0
            str(0) = "壁アーチ機構による柱のせん断力(kN) " & float_to_int_to_str(resf(Sn))
            str(1) = "Vtc = " & float_to_int_to_str(resf(15))
            ' Equal values print " < ", and only a strictly larger shear adds the note setting
            ' ⊿lwa and ⊿lwb to zero.
            If resf(Sn) > resf(15) Then
                str(1) = " > " & str(1)
            Else
                str(1) = " < " & str(1)
            End If
            If resf(Sn) > resf(15) Then
                str(1) = str(1) & " → ⊿lwa = ⊿lwb = 0"
            End If
            pr_print1(g, pf, 10, 2, str(0) & str(1))
            str(0) = "( Ncc = " & VB.Format(datf(7), "######0")
            str(0) = str(0) & ", Ace = " & float_to_int_to_str(resf(11))
            str(0) = str(0) & ", be = " & float_to_int_to_str(resf(MAX_RESF)) & " )"
            pr_print1(g, pf, 11, 2, str(0))
        Else
            str(0) = "Ncc = " & VB.Format(datf(7), "######0")
            str(0) = str(0) & " → Ace < 0 となるため ⊿lwa = ⊿lwb = 0 とする"
            pr_print1(g, pf, 10, 2, str(0))
        End If
        ' The font is created on each call, so it is released here after the last line.
        pf.Dispose()

        '#####################################################################################

    End Sub

    '--------------------------------------------------------------------
    '   壁補強設計S (11) 入力データをファイルから読む
    '--------------------------------------------------------------------
    Private Function swall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        ' Opens the work file on channel 1 for each call and closes it before returning, so
        ' callers may read records repeatedly in any order. n is 1-based and Binary positions
        ' start at 1, so n=3 seeks to 2*303+1 = 607.
        Dim j As Integer
        Dim ival As Short

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        Call title_fil(title, 1, (n - 1) * datsize + 1)

        For j = 0 To Dn
            FileGet(1, datf(j))
        Next j

        For j = 0 To Rn
            FileGet(1, resf(j))
        Next j

        For j = 0 To Sn
            FileGet(1, ival)
            dati(j) = ival
        Next j

        ' Eleven material indices, one per bar size in bar_d_c, are stored as 16-bit values and
        ' widened into kei_mat.
        For j = 0 To 10
            FileGet(1, ival)
            kei_mat(j) = ival
        Next j

        FileClose(1)
        Return 1

    End Function

    ''' <summary>
    ''' Produces the whole list as PDF pages, starting with page 1 at record 1.
    ''' </summary>
    Public Sub swall_pdf()
        pr_page_count = 1
        pr_data_count = 1


        Do
            ' No Graphics object is passed; a return of 0 ends the loop and resets pr_page_count.
            pr_data_count = swall_180(Nothing)
            If (pr_data_count = 0) Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page += 1
            ' Any nonzero return means more records remain, so the page counters advance and a new
            ' PDF page is added before the next call.
            _c1pdf.NewPage()
        Loop

    End Sub

End Class
