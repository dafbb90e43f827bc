' Fills shared tables of bar grades, bar diameters, bar areas and wall-bar patterns, then prints
' concrete wall shear-reinforcement calculation sheets one page at a time. cwall_pdf calls
' cwall_180 once per page. Each call reads records from the work file through cwall_ref and lays
' out each record's text with cwall_181. It returns the record number the next page starts from,
' or 0 when printing is done. Paging state passes through the RC6Mod fields pr_page_count and
' pr_data_count. The printing code reads the tables and the datsize value that ext_def fills.
Imports C1.C1Pdf
Imports C1.C1Zip
Public Class PCwall
    ''' <summary>
    ''' Dn, Rn and MaxDati equal the upper bounds of datf, rezf and dati in cwall_180, although
    ''' those arrays are sized with literals.
    ''' </summary>
    Public Const Dn As Integer = 19
    Public Const Rn As Integer = 59
    Public Const MaxDati As Integer = 24

    ''' <summary>
    ''' Byte stride of one record in the work file; cwall_ref seeks record n at (n-1)*datsize+1, so
    ''' record 3 starts at byte 2*443+1 = 887.
    ''' </summary>
    Const DATA_BYTE As Integer = 443

    '------------------------------------------------------
    '	コンクリート壁せん断補強筋初期設定
    '		ext_def()
    '		引用 RC6Mod
    '------------------------------------------------------
    Public Sub ext_def()
        '	入力データ初期設定
        RC6Mod.bar_m_c(0) = "SD295"
        RC6Mod.bar_m_c(1) = "SD345"
        RC6Mod.bar_m_c(2) = "SD390"
        RC6Mod.bar_m_c(3) = "SD490"
        ' Diameter names, indexes 0 to 10; dati fields such as dati(2) and dati(16) index this
        ' table, and a hoop index above 10 is printed as hi_bar_name instead.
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

        ' Per-bar cross-section areas in cm², kept parallel to bar_d_c, so index 0 gives 0.71 for
        ' D10.
        RC6Mod.bar_at(0) = 0.71F
        RC6Mod.bar_at(1) = 1.27F
        RC6Mod.bar_at(2) = 1.99F
        RC6Mod.bar_at(3) = 2.87F
        RC6Mod.bar_at(4) = 3.87F
        RC6Mod.bar_at(5) = 5.07F
        RC6Mod.bar_at(6) = 6.42F
        RC6Mod.bar_at(7) = 7.94F
        RC6Mod.bar_at(8) = 9.57F
        RC6Mod.bar_at(9) = 11.4F
        RC6Mod.bar_at(10) = 13.4F

        ' Wall-bar patterns indexed by dati(8) and dati(10); single-diameter entries are padded to
        ' six characters with leading spaces, which cwall_181 removes with Trim.
        RC6Mod.kei(0) = "   D10"
        RC6Mod.kei(1) = "D10D13"
        RC6Mod.kei(2) = "   D13"
        RC6Mod.kei(3) = "D13D16"
        RC6Mod.kei(4) = "   D16"
        RC6Mod.kei(5) = "D16D19"
        RC6Mod.kei(6) = "   D19"
        RC6Mod.kei(7) = "   D22"
        RC6Mod.kei(8) = "   D25"

        RC6Mod.con_use = 21.0F
        RC6Mod.con_g = 24.0F
        RC6Mod.con_mat = 0

        ' Clears the record count and cursors; counter is the last record number that cwall_180
        ' loops over.
        RC6Mod.counter = 0
        RC6Mod.current = 0
        RC6Mod.mode = 0
        RC6Mod.t_count = 0

        ' Current and previous record sizes both start at DATA_BYTE.
        RC6Mod.datsize = DATA_BYTE
        RC6Mod.datsize_old = DATA_BYTE
        RC6Mod.cur_name = ""
        RC6Mod.cur_path = ""
        ' Page box width in characters and height in lines; cwall_181 multiplies these by chrx and
        ' line_h to draw its frame.
        RC6Mod.pr_xw = 94
        RC6Mod.pr_yw = 18


    End Sub

    '---------------------------------------------------------
    '	コンクリート壁せん断補強筋印刷
    '		cwall_180()	印刷
    '		cwall_181() 計算書
    '		cwall_ref() ﾃﾞｰﾀの取得
    '		引用 RC6Mod
    '---------------------------------------------------------
    Public Function cwall_180(ByVal g As System.Drawing.Graphics) As Integer

        ' Draws one page and returns where to resume: 0 when all wanted records are printed or a
        ' read fails, otherwise the record number that starts the next page.
        Dim n, m As Integer
        Dim datf(19) As Single
        Dim rezf(59) As Single
        Dim dati(24) As Integer
        Dim i As Integer
        Dim kei_mat() As Integer
        Dim k As Integer
        Dim max As Integer
        Dim sw As Integer
        Dim title As String
        Dim pn As Integer = 0
        Dim yc As Integer = 0
        ' Holds the 11 grade indexes that cwall_ref reads for each record.
        ReDim kei_mat(10)

        ' Page number and first record come from globals that the caller sets before each call.
        k = RC6Mod.pr_page_count
        m = RC6Mod.pr_data_count
        RC6Mod.cur_x = RC6Mod.origin_x
        RC6Mod.cur_y = RC6Mod.origin_y
        pr_page(g, k)

        ' When pr_detail3 is set, every record is read first to build the bar list from the wall
        ' pattern dati(8) (kind 1) and the bar diameters dati(2), dati(4) and dati(16) (kind 0).
        If RC6Mod.pr_detail3 > 0 Then
            RC6Mod.init_bar_list()
            For i = 1 To RC6Mod.counter
                If cwall_ref(datf, dati, rezf, title, kei_mat, i) > 0 Then
                    RC6Mod.set_bar_list(1, dati(8), kei_mat)
                    RC6Mod.set_bar_list(0, dati(2), kei_mat)
                    RC6Mod.set_bar_list(0, dati(4), kei_mat)
                    RC6Mod.set_bar_list(0, dati(16), kei_mat)
                End If
            Next i
        End If
        ' Only page 1 prints the caption and the three detail blocks. If pr_query_page then
        ' reports no room, it returns 1 when pr_xn is 1, so record 1 starts the next page;
        ' otherwise pn becomes 1 and printing continues.
        If k = 1 Then
            RC6Mod.pr_caption_print(g)
            RC6Mod.write_detail(g, 1, "R24")
            RC6Mod.write_detail(g, 2, "R24")
            RC6Mod.write_detail(g, 3, "R24")
            If RC6Mod.pr_query_page() Then
                If RC6Mod.pr_xn = 1 Or pn = 1 Then
                    Return (1)
                Else
                    pn = 1
                End If
            End If
        End If
        ' max is the last record to visit: all records, or the highest-numbered record with onoff
        ' = 1 when only some are selected; with records 2 and 5 of 7 selected, max is 5.
        If RC6Mod.pr_some_data = 0 Then
            max = RC6Mod.counter
        Else
            max = 0
            For i = 1 To RC6Mod.counter
                If RC6Mod.onoff(i) = 1 Then max = i
            Next i
        End If

        For n = m To max
            sw = 1
            ' In selected mode, records whose onoff is 0 are skipped.
            If RC6Mod.pr_some_data = 1 Then sw = RC6Mod.onoff(n)
            If sw <> 0 Then
                If cwall_ref(datf, dati, rezf, title, kei_mat, n) > 0 Then
                    ' Records with dati(20) = 0 are read but not printed and do not count toward
                    ' yc.
                    If dati(20) <> 0 Then
                        If k = 1 And RC6Mod.pr_query_page() Then
                            yc = 0
                            If RC6Mod.pr_xn = 1 Or pn = 1 Then
                                Return (n)
                            Else
                                pn = 1
                            End If
                        End If
                        cwall_181(g, datf, dati, rezf, title, kei_mat)
                        yc = yc + 1
                        ' yc counts the records in the current block. After pr_yn records, it
                        ' returns n+1 unless the layout allows a second block (pr_xn > 1 and pn
                        ' still 0). With pr_yn = 3, pr_xn = 1 and m = 1, records 1 to 3 print and
                        ' 4 is returned. The n < counter test keeps the return value within the
                        ' record range.
                        If n < RC6Mod.counter And yc = RC6Mod.pr_yn Then
                            yc = 0
                            If RC6Mod.pr_xn = 1 Or pn = 1 Then
                                Return (n + 1)
                            Else
                                pn = 1
                            End If
                        End If
                        RC6Mod.pr_set_info(pn, yc)
                    End If
                Else
                    ' A non-positive read result stops printing by returning 0.
                    Return (0)
                End If
            End If
        Next n
        Return (0)
    End Function

    ''' <summary>
    ''' Prints one record as a calculation sheet: a title, a frame, then text rows 1 to 16 built
    ''' from the datf inputs, the dati settings and the resf results.
    ''' </summary>
    Private Sub cwall_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, _
    ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim str(5) As String
        ' Both fonts are created on every call and disposed at the end of the method.
        Dim font1 As System.Drawing.Font = New System.Drawing.Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
        Dim font2 As System.Drawing.Font = New System.Drawing.Font("ＭＳ ゴシック", RC6Mod.pr_font_size1)

        RC6Mod.pr_scale_x = 1.0F
        RC6Mod.pr_scale_y = 1.0F
        RC6Mod.pr_title_print(g, title, 0)

        ' The frame starts one line down, which leaves the title row above it.
        RC6Mod.pr_box(g, 0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)

        Dim xn As Integer
        Dim s0 As String
        Dim t As Single
        Dim yl As Single = 2

        ' str(2) is not assigned before the first row is printed, so that row joins as empty text
        ' there.
        str(0) = "柱断面 B x D = " & float_to_str(datf(0), 0) & " x " & float_to_str(datf(1), 0)
        s0 = dati(0) & "-" & bar_d_c(dati(2))
        str(1) = ", 引張主筋 " & s0

        ' The orthogonal main-bar text is added only when dati(1) > 2 and dati(6) = 0, and it
        ' reuses diameter dati(2).
        If dati(1) > 2 And dati(6) = 0 Then str(1) &= ", 直交方向の主筋 " & dati(1) & "-" & bar_d_c(dati(2))
        s0 = dati(3) & "-"
        If dati(4) <= 10 Then
            s0 &= bar_d_c(dati(4))
        Else
            s0 &= hi_bar_name
        End If
        s0 &= "@" & dati(5)
        str(3) = ", HOOP " & s0

        pr_print1(g, font1, 1, yl, str(0) & str(1) & str(2) & str(3))

        str(0) = "左の壁の長さ " & Format(datf(2), "####0")
        str(1) = ", 右の壁の長さ " & Format(datf(3), "####0")
        str(2) = ", 壁厚 " & Format(datf(4), "####0")
        pr_print1(g, font1, 2, yl, str(0) & str(1) & str(2))

        ' dati(13) = 0 gives the prefix "2-" for wall bars; any other value gives "1-".
        If dati(13) = 0 Then
            s0 = "2-"
        Else
            s0 = "1-"
        End If
        str(0) = "壁の配筋 横筋 " & s0 & Trim(kei(dati(8))) & "@" & dati(9)
        ' Vertical wall bars are printed only when dati(7) = 0.
        If dati(7) = 0 Then str(0) &= " 縦筋 " & s0 & Trim(kei(dati(10))) & "@" & dati(11)

        s0 = dati(14) & "-" & bar_d_c(dati(16))
        str(1) = ", 曲げ補強筋 " & s0 & "(1段目)"
        If dati(15) > 0 Then
            s0 = dati(15) & "-" & bar_d_c(dati(16))
            str(1) &= " " & s0 & "(2段目)"
        End If

        pr_print1(g, font1, 3, yl, str(0) & str(1))

        ' dati(18) picks the label Fc or Lc that is placed before datf(13).
        If dati(18) = 0 Then
            s0 = "Fc"
        Else
            s0 = "Lc"
        End If
        s0 = s0 & Format(datf(13), "####")

        str(0) = "コンクリート " & s0
        ' Material lookup goes from diameter index to kei_mat to grade name: with dati(2) = 3 and
        ' kei_mat(3) = 1, it prints SD345.
        str(1) = ", 鉄筋 " & bar_m_c(kei_mat(dati(2))) & "(柱主筋)"
        If dati(4) <= 10 Then
            s0 = bar_m_c(kei_mat(dati(4)))
        Else
            s0 = "高強度"
        End If

        str(2) = " " & s0 & "(HOOP)"
        ' When vertical bars are present, the smaller of the horizontal and vertical pattern
        ' indexes is used. It is then passed through get_kei_num before it indexes kei_mat.
        xn = dati(8)
        If dati(7) = 0 Then
            If xn > dati(10) Then xn = dati(10)
        End If
        xn = get_kei_num(xn)

        str(3) = " " & bar_m_c(kei_mat(xn)) & "(壁筋)"
        str(4) = " " & bar_m_c(kei_mat(dati(16))) & "(曲げ補強筋)"
        pr_print1(g, font1, 4, yl, str(0) & str(1) & str(2) & str(3) & str(4))

        ' Formats datf(6) to datf(11): i = 0 to 2 are the left-tension values and 3 to 5 the
        ' right, with labels cycling NS, MS, QS, so i = 4 shows datf(10) as MS.
        For i = 0 To 5
            str(i) = set_str_len(float_to_str(datf(i + 6), 2), 5)
            If i = 0 Or i = 3 Then
                str(i) = " NS =" & str(i) & "kN"
            ElseIf i = 1 Or i = 4 Then
                str(i) = ", MS =" & str(i) & "kN･m"
            Else
                str(i) = ", QS =" & str(i) & "kN"
            End If
        Next i
        pr_print1(g, font1, 5, yl, "左側引張時の設計応力 " & str(0) & str(1) & str(2))
        pr_print1(g, font1, 6, yl, "右側引張時の設計応力 " & str(3) & str(4) & str(5))

        str(0) = "断面の全せい L = " & Format(resf(0), "#####")
        str(1) = ", 柱断面の中心から全断面の図心まで e = " & Format(resf(1), "#####")
        pr_print1(g, font1, 8, yl, str(0) & str(1))

        str(0) = "全断面積 A = " & Format(resf(5), "#########")
        str(1) = ", Σat = " & Format(resf(19), "########")
        str(2) = " ( 柱主筋 " & Format(resf(15), "########")
        str(2) = str(2) & ", 曲げ補強筋 " & Format(resf(17), "########")
        If resf(18) > 0.1 Then str(2) &= ", 壁縦筋 " & Format(resf(18), "########")
        str(2) &= " )"

        pr_print1(g, font1, 9, yl, str(0) & str(1) & str(2))

        str(0) = "min(fti) = " & Format(resf(20), "#####")
        For i = 0 To 3
            str(i + 1) = Format(resf(21 + i), "########0")
        Next i
        str(1) = " → NT = " & str(1)
        str(2) = ", MT = " & str(2)
        str(3) = ", N3 = " & str(3)
        str(4) = ", M3 = " & str(4)
        pr_print1(g, font1, 10, yl, str(0) & str(1) & str(2) & str(3) & str(4))

        ' The label depends on whether the left wall length datf(2) is nonzero.
        If datf(2) > 0.001F Then
            str(0) = "(壁の曲げ補強筋による) "
        Else
            str(0) = "(柱の主筋による) "
        End If

        str(1) = " de = " & Format(resf(10), "#####")
        str(2) = ", dt = " & Format(resf(11), "#####")
        str(3) = ", σc = " & Format(resf(25), "#####")
        str(4) = ", σt = " & Format(resf(26), "#####")

        pr_print1(g, font2, 11, yl, "左側引張時の検討")
        pr_print1(g, font1, 11, yl + 18, str(0) & str(1) & str(2) & str(3) & str(4))

        ' resf(27) to resf(30) are N1, M1, N2 and M2; resf(31) is MA.
        For i = 0 To 3
            str(i) = Format(resf(27 + i), "########0")
        Next i
        str(4) = Format(resf(31), "########0")

        str(0) = "N1 = " & str(0)
        str(1) = ", M1 = " & str(1)
        str(2) = ", N2 = " & str(2)
        str(3) = ", M2 = " & str(3)
        str(4) = " → MA = " & str(4) & "kN･m"

        str(5) = ""
        ' The comparison with datf(7) is shown only when datf(7) > 0.1; resf(32) below 1.0 prints
        ' " > ", otherwise " < ".
        If datf(7) > 0.1 Then
            str(5) = float_to_str(datf(7), 0)
            If resf(32) < 1.0 Then
                str(5) = " > " & str(5)
            Else
                str(5) = " < " & str(5)
            End If
        End If
        pr_print1(g, font1, 12, yl + 2, str(0) & str(1) & str(2) & str(3) & str(4) & str(5))

        If datf(3) > 0.001F Then
            str(0) = "(壁の曲げ補強筋による) "
        Else
            str(0) = "(柱の主筋による) "
        End If

        str(1) = " de = " & Format(resf(12), "#####")
        str(2) = ", dt = " & Format(resf(13), "#####")
        str(3) = ", σc = " & Format(resf(33), "#####")
        str(4) = ", σt = " & Format(resf(34), "#####")

        pr_print1(g, font2, 13, yl, "右側引張時の検討")
        pr_print1(g, font1, 13, yl + 18, str(0) & str(1) & str(2) & str(3) & str(4))

        For i = 0 To 3
            str(i) = Format(resf(35 + i), "########0")
        Next i
        ' The right-side MA is printed with its sign flipped from resf(39).
        str(4) = Format(-resf(39), "########0")

        str(0) = "N1 = " & str(0)
        str(1) = ", M1 = " & str(1)
        str(2) = ", N2 = " & str(2)
        str(3) = ", M2 = " & str(3)
        str(4) = " → MA = " & str(4) & "kN･m"

        str(5) = ""
        If datf(10) > 0.1 Then
            str(5) = float_to_str(datf(10), 0)
            If resf(40) < 1.0 Then
                str(5) = " > " & str(5)
            Else
                str(5) = " < " & str(5)
            End If
        End If
        pr_print1(g, font1, 14, yl + 2, str(0) & str(1) & str(2) & str(3) & str(4) & str(5))

        str(0) = "QA = " & Format(resf(49), "#####0") & "kN"
        str(1) = ""

        ' QA is compared with the larger of datf(8) and datf(11): with 120 and 150, t = 150, and a
        ' QA of 180 prints " > 150".
        t = datf(8)
        If datf(11) > t Then t = datf(11)
        If t > 0.1 Then
            str(1) = float_to_str(t, 0)
            If resf(49) > t Then
                str(1) = " > " & str(1)
            Else
                str(1) = " < " & str(1)
            End If
        End If
        pr_print1(g, font2, 15, yl, "短期せん断力の検討")
        pr_print1(g, font1, 15, yl + 20, str(0) & str(1))

        str(0) = "( Q1 = " & Format(resf(45), "#####0")
        str(0) = str(0) & ", Q2 = " & Format(resf(46), "#####0")
        str(0) = str(0) & ", Qw = " & Format(resf(47), "#####0")
        str(0) = str(0) & ", Qc = " & Format(resf(48), "#####0")
        ' ps and pw are stored as ratios and scaled to percent, so 0.0042 prints as 0.42%.
        str(0) = str(0) & ", ps = " & Format(100.0 * resf(42), "#0.00") & "%"
        str(0) = str(0) & ", pw = " & Format(100.0 * resf(44), "#0.00") & "% )"
        pr_print1(g, font1, 16, yl, str(0))
        font1.Dispose()
        font2.Dispose()

    End Sub

    ''' <summary>
    ''' Reads record n from the binary work file FilWrk. title_fil positions at (n-1)*datsize+1, and
    ''' each FileGet with -1 continues from the current position. It reads 20 singles, then 25
    ''' shorts widened into dati, then 60 singles, then 11 shorts into kei_mat. The file is closed
    ''' before it returns 1.
    ''' </summary>
    Private Function cwall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
                    ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim j, k As Integer
        Dim s As Short

        ' File number 1 is hard-coded, so FileOpen fails if that number is already open.
        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read)

        RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
        For j = 0 To 19
            FileGet(1, datf(j), -1)
        Next j

        For j = 0 To 25 - 1
            FileGet(1, s, -1)
            dati(j) = s
        Next j

        For j = 0 To 60 - 1
            FileGet(1, resf(j), -1)
        Next j

        For j = 0 To 11 - 1
            FileGet(1, s, -1)
            kei_mat(j) = s
        Next j
        FileClose(1)
        k = 1
        Return (k)
    End Function

    ''' <summary>
    ''' Prints all pages starting from page 1, record 1; each nonzero return from cwall_180 is the
    ''' next starting record, and 0 ends the loop and resets pr_page_count to 0.
    ''' </summary>
    Public Sub cwall_pdf()
        'データ数S
        pr_page_count = 1
        pr_data_count = 1

        Do
            pr_data_count = cwall_180(Nothing)

            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If

            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1

            ' A new page is added only after a call returns a next record, so no blank page
            ' follows the last one.
            _c1pdf.NewPage()
        Loop
    End Sub

End Class
