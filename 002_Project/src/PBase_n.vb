' Prints foundation (column base) reinforcement check results, one boxed text block per stored
' record, paginating across calls. base_n_pdf calls base_n_180 in a loop and passes the page
' number through pr_page_count and the next record through pr_data_count. Each base_n_180 call
' prints one page and returns the record to resume at, or 0 when finished. For each record,
' base_n_ref reads the binary data into float, integer and result arrays and fills defaults, then
' base_n_181 lays out the lines. ext_def resets the shared counters, record sizes and box
' dimensions.
Option Strict Off
Option Explicit On
Public Class PBase_n
	'---------------------------------------------------------------------------------------
	'	 基礎配筋用ラウチン
	'									(H.12 .  7/10)
	'-------------------------------------------------------------------------------

	Const EPS As Single = 0.001
	Const EPP As Single = 0.0001
	''' <summary>
	''' Dn, Sn and Rn are the upper bounds of the float, integer and result arrays, so a record
	''' holds 15, 16 and 22 values; Dn and Sn are also used as plain indices elsewhere.
	''' </summary>
	Const Dn As Integer = 14 '/* datf[--] */
	Const Sn As Integer = 15 '/* dati[--] */
	Const Rn As Integer = 21 '/* resf[--] */

	Const MAX_RESF As Integer = 7
	Const MAX_BAR As Integer = 10
	''' <summary>
	''' Record lengths in bytes; ext_def copies them into datsize and datsize_old, and base_n_ref
	''' uses datsize to seek.
	''' </summary>
	Const DATA_BYTE_OLD As Integer = 203
	Const DATA_BYTE As Integer = 233

    ''' <summary>
    ''' Lookup tables indexed by codes stored in a record: bar_n maps a bar-size code 0..10 to the
    ''' number printed after "D", and bar_mat maps a material code 0..2 to a grade label. They are
    ''' filled in base_n_180, so base_n_181 must only run after it.
    ''' </summary>
    Private bar_mat(2) As String
    Private bar_n(MAX_BAR) As Integer

	Sub ext_def()
		counter = 0
		current = 0
		mode = 0
		t_count = 0

		datsize = DATA_BYTE
		datsize_old = DATA_BYTE_OLD

		cur_name = ""
		cur_path = ""

		' Box size used by base_n_181: 77 character widths wide and pr_yw - 1 = 11 lines tall,
		' starting one line below the title.
		pr_xw = 77
		pr_yw = 12

    End Sub


    Function base_n_180(g As System.Drawing.Graphics) As Integer
        '' /* 基礎の配筋　（新Ｓ基準） */

        Dim rcn_data As Integer
        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer

        Dim resf() As Single
        Dim i, ipg, imx As Integer
        Dim nn As Integer
        Dim title As String

        ReDim resf(Rn)

        '/* 筋の数 */
        bar_n(0) = 10
        bar_n(1) = 13
        bar_n(2) = 16
        bar_n(3) = 19
        bar_n(4) = 22
        bar_n(5) = 25
        bar_n(6) = 29
        bar_n(7) = 32
        bar_n(8) = 35
        bar_n(9) = 38
        bar_n(10) = 41

        bar_mat(0) = "SD295"
        bar_mat(1) = "SD345"
        bar_mat(2) = "SD390"



        ' Resume point from the previous call: the page number and the first record to print. The
        ' caption and two detail lines appear only on page 1.
        ipg = pr_page_count
        nn = pr_data_count
        cur_x = origin_x
        cur_y = origin_y


        pr_page(g, ipg)


        ' next_page starts at 0 on every call, so on the first page-full condition with pr_xn
        ' other than 1, printing continues on this page once more before the function returns.
        Dim next_page As Integer = 0
        Dim pcount As Integer = 0
        If ipg = 1 Then
            pr_caption_print((g))
            write_detail((g), 1, "S13")
            write_detail((g), 2, "S13")
            If pr_query_page() Then
                If pr_xn = 1 Or next_page = 1 Then
                    '/* cntrl-B */
                    base_n_180 = 1
                    Exit Function
                Else
                    next_page = 1
                End If
            End If
        End If

        ' With pr_some_data = 0, every record 1..counter prints; otherwise imx stops at the last
        ' record whose onoff flag is 1, and unflagged records before it are skipped by the nn
        ' check below.
        If pr_some_data = 0 Then
            imx = counter
        Else
            imx = 0
            For i = 1 To counter
                If onoff(i) = 1 Then
                    imx = i
                End If
            Next
        End If

        For rcn_data = nn To imx
            ' nn is reused here as this record's print flag; it no longer holds the start index.
            nn = 1
            If pr_some_data = 1 Then
                nn = onoff(rcn_data)
            End If
            If nn <> 0 Then
                If base_n_ref(datf, dati, resf, title, rcn_data) > 0 Then
                    If ipg = 1 And pr_query_page() Then
                        pcount = 0
                        If pr_xn = 1 Or next_page = 1 Then
                            base_n_180 = rcn_data
                            Exit Function
                        Else
                            next_page = 1
                        End If
                    End If
                    base_n_181((g), datf, dati, resf, title)
                    pcount = pcount + 1
                    ' After pr_yn blocks, the following record number is returned so the next page
                    ' starts there; e.g. with pr_yn = 3 and start 1, records 1-3 print and 4 is
                    ' returned. No break is taken after the last record.
                    If rcn_data < counter And pcount = pr_yn Then
                        pcount = 0
                        If pr_xn = 1 Or next_page = 1 Then
                            base_n_180 = rcn_data + 1
                            Exit Function
                        Else
                            next_page = 1
                        End If
                    End If
                    pr_set_info(next_page, pcount)
                Else
                    base_n_180 = 0
                    Exit Function
                End If
            End If
        Next
        ' 0 tells base_n_pdf that all records are printed.
        base_n_180 = 0
        Exit Function

    End Function
    Private Sub base_n_181(g As System.Drawing.Graphics, datf() As Single, dati() As Integer, resf() As Single, title As String)
        Dim pstr(3) As String
        Dim kj_font As New System.Drawing.Font(pr_font_name, CSng(pr_font_size1))
        Dim a, b As String
        Dim fc As Single


        pr_scale_x = 1.0#
        pr_scale_y = 1.0#
        pr_title_print((g), title, 0)
        pr_box(g, 0.0, CSng(line_h), CSng(pr_xw * chrx), CSng((pr_yw - 1) * line_h), 1)
        Dim kp As Single = 0
        pstr(0) = Format(dati(0), "####") + "(幅)"
        pstr(1) = Format(dati(12), "####") + "(せい)"
        pstr(0) = "鉄骨形状 " + pstr(0) + " x " + pstr(1)
        ' kp is the line offset inside the box; each printed line advances it by one.
        kp = kp + 1.0!
        pr_print1(g, kj_font, kp, 2.0!, pstr(0))
        pstr(0) = Format(dati(2), "####") + "(幅)"
        pstr(1) = Format(dati(13), "####") + "(せい)"
        pstr(2) = CStr(dati(Dn)) + "-" + Format(dati(4), "###") + "φ"
        pstr(0) = "ベースプレート形状 " + pstr(0) + " x " + pstr(1) + _
                    ", アンカーボルト " + pstr(2)
        kp = kp + 1.0!
        pr_print1(g, kj_font, kp, 2.0!, pstr(0))
        ' Section size is datf(0) x datf(11); base_n_ref has already replaced a missing depth with
        ' the width.
        pstr(0) = Format(datf(0), "####0") + " x " + Format(datf(11), "####0") + "mm"

        a = Format(datf(1), "####0")
        pstr(1) = a + "mm"
        ' resf(10) is scaled by 10 for printing, e.g. 45 prints rL = 450.
        a = Format(10.0 * resf(MAX_BAR), "####0")       '/* 20130109 */
        pstr(2) = " (rL = " + a + ")"
        kp = kp + 1.0!
        pr_print1(g, kj_font, kp, 2.0!, "根巻き柱断面 " + pstr(0) + _
                                       ", 根巻きの高さ " + pstr(1) + pstr(2))

        pstr(0) = "N = " + float_to_str(datf(2) + datf(MAX_BAR), 0)
        pstr(1) = ", M = " + float_to_str(datf(3), 0)
        ' resf(11) times 0.01 gives metres, e.g. 250 prints L = 2.50m.
        pstr(2) = " (反曲点高 L = " + Format((0.01 * resf(11)), "###0.00") + "m)"
        pstr(3) = ", Q = " + float_to_str(datf(4), 0)
        kp = kp + 1.0!
        pr_print1(g, kj_font, kp, 2.0!, "設計応力  " + pstr(0) + pstr(1) + pstr(2) + pstr(3))
        ' This extra advance leaves a blank line before the check results.
        kp = kp + 1.0!
        If resf(0) > EPS Then
            pstr(0) = "σc/fc = " + Format(resf(2), "#0.00")

            fc = 0.1 * resf(1)
            a = Format(fc, "###0.0")
            ' Adding EPS before Int keeps a stored value such as 23.9999 from printing as 23.
            b = Format(Int(datf(9) + EPS), "####")
            pstr(1) = " (fc = " + a
            pstr(2) = ", Fc" + b + ")"


            kp = kp + 1.0!
            pr_print1(g, kj_font, kp, 2.0!, "コンクリートの圧縮  " + pstr(0) + pstr(1) + pstr(2))

        End If
        If (resf(7)) > EPS Then
            pstr(0) = "σt/ft = " + Format(resf(9), "#0.00")
            ' ft is 0.75 of datf(7), truncated after adding 0.1; e.g. 235 gives 176.25, which
            ' prints as 176.
            fc = datf(7) * 0.75
            a = Format(Int(fc + 0.1), "######0")
            pstr(1) = " (ft = " + a + ")"
            kp = kp + 1.0!
            pr_print1(g, kj_font, kp, 2.0!, "アンカーボルトの引張り  " + pstr(0) + pstr(1))
        End If

        ' The required area resf(12) is compared with the provided area resf(13), both multiplied
        ' by 100 to print mm2; equal values print ">".
        pstr(0) = Format(100.0 * resf(12), "#####0") + "mm2"
        pstr(1) = "at = " & Format(100.0 * resf(13), "#####0")
        pstr(1) = pstr(1) + " (" + Format(dati(5), "###")
        pstr(1) = pstr(1) + "-D" + Format(bar_n(dati(7)), "##")
        pstr(1) = pstr(1) + ", " + bar_mat(dati(9)) + ")"
        If resf(12) < resf(13) Then
            pstr(0) = pstr(0) + " < "
        Else
            pstr(0) = pstr(0) + " > "
        End If


        kp = kp + 1.0!
        pr_print1(g, kj_font, kp, 2.0!, "根巻き柱主筋の必要at  " + pstr(0) + pstr(1))

        fc = t_to_kn(resf(Sn))   '/* ntoc
        num_out_60(fc, a)
        pstr(0) = a + "(コンクリート)"
        ' The hoop contribution is shown only when the hoop spacing dati(6) is positive; its bar
        ' size and material come from dati(8) and dati(10).
        If dati(6) > 0 Then
            pstr(1) = " + " + float_to_str(t_to_kn(resf(16)), 1)

            pstr(1) = pstr(1) + " (HOOP D" + Format(bar_n(dati(8)), "##")
            pstr(1) = pstr(1) + "@" + Format(dati(6), "###")
            pstr(1) = pstr(1) + "," + bar_mat(dati(MAX_BAR)) + ")"
        Else
            pstr(1) = ""
        End If
        kp = kp + 1.0!
        pr_print2(g, kj_font, kp, 2.0!, "せん断耐力", 14, pstr(0) + pstr(1))


        fc = t_to_kn(resf(17))   '/* ntoc
        num_out_60(fc, a)
        pstr(0) = a + "kN"
        pstr(1) = float_to_str(t_to_kn(resf(Dn)), 1) + " (Q･L/rL)"
        ' Total shear capacity resf(17) is compared with rQ in resf(14); equal values print "<".
        If resf(17) > resf(Dn) Then    '/* 2001 *\\/
            pstr(0) = pstr(0) + " > rQ = "
        Else
            pstr(0) = pstr(0) + " < rQ = "
        End If
        kp = kp + 1.0!
        pr_print1(g, kj_font, kp, 13.0!, "=" + pstr(0) + pstr(1))


        If resf(19) > EPS Then
            pstr(0) = float_to_str(t_to_kn(resf(18)), 1)
            pstr(0) = pstr(0) + "kN"
            pstr(1) = float_to_str(t_to_kn(resf(19)), 1)
            ' dati(11) selects the label for resf(19): 0 means the limit is friction under the
            ' base (0.4N); any other value means the root column's shear capacity.
            If dati(11) = 0 Then
                If resf(18) < resf(19) Then
                    pstr(0) = pstr(0) + " < 0.4N = "
                Else
                    pstr(0) = pstr(0) + " > 0.4N = "
                End If
                pstr(2) = " (ベース下の摩擦力)"
            Else
                If resf(18) < resf(19) Then
                    pstr(0) = pstr(0) + " < "
                Else
                    pstr(0) = pstr(0) + " > "
                End If
                pstr(2) = " (根巻き柱のせん断耐力)"              '/* 20110422 */
            End If
            kp = kp + 1.0!
            pr_print1(g, kj_font, kp, 2.0!, "ベースプレート下面のせん断力  " + pstr(0) + pstr(1) + pstr(2))
        End If
        kj_font.Dispose()

    End Sub
    Function base_n_ref(ByRef datf() As Single, ByRef dati() As Integer, _
                    ByRef resf() As Single, ByRef title As String, n As Integer) As Integer

        ' Opens the work file as file number 1, so that number must not already be open when this
        ' is called.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)


        ' Seeks to record n; with datsize 233, record 3 starts at byte 467. After the title come
        ' 60 bytes of floats, 32 bytes of Shorts, 88 bytes of results and one trailing Short,
        ' which is discarded.
        title_fil(title, 1, (n - 1) * datsize + 1)
        For i As Integer = 0 To Dn
            FileGet(1, datf(i))
        Next i

        Dim k As Short

        For i As Integer = 0 To Sn
            FileGet(1, k)
            dati(i) = k
        Next i

        For i As Integer = 0 To Rn
            FileGet(1, resf(i))
        Next i
        FileGet(1, k)

        FileClose(1)

        ' Missing values fall back: the section depth to its width, the steel and base plate
        ' depths to their widths, and the anchor bolt count to 4.
        If datf(11) < 0.1 Then
            datf(11) = datf(0)
        End If
        If dati(12) = 0 Then
            dati(12) = dati(0)
        End If
        If dati(13) = 0 Then
            dati(13) = dati(2)
        End If
        If dati(Dn) = 0 Then
            dati(14) = 4
        End If

        base_n_ref = 1
    End Function

    Sub base_n_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Do
            ' No Graphics object is passed. Each nonzero return is the record that starts the next
            ' PDF page.
            pr_data_count = base_n_180(Nothing)
            If pr_data_count = 0 Then
                pr_page_count = 0
                Exit Do
            End If
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop
    End Sub
End Class
