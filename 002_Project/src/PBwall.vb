' Prints a report of wall-girder check records, stored in the binary work file FilWrk, with one
' fixed text block per member. ext_def fills the shared bar-name, bar-area and wall-bar-pattern
' tables and resets the counters before a report runs. bwall_pdf drives the pages. Each call to
' bwall_180 prints one page, starting at the record number in pr_data_count, and returns the
' record that the next page must start from, or 0 when it is finished. bwall_180 reads records
' through bwall_ref and passes each printable one to bwall_181, which lays out its rows.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Imports System.Drawing.Text
Imports System.StringComparer
Imports System.Drawing


Public Class PBwall

    ''' <summary>
    ''' Highest index of the Single input array, so datf holds Dn + 1 = 20 values, read as 20
    ''' Singles per record.
    ''' </summary>
    Public Const Dn As Integer = 19
    ''' <summary>
    ''' Highest index of the result array, so each record carries 60 Single results.
    ''' </summary>
    Public Const Rn As Integer = 59
    ''' <summary>
    ''' Highest index of the integer array: 25 values, each stored on disk as a 2-byte Short.
    ''' </summary>
    Public Const MaxDati As Integer = 24
    ''' <summary>
    ''' Record stride in bytes. bwall_ref seeks to (n - 1) * datsize + 1, so with this value record
    ''' 1 starts at byte 1 and record 2 at byte 444.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 443

    ''' <summary>
    ''' Resets the shared tables and state to their defaults. The bar_d_c index is the diameter code
    ''' stored in the records (dati(4), dati(6), dati(16)), and bar_at holds the matching area at
    ''' the same index; for example, index 2 is D16 with 1.99.
    ''' </summary>
    Public Sub ext_def()
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"


        bar_d_c(0) = "D10" : bar_at(0) = 0.71
        bar_d_c(1) = "D13" : bar_at(1) = 1.27
        bar_d_c(2) = "D16" : bar_at(2) = 1.99
        bar_d_c(3) = "D19" : bar_at(3) = 2.87
        bar_d_c(4) = "D22" : bar_at(4) = 3.87
        bar_d_c(5) = "D25" : bar_at(5) = 5.07
        bar_d_c(6) = "D29" : bar_at(6) = 6.42
        bar_d_c(7) = "D32" : bar_at(7) = 7.94
        bar_d_c(8) = "D35" : bar_at(8) = 9.57
        bar_d_c(9) = "D38" : bar_at(9) = 11.4
        bar_d_c(10) = "D41" : bar_at(10) = 13.4

        ' Wall vertical-bar patterns, indexed by dati(10). Single-size entries are padded to six
        ' characters, and bwall_181 removes the padding with Trim when it prints them.
        kei(0) = "   D10"
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"

        con_use = 21
        con_g = 24
        con_mat = 0

        ' counter is the upper bound of every record loop in bwall_180.
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE
        cur_name = ""
        cur_path = ""
        ' Block width in characters and height in lines; bwall_181 draws its frame pr_xw * chrx
        ' wide and (pr_yw - 1) * line_h high.
        pr_xw = 94
        pr_yw = 17

    End Sub

    Public Function bwall_180(ByVal g As Graphics) As Integer


        Dim datf(Dn) As Single
        Dim dati(MaxDati) As Integer
        Dim onoffw As Integer
        Dim ir As Integer

        Dim resf(Rn) As Single
        Dim kei_mat(10) As Integer
        Dim wn As Integer
        Dim title As String
        Dim j As Integer
        Dim cu_page As Integer
        Dim ct As Integer
        Dim cp As Integer


        ' The page number and the first record to print come from the globals that bwall_pdf
        ' updates between calls.
        cu_page = pr_page_count
        ct = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        Call pr_page(g, cu_page)       ' Page Number
        ' j tracks which column of the page is filling: 0 for the first, 1 for the second. A full
        ' column ends the page when pr_xn is 1 or j is already 1.
        j = 0

        '取り合い検定
        If pr_detail3 > 0 Then
            ' Reads every record once, only to register its bar sizes through set_bar_list. The
            ' wall pattern index is passed with flag 1 and the diameter indexes with flag 0.
            init_bar_list()     ' 初期化
            For wn = 1 To counter  ' 梁データーを仮に読む
                If _
                bwall_ref(datf, dati, resf, title, kei_mat, wn) > 0 Then
                    set_bar_list(1, dati(10), kei_mat)  ' 壁筋
                    set_bar_list(0, dati(4), kei_mat)  ' 主筋
                    set_bar_list(0, dati(6), kei_mat)  ' ST
                    set_bar_list(0, dati(16), kei_mat)  ' 曲げ補強筋
                End If
            Next wn
        End If

        ' Page 1 starts with the caption and three detail sections. If these fill the column, the
        ' page ends with a return of 1, so the next page starts at record 1.
        If cu_page = 1 Then

            pr_caption_print(g)
            write_detail(g, 1, "R23")
            write_detail(g, 2, "R23")
            write_detail(g, 3, "R23")

            If pr_query_page() Then
                If pr_xn = 1 Or j = 1 Then
                    Return 1
                Else
                    j = 1
                End If
            End If
        End If

        ' end page change
        If pr_some_data = 0 Then
            ' cp is the last record to consider. In selection mode it is the highest-numbered
            ' record whose onoff flag is 1; for example, flags on for records 2 and 5 of 7 give cp
            ' = 5. If no record is on, cp stays 0 and the loop does not run.
            cp = counter
        Else
            cp = 0
            For wn = 1 To counter
                If onoff(wn) = 1 Then
                    cp = wn
                End If
            Next wn
        End If

        For wn = ct To cp
            onoffw = 1
            If pr_some_data = 1 Then
                onoffw = onoff(wn)
            End If
            ' Unselected records are skipped only in selection mode, and a record is printed only
            ' when dati(20) is nonzero.
            If onoffw <> 0 Then
                If bwall_ref(datf, dati, resf, title, kei_mat, wn) > 0 Then

                    '   リターンデーターがある場合 ********************************() 

                    If dati(20) <> 0 Then               ' 行20、yesの時印刷
                        ' VB's And evaluates both operands, so pr_query_page is called here even
                        ' when cu_page is not 1.
                        If cu_page = 1 And pr_query_page() Then
                            ir = 0

                            If pr_xn = 1 Or j = 1 Then
                                Return wn
                            Else
                                j = 1
                            End If

                        End If
                        bwall_181(g, datf, dati, resf, title, kei_mat)
                        ' ir counts blocks in the current column. When it reaches pr_yn and
                        ' records remain, printing moves to the second column or the page ends.
                        ' For example, with pr_yn = 3, pr_xn = 2 and ct = 1, records 1-3 fill
                        ' column 1, records 4-6 fill column 2, and 7 is returned.
                        ir = ir + 1
                        If wn < counter And ir = pr_yn Then
                            ir = 0
                            If pr_xn = 1 Or j = 1 Then
                                Return wn + 1
                            Else
                                j = 1
                            End If
                        End If
                        ' Passes the current column and row count so that the next block is placed
                        ' after this one.
                        pr_set_info(j, ir)
                    End If
                Else
                    Return 0    ' データ０または未完成
                End If
            End If
        Next wn

        ' 0 tells bwall_pdf that every record up to cp has been printed.
        Return 0

    End Function

    'Open Project Wall Girder Reperote  模型データーをデータベースから印刷するため
    Private Sub bwall_181(ByVal g As Graphics,
                          ByVal datf() As Single,
                          ByVal dati() As Integer,
                          ByVal resf() As Single,
                          ByVal title As String,
                          ByVal kei_mat() As Integer)

        ' Prints one record as a framed block: the title, then text rows 1-5 and 7-15 (row 6 is
        ' left blank), built from datf, dati, resf and kei_mat.
        Dim strp(5) As String
        Dim fnt_s As New Font(pr_font_name, pr_font_size1)
        ' Fixed Gothic font for the check headings on rows 10-14; both fonts are disposed at the
        ' end of the method.
        Dim fnt_g As New Font("ＭＳ ゴシック", pr_font_size1)


        Dim temp As String
        Dim i As Integer
        Dim ipos As Single

        pr_scale_x = 1.0
        pr_scale_y = 1.0

        pr_title_print(g, title, 0)
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' Left offset in characters for every row. Results on rows 10-14 start 26 or 20 characters
        ' further right.
        ipos = 2

        strp(0) = "梁断面 B x D = " + float_to_str(datf(0), 0) + " x " +
            float_to_str(datf(1), 0)
        ' Option Strict Off allows the Integer to be assigned to the String. For example, dati(0)
        ' = 4, dati(1) = 2 and dati(4) = 3 build "4/2-D19".
        temp = dati(0)
        If dati(1) > 0 Then
            temp = temp & "/" & CStr(dati(1))
        End If
        temp = temp & "-" & bar_d_c(dati(4))
        strp(1) = ", 上端筋 " & temp
        temp = dati(2)
        If dati(3) > 0 Then
            temp = temp & "/" & CStr(dati(3))
        End If
        temp = temp & "-" & bar_d_c(dati(4))
        strp(2) = ", 下端筋 " & temp
        temp = CStr(dati(5)) & "-"
        ' Indexes above 10 lie beyond the bar_d_c table, so hi_bar_name is printed instead.
        If dati(6) <= 10 Then
            temp = temp & bar_d_c(dati(6))
        Else
            temp = temp & hi_bar_name
        End If
        temp = temp & "@" & CStr(dati(7))
        strp(3) = ", ST. " & temp
        pr_print1(g, fnt_s, 1, ipos, strp(0) & strp(1) & strp(2) & strp(3))

        strp(0) = "上の壁の長さ " + Format(datf(2), "####0")
        strp(1) = ", 下の壁の長さ " + Format(datf(3), "####0")
        strp(2) = ", 壁厚 " + Format(datf(4), "####0")
        pr_print1(g, fnt_s, 2, ipos, strp(0) & strp(1) & strp(2))

        If dati(13) = 0 Then
            temp = "2-"
        Else
            temp = "1-"
        End If
        ' dati(13) chooses the "2-" or "1-" prefix, and dati(11) is the pitch after "@".
        temp = temp & Trim(kei(dati(10))) & "@" & CStr(dati(11))
        strp(0) = "壁の配筋 縦筋 " & temp
        temp = dati(14) & "-" & bar_d_c(dati(16))
        strp(1) = ", 曲げ補強筋 " & temp & "(1段目)"
        ' The second layer of bending reinforcement appears only when its count is positive. It
        ' uses the same diameter, dati(16), as the first layer.
        If dati(15) > 0 Then
            temp = dati(15) & "-" & bar_d_c(dati(16))
            strp(1) = strp(1) & " " & temp & "(2段目)"
        End If
        pr_print1(g, fnt_s, 3, ipos, strp(0) & strp(1))

        If dati(18) = 0 Then
            temp = "Fc"
        Else
            temp = "Lc"
        End If
        strp(0) = "コンクリート " + temp + Format(datf(11), "####")
        ' kei_mat maps a bar diameter index to a material index in bar_m_c.
        strp(1) = ", 鉄筋 " & bar_m_c(kei_mat(dati(4))) & "(梁主筋)"

        If dati(6) <= 10 Then
            temp = bar_m_c(kei_mat(dati(6)))
        Else
            temp = "高強度"
        End If
        strp(2) = " " & temp & "(ST)"

        ' The wall bar is stored as a kei pattern index, so it must be converted to a diameter
        ' index before kei_mat can be used.
        Dim ind As Integer = get_kei_num(dati(10))
        strp(3) = " " & bar_m_c(kei_mat(ind)) & "(壁筋)"
        strp(4) = " " & bar_m_c(kei_mat(dati(16))) & "(曲げ補強筋)"
        pr_print1(g, fnt_s, 4, ipos, strp(0) + strp(1) + strp(2) + strp(3) + strp(4))

        strp(0) = "設計曲げ(kN･m) " + float_to_str(datf(6), 2) & "(長期)"
        strp(0) = strp(0) + " " & float_to_str(datf(8), 2) & "(地震時)"
        strp(1) = ", 設計せん断力(kN) " + float_to_str(datf(7), 2) & "(長期)"
        strp(1) = strp(1) + " " & float_to_str(datf(9), 2) & "(地震時)"
        pr_print1(g, fnt_s, 5, ipos, strp(0) & strp(1))

        strp(0) = "断面の全せい L = " + Format(resf(0), "#####")
        strp(1) = ", 梁断面の中心から全断面の図心まで e = " + Format(resf(1), "#####")
        pr_print1(g, fnt_s, 7, ipos, strp(0) & strp(1))

        strp(0) = "上端引張時"
        ' The label depends on whether a wall exists above (length over 0.001); rows 8 and 9
        ' mirror each other for top and bottom tension.
        If datf(2) > 0.001 Then
            strp(0) = strp(0) & " (壁の曲げ補強筋による) "
        Else
            strp(0) = strp(0) & " (梁の上端筋による) "
        End If

        strp(1) = " de = " & set_str_len(Format(resf(10), "#####"), 4)
        strp(2) = ", dt = " & set_str_len(Format(resf(11), "#####"), 4)
        strp(3) = ", xn = " & set_str_len(Format(resf(14), "#####"), 4)
        pr_print2(g, fnt_s, 8, ipos, strp(0), ipos + 35, strp(1) & strp(2) & strp(3))

        strp(0) = "下端引張時"
        If datf(3) > 0.001 Then
            strp(0) = strp(0) & " (壁の曲げ補強筋による) "
        Else
            strp(0) = strp(0) & " (梁の下端筋による) "
        End If

        strp(1) = " de = " & set_str_len(Format(resf(12), "#####"), 4)
        strp(2) = ", dt = " & set_str_len(Format(resf(13), "#####"), 4)
        strp(3) = ", xn = " & set_str_len(Format(resf(15), "#####"), 4)
        pr_print2(g, fnt_s, 9, ipos, strp(0), ipos + 35, strp(1) & strp(2) & strp(3))

        ' Clears the parts so that any optional piece not set below prints as nothing.
        For i = 0 To 3
            strp(i) = ""
        Next

        ' When resf(19) and resf(24) are both near zero, the long-term bending check is reported
        ' as not done.
        If resf(19) < 0.001 And resf(24) < 0.001 Then
            strp(0) = "行わない"
        ElseIf resf(19) > 0.001 Then          ' 方法２がある場合 (-)2
            strp(0) = "σc = " + set_str_len(Format(resf(16), "#####"), 2)
            strp(1) = ", σt = " + set_str_len(Format(resf(17), "#####"), 3)
            strp(2) = ", Ma = " + Format(resf(18), "#####")
            temp = set_str_len(Format(resf(19), "#####"), 4) & "kN･m"
            ' The result set at resf(16)-resf(20) takes precedence; resf(21)-resf(25) is used only
            ' when resf(19) is not above 0.001. A ratio below 1, such as 0.85, prints " > "
            ' followed by the capacity.
            If resf(20) < 1 Then
                strp(3) = " > " & temp
            Else
                strp(3) = " < " & temp
            End If
        ElseIf resf(24) > 0.001 Then
            strp(0) = "σc = " + set_str_len(Format(resf(21), "#####"), 2)
            strp(1) = ", σt = " + set_str_len(Format(resf(22), "#####"), 3)
            strp(2) = ", Ma = " + Format(resf(23), "#####")
            temp = set_str_len(Format(resf(24), "#####"), 4) & "kN･m"
            If resf(25) < 1 Then
                strp(3) = " > " & temp
            Else
                strp(3) = " < " & temp
            End If
        End If
        pr_print1(g, fnt_g, 10, ipos, "長期曲げの検討")
        pr_print1(g, fnt_s, 10, ipos + 26, strp(0) + strp(1) + strp(2) + strp(3))

        For i = 0 To 3
            strp(i) = ""
        Next
        strp(0) = "σc = " + set_str_len(Format(resf(26), "#####"), 2)
        strp(1) = ", σt = " + set_str_len(Format(resf(27), "#####"), 3)
        strp(2) = ", Ma = " + set_str_len(Format(resf(28), "#####"), 4) & "kN･m"
        ' When resf(29) is not above 0.001, the comparison part stays empty.
        If resf(29) > 0.001 Then                ' 長期Maと比較は何もしない
            temp = Format(resf(29), "#####")
            If resf(30) < 1 Then
                strp(3) = " > " & temp
            Else
                strp(3) = " < " & temp
            End If
        End If
        pr_print1(g, fnt_g, 11, ipos, "上引張時の短期曲げの検討")
        pr_print1(g, fnt_s, 11, ipos + 26, strp(0) + strp(1) + strp(2) + strp(3))

        For i = 0 To 3
            strp(i) = ""
        Next

        '   下引張時
        strp(0) = "σc = " + set_str_len(Format(resf(31), "#####"), 2)
        strp(1) = ", σt = " + set_str_len(Format(resf(32), "#####"), 3)
        strp(2) = ", Ma = " + set_str_len(Format(resf(33), "#####"), 4) & "kN･m"
        If resf(34) > 0.001 Then                ' 方法２がある場合
            temp = Format(resf(34), "#####")
            If resf(35) < 1 Then
                strp(3) = " > " & temp
            Else
                strp(3) = " < " & temp
            End If
        End If
        pr_print1(g, fnt_g, 12, ipos, "下引張時の短期曲げの検討")
        pr_print1(g, fnt_s, 12, ipos + 26, strp(0) + strp(1) + strp(2) + strp(3))

        ' Long-term shear uses resf(36)-resf(38) in the same ratio-to-sign pattern as the bending
        ' rows.
        strp(0) = "QA = " + set_str_len(Format(resf(36), "#####0"), 4) & "kN"
        strp(1) = ""
        If resf(37) > 0.001 Then                ' 方法２がある場合 (-)2
            temp = Format(resf(37), "#####0")
            If resf(38) < 1 Then
                strp(1) = " > " & temp
            Else
                strp(1) = " < " & temp
            End If
        End If
        pr_print1(g, fnt_g, 13, ipos, "長期せん断力の検討")
        pr_print1(g, fnt_s, 13, ipos + 20, strp(0) + strp(1))

        strp(0) = "QA = " + set_str_len(Format(resf(47), "#####0"), 4) & "kN"
        strp(1) = ""
        If resf(48) > 0.001 Then                ' 方法２がある場合 (-)2
            ' Shows how the short-term shear demand is formed from the printed factor: 50.00 +
            ' 1.50 x 40.00 = 110 when datf(7) = 50, datf(10) = 1.5, datf(9) = 40 and resf(48) =
            ' 110.
            temp = float_to_str(datf(7), 2) & " + " + Format(datf(10), "#0.00") + " x " + float_to_str(datf(9), 2)
            temp = temp & " = " & Format(resf(48), "#####0")
            If resf(49) < 1 Then
                strp(1) = " > " & temp
            Else
                strp(1) = " < " & temp
            End If
        End If
        pr_print1(g, fnt_g, 14, ipos, "短期せん断力の検討")
        pr_print1(g, fnt_s, 14, ipos + 20, strp(0) + strp(1))

        strp(0) = "( Q1 = " & Format(resf(43), "#####0")
        strp(0) = strp(0) & ", Q2 = " & Format(resf(44), "#####0")
        strp(0) = strp(0) & ", Qw = " & Format(resf(45), "#####0")
        strp(0) = strp(0) & ", Qg = " & Format(resf(46), "#####0")
        ' ps and pw are stored as ratios and printed as percentages; for example, 0.0045 prints
        ' "0.45%".
        strp(0) = strp(0) & ", ps = " & Format(100 * resf(40), "#0.00") & "%"
        strp(0) = strp(0) & ", pw = " & Format(100 * resf(42), "#0.00") & "% )"
        pr_print1(g, fnt_s, 15, ipos, strp(0))

        fnt_s.Dispose()
        fnt_g.Dispose()

    End Sub


    Private Function bwall_ref(
                   ByRef datf() As Single,
                   ByRef dati() As Integer,
                   ByRef resf() As Single,
                   ByRef title As String,
                   ByRef kei_mat() As Integer,
                   ByVal n As Integer) As Integer

        ' Reads record n from FilWrk in a fixed order: the title, 20 Singles, 25 Shorts widened to
        ' Integer, 60 Singles and 11 Shorts. It returns 1 after reading.
        Dim i As Integer
        Dim cx As Short


        ' File number 1 is opened and closed on every call, so it must not already be open
        ' elsewhere, or FileOpen raises an error.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' title_fil receives the record's starting byte. The FileGet calls below have no position,
        ' so they continue from wherever the file position is left.
        Call title_fil(title, 1, (n - 1) * datsize + 1)        'タイトル読み

        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i

        For i = 0 To MaxDati
            ' Each integer field occupies 2 bytes on disk, so it is read into a Short and then
            ' widened.
            FileGet(1, cx)
            dati(i) = cx
        Next i

        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i

        For i = 0 To 10
            FileGet(1, cx)
            kei_mat(i) = cx
        Next i

        FileClose(1)

        Return 1

    End Function

    'Project pattern Wall girder  Report Execute
    Public Sub bwall_pdf()
        ' Every report starts at page 1 with record 1. Each nonzero return from bwall_180 becomes
        ' the first record of the next page, and pr_global_page counts pages across the whole
        ' output. On 0, pr_page_count is reset to 0 and the loop ends.
        pr_page_count = 1
        pr_data_count = 1
        While True
            pr_data_count = bwall_180(Nothing)
            If (pr_data_count = 0) Then
                pr_page_count = 0
                Exit Sub
            Else
                pr_page_count = pr_page_count + 1
                pr_global_page += 1
                _c1pdf.NewPage()
            End If
        End While
    End Sub
End Class
