''' <summary>
''' Prints a report of steel beam check records, which are stored as fixed-size binary records in
''' the work file FilWrk, and upgrades older files to the current record layout. beam_s_pdf drives
''' pagination by calling beam_s_180 once per page. Each call reads every selected record through
''' beam_s_ref and draws it with beam_s_181, which calls beam_s_182 for the load diagrams. Shared
''' state ties these together: counter, datsize, cur_x/cur_y and the pr_ page variables, with
''' defaults set by ext_def. Files in the older layouts pass through beam_s_convert and
''' beam_s_convert1 to reach the 534-byte layout that beam_s_ref reads.
''' </summary>
Public Class PBeam_s

	'-----< for beam-s 180.vb >------------------------------------------------------
	Const EPS As Single = 0.001
	Const EPP As Single = 0.0001
	Const Dn As Integer = 14
	Const Rn As Integer = 18

	''' <summary>
	''' Upper bounds of the arrays before and after the layout grew. The _NEW values also serve as
	''' loop limits and as array indices in the reading and printing code; for example, DATF3_NEW is
	''' used as index 15.
	''' </summary>
	Const DATF1_OLD As Integer = 14
	Const DATF1_NEW As Integer = 17
	Const RESF_OLD As Integer = 18
	Const RESF_NEW As Integer = 39

	Const DATF3_OLD As Integer = 7
	Const DATF3_NEW As Integer = 15
	Const DATI3_OLD As Integer = 13
	Const DATI3_NEW As Integer = 20
	Const MAX_PIC As Integer = 2
	Const MAX_SHAPE As Integer = 11

	''' <summary>
	''' Record sizes in bytes of the three file layouts. DATA_BYTE (534) is DATA_BYTE_OLD1 (392)
	''' plus the 142 bytes appended by beam_s_convert1: 32 singles and 7 shorts.
	''' </summary>
	Const DATA_BYTE_OLD As Integer = 329
	Const DATA_BYTE_OLD1 As Integer = 392
	Const DATA_BYTE As Integer = 534

	''' <summary>
	''' Maps the stored shape index dati3(0), from 0 to 13, to the number passed to prn_stl. For
	''' example, 6 gives 8 and 13 gives 10.
	''' </summary>
	Private DATA_TO_SNUM() As Integer = _
		{0, 1, 2, 3, 4, 5, 8, 9, 12, 13, 14, 15, 6, 10}

	''' <summary>
	''' Resets the record counters and the current file name and path, sets the record size to the
	''' newest layout and the print block to 84 by 22 characters, then runs the steel table and
	''' shape setup routines.
	''' </summary>
	Public Sub ext_def()

		counter = 0
		current = 0
		mode = 0
		t_count = 0
		datsize = DATA_BYTE
		datsize_old = DATA_BYTE_OLD
		cur_name = ""
		cur_path = ""
		pr_xw = 84
		pr_yw = 22
		stl_def()
		stl_def_add()
		read_user_shape()
		set_hp_shape(0)
		ext_def_cmq()
	End Sub
	''' <summary>
	''' Lays out one page and returns the record number to resume from on the next page, or 0 when
	''' every selected record is printed. pr_data_count gives the first record and pr_page_count the
	''' page number; beam_s_pdf passes Nothing for g.
	''' </summary>
	Public Function beam_s_180(ByVal g As System.Drawing.Graphics) As Integer
		Dim datf1(17) As Single
		Dim datf2(2, 4) As Single
		Dim datf3(15) As Single
		Dim dati1(2) As Integer
		Dim dati2(2) As Integer
		Dim dati3(20) As Integer
		Dim opt(4) As Integer
		Dim dat_name(2) As String
		Dim resf(39) As Single
		Dim i As Integer
		Dim j As Integer
		Dim c_end As Integer
		Dim title As String
		Dim k As Integer
		Dim kk As Integer
		Dim onn As Integer
		Dim pn As Integer

		c_end = pr_page_count
		i = pr_data_count

		cur_x = origin_x : cur_y = origin_y
		pr_page(g, c_end)

		' On page 1 the caption and two detail blocks print first. If they fill the page,
		' single-column mode (pr_xn = 1) ends the page at once with return value 1; otherwise pn
		' marks that the second column is in use.
		If c_end = 1 Then
			pr_caption_print(g)
			write_detail(g, 1, "S01")
			write_detail(g, 2, "S01")
			If pr_query_page() Then
				If pr_xn = 1 Or pn = 1 Then
					Return 1
				Else
					pn = 1
				End If
			End If
		End If

		' Finds the last record to print: all counter records, or with pr_some_data = 1 the
		' highest k whose onoff flag is 1. If no flag is set, c_end is 0 and the loop below runs
		' zero times.
		If pr_some_data = 0 Then
			c_end = counter
		Else
			c_end = 0
			For k = 1 To counter
				If onoff(k) = 1 Then
					c_end = k
				End If
			Next k
		End If

		For k = i To c_end
			kk = 1
			' With pr_some_data = 1 only records flagged in onoff are printed, and any nonzero
			' flag counts as true.
			If pr_some_data = 1 Then
				kk = onoff(k)
			End If
			If kk Then
				If beam_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title, k) > 0 Then

					' Records carrying the stiffener check need 22 lines and others 16. The height
					' is set before pr_query_page so the fit test uses this record's size.
					If dati3(14) > 0 And resf(19) > 0.1 Then
						pr_yw = 22
					Else
						pr_yw = 16
					End If

					' When the block does not fit, the first overflow moves to the second column
					' at section_x. A second overflow, or any overflow in single-column mode,
					' returns k, so the next page starts with this same record.
					If pr_query_page() Then
						If pr_xn = 1 Or pn = 1 Then
							Return k
						Else
							pn = 1
							cur_x = section_x
							cur_y = origin_y
						End If
					End If

					beam_s_181(g, datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title)
					' Stays in the current column and moves down by the block height, e.g. 16 ×
					' line_h.
					If pn = 1 Then cur_x = section_x Else cur_x = origin_x
					cur_y = cur_y + pr_yw * line_h
				Else
					Return 0
				End If
			End If
		Next k
		Return 0
	End Function
	''' <summary>
	''' Prints one record inside a box pr_xw characters wide and pr_yw - 1 lines high. The row
	''' numbers passed to pr_print1 are line offsets within the box, and rows 15 to 20 belong to the
	''' stiffener block.
	''' </summary>
	Private Sub beam_s_181(ByVal g As System.Drawing.Graphics, _
												ByVal datf1() As Single, ByVal datf2(,) As Single, _
												ByVal datf3() As Single, ByVal dati1() As Integer, _
												ByVal dati2() As Integer, ByVal dati3() As Integer, _
												ByVal opt() As Integer, ByVal resf() As Single, _
												ByVal dat_name() As String, ByVal title As String)

		Dim s As String
		Dim size As Single
		Dim f As System.Drawing.Font
		Dim m As Single
		Dim ss As String
		Dim kk As Integer
		Dim k As Integer
		Dim c_end As Single

		f = New System.Drawing.Font(pr_font_name, pr_font_size1)
		pr_scale_x = 1.0 : pr_scale_y = 1.0
		pr_title_print(g, title, 0)
		pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

		' dati3(9) is the support condition. Values below 2 label the first figure as span length
		' and also print the end bolt details; the value 2 labels it as overhang length.
		If dati3(9) < 2 Then
			s = "スパン長: "
		Else
			s = "出の長さ: "
		End If
		num_out_32(datf1(0), ss)
		s = s & Trim(ss) & "m"
		s = s & ", 支持条件: "
		If dati3(9) = 0 Then
			s = s & "単純梁"
		ElseIf dati3(9) = 1 Then
			s = s & "二連梁"
		ElseIf dati3(9) = 2 Then
			s = s & "片持梁"
		End If
		s = s & ", 荷重種別: "
		If dati3(8) = 0 Then
			s = s & "長期"
		Else
			s = s & "短期"
		End If
		If dati3(3) = 0 Then
			s = s & ", 梁自重: "
			s = s & Format(resf(18), "###0.00") & "kN/m"
		End If
		pr_print1(g, f, 1, 2, s)

		If dati1(0) = 0 Then
			If dati3(3) = 1 Then
				pr_print1(g, f, 5, 9, "応力は直接入力による")
			Else
				pr_print1(g, f, 5, 9, "自重以外の応力は直接入力による")
			End If
		End If

		' Moment and shear are the sums resf(0) + resf(2) and resf(1) + resf(3). An empty
		' axial-force string is shown as 0.0.
		num_out_51(resf(0) + resf(2), ss)
		s = "応力   M = " & Trim(ss)
		num_out_51(resf(1) + resf(3), ss)
		s = s & ", Q = " & Trim(ss)
		num_out_51(datf1(5), ss)
		If ss = "" Then
			ss = "0.0"
		End If
		s = s & ", N = " & Trim(ss)
		' Forced end bending is listed only for the sides whose magnitude exceeds EPS, with a
		' comma only when both sides appear.
		If Math.Abs(datf1(11)) > EPS Or Math.Abs(datf1(12)) > EPS Then
			s = s & " (強制曲げ"
			If Math.Abs(datf1(11)) > EPS Then
				s = s & " 左" & " " & float_to_str(datf1(11), 0)
				If Math.Abs(datf1(12)) > EPS Then
					s = s & ","
				End If
			End If
			If Math.Abs(datf1(12)) > EPS Then
				s = s & " 右 " & float_to_str(datf1(12), 0)
			End If
			s = s & ")"
		End If
		pr_print1(g, f, 8, 2, s)


		s = "部材 "
		kk = DATA_TO_SNUM(dati3(0))
		prn_stl(kk, datf3, opt(0), ss)
		s = s & ss

		If dati3(9) < 2 Then
			s = s & ", 端部ボルト " & CStr(dati3(2)) & "-" & blt_c(opt(4))
			If opt(1) = 0 Then
				s = s & " (H.T.B. " & htb_c(opt(2))
			Else
				s = s & " (中ボルト"
			End If
			If opt(3) = 0 Then
				s = s & " 一面)"
			Else
				s = s & " 二面)"
			End If
		End If
		pr_print1(g, f, 9, 2, s)

		If resf(16) > 100000 Then
			s = "A = " & float_to_str(resf(16), 1)
		Else
			s = "A = " & Format(resf(16), "#####.0")
		End If
		If dati3(0) <> 12 Then
			If resf(14) > 10000000 Then
				s = s & ", I = " & float_to_str(resf(14), 1)
			Else
				s = s & ", I = " & Format(resf(14), "#######.0")
			End If
			If resf(DATF3_NEW) > 1000000 Then
				s = s & ", Z = " & float_to_str(resf(DATF3_NEW), 1)
			Else
				s = s & ", Z = " & Format(resf(DATF3_NEW), "######.0")
			End If
		Else
			s = s & ", Iu = " & Format(resf(14), "#######.0")
			s = s & ", Iv = " & Format(resf(DATF3_NEW), "#######.0")
		End If

		' lb is multiplied by 100 before dividing by resf(17); for lb = 3.0 and resf(17) = 6.0
		' this prints lb/i = 50.0. The ratio is skipped unless resf(17) exceeds EPS, so there is
		' no division by zero.
		If datf1(1) > EPS Then
			num_out_32(datf1(1), ss)
			s = s & ", lb = " & Trim(ss) & "m"
			If resf(DATF1_NEW) > EPS Then
				num_out_41(100 * datf1(1) / resf(DATF1_NEW), ss)
				s = s & ", lb/i = " & Trim(ss)
			End If
		End If
		pr_print1(g, f, 10, 9, s)

		' Composite beam conditions print only for shape indices below 4 or equal to MAX_SHAPE,
		' and only when both B and t exceed EPS.
		If (dati3(0) < 4 Or dati3(0) = MAX_SHAPE) _
			 And datf1(6) > EPS And datf1(7) > EPS Then
			s = "合成梁の条件   " & "B = " & float_to_str(datf1(6), 0)
			s = s & ", t = " & float_to_str(datf1(7), 0)
			s = s & ", t' = " & float_to_str(datf1(8), 0) & "mm, スタッド本数 "
			s = s & CStr(dati3(13))
			s = s & "-" & CStr(dati3(12)) & "φ"
			pr_print1(g, f, 11, 2, s)
		End If

		' c_end is fixed at 1 here, so the allowable stresses are printed undivided.
		c_end = 1
		s = "許容応力度"
		If dati3(8) = 1 Then
			s = s & "(短期)"
		End If

		ss = num_out_f(resf(4) / c_end)
		s = s & "  ft = " & ss
		If resf(5) > EPS Then
			ss = num_out_f(resf(5) / c_end)
			s = s & ", fb = " & ss
		End If
		If resf(6) > EPS Then
			ss = num_out_f(resf(6) / c_end)
			s = s & ", fc = " & ss
		End If
		If datf1(2) > EPS Then
			ss = float_to_str(datf1(2), 0)
			s = s & ", 主軸の傾斜角: " & ss & "゜"
		End If
		pr_print1(g, f, 12, 2, s)

		s = "曲げ検定比 "
		prn_arg(dati3(6), ss)
		s = s & ss
		' For arg codes 0, 5, 6 and 7 only the total ratio is printed; other codes show resf(7) +
		' resf(8) = total. The end bolt ratio needs a non-cantilever beam with both shear and bolt
		' ratio above EPS.
		If dati3(6) = 0 Or dati3(6) = 5 Or dati3(6) = 6 Or dati3(6) = 7 Then
			num_out_22(resf(7) + resf(8), ss)
			s = s & ss
		Else
			num_out_22(resf(7), ss)
			s = s & ss & " +"
			num_out_22(resf(8), ss)
			s = s & ss & " ="
			num_out_22(resf(7) + resf(8), ss)
			s = s & ss
		End If
		If dati3(9) < 2 And (resf(1) + resf(3)) > EPS And resf(9) > EPS Then
			num_out_22(resf(9), ss)
			s = s & ", 端部ボルトの検定比" & ss
		End If
		pr_print1(g, f, 13, 2, s)

		' Deflection is shown only when resf(12) lies between 0.00001 and 1000. It is printed
		' multiplied by 10 in mm, and the span ratio is capped at 9999.
		If resf(12) > 0.00001 And resf(12) < 1000 Then
			num_out_41(10 * resf(12), ss)
			s = "変位量 δ = " & Trim(ss) & "mm = 1/ "
			If resf(13) > 9999 Then
				s = s & "9999"
			Else
				s = s & Format(Int(resf(13)), "####")
			End If
			pr_print1(g, f, 14, 2, s)
		End If

		pr_line(g, 0, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
		pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)

		' Uses the same condition as beam_s_180, so this block appears exactly when 22 lines were
		' reserved for it.
		If dati3(14) > 0 And resf(19) > 0.1 Then
			pr_print1(g, f, 15, 2, "横補剛材としての検証")
			s = "補剛材の間隔: " & Format(datf1(DATF3_NEW), "##0.00") & "m"
			s = s & ", 補剛材の取付き: "
			If dati3(18) = 0 Then
				s = s & "大梁の片側"
			Else
				s = s & "大梁の両側"
			End If
			s = s & ", 偏心による付加曲げ: "
			If dati3(19) = 0 Then
				s = s & "無視"
			ElseIf dati3(19) = 1 Then
				s = s & "考慮"
			Else
				s = s & "直接入力"
			End If
			pr_print1(g, f, 16, 2, s)

			Dim cmq(7) As Single
			Dim wshp(7) As Single
			' A girder type dati3(15) below 3 takes its section from stl_shp using size dati3(16),
			' and the first four values overwrite datf3(12..15). Being an array, datf3 is shared
			' with the caller even though it is passed ByVal. datf3(8..15) then forms the section
			' passed to prn_stl, with types 4 and above mapped to 15.
			If dati3(DATF3_NEW) < 3 Then
				stl_shp(dati3(16), cmq, wshp)
				For k = 0 To 3
					datf3(12 + k) = cmq(k)
				Next k
			End If
			For k = 0 To 7
				cmq(k) = datf3(8 + k)
			Next k
			If dati3(DATF3_NEW) < 4 Then
				kk = dati3(DATF3_NEW)
			Else
				kk = DATF3_NEW
			End If
			prn_stl(kk, cmq, dati3(DATF1_NEW), s)
			s = "大梁断面 " & Trim(s) & " → F = " _
				 & Format(resf(19), "#####0.0")
			If dati3(19) = 1 Then
				s = s & ", e = " & Format(resf(35), "####0") _
					& ", ⊿M = " & Format(resf(20), "#####0.0")
			ElseIf dati3(19) = 2 Then
				s = s & ", ⊿M = " & Format(resf(20), "#####0.0")
			End If
			pr_print1(g, f, 17, 2, s)

			s = "曲げ検定比 σb/fb+σc/fc = " _
				& Format(resf(23), "##0.00") & " + " & Format(resf(24), "##0.00")
			s = s & " = " & Format(resf(25), "##0.00")
			s = s & " ( fb = " & num_out_f(resf(21)) _
				 & ", fc = " & num_out_f(resf(22)) & " )"
			pr_print1(g, f, 18, 2, s)
			s = "端部ボルトの検定比 " & Format(resf(34), "##0.00")
			s = s & " ( Qv = " & Format(resf(31), "#####0.0") _
				 & ", Qn = " & Format(resf(32), "#####0.0") _
				 & ", Qd = " & Format(resf(33), "#####0.0") & " )"
			s = s & "( "
			If dati3(20) = 0 Then
				s = s & "1列・"
			Else
				s = s & "2列・"
			End If
			' A pitch below 0.1 counts as unset and defaults to 50 + 10 × opt(4); for example,
			' opt(4) = 2 gives 70.
			m = datf1(16)
			If m < 0.1 Then
				m = 50 + 10 * opt(4)
			End If
			s = s & "ピッチ " & Format(m, "####0") & " )"
			pr_print1(g, f, 19, 2, s)

			' Stiffness values are scaled by 0.001 for display, and the sign shows whether the
			' required value resf(26) is below the provided K in resf(30).
			s = "必要剛性 " & Format(0.001 * resf(26), "###0.00") & "kN/mm"
			If resf(26) < resf(30) Then
				s = s & " < "
			Else
				s = s & " > "
			End If
			s = s & "K = " & Format(0.001 * resf(30), "###0.00")
			s = s & " ( δ = δm + δc = " & Format(resf(27), "##0.00") _
				& " + " & Format(resf(28), "##0.00")
			s = s & " = " & Format(resf(29), "##0.00") & "mm )"
			pr_print1(g, f, 20, 2, s)

			pr_line(g, 0, 15 * line_h, pr_xw * chrx, 15 * line_h, 0, 1)
		End If

		' beam_s_182 moves cur_x and does not restore it; beam_s_180 resets cur_x after this
		' returns.
		beam_s_182(g, datf1, datf2, dati1, dati2, dat_name)
		f.Dispose()

	End Sub
	''' <summary>
	''' Draws up to three load diagrams side by side, each in a 160-unit box scaled to 23 character
	''' widths. Loads whose code get_cmq_index maps to 0 or less are skipped and take no space.
	''' hh(0) holds the span and hh(1..5) the five parameters of the current load.
	''' </summary>
	Private Sub beam_s_182(ByVal g As System.Drawing.Graphics, _
												ByVal wk0() As Single, ByVal wkf(,) As Single, _
												ByVal wki0() As Integer, ByVal wki1() As Integer, _
												ByVal name_buf() As String)

		Dim d1 As Single
		Dim len_max As Integer
		Dim f As System.Drawing.Font
		Dim typ As Integer
		Dim hh() As Single = New Single(5) {}
		Dim s As String
		Dim box_w As Single
		Dim ty As Single
		Dim yy As Single
		Dim cnt As Integer

		d1 = 23
		f = New System.Drawing.Font(pr_font_name, pr_font_size2)
		box_w = 160

		yy = cur_y : cur_y = cur_y + line_h : cur_x = cur_x + 5 * chrx
		pr_scale_x = d1 * chrx / 160 : pr_scale_y = pr_scale_x
		' The longest name that fits in one scaled box, counted in characters of the smaller font,
		' minus 3.
		len_max = Int(pr_scale_x * box_w / (chrx * pr_font_size2 / pr_font_size1)) - 3

		hh(0) = wk0(0)

		Dim typ2 As Integer
		cnt = 0

		For k As Integer = 0 To 2
			typ2 = modCmq.get_cmq_index(wki0(k))
			If typ2 > 0 Then
				If cnt > 0 Then
					cur_x = cur_x + pr_scale_x * box_w
				End If
				cnt = cnt + 1
				For l As Integer = 0 To 4
					hh(l + 1) = wkf(k, l)
				Next
				modCmq.pr_shape_r(g, typ2, hh, 35, 80)

				' A name of "-", the default that beam_s_convert writes, is not printed. A flag of
				' 1 adds the both-sides label below the name, or in its place when there is no
				' name.
				If name_buf(k) <> "-" Then
					pr_print0(g, f, 35, 20, get_short_str(name_buf(k), len_max))
					If wki1(k) = 1 Then
						pr_print0(g, f, 35, 20 + chry, "（両側）")
					End If
				Else
					If wki1(k) = 1 Then
						pr_print0(g, f, 35, 20, "（両側）")
					End If
				End If
			End If
		Next k

		cur_y = yy
		f.Dispose()
	End Sub
	''' <summary>
	''' Reads record n into the caller's arrays in the stored byte order, starting at byte (n-1) ×
	''' datsize + 1. The fields are not in index order: datf1(13..14) follow resf, and dati3(13..10)
	''' are stored in reverse. Always returns 1.
	''' </summary>
	Private Function beam_s_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, _
															   ByRef datf3() As Single, ByRef dati1() As Integer, _
															   ByRef dati2() As Integer, ByRef dati3() As Integer, _
															   ByRef opt() As Integer, ByRef resf() As Single, _
															   ByRef dat_name() As String, _
															   ByRef title As String, ByVal n As Integer) As Integer

		Dim i, j As Integer
		Dim work As Short

		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		Call title_fil(title, 1, (n - 1) * datsize + 1)

		For j = 0 To 12
			FileGet(1, datf1(j))
		Next j
		For i = 0 To 2
			For j = 0 To 4
				FileGet(1, datf2(i, j))
			Next j
		Next i
		For j = 0 To 7
			FileGet(1, datf3(j))
		Next j
		For j = 0 To 18
			FileGet(1, resf(j))
		Next j
		FileGet(1, datf1(13))
		FileGet(1, datf1(14))
		For j = 0 To 2
			FileGet(1, work)
			dati1(j) = work
		Next j
		For j = 0 To 2
			FileGet(1, work)
			dati2(j) = work
		Next j
		For j = 0 To 7
			FileGet(1, work)
			dati3(j) = work
		Next j
		For j = 8 To 9
			FileGet(1, work)
			dati3(j) = work
		Next j
		For j = 0 To 4
			FileGet(1, work)
			opt(j) = work
		Next j
		For j = 13 To 10 Step -1
			FileGet(1, work)
			dati3(j) = work
		Next j
		For j = 0 To 2
			Call name_fil(dat_name(j), 1, 21)
		Next j

		' Extension fields added by beam_s_convert1: 32 singles and 7 shorts, 142 bytes, taking a
		' 392-byte record to 534.
		For j = DATF3_NEW To DATF1_NEW
			FileGet(1, datf1(j))
		Next j
		For j = 8 To DATF3_NEW
			FileGet(1, datf3(j))
		Next j
		For j = 19 To RESF_NEW
			FileGet(1, resf(j))
		Next j
		For j = 14 To DATI3_NEW
			FileGet(1, work)
			dati3(j) = work
		Next j


		FileClose(1)
		' dati3(5) is overwritten with the shape index, whatever the file held there.
		dati3(5) = dati3(0)
		Return (1)

	End Function

	''' <summary>
	''' Clamps the stored shape sizes of every record against the pattern counts w_pat, c_pat and
	''' h_pat, writing back only the values it changes.
	''' </summary>
	Public Sub shape_check()
		Dim n As Integer
		Dim i, j As Integer
		Dim pos As Integer
		Dim flg As Integer
		Dim typ, siz As Short

		n = 0

		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)

		For i = 1 To counter

			flg = 0
			' Offset 291 skips 51 leading bytes plus 57 singles and 6 shorts (228 + 12 = 240). It
			' lands on dati3(0), the shape type, followed by dati3(1), its size.
			pos = (i - 1) * datsize + 1
			pos = pos + 51 + 240
			FileGet(1, typ, pos)
			FileGet(1, siz)
			' Types 4 and 6 clamp to 85, types 5 and 7 to 114, and MAX_SHAPE to h_pat. When h_pat
			' is 0, a MAX_SHAPE record becomes type 2 with size 73.
			If typ = 4 Or typ = 6 Then
				If siz > 85 + w_pat Then
					flg = 1 : siz = 85
				End If
			ElseIf typ = 5 Or typ = 7 Then
				If siz > 114 + c_pat Then
					flg = 1 : siz = 114
				End If
			ElseIf typ = MAX_SHAPE Then
				If siz > h_pat And h_pat <> 0 Then
					flg = 1 : siz = h_pat
				Else
					If h_pat = 0 Then
						flg = 1 : typ = 2 : siz = 73
					End If
				End If
			End If
			If flg > 0 Then
				FilePut(1, typ, pos)
				FilePut(1, siz)
			End If
			n = n + flg

			' Offset 522 passes the first 392 bytes and the 128 bytes of extension singles, then
			' dati3(14), reaching dati3(15), the girder type, and dati3(16), its size. Type 4
			' drops to type 3 when h_pat is 0 or the size exceeds 73 + h_pat.
			pos = (i - 1) * datsize + DATA_BYTE_OLD1 + 131
			FileGet(1, typ, pos)
			FileGet(1, siz)
			If typ = 4 And (h_pat = 0 Or siz > 73 + h_pat) Then
				typ = 3
				FilePut(1, typ, pos)
				n = n + 1
			End If
		Next i
		FileClose(1)

	End Sub
	''' <summary>
	''' Calls beam_s_180 page after page, feeding each returned record number back in as the
	''' starting record, until it returns 0. Each nonzero return starts a new PDF page.
	''' </summary>
	Public Sub beam_s_pdf()
		Dim i As Integer

		pr_page_count = 1
		pr_data_count = 1

		Do
			pr_data_count = beam_s_180(Nothing)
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
	''' <summary>
	''' Copies each 329-byte record byte by byte, then appends three "-" names through name_fil with
	''' length 21, giving 392 bytes (329 + 63). The source is read sequentially, so its records must
	''' be contiguous. FilTmp then replaces FilWrk before beam_s_convert1 runs.
	''' </summary>
	Public Sub beam_s_convert()

		Dim data_byte As Byte
		Dim dat_name(2) As String
		Dim k As Integer

		For k = 0 To 2
			dat_name(k) = "-"
		Next k

		FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Read)
		FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Write)

		For i As Integer = 1 To counter
			For j As Integer = 1 To DATA_BYTE_OLD
				FileGet(2, data_byte)
				FilePut(1, data_byte)
			Next j
			For k = 0 To 2
				Call name_fil(dat_name(k), 0, 21)
			Next k
		Next i

		FileClose(1)
		FileClose(2)

		System.IO.File.Delete(FilWrk)
		FileCopy(FilTmp, FilWrk)
		System.IO.File.Delete(FilTmp)

		beam_s_convert1()

	End Sub
	''' <summary>
	''' Appends zero-valued singles and shorts to each 392-byte record, in the order beam_s_ref
	''' reads the extension. Converted records therefore read back with all new fields at 0.
	''' </summary>
	Public Sub beam_s_convert1()

		Dim data_byte As Byte
		Dim dfloat As Single = 0
		Dim dshort As Short = 0

		FileOpen(2, FilWrk, OpenMode.Binary, OpenAccess.Read)
		FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.Write)

		For i As Integer = 1 To counter
			For j As Integer = 1 To DATA_BYTE_OLD1
				FileGet(2, data_byte)
				FilePut(1, data_byte)
			Next j
			For j As Integer = DATF3_NEW To DATF1_NEW
				FilePut(1, dfloat)
			Next j
			For j As Integer = 8 To DATF3_NEW
				FilePut(1, dfloat)
			Next j
			For j As Integer = 19 To RESF_NEW
				FilePut(1, dfloat)
			Next j
			For j As Integer = 14 To DATI3_NEW
				FilePut(1, dshort)
			Next j
		Next i

		FileClose(1)
		FileClose(2)

		System.IO.File.Delete(FilWrk)
		FileCopy(FilTmp, FilWrk)
		System.IO.File.Delete(FilTmp)
	End Sub

	'-----< for beam-s 180.vb >------------------------------------------------------

End Class
