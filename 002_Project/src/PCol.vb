' Prints a two-direction (X/Y) column check sheet, one table per stored record, onto pages.
' ext_def fills the shared bar tables and sizes. col_pdf calls col_180 once per page, and col_180
' returns the record number at which the next page must start. col_180 reads each record through
' col_ref into local datf/dati/resf/ud arrays and passes them to col_181, which draws the table
' and the notes to its right. The shared pr_* settings (column count pr_xn, rows per column pr_yn,
' selection flags) steer the paging.
Option Strict Off
Option Explicit On

Public Class PCol
    ''' <summary>
    ''' Per-direction strides: Y data starts Dn entries after X data in datf, Sn entries after it in
    ''' dati and Rn entries after it in resf.
    ''' </summary>
    Const Dn = 14
    Const Sn = 6
    Const Rn = 16
    ''' <summary>
    ''' Highest indices of the datf, dati and resf arrays, so they hold 48, 22 and 42 entries;
    ''' col_ref also starts its reversed reads from these indices.
    ''' </summary>
    Const Dnmax = 47
    Const Snmax = 21
    Const Rnmax = 41
    Const MAX_RESF = 25
    ''' <summary>
    ''' Last index of the first run of shorts that col_ref reads into dati, so dati(0) to dati(11)
    ''' come from that run.
    ''' </summary>
    Const MAX_QS = 11
    ''' <summary>
    ''' Record lengths in bytes: col_ref finds record n at byte (n-1)*datsize+1, so datsize must
    ''' match the stored layout.
    ''' </summary>
    Const DATA_BYTE_OLD = 447
    Const DATA_BYTE = 477
    ''' <summary>
    ''' Threshold below which a value counts as zero; also added before Int so a stored 23.9999
    ''' prints as 24.
    ''' </summary>
    Const UNT1 As Single = 0.001
    Const UNT2 As Single = 0.00001

    ''' <summary>
    ''' Fills the shared lookup tables and resets the shared counters and sizes; it must run before
    ''' any printing, because col_181 indexes bar_d_c, bar_at and bar_m_c directly.
    ''' </summary>
    Public Sub ext_def()

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        ' bar_d_c and bar_at are parallel by index, so one size index (dati(12) for main bars,
        ' dati(13) for hoops) selects both the printed name and the area used in the ratio sums.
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
        ' col_ref depends on datsize to locate records; datsize_old keeps the shorter record
        ' length.
        datsize = DATA_BYTE
        datsize_old = DATA_BYTE_OLD
        cur_name = ""
        cur_path = ""

        ' Table grid in character columns and text rows; col_181 sizes its outer box from these
        ' values.
        pr_xw = 88
        pr_yw = 20

    End Sub
    ''' <summary>
    ''' Draws one page and returns the 1-based record number where the next page starts, or 0 when
    ''' nothing is left. The start record comes from pr_data_count and the page number from
    ''' pr_page_count. Records fill column nc (0 or 1) up to pr_yn tables per column.
    ''' </summary>
    Public Function col_180(ByVal g As Graphics) As Integer

        Dim datf(Dnmax) As Single
        Dim dati(Snmax) As Integer
        Dim resf(Rnmax) As Single
        Dim kei_mat(10) As Integer
        Dim ud(2) As Integer
        Dim title As String

        Dim i As Integer, j As Integer, sel As Integer, count_out As Integer

        ' In VB.NET all four variables are Integer and start at 0, so nc = 0 selects the first
        ' column on the page.
        Dim ii, ist, iend, nc As Integer

        ii = pr_page_count
        ist = pr_data_count

        cur_x = origin_x
        cur_y = origin_y

        pr_page(g, ii)

        ' Pre-pass over every record so that each main-bar and hoop size in use is registered,
        ' with its grade map, before the page details are written.
        If pr_detail3 > 0 Then
            init_bar_list()
            For i = 1 To counter
                If col_ref(datf, dati, resf, ud, title, kei_mat, i) > 0 Then
                    set_bar_list(0, dati(12), kei_mat)
                    set_bar_list(0, dati(13), kei_mat)
                End If
            Next
        End If

        ' Only page 1 carries the caption and detail blocks. If they already fill the page, the
        ' page ends here with 1 (the first record starts the next page) when there is one column
        ' or the second column is in use. Otherwise printing moves to the second column.
        If ii = 1 Then
            pr_caption_print(g)
            write_detail(g, 1, "R03")
            write_detail(g, 2, "R03")
            write_detail(g, 3, "R03")
            If pr_query_page() = True Then
                If pr_xn = 1 Or nc = 1 Then
                    Return 1
                Else
                    nc = 1
                End If
            End If
        End If

        ' When records are selected, iend is the last one with onoff = 1. Unselected records
        ' before it are skipped because sel is 0.
        If pr_some_data = 0 Then
            ' With no selection every record prints. With a selection iend is the last selected
            ' record, so trailing unselected records are never read.
            iend = counter
        Else
            iend = 0
            For j = 1 To counter
                If onoff(j) = 1 Then iend = j
            Next j
        End If

        For j = ist To iend

            sel = 1
            If pr_some_data = 1 Then sel = onoff(j)

            If sel <> 0 Then

                If col_ref(datf, dati, resf, ud, title, kei_mat, j) > 0 Then

                    ' On page 1 the caption may leave no room. In that case record j itself moves
                    ' to the next page or to the second column.
                    If ii = 1 And pr_query_page() = True Then
                        count_out = 0
                        If pr_xn = 1 Or nc = 1 Then
                            Return j
                        Else
                            nc = 1
                        End If
                    End If

                    ' Draws the table for record j at the position set by the previous pr_set_info
                    ' call.
                    col_181(g, datf, dati, resf, ud, title, kei_mat)

                    count_out = count_out + 1
                    ' Column break. For example, with pr_yn = 3 and pr_xn = 2, after the third
                    ' table nc becomes 1, and after the sixth the function returns j+1. No break
                    ' happens after the last record.
                    If j < counter And count_out = pr_yn Then
                        count_out = 0
                        If pr_xn = 1 Or nc = 1 Then
                            Return j + 1
                        Else
                            nc = 1
                        End If
                    End If

                    ' Passes the current column and its table count to the print layer so the next
                    ' table is placed below this one.
                    pr_set_info(nc, count_out)
                Else
                    Return 0
                End If
            End If
        Next j

        ' Reached after iend, which tells col_pdf that every record has been printed.
        Return 0

    End Function
    ''' <summary>
    ''' Draws one record as a label column plus X and Y value columns. It then prints notes from
    ''' character column 39 and draws the dividing lines. Where ud(i) &lt; 0 that direction's cells
    ''' stay blank. Index i selects the direction: datf uses offset i*Dn, dati uses i*Sn and resf
    ''' uses i*Rn.
    ''' </summary>
    Private Sub col_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        Dim i, j, h As Integer
        Dim x0, s As Single
        Dim sango As Single
        Dim d_str() As String
        Dim dp(1, 3) As Single
        Dim str As String

        ReDim d_str(2)

        Dim drawFont As Font
        ' This font is created for each call and disposed at the end of the sub.
        drawFont = New Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1
        pr_scale_y = 1

        pr_title_print(g, title, 0)

        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        ' x0 is the row counter. Each pp(x0) call moves it on by one row, so the label rows run
        ' from 1 downward in the order printed.
        x0 = 0
        pr_print2(g, drawFont, pp(x0), 16, "X方向", 29, "Y方向")
        pr_print1(g, drawFont, pp(x0), 1, "断面")
        pr_print1(g, drawFont, pp(x0), 1, "主筋")
        pr_print2(g, drawFont, pp(x0), 1, "dt,", 6, "pg(%)")
        pr_print1(g, drawFont, pp(x0), 1, "HOOP")
        pr_print1(g, drawFont, pp(x0), 6, "pw(%)")
        pr_print2(g, drawFont, pp(x0), 1, "NL,", 6, "NE")
        pr_print2(g, drawFont, pp(x0), 1, "ML", 5, "(検定)")
        pr_print2(g, drawFont, pp(x0), 1, "NS+,", 6, "NS-")
        pr_print2(g, drawFont, pp(x0), 1, "ME,", 6, "ME'")
        pr_print2(g, drawFont, pp(x0), 1, "MS+", 5, "(検定)")
        pr_print2(g, drawFont, pp(x0), 1, "MS-", 5, "(検定)")
        pr_print2(g, drawFont, pp(x0), 1, "QL", 5, "(検定)")
        pr_print1(g, drawFont, pp(x0), 1, "QE")
        pr_print2(g, drawFont, pp(x0), 1, "QS", 5, "(検定)")
        pr_print1(g, drawFont, pp(x0), 1, "αL, αS")
        pr_print2(g, drawFont, pp(x0), 1, "X形筋", 7, "(θ)")
        pr_print2(g, drawFont, pp(x0), 1, "dQa", 7, "(γ)")

        ' Reset so that the first data row (row 2) lines up with the "断面" label, and each later
        ' pr_print2 call fills the next label's row.
        x0 = 1
        For i = 0 To 1
            If ud(i) >= 0 Then
                ' dati(15) = 0 means a rectangular section, printed as "B x D". Any other value
                ' prints a single diameter followed by φ.
                If dati(15) = 0 Then
                    d_str(i) = float_to_str(datf(i * Dn), 0)
                    If d_str(i) <> "" Then d_str(i) = d_str(i) + " x " + float_to_str(datf(i * Dn + 1), 0)
                Else
                    d_str(i) = float_to_str(datf(i * Dn + 1), 0) + "φ"
                End If
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 13, d_str(0), 26, d_str(1))

        For i = 0 To 1
            If ud(i) >= 0 Then
                h = dati(i * Sn)
                ' Bar count, then the main-bar size name, right-aligned to 10 characters by
                ' col_183.
                d_str(i) = CStr(h) + "-" + bar_d_c(dati(12))
                col_183("9999999999", d_str(i))
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 13, d_str(0), 26, d_str(1))

        d_str(0) = ""
        d_str(1) = ""
        ' Rectangular case. When dati(16) = 0, one gross steel ratio is computed for the whole
        ' section.
        If dati(15) = 0 Then
            If ud(0) <> -1 Then num_out_60(10 * datf(2), d_str(0))
            ' datf(16) is the Y direction's dt.
            If ud(1) <> -1 Then num_out_60(10 * datf(16), d_str(1))
            If dati(16) = 0 Then
                ' Perimeter bar count in which the corner bars are counted once. For example, 4
                ' bars per X face and 5 per Y face give 2*(4+5)-4 = 14.
                h = 2 * (dati(0) + dati(6)) - 4
                If datf(0) * datf(1) > UNT1 Then
                    s = h * bar_at(dati(12))
                    ' Diagonal bar sets add 2*count*area*cos(angle). The angles resf(32) and
                    ' resf(33) are in radians (see their degree conversion below).
                    If dati(17) > 0 Then s = s + 2.0 * dati(17) * bar_at(dati(12)) * System.Math.Cos(resf(32))
                    If dati(18) > 0 Then s = s + 2.0 * dati(18) * bar_at(dati(12)) * System.Math.Cos(resf(33))
                    ' Example: 14 bars of area 3.87 give s = 54.18. With a 600 x 600 section,
                    ' 10000*54.18/360000 gives 1.505 (printed through num_out_22).
                    s = 10000.0 * s / (datf(0) * datf(1))
                    num_out_22(s, str)
                    d_str(0) = d_str(0) + "," + str
                    ' Both columns then show X's complete string.
                    d_str(1) = d_str(0)
                End If
            End If
        Else
            ' Circular case: the ratio is count*area over the circle area πd²/4, with the same
            ' 10000 factor. It is skipped when the circle area is at or below UNT1.
            For i = 0 To 1
                If ud(i) <> -1 Then
                    num_out_60(10 * datf(2), d_str(i))
                    s = PI * datf(i * Dn + 1) * datf(i * Dn + 1) / 4
                    If s > UNT1 Then
                        num_out_22(10000.0 * dati(i * Sn) * bar_at(dati(12)) / s, str)
                        d_str(i) = d_str(i) + "," + str
                    End If
                End If
            Next
        End If
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            If ud(i) >= 0 Then
                d_str(i) = CStr(dati(i * Sn + 1)) + "-"
                ' Hoop sizes above index 10 fall outside bar_d_c and use hi_bar_name instead. The
                ' spacing dati(i*Sn+2) follows "@".
                If dati(13) <= 10 Then
                    d_str(i) = d_str(i) + bar_d_c(dati(13))
                Else
                    d_str(i) = d_str(i) + hi_bar_name
                End If

                d_str(i) = d_str(i) + "@" + CStr(dati(i * Sn + 2))
                col_183("9999999999", d_str(i))
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 13, d_str(0), 26, d_str(1))

        For i = 0 To 1
            If ud(i) >= 0 Then
                ' The stored ratio is a fraction and is printed as a percentage with two decimals.
                d_str(i) = Format(100.0 * resf(i * Rn + 9), "##0.00")
                col_183("9999999999", d_str(i))
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 13, d_str(0), 26, d_str(1))

        For i = 0 To 1
            If ud(i) >= 0 Then
                num_out_60(datf(i * Dn + 3), d_str(i))
                num_out_50(datf(i * Dn + 4), str)
                d_str(i) = d_str(i) + "," + str
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            ' ML row, with its check ratio in parentheses (see col_182).
            d_str(i) = col_182(datf(i * Dn + 5), resf(i * Rn + 6), ud(i))
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            If ud(i) >= 0 Then
                num_out_60(t_to_kn(resf(i * Rn)), d_str(i))
                num_out_50(t_to_kn(resf(i * Rn + 1)), str)
                d_str(i) = d_str(i) + "," + str
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        ' The ME/ME' values sit at fixed shared slots (X: datf(30) and datf(6), Y: datf(31) and
        ' datf(20)) rather than at a stride.
        d_str(0) = "" : d_str(1) = ""
        If ud(0) >= 0 Then
            num_out_60(datf(30), d_str(0))
            num_out_50(datf(6), str)
            d_str(0) = d_str(0) + "," + str
        End If
        If ud(1) >= 0 Then
            num_out_60(datf(31), d_str(1))
            num_out_50(datf(20), str)
            d_str(1) = d_str(1) + "," + str
        End If
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            ' The MS+ and MS- rows both print the moment resf(i*Rn+2). Only the ratio differs (+7
            ' and +8).
            d_str(i) = col_182(t_to_kn(resf(i * Rn + 2)), resf(i * Rn + 7), ud(i))
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            d_str(i) = col_182(t_to_kn(resf(i * Rn + 2)), resf(i * Rn + 8), ud(i))
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            ' QL row, then QE from datf(32+i), then QS from datf(44+i) with its ratio
            ' resf(i*Rn+13).
            d_str(i) = col_182(datf(i * Dn + 7), resf(i * Rn + 12), ud(i))
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            If ud(i) >= 0 Then
                num_out_60(datf(32 + i), d_str(i))
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        For i = 0 To 1
            d_str(i) = col_182(datf(44 + i), resf(i * Rn + 13), ud(i))
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        ' αL uses a per-direction stride slot, while αS comes from the fixed slots resf(40) and
        ' resf(41).
        For i = 0 To 1
            If ud(i) >= 0 Then
                num_out_32(resf(i * Rn + 14), d_str(i))
                num_out_22(resf(40 + i), str)
                d_str(i) = d_str(i) + "," + str
            Else
                d_str(i) = ""
            End If
        Next
        pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        ' The X-bar rows appear only when either direction has diagonal bars, and only for a
        ' direction whose ud is exactly 0.
        If dati(17) + dati(18) > 0 Then

            d_str(0) = ""
            d_str(1) = ""

            For i = 0 To 1
                ' This row prints only when ud = 0, not for every ud >= 0. The angle resf(32 + i) is
                ' converted from radians to degrees.
                If ud(i) = 0 And dati(17 + i) > 0 Then
                    d_str(i) = CStr(dati(17 + i)) + "-" + bar_d_c(dati(12))
                    col_183("999999", d_str(i))
                    num_out_22(resf(32 + i) * 180.0 / PI, str)
                    d_str(i) = d_str(i) + "(" + str + ")"
                Else
                    d_str(i) = ""
                End If
            Next
            pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

            For i = 0 To 1
                If ud(i) = 0 And dati(17 + i) > 0 Then
                    ' dQa goes through t_to_kn like the other forces. γ comes from resf(34+i).
                    num_out_60(t_to_kn(resf(36 + i)), d_str(i))
                    col_183("999999", d_str(i))
                    num_out_22(resf(34 + i), str)
                    d_str(i) = d_str(i) + "(" + str + ")"
                Else
                    d_str(i) = ""
                End If
            Next
            pr_print2(g, drawFont, pp(x0), 11, d_str(0), 24, d_str(1))

        End If

        ' Notes go to the right of the table, which ends at column 38. They start again at row 2.
        sango = 39
        x0 = 1

        ' dp(i, 0..3) holds the shear-method inputs for each direction. Method 1 copies
        ' datf(9..12) at the direction's stride: top and bottom beam yield moments, clear length
        ' and a fourth value. Methods 2 and above keep only dp(i,3) = datf(36+i), the QE factor.
        ' Method 0 or an absent direction gives all zeros.
        For i = 0 To 1
            If dati(i * Sn + 3) = 0 Or ud(i) < 0 Then
                For j = 0 To 3
                    dp(i, j) = 0
                Next
            Else
                If dati(i * Sn + 3) = 1 Then
                    For j = 0 To 3
                        dp(i, j) = datf(9 + i * Dn + j)
                    Next
                Else
                    For j = 0 To 2
                        dp(i, j) = 0
                    Next
                    dp(i, 3) = datf(36 + i)
                End If
            End If
        Next

        ' The face-length line prints when either direction's value exceeds UNT1.
        If datf(34) > UNT1 Or datf(35) > UNT1 Then
            d_str(0) = "フェイス長 X方向 " + Format(datf(34), "#0.00")
            d_str(0) = d_str(0) + ", Y方向 " + Format(datf(35), "#0.00")
            pr_print1(g, drawFont, pp(x0), sango, d_str(0))
        End If

        ' The clear length is non-zero only under method 1. A comma joins the two parts only when
        ' both are present.
        If dp(0, 2) > UNT1 Or dp(1, 2) > UNT1 Then

            d_str(0) = ""
            d_str(1) = ""

            If dp(0, 2) > UNT1 Then d_str(0) = " X方向 " + Format(dp(0, 2), "#0.00")
            If dp(1, 2) > UNT1 Then d_str(1) = " Y方向 " + Format(dp(1, 2), "#0.00")
            If d_str(0) <> "" And d_str(1) <> "" Then d_str(0) = d_str(0) + ","
            pr_print1(g, drawFont, pp(x0), sango, "内のり長" + d_str(0) + d_str(1))

        End If

        For i = 0 To 1
            If ud(i) >= 0 Then
                h = dati(i * Sn + 3)
                If i = 0 Then
                    d_str(0) = "X方向"
                Else
                    d_str(0) = "Y方向"
                End If
                d_str(0) = d_str(0) + "短期荷重時のせん断力の検討"
                ' Method 0 has no label, methods 1 and 2 use one label, and method 3 and above use
                ' the other.
                If h = 0 Then
                    d_str(1) = ""
                ElseIf h < 3 Then
                    d_str(1) = "：安全性の確保"
                Else
                    d_str(1) = "：損傷制御"
                End If
                pr_print1(g, drawFont, pp(x0), sango, d_str(0) + d_str(1))
                If h = 0 Then
                    pr_print1(g, drawFont, pp(x0), sango + 2, "設計せん断力QSの直接入力による")
                ElseIf h = 1 Then
                    d_str(0) = "QS = " + Format(datf(i * Dn + 12), "#0.00") + "ΣMy/h'"
                    pr_print1(g, drawFont, pp(x0), sango + 2, d_str(0))
                    For j = 0 To 1
                        If j = 0 Then
                            d_str(0) = "柱頭 "
                        Else
                            d_str(0) = "柱脚 "
                        End If

                        ' For each end (top, then bottom), a zero flag means column yield with My
                        ' from resf(i*Rn+15). Otherwise beam yield uses dp(i,0) or dp(i,1).
                        If dati(i * Sn + 4 + j) = 0 Then
                            d_str(1) = "柱降伏 My = " + float_to_str(t_to_kn(resf(i * Rn + 15)), 1)
                        Else
                            d_str(1) = "梁降伏 My = " + float_to_str(dp(i, j), 1)
                        End If
                        pr_print1(g, drawFont, pp(x0), sango + 2, d_str(0) + d_str(1))
                    Next
                ElseIf h = 2 Then
                    d_str(0) = "QS = QL + " + Format(dp(i, 3), "#0.00") + "QE"
                    pr_print1(g, drawFont, pp(x0), sango + 2, d_str(0))
                Else
                    d_str(0) = "QS = QL + QE"
                    pr_print1(g, drawFont, pp(x0), sango + 2, d_str(0))
                End If
            End If
        Next

        ' dati(14) chooses the concrete prefix. The strength datf(28) is truncated after the UNT1
        ' nudge.
        If dati(14) = 0 Then
            d_str(0) = "Fc"
        Else
            d_str(0) = "Lc"
        End If
        d_str(0) = d_str(0) + Format(Int(datf(28) + UNT1), "####")

        ' kei_mat maps a bar size index to a grade index in bar_m_c, so the grade shown follows
        ' the size used.
        d_str(1) = bar_m_c(kei_mat(dati(12))) + "(主筋)"
        If dati(13) > 10 Then
            d_str(2) = "高強度筋"
        Else
            d_str(2) = bar_m_c(kei_mat(dati(13)))
        End If
        d_str(2) = ", " + d_str(2) + "(HOOP)"

        pr_print1(g, drawFont, pp(x0), sango, "使用コンクリート " + d_str(0))
        pr_print2(g, drawFont, pp(x0), sango, "使用鉄筋", sango + 9, d_str(1) + d_str(2))

        ' dati(19) = 1 adds the note that short-term allowable stresses are used.
        If dati(19) = 1 Then
            pr_print1(g, drawFont, pp(x0), sango, "(短期の許容応力度を使用)")
        End If

        ' Horizontal rules under rows 1, 6, 12 and 16 group the label rows. The vertical rules at
        ' columns 12, 25 and 38 separate the label, X and Y columns.
        pr_line(g, 0, 2 * line_h, 38 * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0, 7 * line_h, 38 * chrx, 7 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, 38 * chrx, 13 * line_h, 0, 1)
        pr_line(g, 0, 17 * line_h, 38 * chrx, 17 * line_h, 0, 1)
        pr_line(g, 12 * chrx, line_h, 12 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 25 * chrx, line_h, 25 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 38 * chrx, line_h, 38 * chrx, (pr_yw - 1) * line_h, 0, 1)

        drawFont.Dispose()


    End Sub
    ''' <summary>
    ''' Formats v1 followed by "(v2)". Returns an empty string when id &lt; 0. If v1 formats to
    ''' empty, the ratio is not added.
    ''' </summary>
    Private Function col_182(ByVal v1 As Single, ByVal v2 As Single, ByVal id As Integer) As String

        Dim str As String, str2 As String

        str = ""
        If id >= 0 Then
            num_out_60(v1, str)
            If str <> "" Then
                num_out_22(v2, str2)
                str = str + "(" + str2 + ")"
            End If
        End If

        Return str

    End Function
    ''' <summary>
    ''' Left-pads str2 with spaces to the length of str1. Only the length of str1 is used, so
    ''' "9999999999" means a width of 10. Strings already that long are left unchanged.
    ''' </summary>
    Private Sub col_183(ByRef str1 As String, ByRef str2 As String)

        Dim l, i, j As Integer

        l = Len(str1)
        j = Len(str2)
        If l > j Then
            For i = 1 To l - j
                str2 = " " + str2
            Next
        End If
    End Sub
    ''' <summary>
    ''' Advances the caller's row counter by reference and returns the new row, so the call both
    ''' moves down and yields the row.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return k
    End Function
    ''' <summary>
    ''' Reads record n from FilWrk into the caller's arrays and always returns 1. Values are read
    ''' one after another from the position left by title_fil, so the order of the FileGet calls is
    ''' the record layout: changing it would shift every later value.
    ''' </summary>
    Private Function col_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim s As Short
        Dim i, k As Integer


        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        ' Reads the title at the record's 1-based byte offset and leaves the file position after
        ' it.
        title_fil(title, 1, (n - 1) * datsize + 1)

        ' datf is read as two runs: indices 47 down to 28, then 0 up to 27. resf is read the same
        ' way, from 41 down to 32, then 0 up to 31.
        For i = Dnmax To 28 Step -1
            FileGet(1, datf(i), -1)
        Next
        For i = 0 To 27
            FileGet(1, datf(i), -1)
        Next

        For i = Rnmax To 32 Step -1
            FileGet(1, resf(i), -1)
        Next
        For i = 0 To 31
            FileGet(1, resf(i), -1)
        Next

        ' The integers are stored as Short and widened into dati, kei_mat and ud.
        For i = 0 To MAX_QS
            FileGet(1, s, -1)
            dati(i) = s
        Next
        For i = 0 To 10
            FileGet(1, s, -1)
            kei_mat(i) = s
        Next

        FileGet(1, s, -1) : dati(12) = s
        FileGet(1, s, -1) : dati(13) = s
        ' One short packs three flags by decimal digit. For example, 120 gives dati(14) = 0,
        ' dati(15) = 2 and dati(16) = 1.
        FileGet(1, s, -1) : dati(14) = s Mod 10
        dati(15) = (s Mod 100) \ 10
        dati(16) = s \ 100

        ' dati(21) down to dati(17) are read in reverse order, like the float runs.
        For i = Snmax To 17 Step -1
            FileGet(1, s, -1) : dati(i) = s
        Next

        ' A direction with a negative ud is treated as absent by col_181.
        FileGet(1, s, -1) : ud(0) = s
        FileGet(1, s, -1) : ud(1) = s

        FileClose(1)

        k = 1

        Return k

    End Function
    ''' <summary>
    ''' Prints every page by calling col_180 until it returns 0, starting a new page on _c1pdf after
    ''' each non-zero return. pr_page_count ends at 0.
    ''' </summary>
    Public Sub col_pdf()

        pr_page_count = 1
        pr_data_count = 1

        Do
            ' The return value is the first record of the next page, and the next col_180 call
            ' reads it from pr_data_count.
            pr_data_count = col_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            Else
                pr_page_count = pr_page_count + 1
                pr_global_page = pr_global_page + 1
                _c1pdf.NewPage()
            End If
        Loop

    End Sub
End Class
