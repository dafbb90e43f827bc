' Prints the results of a series of continuous-beam calculations as fixed-size blocks, up to pr_yn
' blocks per column and pr_xn columns per page. The order is: ext_def fills the bar tables;
' file_split cuts the work file FilWrk into one temporary file per record; set_pr_index lists the
' blocks to print; beam_r_1800 is then called once per page until it returns 0; delete_file
' removes the temporary files. Each block rereads its record through beam_r_ref. It then goes to
' the span block (beam_r_1810), the total block (beam_r_1820) or the section-design block
' (beam_r_1830). All of them draw at the shared cursor cur_x/cur_y and scale
' pr_scale_x/pr_scale_y.
Option Strict Off
Option Explicit On
' R17 連続梁の一連計算: the printing of 045's Beam_r.vb as a printer class (delete_file as in 048's PBeam_r.vb)
Public Class PBeam_r
    ''' <summary>
    ''' Threshold on the span self-weight; weights at or below it give no self-weight line and leave
    ''' the self-weight C, M0 and Q at zero.
    ''' </summary>
    Private Const EPS As Single = 0.001
    Private Const EPP As Single = 0.0001
    ''' <summary>
    ''' Last index of the 27 integers stored per span in beam_r_ref, and the first of the three pt
    ''' columns of dat_f1 in beam_r_1831.
    ''' </summary>
    Private Const Sn As Integer = 26
    ''' <summary>
    ''' Column of dat_i1 holding the left-end stirrup spacing; the centre and right-end spacings
    ''' follow at 21 and 23.
    ''' </summary>
    Private Const Snmax As Integer = 19
    Private Const MAX_SPAN As Integer = 9
    ''' <summary>
    ''' Last index of the five loads per span, and of the five values per load in dat_f2.
    ''' </summary>
    Private Const MAX_PIC As Integer = 4
    ''' <summary>
    ''' Used both as the block height in lines (pr_yw) and as index 15. Index 15 of dat_i0 is the
    ''' end-condition code taken from the hundreds digit of the record's second integer. Column 15
    ''' of dat_f1 starts the three dt values.
    ''' </summary>
    Private Const MAX_RESF As Integer = 15

    ''' <summary>
    ''' Resets the record counters and fills the shared bar tables that the blocks index by stored
    ''' codes. bar_m_c names the materials, bar_d_c the bar sizes, and bar_at holds the nominal bar
    ''' areas in cm².
    ''' </summary>
    Public Sub ext_def()
        counter = 0
        current = 0
        mode = 0
        t_count = 0
        cur_name = ""
        cur_path = ""
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_ft(0, 0) = 2000
        bar_ft(0, 1) = 3000
        bar_ft(1, 0) = 2200
        bar_ft(1, 1) = 3500
        bar_ft(2, 0) = 2200
        bar_ft(2, 1) = 4000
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
        ' Blocks are 80 characters wide and MAX_RESF (15) lines high; pr_box and the separators in
        ' every block use these sizes.
        pr_xw = 80
        pr_yw = MAX_RESF
        ext_def_cmq()
    End Sub

	''' <summary>
	''' Copies each of the counter records of FilWrk into its own temporary file named by
	''' get_temp_name. Each record is stored as an Integer byte count followed by that many bytes.
	''' The records are read one after another, so counter must match the number of records in the
	''' file.
	''' </summary>
	Sub file_split()

		Dim tmp As String
		Dim tlen As Integer
		Dim r_byte As Byte
		Dim shori, cou, t As Integer

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

		For shori = 1 To counter

			tmp = get_temp_name(shori)

            ' A Binary open does not truncate an existing file, so a stale longer file would keep
            ' trailing bytes after the new record.
            If System.IO.File.Exists(tmp) Then
                System.IO.File.Delete(tmp)
            End If

			FileOpen(2, tmp, OpenMode.Binary, OpenAccess.Write)

			'data length of field readout 
			FileGet(1, tlen)

			For t = 1 To tlen
				FileGet(1, r_byte)
				FilePut(2, r_byte)
			Next t

			FileClose(2)

		Next shori

		FileClose(1)

	End Sub

    ''' <summary>
    ''' Builds pr_index rows from 1 to pr_index_count. Each row holds the record number, the block
    ''' kind (1 span group, 2 total, 3 section design) and a first and last span, numbered from 1.
    ''' There are at most 10 + 1 + 5 = 16 rows per record for the ten spans the arrays hold, within
    ''' the 19 reserved.
    ''' </summary>
    Sub set_pr_index()

		Dim dat_i0(19) As Integer
		Dim dat_i1(9, 26) As Integer
		Dim dat_i2(9, 4) As Integer

		Dim dat_f0(5) As Single
		Dim dat_f1(9, 34) As Single
		Dim dat_f2(9, 4, 4) As Single
		Dim dat_f3(9, 3) As Single

		Dim dat_c0 As String
		Dim dat_c1(9) As String
		Dim axis(10) As String

		Dim dat_add(1) As Single
		Dim dat_phi(9) As Single
		Dim dat_name(9, 4) As String

		Dim ans, k, j, geta As Integer
		Dim tmp0, tmp1, tmp As Integer
		Dim t As Integer
		Dim tg(10) As Integer

		ReDim pr_index(19 * counter + 1, 4)
		pr_index_count = 0

		For k = 1 To counter

			ans = beam_r_ref(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, k)
			' A record that cannot be read stops the indexing, so no later records get blocks.
			If ans <= 0 Then Exit For

            geta = dat_i0(0)
            ' tg(t) becomes the group number of span t. A span whose dat_i1(t - 1, 0) is 1 joins
            ' the group of the span before it. For example, flags of 1, 0, 1 on spans 2 to 4 give
            ' tg = 1, 1, 2, 2. That makes two span blocks, for spans 1–2 and 3–4.
            tg(1) = 1

            j = 1
            For t = 2 To geta
                If dat_i1(t - 1, 0) = 1 Then
                    tg(t) = tg(t - 1)
                Else
                    j = j + 1
                    tg(t) = j
                End If
            Next t

            ' For each group, tmp0 is its first span and tmp1 its last span. Groups are
            ' contiguous, so the scan stops at the first span outside the group.
            For t = 1 To j
                tmp0 = 0
                tmp1 = 0
                For tmp = 1 To geta
                    If tg(tmp) = t Then
                        tmp0 = tmp
                        Exit For
                    End If
                Next tmp

                If tmp0 > 0 Then

                    tmp1 = tmp0
                    If tmp0 < geta Then
                        For tmp = tmp0 + 1 To geta
                            If tg(tmp) <> t Then
                                Exit For
                            Else
                                tmp1 = tmp
                            End If
                        Next tmp
                    End If

                    pr_index_count = pr_index_count + 1
                    pr_index(pr_index_count, 0) = k
                    pr_index(pr_index_count, 1) = 1
                    pr_index(pr_index_count, 2) = tmp0
                    pr_index(pr_index_count, 3) = tmp1

                End If

            Next t

            'Total Value
			pr_index_count = pr_index_count + 1
			pr_index(pr_index_count, 0) = k
			pr_index(pr_index_count, 1) = 2
			pr_index(pr_index_count, 2) = 0
			pr_index(pr_index_count, 3) = 0

			' Section-design blocks only exist when dat_i0(2) is 0. A span qualifies unless
			' dat_i1(t - 1, 24) is 1 or dat_i1(t - 1, 5) is 0.
			If dat_i0(2) = 0 Then

				geta = dat_i0(0)

                For t = 1 To geta
                    If dat_i1(t - 1, 24) = 1 Or dat_i1(t - 1, 5) = 0 Then
                        tg(t) = 0
                    Else
                        tg(t) = 1
                    End If
                Next t

                ' Qualifying spans are paired in order, and a paired span is cleared so it is not
                ' used again. For example, qualifying spans 1, 3 and 4 give rows (1, 3) and (4,
                ' 0). A last span of 0 makes beam_r_1830 print only the first member.
                For t = 1 To geta
                    If tg(t) = 1 Then
                        tmp0 = t
                        tmp1 = 0
                        For j = t + 1 To geta
                            If tg(j) = 1 Then
                                tmp1 = j
                                tg(j) = 0
                                Exit For
                            End If
                        Next j

                        pr_index_count = pr_index_count + 1
                        pr_index(pr_index_count, 0) = k
                        pr_index(pr_index_count, 1) = 3
                        pr_index(pr_index_count, 2) = tmp0
                        pr_index(pr_index_count, 3) = tmp1
                    End If
                Next t
            End If

		Next k

	End Sub

	''' <summary>
	''' Prints one page, starting at pr_index row pr_data_count. The return value is the row where
	''' the next page starts, or 0 when all rows are printed or a record fails to read.
	''' pr_page_count is the page number, and only page 1 carries the caption.
	''' </summary>
	Function beam_r_1800(ByVal g As Graphics) As Integer

		Dim ii As Integer
		Dim nt As Integer
		Dim k As Integer
		Dim f1 As Integer
		Dim f2, f3 As Integer
		Dim sel As Integer

		Dim dat_i0(19) As Integer
		Dim dat_i1(9, 26) As Integer
		Dim dat_i2(9, 4) As Integer

		Dim dat_f0(5) As Single
		Dim dat_f1(9, 34) As Single
		Dim dat_f2(9, 4, 4) As Single
		Dim dat_f3(9, 3) As Single

		Dim dat_c0 As String
		Dim dat_c1(9) As String
		Dim axis(10) As String
		Dim dat_add(1) As Single
		Dim dat_phi(9) As Single
		Dim dat_name(9, 4) As String

		nt = pr_page_count
		k = pr_data_count

		'initialize for printing
		cur_x = origin_x
		cur_y = origin_y

		'sets new page and coordinate
		pr_page(g, nt)

		'Print page head(form) 
		If nt = 1 Then
			pr_caption_print(g)
			cur_y = cur_y - chry
		End If

		f1 = 0
		nt = 0

		' With pr_some_data set, only rows whose record is switched on in onoff are printed. f2
		' becomes the last such row, so trailing rows that are switched off cannot start an extra
		' page.
		If pr_some_data = 0 Then
			'print the all data
			f2 = pr_index_count
		Else
			'print all active data
			f2 = 0
			For f3 = 1 To pr_index_count
				If onoff(pr_index(f3, 0)) = 1 Then
					f2 = f3
				End If
			Next f3
		End If

		ii = 0

		'read the data
		For f3 = k To f2

            sel = 1
            If (pr_some_data = 1) Then  'active data
                sel = onoff(pr_index(f3, 0))
			End If

			If sel <> 0 Then

                ' Rows of the same record are consecutive, so the record is read again only when
                ' the record number changes.
                If ii <> pr_index(f3, 0) Then

					If beam_r_ref(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, pr_index(f3, 0)) = 0 Then
						Return 0
					End If

					ii = pr_index(f3, 0)

                End If

				If pr_index(f3, 1) = 1 Then

					'span data
					beam_r_1810(g, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name, pr_index(f3, 2), pr_index(f3, 3))

				ElseIf pr_index(f3, 1) = 2 Then

					'total
					beam_r_1820(g, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis)

				Else

					'section design
					beam_r_1830(g, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, pr_index(f3, 2), pr_index(f3, 3))

				End If

				' nt counts the blocks in the current column. When pr_yn blocks are full and rows
				' remain, printing moves to the second column (f1 = 1). If there is only one
				' column, or the second column is full, the next page resumes at the following
				' row.
				nt = nt + 1

				If f3 < f2 And nt = pr_yn Then
					nt = 0
					If pr_xn = 1 Or f1 = 1 Then
						Return f3 + 1
					End If
					f1 = 1
				End If

				pr_set_info(f1, nt)

			End If

		Next f3

		Return 0

	End Function

    ''' <summary>
    ''' Span-group block. The title comes first for the first group of a record, then the axis names
    ''' from axis(nStart - 1) to axis(nEnd). For example, nStart 2 and nEnd 3 with axes A to D print
    ''' "B- C- D". The figures are taken from the first span of the group, k = nStart - 1.
    ''' </summary>
    Sub beam_r_1810(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal dat_name(,) As String, ByVal nStart As Integer, ByVal nEnd As Integer)

        Dim buf As String
        Dim MainFont3 As System.Drawing.Font
        Dim loads1(4) As Integer
        Dim loads2(4) As Integer
        Dim ws1(1) As Single
        Dim ws2(5) As Single
        Dim ws3(4) As Single
        Dim ws4(4, 4) As Single
        Dim ws5(5, 4) As Single
        Dim ws6(4) As Integer
        Dim wcmq(5) As Single
        Dim data_str(4) As String

        Dim someflg As Integer
        Dim t As Integer
        Dim ts As Integer
        Dim tex As Integer
        Dim j, k As Integer

        MainFont3 = New System.Drawing.Font(pr_font_name, pr_font_size1)

        pr_scale_x = 1
        pr_scale_y = 1

        If nStart = 1 Then
            cur_y = cur_y + chry
            pr_title_print(g, dat_c0, 0)
        End If

        pr_box(g, 0, line_h, pr_xw * chrx, pr_yw * line_h, 1)

        ts = nStart - 1

        buf = "軸名称  " + axis(ts) + "- " + axis(nStart)
        For t = nStart + 1 To nEnd
            buf = buf + "- " + axis(t)
        Next t

        pr_print1(g, MainFont3, 1, 3, buf)

        k = nStart - 1
        ' ws1 holds the span length L and the self weight w; ws3 holds the five totals from dat_f1
        ' columns 4 to 8. ws2(4) and ws2(5) are the deflection (times 10) and its ratio.
        ws1(0) = dat_f1(k, 0)
        ws1(1) = dat_f1(k, 3)

        For t = 0 To 4
            ws2(t) = 0
            ws3(t) = dat_f1(k, 4 + t)
        Next t

        ws2(4) = 10 * dat_f3(k, 2)
        ws2(5) = dat_f3(k, 3)

        ' ts is 1 for a cantilevered span. This applies to every span when dat_i0(13) is 1.
        ' Otherwise the end code decides: an odd code makes the first span a cantilever, and a
        ' code of 2 or more makes the last span one.
        ts = dat_i0(13)
        If dat_i0(13) = 0 And dat_i0(MAX_RESF) > 0 Then
            If nStart = 1 And dat_i0(MAX_RESF) Mod 2 = 1 Then
                ts = 1
            End If
            If nStart = dat_i0(0) And dat_i0(MAX_RESF) >= 2 Then
                ts = 1
            End If
        End If

        ' Self-weight values for a uniform load w on length L. For a fixed span they are C =
        ' wL²/12, M0 = 1.5C = wL²/8 and Q = wL/2. For a cantilever they are C = wL²/2 and Q = wL,
        ' with M0 left at 0. For example, w = 2 and L = 6 give 6, 9 and 6, or 36 and 12 for a
        ' cantilever.
        If ws1(1) > EPS Then
            If ts = 0 Then
                ws2(0) = ws1(1) * ws1(0) * ws1(0) / 12
                ws2(1) = ws2(0)
                ws2(2) = 1.5 * ws2(0)
                ws2(3) = ws1(1) * ws1(0) / 2
            Else
                ws2(0) = ws1(1) * ws1(0) * ws1(0) / 2
                ws2(1) = ws2(0)

                ws2(3) = ws1(1) * ws1(0)

            End If
        End If

        beam_r_1811(g, MainFont3, dat_i0, ws1, ws2, ws3, ts)

        ' The five load codes are dat_i1 columns 1–3 and 25–26 (t + 22 for t = 3 and 4). A flag of
        ' 1 in dat_i2 marks a load on both sides.
        For t = 0 To 4
            If t <= 2 Then
                loads1(t) = dat_i1(k, t + 1)
            Else
                loads1(t) = dat_i1(k, t + 22)
            End If
            loads2(t) = dat_i2(k, t)
            For tex = 0 To 4
                ws4(t, tex) = dat_f2(k, t, tex)
            Next tex
        Next t

        ' someflg counts the loads whose code get_cmq_index maps to a shape above 0. It selects
        ' the layout width in beam_r_1812 and beam_r_1813.
        someflg = 0
        For t = 0 To 4
            ws6(t) = get_cmq_index(loads1(t))
            If ws6(t) > 0 Then
                someflg = someflg + 1
            End If
        Next t

        ' For each load, wcmq(0) is the span length and wcmq(1 to 5) are its five parameters.
        ' cmq_calc leaves the results in c0(1 to 5), and these are copied to ws5 row t + 1. Row 0
        ' of ws5 is never filled. A load on both sides doubles all five values.
        wcmq(0) = dat_f1(k, 0)
        m0_flg = dat_i0(16)

        For t = 0 To 5
            For tex = 0 To 4
                ws5(t, tex) = 0
            Next tex
        Next t

        For t = 0 To 4

            If ws6(t) > 0 Then

                For tex = 0 To 4
                    wcmq(tex + 1) = ws4(t, tex)
                Next tex

                cmq_calc(ws6(t), wcmq)

                For tex = 0 To 4

                    ws5(t + 1, tex) = c0(tex + 1)

                    If loads2(t) = 1 Then
                        ws5(t + 1, tex) = 2 * ws5(t + 1, tex)
                    End If

                Next tex

            End If 'not.zero data set

        Next t 'cmq select loop

        beam_r_1813(g, MainFont3, ws5, someflg, ws6, ts)

        pr_line(g, 0, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)

        For t = 0 To 4
            data_str(t) = dat_name(k, t)
        Next t

        beam_r_1812(g, ws1, ws4, loads1, loads2, data_str, someflg, ws6)
        MainFont3.Dispose()

    End Sub

    Private Sub beam_r_1811(ByVal g As Graphics, ByVal fn1 As Font, ByVal dat_i0() As Integer, ByVal wk0() As Single, ByVal wk1() As Single, ByVal wk2() As Single, ByVal flg As Integer)

        Dim buf(4) As String
        Dim t As Integer
        Dim tmp1 As String

        num_out_32(wk0(0), tmp1)
        buf(0) = "L =" + tmp1
        If dat_i0(2) = 0 Then
            If dat_i0(14) = 0 Then
                buf(1) = ",  荷重の種別: 長期"
            Else
                buf(1) = ",  荷重の種別: 短期"
            End If
        Else
            buf(1) = ""
        End If
        If dat_i0(13) = 1 Then
            buf(2) = ",  変位の割増率：" & dat_i0(17)
        Else
            buf(2) = ""
        End If

        pr_print1(g, fn1, 2, 3, buf(0) + buf(1) + buf(2))

        buf(0) = ""
        buf(1) = ""

        If wk0(1) > EPS Then

            buf(0) = "梁自重  " + float_to_str(wk0(1), 0)
            buf(0) = buf(0) + "kN/m ( C = "
            num_out_60(wk1(1), tmp1)
            buf(0) = buf(0) + LTrim(tmp1)
            If flg = 0 Then
                num_out_60(wk1(2), tmp1)
                buf(1) = ", M0 = " + Trim(tmp1) + ", Q = "
            Else
                buf(1) = ", Q = "
            End If
            num_out_60(wk1(3), tmp1)
            buf(1) = buf(1) + Trim(tmp1) + " )"

        End If

        pr_print1(g, fn1, 13, 3, buf(0) + buf(1))
        If flg = 0 Then
            For t = 0 To 4
                buf(t) = float_to_str(wk2(t), 1)
            Next t
            buf(0) = "C(L) = " + buf(0)
            buf(1) = ", C(R) = " + buf(1)
            buf(2) = ", M0 = " + buf(2)
            buf(3) = ", Q(L) = " + buf(3)
            buf(4) = ", Q(R) = " + buf(4)
        Else
            buf(0) = "C = " + float_to_str(wk2(0), 1)
            buf(1) = ", Q = " + float_to_str(wk2(3), 1)
            buf(2) = "  変位量 " + Format(wk1(4), "####0")
            buf(2) = buf(2) + " (1/" + float_to_str(wk1(5), 1) + ")"
            buf(3) = ""
            buf(4) = ""
        End If

        pr_print1(g, fn1, 14, 3, "合計値  " + buf(0) + buf(1) + buf(2) + buf(3) + buf(4))
    End Sub

    ''' <summary>
    ''' Draws up to five load diagrams side by side from three lines below the block top. Each
    ''' diagram has its name, and "（両側）" when the load is on both sides. cur_y is restored at the
    ''' end; cur_x is not. ht is reused as the count of diagrams drawn so far, so the cursor moves
    ''' right one slot width s before every diagram but the first.
    ''' </summary>
    Private Sub beam_r_1812(ByVal g As Graphics, ByVal wk0() As Single, ByVal wkf(,) As Single, ByVal wki0() As Integer, ByVal wki1() As Integer, ByVal name_buf() As String, ByVal nt As Integer, ByVal load_num() As Integer)

        Dim ks, ht, dps As Integer
        Dim t, s, n As Integer
        Dim dpt As Integer = 23
        Dim wk(5) As Single
        Dim fn As New System.Drawing.Font(pr_font_name, pr_font_size2)

        Dim tmp1 As Single
        tmp1 = cur_y

        ' The slot width s, the text offset dps and the global l_g shrink as the number of loads
        ' grows, so up to five loads fit across the block.
        If nt <= 3 Then
            s = 160
            dps = 35
            ht = 50

            l_g = 70

        ElseIf nt = 4 Then
            s = 130
            dps = 25
            ht = 30
            l_g = 50

        Else
            s = 100
            dps = 20
            ht = 25
            l_g = 40
        End If

        ' One drawing unit is 23/160 of a character width, so a slot of s = 160, 130 or 100 spans
        ' about 23, 18.7 or 14.4 characters. These match the column pitches of beam_r_1813.
        pr_scale_x = dpt * chrx / 160
        pr_scale_y = pr_scale_x

        cur_x = cur_x + 3 * chrx
        cur_y = cur_y + 3 * (line_h)

        ' ks is the slot width in characters of the smaller font, less 3, and names are cut to it.
        ' With equal font sizes and s = 160, ks = 23 − 3 = 20.
        ks = Int(pr_scale_x * s / (chrx * pr_font_size2 / pr_font_size1))
        ks = ks - 3

        wk(0) = wk0(0)
        ht = 0

        For t = 0 To 4

            If load_num(t) > 0 Then

                If ht > 0 Then
                    cur_x = cur_x + pr_scale_x * s
                End If

                ht = ht + 1

                For n = 0 To 4
                    wk(n + 1) = wkf(t, n)
                Next n

                pr_shape_r(g, load_num(t), wk, dps, 80)

                If name_buf(t) <> "-" Then
                    pr_print0(g, fn, dps, 10, get_short_str(name_buf(t), ks))
                    If wki1(t) = 1 Then
                        pr_print0(g, fn, dps, (10 + chry), "（両側）")
                    End If
                Else

                    If wki1(t) = 1 Then
                        pr_print0(g, fn, dps, 10, "（両側）")
                    End If
                End If

            End If

        Next t

        cur_y = tmp1
        fn.Dispose()

    End Sub

    Private Sub beam_r_1813(ByVal g As Graphics, ByVal fn1 As Font, ByVal wkr(,) As Single, ByVal nt As Integer, ByVal load_num() As Integer, ByVal canti As Integer)

        Dim t, s, ts As Integer
        Dim wk As Single
        Dim tmp, wp As String
        Dim pit As Single

        If nt <= 3 Then
            pit = 23
        ElseIf nt = 4 Then
            pit = 18
        Else
            pit = 14
        End If

        ts = 0

        For t = 0 To 4

            If load_num(t) > 0 Then

                wk = 10
                num_out_50(wkr(t + 1, 0), tmp)
                If canti = 0 Then
                    num_out_50(wkr(t + 1, 1), wp)
                    tmp = tmp + ", " + Trim(wp)
                End If

                pr_print1(g, fn1, wk, 8 + ts * pit, tmp)

                wk = wk + 1
                If canti = 0 Then
                    num_out_50(wkr(t + 1, 2), wp)
                    pr_print1(g, fn1, wk, 8 + ts * pit, wp)

                    wk = wk + 1
                End If

                num_out_50(wkr(t + 1, 3), tmp)
                If canti = 0 Then
                    num_out_50(wkr(t + 1, 4), wp)
                    tmp = tmp + ", " + Trim(wp)
                End If
                pr_print1(g, fn1, wk, 8 + ts * pit, tmp)

                ts = ts + 1

            End If

        Next t

        pr_print1(g, fn1, 10, 6, "C")
        If canti = 0 Then
            pr_print1(g, fn1, 11, 6, "M0")
            pr_print1(g, fn1, 12, 6, "Q")
        Else
            pr_print1(g, fn1, 11, 6, "Q")
        End If

    End Sub

    Sub beam_r_1820(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String)

        Dim buf As String
        Dim tmp1 As String
        Dim MainFont3 As New System.Drawing.Font(pr_font_name, pr_font_size1)

        Dim wsx, wsy As Single
        Dim lx1, ly1 As Single
        Dim hed As Single
        Dim tmp As Integer
        Dim pit As Integer
        Dim t, t1 As Integer
        Dim max_span_data As Integer

        pr_scale_x = 1
        pr_scale_y = 1

        pr_box(g, 0, line_h, pr_xw * chrx, pr_yw * line_h, 1)

        max_span_data = dat_i0(0)

        If dat_i0(1) = 0 Then

            ' pit is the number of characters per span. It keeps 6 + pit × spans within the
            ' 80-character width: 6 + 10 × 7 = 76, and 6 + 7 × 10 = 76.
            If max_span_data <= 7 Then
                pit = 10
            Else
                pit = 7
            End If

            pr_print1(g, MainFont3, 5, 2, "MC")
            pr_print1(g, MainFont3, 6, 2, "QL")
            pr_print1(g, MainFont3, 7, 2, "QR")
            pr_print1(g, MainFont3, 8, 2, "D/L")
            pr_print1(g, MainFont3, 9, 2, "δ")
            pr_print1(g, MainFont3, 10, 2, "δ/L")
            pr_print1(g, MainFont3, 11, 2, "φ")


            If prn_moment_curve = 0 Then
                beam_r_1821(g, dat_i0, dat_f1, pit)
            End If

            num_out_60(dat_f1(0, 10), buf)
            pr_print1(g, MainFont3, 2.5, 1, buf)

            For t = 1 To max_span_data

                num_out_60(dat_f1(t - 1, 12), buf)
                pr_print1(g, MainFont3, 2.5, 1 + t * pit, buf)

                num_out_60(dat_f1(t - 1, 11), buf)
                ' hed is the first text column of span t: 6 + 10(t − 1) when pit is 10, or 5 + 7(t
                ' − 1) when pit is 7.
                hed = 5 + pit \ 10 + pit * (t - 1)
                pr_print1(g, MainFont3, 5, hed, buf)
                num_out_60(dat_f1(t - 1, 13), buf)
                pr_print1(g, MainFont3, 6, hed, buf)
                num_out_60(dat_f1(t - 1, 14), buf)
                pr_print1(g, MainFont3, 7, hed, buf)

                ' Prints D/L as "1/n" with n = 1000 × L / D. Adding 0.01 keeps a quotient such as
                ' 9.9999 from truncating to 9. For example, L = 6 and D = 600 give 1/10.
                buf = "1/" & Int(0.01 + 1000 * dat_f1(t - 1, 0) / dat_f1(t - 1, 2))
                pr_print1(g, MainFont3, 8, hed + 2, buf)

                ' The deflection and its ratio are shown only when the ratio is above 0.1.
                ' beam_r_ref zeroes these values for records without the deflection block.
                If dat_f3(t - 1, 3) > 0.1 Then
                    num_out_60(10 * dat_f3(t - 1, 2), buf)
                    pr_print1(g, MainFont3, 9, hed, buf)
                    buf = "1/" + float_to_str(dat_f3(t - 1, 3), 1)
                    pr_print1(g, MainFont3, 10, hed + 2, buf)
                End If

                num_out_32(dat_phi(t - 1), buf)
                pr_print1(g, MainFont3, 11, hed + 1, buf)
                num_out_32(dat_f1(t - 1, 0), buf)
                pr_print1(g, MainFont3, 13, hed + 1, buf)

            Next t

            wsx = chrx / 2
            wsy = line_h / 4

            pr_line(g, 6 * chrx, 4 * line_h, (6 + pit * max_span_data) * chrx, 4 * line_h, 0, 1)
            pr_line(g, 6 * chrx, 13 * line_h, (6 + pit * max_span_data) * chrx, 13 * line_h, 0, 0)

            ' A support triangle is drawn at each axis, except at ends made free by the end code
            ' (left for 1 or 3, right for 2 or more). No triangles are drawn when dat_i0(13) is 1.
            ' A short tick marks each mid-span.
            For t = 0 To max_span_data

                lx1 = (6 + t * pit) * chrx
                ly1 = 4 * line_h

                If dat_i0(13) <> 1 Then
                    If t = 0 And (dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3) Then
                        GoTo 100
                    ElseIf t = max_span_data And dat_i0(MAX_RESF) >= 2 Then
                        GoTo 100
                    End If

                    pr_line(g, lx1, ly1, (lx1 - wsx), (ly1 + wsy), 0, 0)
                    pr_line(g, lx1, ly1, (lx1 + wsx), (ly1 + wsy), 0, 0)
                    pr_line(g, (lx1 - wsx), (ly1 + wsy), (lx1 + wsx), (ly1 + wsy), 0, 0)

                End If
100:
                If t < max_span_data Then
                    pr_line(g, lx1 + pit / 2 * chrx, ly1 - wsy, lx1 + pit / 2 * chrx, ly1 + wsy, 0, 0)
                End If

                pr_line(g, lx1, 12 * line_h, lx1, 13 * line_h, 0, 0)
                pr_print1(g, MainFont3, 14, 5 + t * pit, axis(t))

            Next t

            If dat_i0(13) = 0 Then
                buf = "固定度: 左 " + Format(dat_f0(0), "0.00")
                buf = buf + ", 右 " + Format(dat_f0(1), "0.00")
                buf = buf & "  変位の割増率: " & dat_i0(17)
            Else
                buf = "変位の割増率: " & dat_i0(17)
            End If
            buf = buf + "  E = " + Format(dat_add(1), "###0.00") + "×10000N/mm2"
            pr_print1(g, MainFont3, 1, 3, buf)

        Else 'design bending moments
            buf = buf & "変位の割増率: " & dat_i0(17)
            buf = buf + "  E = " + Format(dat_add(1), "###0.00") + "×10000N/mm2"
            buf = "RC規準による設計曲げ応力 (" + buf + ")"
            pr_print1(g, MainFont3, 1, 3, buf)
            pr_print4(g, MainFont3, 3, 3, "軸名", 16, "左端", 22, "中央", 28, "右端")
            pr_print4(g, MainFont3, 3, 36, "L", 42, "D/L", 50, "δ(δ/L)", 64, "φ")

            For tmp = 0 To max_span_data - 1

                buf = axis(tmp) + " - " + axis(tmp + 1)
                pr_print1(g, MainFont3, 4 + tmp, 3, buf)

                buf = ""
                For t = 0 To 2
                    num_out_50(dat_f1(tmp, 10 + t), tmp1)
                    buf = buf + tmp1 + " "
                Next t

                pr_print1(g, MainFont3, 4 + tmp, 15, buf)

                num_out_32(dat_f1(tmp, 0), tmp1)
                pr_print1(g, MainFont3, 4 + tmp, 33, tmp1)
                buf = "1/" & Int(0.01 + 1000 * dat_f1(tmp, 0) / dat_f1(tmp, 2))
                pr_print1(g, MainFont3, 4 + tmp, 42, buf)
                If dat_f3(tmp, 3) > 0.1 Then
                    num_out_60(10 * dat_f3(tmp, 2), tmp1)
                    buf = tmp1 + " (1/" + float_to_str(dat_f3(tmp, 3), 1) + ")"
                    pr_print1(g, MainFont3, 4 + tmp, 45, buf)
                End If

                num_out_32(dat_phi(tmp), tmp1)
                pr_print1(g, MainFont3, 4 + tmp, 61, tmp1)
            Next tmp
        End If
        MainFont3.Dispose()

    End Sub

	Private Sub beam_r_1821(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_f1(,) As Single, ByVal p As Integer)

		Dim ma, mb, mc As Single
		Dim s, sbf, spit As Single
		Dim hed As Single
		Dim t, added, ts As Integer
		Dim max_data As Integer

		Dim max_mom As Single

		Dim moment_scale, cxp, cyp As Single
		Dim mo_cl, mo_cr, mo_left, mo_right As Single
		Dim mo_st, et, mu, mu_c, sb_c, xp As Single

		max_mom = Math.Abs(dat_f1(0, 10))

		For t = 1 To dat_i0(0)

			If Math.Abs(dat_f1(t - 1, 11)) > max_mom Then
				max_mom = Math.Abs(dat_f1(t - 1, 11))
			End If

			If Math.Abs(dat_f1(t - 1, 12)) > max_mom Then
				max_mom = Math.Abs(dat_f1(t - 1, 12))
			End If

		Next t

		moment_scale = 1.5 * line_h / max_mom

		cxp = 6 * chrx
		cyp = 4 * line_h

		mo_cl = moment_scale * dat_f1(0, 10)

		For t = 1 To dat_i0(0)

			hed = p * chrx
			mu_c = moment_scale * dat_f1(t - 1, 11)
            mu = moment_scale * dat_f1(t - 1, 12)

            added = 0
            If dat_i0(13) = 1 Then
                added = 2
            Else
                If t = 1 And (dat_i0(MAX_RESF) = 1 Or dat_i0(MAX_RESF) = 3) Then
                    added = 1
                ElseIf t = dat_i0(0) And dat_i0(MAX_RESF) >= 2 Then
                    added = 2
                End If
            End If

            pr_gray_line(g, cxp, cyp, cxp, cyp - mo_cl)
            pr_gray_line(g, cxp + hed, cyp, cxp + hed, cyp - mu)

            sbf = hed / 8

            If added = 0 Then

                ' The parabola passes through the left-end moment at x = 0 and the right-end
                ' moment at x = hed. At mid-span it passes through the negated mid-span moment:
                ' substituting x = hed / 2 gives −mu_c. So a positive mid-span moment is drawn
                ' below the baseline while the end moments are drawn above it.
                ma = (2 * (mu - mo_cl) + 4 * (mu_c + mo_cl)) / hed / hed
                mb = (-4 * mu_c - 3 * mo_cl - mu) / hed
                mc = mo_cl
                xp = 0
                mo_left = ma * xp * xp + mb * xp + mc

                For ts = 1 To 8

                    s = xp + sbf
                    mo_right = ma * s * s + mb * s + mc
                    pr_gray_line(g, cxp + xp, cyp - mo_left, cxp + s, cyp - mo_right)
                    xp = s
                    mo_left = mo_right

                Next ts

            ElseIf added = 1 Then

                ' For a span with a free left end, the curve is mu × (x / hed)², rising from 0 to
                ' the right-end moment.
                ma = mu / hed / hed
                xp = 0
                mo_left = 0

                For ts = 1 To 8

                    s = xp + sbf
                    mo_right = ma * s * s
                    pr_gray_line(g, cxp + xp, cyp - mo_left, cxp + s, cyp - mo_right)
                    xp = s
                    mo_left = mo_right

                Next ts

            Else

                ' For a span with a free right end, the curve is mo_cl × ((x − hed) / hed)²,
                ' falling from the left-end moment to 0. Every span uses this form when dat_i0(13)
                ' is 1.
                ma = mo_cl / hed / hed
                xp = 0
                mo_left = mo_cl

                For ts = 1 To 8

					s = xp + sbf
					mo_right = ma * (s - hed) * (s - hed)
					pr_gray_line(g, cxp + xp, cyp - mo_left, cxp + s, cyp - mo_right)
					xp = s
					mo_left = mo_right

				Next ts

			End If

			cxp = cxp + hed
			mo_cl = mu

		Next t

	End Sub

    ''' <summary>
    ''' Draws in the block's coordinates, offset by cur_x/cur_y and scaled by pr_scale_x/pr_scale_y.
    ''' It draws to the page Graphics or, when _pdf is set, to _c1pdf. Drawing errors are ignored so
    ''' that the rest of the page still prints.
    ''' </summary>
    Private Sub pr_gray_line(ByRef g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)

        Dim dpen As New Pen(Color.Silver)
        dpen.Width = pr_line_width

        Try
            If _pdf = 0 Then
                g.DrawLine(dpen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
            Else
                _c1pdf.DrawLine(dpen, cur_x + pr_scale_x * x1, cur_y + pr_scale_y * y1, cur_x + pr_scale_x * x2, cur_y + pr_scale_y * y2)
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Section-design block with the row labels and grid for two members side by side. The first
    ''' member (nStart) goes in the left half and the second (nEnd) in the right half; the second is
    ''' printed only when nEnd is greater than nStart. Long-term labels ML and QL are used when
    ''' dat_i0(14) is 0, otherwise MS and QS.
    ''' </summary>
    Sub beam_r_1830(ByVal g As Graphics, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal nStart As Integer, ByVal nEnd As Integer)

		Dim MainFont3 As New System.Drawing.Font(pr_font_name, pr_font_size1)

		pr_scale_x = 1
		pr_scale_y = 1

		pr_box(g, 0, line_h, pr_xw * chrx, pr_yw * line_h, 1)

        pr_print1(g, MainFont3, 1, 2, "符号")
        pr_print1(g, MainFont3, 2, 2, "位置")
        pr_print1(g, MainFont3, 3, 2, "断面")
        pr_print1(g, MainFont3, 4, 2, "dt")
        pr_print2(g, MainFont3, 5, 2, "主筋", 8, "上")
        pr_print1(g, MainFont3, 6, 8, "下")
        pr_print1(g, MainFont3, 7, 6, "( pt )")

        If dat_i0(14) = 0 Then
            pr_print2(g, MainFont3, 8, 2, "ML", 6, "(検定)")
        Else
            pr_print2(g, MainFont3, 8, 2, "MS", 6, "(検定)")
        End If

        pr_print1(g, MainFont3, 9, 2, "Mcr")
        pr_print1(g, MainFont3, 10, 2, "ST.")
        pr_print1(g, MainFont3, 11, 6, "( pw )")

        If dat_i0(14) = 0 Then
            pr_print2(g, MainFont3, 12, 2, "QL", 6, "(検定)")
        Else
            pr_print2(g, MainFont3, 12, 2, "QS", 6, "(検定)")
        End If

        pr_print1(g, MainFont3, 13, 2, "α")

        Dim tmp_strength As String
        ' Fc or Lc follows dat_i0(5). The main-bar and stirrup materials are bar_m_c entries
        ' chosen by dat_i0(6) and dat_i0(8).
        If dat_i0(5) = 0 Then
            tmp_strength = "Fc"  'strength.of concrete
        Else
            tmp_strength = "Lc"
        End If
        tmp_strength = tmp_strength + Format(dat_f0(4), "###")
        pr_print1(g, MainFont3, 14, 2, "コンクリート " + tmp_strength + ", 主筋 " + bar_m_c(dat_i0(6)) + ", ST. " + bar_m_c(dat_i0(8)))

        pr_line(g, 0, 2 * line_h, pr_xw * chrx, 2 * line_h, 0, 1)
        pr_line(g, 0, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)
        pr_line(g, 0, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 14 * line_h, pr_xw * chrx, 14 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        pr_line(g, 0, 12 * line_h, pr_xw * chrx, 12 * line_h, 0, 1)

        pr_line(g, 14 * chrx, line_h, 14 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 47 * chrx, line_h, 47 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 25 * chrx, 2 * line_h, 25 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 36 * chrx, 2 * line_h, 36 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 58 * chrx, 2 * line_h, 58 * chrx, 14 * line_h, 0, 1)
        pr_line(g, 69 * chrx, 2 * line_h, 69 * chrx, 14 * line_h, 0, 1)

        beam_r_1831(g, MainFont3, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, nStart - 1, 1)

		If nEnd > nStart Then
			beam_r_1831(g, MainFont3, dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, nEnd - 1, 2)
		End If
		MainFont3.Dispose()

	End Sub

	''' <summary>
	''' Fills one member's half of the design grid for span index m (from 0). Its columns start at
	''' hed, 13 for the left half and 46 for the right. The three sections (left end, centre, right
	''' end) are 11 columns apart.
	''' </summary>
	Sub beam_r_1831(ByVal g As Graphics, ByVal fn1 As Font, ByVal dat_i0() As Integer, ByVal dat_i1(,) As Integer, ByVal dat_i2(,) As Integer, ByVal dat_f0() As Single, ByVal dat_f1(,) As Single, ByVal dat_f2(,,) As Single, ByVal dat_f3(,) As Single, ByVal dat_add() As Single, ByVal dat_phi() As Single, ByVal dat_c0 As String, ByVal dat_c1() As String, ByVal axis() As String, ByVal m As Integer, ByVal flg As Integer)

		Dim buf As String
		Dim wp1 As String
		Dim t, ts As Integer
		Dim hed As Integer

		hed = 13 + (flg - 1) * 33

		pr_print1(g, fn1, 1, hed + 2, dat_c1(m))

        pr_print3(g, fn1, 2, hed + 2, axis(m) + "端", hed + 14, "中 央", hed + 24, axis(m + 1) + "端")

        buf = float_to_str(dat_f1(m, 1), 1) + " x " + float_to_str(dat_f1(m, 2), 1)
		pr_print1(g, fn1, 3, hed + 4, "B x D = " + buf)

		For t = 0 To 2

            'dt
            num_out_50(10 * dat_f1(m, MAX_RESF + t), buf)
            pr_print1(g, fn1, 4, hed + 5 + 11 * t, buf)

			For ts = 0 To 1
                ' The upper (ts = 0) and lower (ts = 1) bar counts of section t are in dat_i1
                ' column 5 + 4t + 2ts, with the second row in the next column. For example, the
                ' lower bars at the centre are in columns 11 and 12. Counts are padded to two
                ' characters, and a missing second row is replaced by three spaces, so the bar
                ' sizes line up, as in " 4/ 2 -D22".
                buf = Format(dat_i1(m, 5 + 4 * t + 2 * ts), "##")
                If Len(buf) = 1 Then 'when single figure bar
                    buf = " " + buf
                End If
                If dat_i1(m, 5 + 2 * ts + 4 * t + 1) > 0 Then 'second row of main bars

                    buf = buf + "/"
                    wp1 = Format(dat_i1(m, 5 + 2 * ts + 4 * t + 1), "##")
                    If Len(wp1) = 1 Then 'when single figure bar
                        wp1 = " " + wp1
                    End If

                    buf = buf + wp1
                Else
                    buf = buf + "   "
                End If

                buf = buf + " -" + bar_d_c(dat_i1(m, 4))

                pr_print1(g, fn1, 5 + ts, hed + 11 * t + 1, buf)
            Next ts

            ' pt and pw are stored as ratios and printed as percentages. The check ratio after
            ' each force is shown as 9.99 when it is 10 or more, and only when the force itself
            ' printed as a non-empty string.
            buf = "(" + Format(100 * dat_f1(m, Sn + t), "0.00") + ")"
			pr_print1(g, fn1, 7, hed + 5 + 11 * (t), buf)
			num_out_50(Math.Abs(dat_f1(m, 10 + t)), buf)
			If dat_f1(m, 18 + t) < 10 Then
				wp1 = Format(dat_f1(m, 18 + t), "0.00")
			Else
				wp1 = "9.99"
			End If
			If buf <> "" Then
				buf = buf + "(" + wp1 + ")"
			End If
			pr_print1(g, fn1, 8, hed + 11 * (t), buf)
            wp1 = ""
            ' Mcr is printed only when dat_i0(4) is 0; otherwise its cell is blank.
            If dat_i0(4) = 0 Then
                num_out_60(dat_f1(m, 23 + t), wp1)
            End If
            pr_print1(g, fn1, 9, hed + 11 * (t) - 1, wp1)

			buf = Format(dat_i1(m, 18 + 2 * t), "##")
			If Len(buf) = 1 Then
				buf = " " + buf
			End If

            ' Stirrup count, size and spacing print as, for example, " 2-D10@100". A two-digit
            ' spacing is padded to three characters.
            wp1 = Format(dat_i1(m, Snmax + 2 * t), "###")
            If Len(wp1) = 2 Then
                wp1 = " " + wp1
            End If
            buf = buf + "-" + bar_d_c(dat_i1(m, 17)) + "@" + wp1
            pr_print1(g, fn1, 10, hed + 11 * (t) + 1, buf)

            wp1 = Format(100 * dat_f1(m, 32 + t), "0.00")
            buf = "(" + wp1 + ")"
            pr_print1(g, fn1, 11, hed + 5 + 11 * (t), buf)

            ' Shear, its check ratio and α exist only at the two ends. t / 2 picks column 13 or 14
            ' for the shear and 21 or 22 for the ratio, while α comes from column 29 or 31.
            If t <> 1 Then
                num_out_50(Math.Abs(dat_f1(m, 13 + t / 2)), buf)
                If dat_f1(m, 21 + t / 2) < 10 Then
                    wp1 = Format(dat_f1(m, 21 + t / 2), "0.00")
                Else
                    wp1 = "9.99"
                End If
                If buf <> "" Then
                    buf = buf + "(" + wp1 + ")"
                End If
                pr_print1(g, fn1, 12, hed + 11 * (t), buf)
                num_out_22(dat_f1(m, 29 + t), wp1)
                pr_print1(g, fn1, 13, hed + 5 + 11 * (t), wp1)
            End If

        Next t


	End Sub
    ''' <summary>
    ''' Removes the temporary files that file_split made for records 1 to counter.
    ''' </summary>
    Public Sub delete_file()
        Dim j As Integer
        Dim fname As String

        For j = 1 To counter
            fname = get_temp_name(j)
            If System.IO.File.Exists(fname) Then
                System.IO.File.Delete(fname)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads record n from its temporary file into the caller's arrays and returns 1. If any read
    ''' fails, the file is closed and 0 is returned. The fields must be read in the order written:
    ''' 12 Shorts, 6 Singles, a title, eleven axis names, then per span a name, 27 Shorts, 35
    ''' Singles, 5 Shorts and 25 Singles.
    ''' </summary>
    Private Function beam_r_ref(ByRef dat_i0() As Integer, ByRef dat_i1(,) As Integer, ByRef dat_i2(,) As Integer, ByRef dat_f0() As Single, ByRef dat_f1(,) As Single, ByRef dat_f2(,,) As Single, ByRef dat_f3(,) As Single, ByRef dat_add() As Single, ByRef dat_phi() As Single, ByRef dat_c0 As String, ByRef dat_c1() As String, ByRef axis() As String, ByRef dat_name(,) As String, ByVal n As Integer) As Integer

        Dim dat_s As Short 'short型変数
        Dim i, j, k As Integer
        Dim fname As String '荷重ファイル名

        ' ''change 2007.08.27 Frame 処理修正

        fname = get_temp_name(n)

        FileOpen(3, fname, OpenMode.Binary, OpenAccess.Read)
        Try
            '整数型データの入力
            For i = 0 To 11
                FileGet(3, dat_s)
                '断面形状データについては1文字統合モード

                If i = 1 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(13) = (dat_s Mod 100) \ 10
                    dat_i0(15) = (dat_s \ 100) Mod 10
                    dat_i0(16) = dat_s \ 1000
                ElseIf i = 2 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(14) = dat_s \ 10
                ElseIf i = 4 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(12) = dat_s \ 10
                ElseIf i = 5 Then
                    dat_i0(i) = dat_s Mod 10
                    dat_i0(17) = dat_s \ 10
                Else
                    dat_i0(i) = dat_s
                End If
            Next i

            ''' modify 2007.08.29 温度荷重増大対応
            '浮動小数型データの入力
            For i = 0 To 5
                FileGet(3, dat_f0(i))
            Next

            Call beam_r_title(dat_c0, 1, -1)
            For i = 0 To 10
                Call beam_r_name(axis(i), 1)
            Next

            For i = 0 To dat_i0(0) - 1
                Call beam_r_name(dat_c1(i), 1)
                For j = 0 To Sn
                    FileGet(3, dat_s)
                    dat_i1(i, j) = dat_s
                Next

                For j = 0 To 34
                    FileGet(3, dat_f1(i, j))
                Next

                For j = 0 To MAX_PIC
                    FileGet(3, dat_s)
                    dat_i2(i, j) = dat_s
                Next

                For j = 0 To MAX_PIC
                    For k = 0 To MAX_PIC
                        FileGet(3, dat_f2(i, j, k))
                    Next
                Next
            Next

            If dat_i0(17) > 0 Then
                For i = 0 To dat_i0(0) - 1
                    For j = 0 To 3
                        FileGet(3, dat_f3(i, j))
                    Next
                Next
            Else
                ' A record without the block gets flag 1 and a zeroed block for its spans, so it
                ' prints no deflection rather than the previous record's.
                For i = 0 To dat_i0(0) - 1
                    For j = 0 To 3
                        dat_f3(i, j) = 0
                    Next
                Next
                dat_i0(17) = 1
            End If
            ' the block after it that 045's beam_r_170 writes: dat_i0(18), dat_add(1), then each
            ' span's dat_phi and its five load names (21 bytes each), which beam_r_1810 prints
            If Seek(3) <= LOF(3) Then
                FileGet(3, dat_s)
                dat_i0(18) = dat_s
                FileGet(3, dat_add(1))
                For i = 0 To dat_i0(0) - 1
                    FileGet(3, dat_phi(i))
                    For j = 0 To MAX_PIC
                        Call beam_r_name(dat_name(i, j), 1, 21)
                    Next
                Next
            End If
        Catch ex As Exception
            FileClose(3)
            Return 0
        End Try
        FileClose(3)

        beam_r_ref = 1
    End Function

    ''' <summary>
    ''' With io 0 it writes the title field at byte head; otherwise it reads it. A head below 0
    ''' means the current position of file 3. The field is 51 bytes long.
    ''' </summary>
    Public Sub beam_r_title(ByRef title As String, ByVal io As Integer, ByVal head As Integer)
        Dim dat0 As String
        Dim flag As String '整理番号用
        Dim ret As Integer '文字列中の\文字の存在位置

        flag = "1"

        If head < 0 Then head = Seek(3)

        If io = 0 Then
            ' The title is written ending with a backslash, and a second backslash goes at the
            ' last byte of the field. On reading, the text stops at the first backslash.
            dat0 = Trim(title) & "\"
            FilePut(3, dat0, head)
            FilePut(3, "\", head + 51 - 1)

        Else
            ' FileGet into a String reads as many characters as the string already holds. The 20
            ' spaces set the text width; the flag is read at the field's last byte, head + 50, as
            ' written above, so the names follow at head + 51.
            dat0 = New String(" "c, 20)
            FileGet(3, dat0, head)
            ret = InStr(dat0, "\")
            If ret > 0 Then
                dat0 = Microsoft.VisualBasic.Left(dat0, ret - 1)
            End If

            FileGet(3, flag, head + 51 - 1)
            title = dat0
        End If
    End Sub

    ''' <summary>
    ''' The same read or write for a field of nLen bytes at the current position. The text takes
    ''' nLen − 1 characters and the flag takes the last byte, so the next field starts at head +
    ''' nLen. The default of 5 gives four-character axis and member names; 21 gives twenty-character
    ''' load names.
    ''' </summary>
    Public Sub beam_r_name(ByRef str_name As String, ByVal io As Integer, Optional ByVal nLen As Integer = 5)
        Dim dat0 As String
        Dim flag As String '整理番号用
        Dim ret As Integer '文字列中の\文字の存在位置
        Dim head As Integer

        flag = "1"
        head = Seek(3)

        If io = 0 Then
            dat0 = Trim(str_name) & "\"
            FilePut(3, dat0, head)
            FilePut(3, "\", head + nLen - 1)
        Else
            dat0 = New String(" "c, nLen - 1)  '\記号の位置は5-1 2007.06.14　
            FileGet(3, dat0, head)
            ret = InStr(dat0, "\")
            If ret > 0 Then
                dat0 = Microsoft.VisualBasic.Left(dat0, ret - 1)
            End If

            FileGet(3, flag, head + nLen - 1)
            str_name = dat0
        End If
    End Sub

    ''' <summary>
    ''' Prints every page into the PDF document. It starts at row 1 and calls beam_r_1800 without a
    ''' Graphics, so the drawing must go through the _c1pdf branch. A new PDF page is added while
    ''' rows remain, and pr_global_page counts the pages across files. pr_page_count is reset to 0
    ''' when done.
    ''' </summary>
    Public Sub beam_r_pdf()
        pr_page_count = 1
        pr_data_count = 1
        Do While True
            pr_data_count = beam_r_1800(Nothing)
            If pr_data_count = 0 Then Exit Do
            pr_page_count = pr_page_count + 1
            pr_global_page = pr_global_page + 1
            _c1pdf.NewPage()
        Loop
        pr_page_count = 0
    End Sub
End Class
