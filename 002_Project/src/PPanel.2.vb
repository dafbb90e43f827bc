' Prints panel-zone check results as report pages, one block per record, from fixed-size records
' in the binary work file RC6Mod.FilWrk. Each class's ext_def first resets the shared RC6Mod state
' (counters, record size, print grid), and PPanelSR also loads its bar and material tables. A page
' function picks which records to print and reads each one with its _ref routine. It draws each
' record with its _181 routine, then returns the record number the next page must start from, or 0
' once all are printed. The _pdf routines call it repeatedly, keeping page counters in RC6Mod and
' adding a PDF page between calls.
Option Strict Off
Option Explicit On
Public Class PPanel_sGen
	
	Private Const EPS As Single = 0.001
	Private Const EPP As Single = 0.0001
	
	'Compute Routine
	
	'RC MODULE
	
	'Constants
	Const Dn As Integer = 9 'Dim of double array variables
	''' <summary>
	''' Dn = 9 gives datf1 ten slots (0 to 9), matching the ten Singles panel_s_ref reads; Sn sizes
	''' DATI and Rn sizes resf the same way.
	''' </summary>
	Const Sn As Integer = 9 'Dim of single array variables
	Const Rn As Integer = 9 'Dim of result variables
	'SRC MODULE
	
	Const MAX_RESF As Integer = 7
	
	
	Const DATA_BYTE_OLD As Integer = 255
	''' <summary>
	''' Stored in RC6Mod.datsize, this record length places record n at byte (n - 1) * 255 + 1;
	''' record 3, for example, starts at byte 511.
	''' </summary>
	Const DATA_BYTE As Integer = 255
	
	'------------------------------------------------
	'// EXTERNAL FUNCTION
	'------------------------------------------------
	Public Sub ext_def()
		' Clears the record counters and current-data name before any data is loaded or printed.
		RC6Mod.counter = 0
		RC6Mod.current = 0
		RC6Mod.mode = 0
		RC6Mod.t_count = 0
		RC6Mod.datsize = DATA_BYTE
		RC6Mod.datsize_old = DATA_BYTE_OLD
		RC6Mod.cur_name = ""
		RC6Mod.cur_path = ""
		
		' Print block size: panel_s_181 draws its frame pr_xw character widths wide and (pr_yw -
		' 1) lines tall, which is six lines for pr_yw = 7.
		RC6Mod.pr_xw = 76
		RC6Mod.pr_yw = 7
		RC6Mod.stl_def()
		RC6Mod.stl_def_add()
	End Sub
	
	'------------------------------------------------
	'//パネルゾーン計算要項 P.304-P.306 頭付きスタッドの場合 Detail‐２５ 20.02.18
	'------------------------------------------------
	Function panel_s_180(ByVal g As System.Drawing.Graphics) As Integer
		
		Dim datf1(Dn) As Single
		Dim datf2(19) As Single
		Dim i As Integer
		Dim DATI(Sn) As Integer
		Dim opt(5) As Integer
		Dim resf(Rn) As Single
		Dim resi(5) As Integer
		Dim title As String
		Dim p_ans As Integer 'function result
		Dim st_p As Integer
		Dim if_on As Integer
		Dim page_num As Integer
		
		'----------
		page_num = RC6Mod.pr_page_count
		' pr_data_count holds the first record for this page: 1 on the first call, then whatever
		' the previous call returned.
		p_ans = RC6Mod.pr_data_count
		
		RC6Mod.cur_x = RC6Mod.origin_x
		RC6Mod.cur_y = RC6Mod.origin_y
		
		Call RC6Mod.pr_page(g, page_num)
		
		Dim line_n As Integer
		line_n = 0
		
		Dim print_n As Integer
		print_n = 0
		
		' Only page 1 carries the caption and detail text. If pr_query_page reports true
		' afterwards, the page ends and returns 1 when there is one column (pr_xn = 1) or the
		' second column is already in use. Otherwise line_n switches to 1 and printing goes on.
		If (page_num = 1) Then
			Call RC6Mod.pr_caption_print(g)
			Call RC6Mod.write_detail(g, 1, "S19")
			Call RC6Mod.write_detail(g, 2, "S19")
			If (RC6Mod.pr_query_page()) Then
				If (RC6Mod.pr_xn = 1 Or line_n = 1) Then
					Return (1)
				Else
					line_n = 1
				End If
			End If
		End If
		'-----------
		
		
		If (RC6Mod.pr_some_data = 0) Then
			' Without selective printing, every record up to counter is a candidate.
			st_p = RC6Mod.counter
		Else
			' With selective printing, st_p becomes the highest index whose onoff flag is 1. For
			' counter 5 with flags set on 2 and 4, st_p is 4; with no flags set it stays 0, and
			' the loop below does not run.
			st_p = 0
			For i = 1 To RC6Mod.counter
				If (RC6Mod.onoff(i) = 1) Then
					st_p = i
				End If
			Next i
		End If
		
		For i = p_ans To st_p
			
			' Unflagged records are skipped only in selective mode; otherwise every record in
			' range prints.
			if_on = 1
			If (RC6Mod.pr_some_data = 1) Then
				if_on = RC6Mod.onoff(i)
			End If
			
			' A record is printed only after panel_s_ref has filled all the arrays; a zero result
			' ends the whole run by returning 0.
			If (if_on <> 0) Then
				
				'// subroutine 1 proc ＿＿＿＿
				If (panel_s_ref(datf1, datf2, DATI, opt, resf, resi, title, i) > 0) Then
					
					'----------------------
					If (page_num = 1 And RC6Mod.pr_query_page()) Then
						' On page 1 the header can use up space, so each record is checked first.
						' Returning i makes this same record start the next page.
						print_n = 0
						If (RC6Mod.pr_xn = 1 Or line_n = 1) Then
							Return (i)
						Else
							line_n = 1
						End If
					End If
					'--------------------------
					
					Call panel_s_181(g, datf1, datf2, DATI, opt, resf, resi, title)
					
					'----------------------
					print_n = print_n + 1
					' After pr_yn records in one column, while records remain, either the page
					' ends and returns i + 1 or line_n moves output to column 1. For pr_yn = 3 and
					' pr_xn = 2, records 1–3 fill column 0, 4–6 fill column 1, and the call
					' returns 7.
					If (i < RC6Mod.counter And print_n = RC6Mod.pr_yn) Then
						print_n = 0
						If (RC6Mod.pr_xn = 1 Or line_n = 1) Then
							Return (i + 1)
						Else
							line_n = 1
						End If
					End If
					
					' Reports the current column and row to RC6Mod so the next block is placed
					' after this one.
					Call RC6Mod.pr_set_info(line_n, print_n)
					'------------------------------
					
				Else
					Return (0)
				End If
			End If
		Next 
		
		' Reaching here means every record through st_p has been printed.
		Return (0)
	End Function
	
	'------------------------------------------------
	'// subroutine 1 Panel Print
	'------------------------------------------------
	Private Sub panel_s_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2() As Single, ByVal DATI() As Integer, ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, ByVal title As String)
		Dim pstr(2) As String
		Dim font1 As New System.Drawing.Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
		Dim work As Single
		Dim dpt As Integer
		Dim str As String
		Dim j As Integer
		Dim wf(7) As Single
		
		' Resets scaling before drawing, in case earlier output changed it.
		RC6Mod.pr_scale_x = 1.0
		RC6Mod.pr_scale_y = 1.0
		
		Call RC6Mod.pr_title_print(g, title, 0)
		
		Call RC6Mod.pr_box(g, 0.0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)
		
		' Passed as the work argument of each pr_print2 call below.
		work = (44)
		
		' Slots 5 to 7 of wf stay zero because only five values per member are copied into it.
		For j = 0 To 7
			wf(j) = 0
		Next j
		
		pstr(0) = "左側の梁: "
		' opt(0) to opt(3) flag whether the left beam, right beam, lower column and upper column
		' exist; an absent member prints as "なし" with no moment.
		If (opt(0) = 0) Then
			pstr(1) = " なし"
			pstr(2) = ""
		Else
			'// datf2 = xl0,hl0,ml0,zl0,tl0,xl,hl,ml,zl,tl
			For j = 0 To 5 - 1
				' datf2 holds four five-value groups: indices 0–4 left beam, 5–9 right beam, 10–14
				' lower column, 15–19 upper column.
				wf(j) = datf2(j)
			Next j
			
			' Turns the section values into display text in str, using type code 15 and DATI(0).
			RC6Mod.prn_stl(15, wf, DATI(0), str)
			pstr(1) = str
			
			RC6Mod.num_out_60(resf(0), str)
			pstr(2) = "→ My = " & str
		End If
		
		Call RC6Mod.pr_print2(g, font1, 1, 2, pstr(0) & pstr(1), work, pstr(2))
		'//
		pstr(0) = "右側の梁: "
		If (opt(1) = 0) Then
			pstr(1) = " なし"
			pstr(2) = ""
		Else
			'// datf2 = xl0,hl0,ml0,zl0,tl0,xl,hl,ml,zl,tl
			For j = 0 To 5 - 1
				wf(j) = datf2(5 + j)
			Next j
			
			RC6Mod.prn_stl(15, wf, DATI(0), str)
			pstr(1) = str
			
			RC6Mod.num_out_60(resf(1), str)
			pstr(2) = "→ My = " & str
		End If
		
		Call RC6Mod.pr_print2(g, font1, 2, 2, pstr(0) & pstr(1), work, pstr(2))
		'//
		wf(4) = 0
		' DATI(2) chooses the section type code shared by both columns: below 2 gives 15, exactly
		' 2 gives 13, anything higher gives 14.
		If (DATI(2) < 2) Then
			dpt = 15
		Else
			If (DATI(2) = 2) Then
				dpt = 13
			Else
				dpt = 14
			End If
		End If
		pstr(0) = "下側の柱: "
		If (opt(2) = 0) Then
			pstr(1) = " なし"
			pstr(2) = ""
		Else
			For j = 0 To 5 - 1
				wf(j) = datf2(10 + j)
			Next j
			
			RC6Mod.prn_stl(dpt, wf, DATI(1), str)
			pstr(1) = str
			' When DATI(3) is 1, the column moment is shown with axial force N = datf1(0) +
			' datf1(1) for the lower column. An empty formatted N is shown as " 0".
			If (DATI(3) = 1) Then
				RC6Mod.num_out_60(resf(2), str)
				pstr(2) = "→ My = " & str
				Call RC6Mod.num_out_50(datf1(0) + datf1(1), str)
				If (str = "") Then
					str = " 0"
				End If
				pstr(2) = pstr(2) & " ( N =" & str & " )"
			Else
				pstr(2) = ""
			End If
		End If
		
		Call RC6Mod.pr_print2(g, font1, 3, 2, pstr(0) & pstr(1), work, pstr(2))
		'//
		pstr(0) = "上側の柱: "
		If (opt(3) = 0) Then
			pstr(1) = " なし"
			pstr(2) = ""
		Else
			For j = 0 To 5 - 1
				wf(j) = datf2(15 + j)
			Next j
			
			RC6Mod.prn_stl(dpt, wf, DATI(1), str)
			pstr(1) = str
			' The upper column uses datf1(2) + datf1(3) for N and labels its moment Mu.
			If (DATI(3) = 1) Then
				RC6Mod.num_out_60(resf(3), str)
				pstr(2) = "→ Mu = " & str
				Call RC6Mod.num_out_50(datf1(2) + datf1(3), str)
				If (str = "") Then
					str = " 0"
				End If
				pstr(2) = pstr(2) & " ( N =" & str & " )"
			Else
				pstr(2) = ""
			End If
		End If
		
		Call RC6Mod.pr_print2(g, font1, 4, 2, pstr(0) & pstr(1), work, pstr(2))
		
		' Joint capacity line: resi(0) = 1 prints " > " and any other value prints " < ".
		pstr(0) = "柱梁接合部の耐力 pMy = " & RC6Mod.float_to_int_to_str(resf(5)) & "kN･m"
		If (resi(0) = 1) Then
			pstr(1) = " > "
		Else
			pstr(1) = " < "
		End If
		' resi(1) = 0 compares against beam moments: the left beam only, the right beam only, or
		' otherwise both as a sum. For 120 and 80 the sum form shows both terms joined by " + ",
		' then " = " and 200. Any other value compares against column moments: the lower one alone
		' when there is no upper column, otherwise lower + upper.
		If (resi(1) = 0) Then
			If (opt(0) = 1 And opt(1) = 0) Then
				pstr(2) = RC6Mod.float_to_int_to_str(resf(0))
			Else
				If (opt(0) = 0 And opt(1) = 1) Then
					pstr(2) = RC6Mod.float_to_int_to_str(resf(1))
				Else
					pstr(2) = RC6Mod.float_to_int_to_str(resf(0)) & " + " & RC6Mod.float_to_int_to_str(resf(1))
					pstr(2) = pstr(2) & " = " & RC6Mod.float_to_int_to_str(resf(0) + resf(1))
				End If
			End If
		Else
			If (opt(3) = 0) Then
				pstr(2) = RC6Mod.float_to_int_to_str(resf(2))
			Else
				pstr(2) = RC6Mod.float_to_int_to_str(resf(2)) & " + " & RC6Mod.float_to_int_to_str(resf(3))
				pstr(2) = pstr(2) & " = " & RC6Mod.float_to_int_to_str(resf(2) + resf(3))
			End If
		End If
		Call RC6Mod.pr_print1(g, font1, 5, 2, pstr(0) & pstr(1) & pstr(2))
		' Releases the font created for this block.
		font1.Dispose()
		
	End Sub
	'------------------------------------------------
	'//  subroutine 1 Input
	'------------------------------------------------
	Private Function panel_s_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef DATI() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer) As Integer
		Dim i As Integer
		Dim ans As Integer
		Dim a As Short
		
		'// FILWRK = (wname)->ext
		FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, - 1)
		
		' Positions the file at this record with the same offset rule as datsize. It must run
		' before the FileGet calls, which continue reading from that position.
		Call RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
		
		' Record order after the title: 10 Singles (datf1), 20 Singles (datf2), 10 Singles (resf),
		' then 22 Int16 values for DATI, opt and resi. Changing this order misreads every later
		' field.
		For i = 0 To 10 - 1
			FileGet(1, datf1(i))
		Next i
		
		For i = 0 To 20 - 1
			FileGet(1, datf2(i))
		Next i
		
		For i = 0 To 10 - 1
			FileGet(1, resf(i))
		Next i
		
		For i = 0 To 10 - 1
			' Values are read as 16-bit Short and widened into the Integer arrays.
			FileGet(1, a)
			DATI(i) = a
		Next i
		
		For i = 0 To 6 - 1
			FileGet(1, a)
			opt(i) = a
		Next i
		
		For i = 0 To 6 - 1
			FileGet(1, a)
			resi(i) = a
		Next i
		
		' File number 1 is opened and closed on every record read, so it must not be in use
		' elsewhere during printing.
		FileClose(1)
		
		' Success is reported for every record read.
		ans = 1
		panel_s_ref = ans
	End Function
	
	'------------------------------------------------
	'// PDF print
	'------------------------------------------------
	Public Sub panel_s_pdf()
		
		' A run starts on page 1 with record 1.
		RC6Mod.pr_page_count = 1
		RC6Mod.pr_data_count = 1
		Do 
			' Called with no Graphics object. The return value is the next record to print, or 0
			' when finished.
			RC6Mod.pr_data_count = panel_s_180((Nothing))
			' Resetting pr_page_count to 0 marks the run as ended.
			If (RC6Mod.pr_data_count = 0) Then
				RC6Mod.pr_page_count = 0
				Exit Do
			Else
				' pr_global_page counts pages across all report sections, while pr_page_count
				' counts within this one.
				RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
                RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
				RC6Mod._c1pdf.NewPage()
			End If
		Loop 
	End Sub
End Class

''' <summary>
''' Same paging scheme as PPanel_sGen, but each record is a steel-panel joint with rebar, concrete
''' and steel data. It has a larger record layout and a per-record bar-list pre-scan.
''' </summary>
Public Class PPanelSR
	
	'Constants
	
	'SRC MODULE
	
	Const Dn1max As Integer = 23 '  // maximum Dn1 dimension
	Const Dn1maxOld As Integer = 13
	Const Sn1max As Integer = 5 '  // maximum Sn1 dimension
	Const Sn2max As Integer = 5 '  // maximum Sn2.dimension
	''' <summary>
	''' opt gets 12 slots (0–11), and kei_mat gets Optmax slots (0–10).
	''' </summary>
	Const Optmax As Integer = 11 '  // maximum option dimension
	Const Rnmax As Integer = 9 '  // maximum Resf dimension
	Const MAX_RESF As Integer = 3
	
	
	Const DATA_BYTE_OLD As Integer = 291
	''' <summary>
	''' Record length stored in datsize: record 2 starts at byte 322 and record 3 at byte 643.
	''' </summary>
	Const DATA_BYTE As Integer = 321
	
	Const UNT1 As Single = 0.001
	Const UNT2 As Single = 0.00001
	
	'------------------------------------------------
	'// EXTERNAL FUNCTION
	'------------------------------------------------
	Public Sub ext_def()
		' ----------
		''// main
		RC6Mod.bar_m_c(0) = "SD295"
		' bar_m_c holds material names, selected in panel_181 through kei_mat(opt(4)).
		RC6Mod.bar_m_c(1) = "SD345"
		RC6Mod.bar_m_c(2) = "SD390"
		
		' bar_d_c names and bar_at areas share one index; opt(4) selects the hoop diameter name
		' printed in panel_181.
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
		
		RC6Mod.bar_at(0) = 0.71
		RC6Mod.bar_at(1) = 1.27
		RC6Mod.bar_at(2) = 1.99
		RC6Mod.bar_at(3) = 2.87
		RC6Mod.bar_at(4) = 3.87
		RC6Mod.bar_at(5) = 5.07
		RC6Mod.bar_at(6) = 6.42
		RC6Mod.bar_at(7) = 7.94
		RC6Mod.bar_at(8) = 9.57
		RC6Mod.bar_at(9) = 11.4
		RC6Mod.bar_at(10) = 13.4
		
		RC6Mod.stl_def()
		RC6Mod.set_hp_shape(1)
		
		RC6Mod.con_use = 21
		RC6Mod.con_g = 24
		RC6Mod.con_mat = 0
		
		' ----------
		RC6Mod.counter = 0 ' != counter of data
		RC6Mod.current = 0 ' != current data
		RC6Mod.mode = 0 ' != 0/1  new/old
		RC6Mod.t_count = 0
		RC6Mod.datsize = DATA_BYTE
		RC6Mod.datsize_old = DATA_BYTE_OLD
		RC6Mod.cur_name = "" ' != data name
		RC6Mod.cur_path = "" ' != folder path for the current data
		
		
		RC6Mod.pr_xw = 76
		RC6Mod.pr_yw = 12
	End Sub
	
	'------------------------------------------------
	'//パネルゾーン計算要項 P.304-P.306 頭付きスタッドの場合 Detail‐２５ 20.02.18
	'------------------------------------------------
	Function panel_180(ByVal g As System.Drawing.Graphics) As Integer
		
		Dim datf1(Dn1max) As Single
		Dim datf2(1, 7) As Single
		Dim i As Integer
		Dim DATI1(5) As Integer
		Dim DATI2(5) As Integer
		Dim opt(Optmax) As Integer
		Dim resf(Rnmax) As Single
		Dim title As String
		Dim p_ans As Integer 'function result
		Dim st_p As Integer
		
		Dim if_on As Integer
		Dim kei_mat(Optmax - 1) As Integer
		
		Dim page_num As Integer
		
		'----------
		page_num = RC6Mod.pr_page_count
		p_ans = RC6Mod.pr_data_count
		
		RC6Mod.cur_x = RC6Mod.origin_x
		RC6Mod.cur_y = RC6Mod.origin_y
		
		Call RC6Mod.pr_page(g, page_num)
		
		Dim line_n As Integer
		line_n = 0
		
		Dim print_n As Integer
		print_n = 0
		
		'---- bar list  rev.20.05.11
		If (RC6Mod.pr_detail3 > 0) Then
			' When pr_detail3 is set, every record is read (ignoring onoff) to build the bar list
			' from each hoop index and material map. This runs on each page call, before printing.
			Call RC6Mod.init_bar_list()
			
			For i = 1 To RC6Mod.counter
				
				' Reuses the print arrays, which the printing loop below refills.
				If (panel_ref(datf1, datf2, DATI1, DATI2, resf, opt, title, kei_mat, i) > 0) Then
					Call RC6Mod.set_bar_list(0, opt(4), kei_mat)
				End If
				
			Next i
		End If
		'----
		If (page_num = 1) Then
			Call RC6Mod.pr_caption_print(g)
			' Page 1 caption and three detail sections; the page break rules match panel_s_180.
			Call RC6Mod.write_detail(g, 1, "P05")
			Call RC6Mod.write_detail(g, 2, "P05")
			Call RC6Mod.write_detail(g, 3, "P05")
			If (RC6Mod.pr_query_page()) Then
				If (RC6Mod.pr_xn = 1 Or line_n = 1) Then
					Return (1)
				Else
					line_n = 1
				End If
			End If
		End If
		
		If (RC6Mod.pr_some_data = 0) Then
			
			st_p = RC6Mod.counter
		Else
			st_p = 0
			For i = 1 To RC6Mod.counter
				If (RC6Mod.onoff(i) = 1) Then
					st_p = i
				End If
			Next i
		End If
		
		' Same selection, column and page break logic as panel_s_180.
		For i = p_ans To st_p
			
			if_on = 1
			If (RC6Mod.pr_some_data = 1) Then
				if_on = RC6Mod.onoff(i)
			End If
			
			If (if_on <> 0) Then
				
				'// subroutine 1 proc ＿＿＿＿
				If (panel_ref(datf1, datf2, DATI1, DATI2, resf, opt, title, kei_mat, i) > 0) Then
					
					'----------------------
					If (page_num = 1 And RC6Mod.pr_query_page()) Then
						print_n = 0
						If (RC6Mod.pr_xn = 1 Or line_n = 1) Then
							Return (i)
						Else
							line_n = 1
						End If
					End If
					'--------------------------
					
					Call panel_181(g, datf1, datf2, DATI1, DATI2, resf, opt, title, kei_mat)
					
					'----------------------
					print_n = print_n + 1
					If (i < RC6Mod.counter And print_n = RC6Mod.pr_yn) Then
						print_n = 0
						If (RC6Mod.pr_xn = 1 Or line_n = 1) Then
							Return (i + 1)
						Else
							line_n = 1
						End If
					End If
					
					Call RC6Mod.pr_set_info(line_n, print_n)
					'------------------------------
					
				Else
					Return (0)
				End If
			End If
		Next i
		
		Return (0)
	End Function
	
	'------------------------------------------------
	'//パネルゾーン計算要項 P.304-P.306 頭付きスタッドの場合 Detail‐２５ 20.02.18
	'------------------------------------------------
	Private Sub panel_181(ByVal g As System.Drawing.Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal DATI1() As Integer, ByVal DATI2() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal title As String, ByVal kei_mat() As Integer)
		Dim wstr1(3) As String
		Dim font1 As New System.Drawing.Font(RC6Mod.pr_font_name, RC6Mod.pr_font_size1)
		Dim work As Single
		
		Dim str As String
		Dim i, dpt, j As Integer
		
		' ----------
		
		Dim wf(7) As Single
		Dim wa(6) As Single
		'//
		RC6Mod.pr_scale_x = 1.0
		RC6Mod.pr_scale_y = 1.0
		
		Call RC6Mod.pr_title_print(g, title, 0)
		
		Call RC6Mod.pr_box(g, 0.0, RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, (RC6Mod.pr_yw - 1) * RC6Mod.line_h, 1)
		'//
		work = 0
		'//
		wstr1(0) = "接合部の形式: "
		
		' opt(1) and opt(2) are the left and right beams and opt(0) the third member. All three
		' give ┼. With two present, a missing left beam gives ├, a missing right beam gives ┤,
		' otherwise ┬. With one or none, ┐ if the left beam exists, else ┌.
		If (opt(0) + opt(1) + opt(2) = 3) Then
			wstr1(1) = "┼"
		Else
			If (opt(0) + opt(1) + opt(2) = 2) Then
				If (opt(1) = 0) Then
					wstr1(1) = "├"
				Else
					If (opt(2) = 0) Then
						wstr1(1) = "┤"
					Else
						wstr1(1) = "┬"
					End If
				End If
			Else
				If (opt(1) = 1) Then
					wstr1(1) = "┐"
				Else
					wstr1(1) = "┌"
				End If
			End If
		End If
		
		
		' pp raises work before each print, so rows go down 1, 2, 3 … one line per call.
		Call RC6Mod.pr_print1(g, font1, pp(work), 2, wstr1(0) & wstr1(1))
		'// datf2 = zsJ1  l   m   c Jt0
		For i = 0 To 2 - 1
			
			' Section type codes below 4 are used as-is; all others print with code 15.
			If (DATI2(i) < 4) Then
				dpt = DATI2(i)
			Else
				dpt = 15
			End If
			'//
			If (DATI2(i) <> 3) Then
				RC6Mod.stl_shp(DATI2(2 + i), wf, wa)
				For j = 0 To 3
					datf2(i, 4 + j) = wf(j)
				Next j
			End If
			'//
			
			For j = 0 To 7
				wf(j) = datf2(i, j)
			Next j
			
			RC6Mod.prn_stl(dpt, wf, -1, str)
			' Row 0 (column) and row 1 (beam) steel descriptions land in wstr1(0) and wstr1(1),
			' which the next lines append to the concrete sizes.
			wstr1(i) = Trim(str)
		Next i
		'//
		wstr1(2) = RC6Mod.float_to_str(datf1(0), 0) & " x " & RC6Mod.float_to_str(datf1(1), 0)
		wstr1(2) = wstr1(2) & " (dt = " & RC6Mod.float_to_str(datf1(2), 0) & ")  " & wstr1(0)
		'//
		
		wstr1(2) = wstr1(2) & ", パネル板厚: " & RC6Mod.float_to_str(resf(9), 0)
		'//
		If (opt(6) = 0) Then
			' opt(6) = 0 adds the beam's concrete size datf1(3–5); otherwise only the steel text
			' is shown.
			wstr1(3) = RC6Mod.float_to_str(datf1(3), 0) & " x " & RC6Mod.float_to_str(datf1(4), 0)
			wstr1(3) = wstr1(3) & " (dt = " & RC6Mod.float_to_str(datf1(5), 0) & ")  " & wstr1(1)
		Else
			wstr1(3) = wstr1(1)
		End If
		
		Call RC6Mod.pr_print1(g, font1, pp(work), 2, "柱断面: " & wstr1(2))
		Call RC6Mod.pr_print1(g, font1, pp(work), 2, "梁断面: " & wstr1(3))
		'//
		wstr1(0) = "接合部内のHOOP筋: " & RC6Mod.bar_d_c(opt(4)) & "@" & Format(DATI1(0), "####")
		wstr1(1) = ", 柱の長さ: h = " & Format(resf(4), "##0.00") & ", h' = " & Format(resf(5), "##0.00") & "m"
		
		Call RC6Mod.pr_print1(g, font1, pp(work), 2, wstr1(0) & wstr1(1))
		'//
		If (opt(5) = 0) Then
			wstr1(0) = "Fc"
		Else
			wstr1(0) = "Lc"
		End If
		
		
		' opt(5) chooses the Fc or Lc label printed before the strength datf1(14).
		wstr1(0) = "コンクリート: " & wstr1(0) & Format(datf1(14), "#####")
		wstr1(1) = "HOOP筋: " & RC6Mod.bar_m_c(kei_mat(opt(4)))
		wstr1(2) = "鉄骨: " & RC6Mod.stl_c(opt(3))
		Call RC6Mod.pr_print2(g, font1, pp(work), 2, "使用材料", 12, wstr1(0) & ", " & wstr1(1) & ", " & wstr1(2))
		
		'//
		If (opt(1) = 1) Then
			' Left beam uses datf1(6) and datf1(8), the right beam datf1(7) and datf1(9). Mm
			' (datf1(15) or datf1(16)) appears only when opt(7) = 1.
			wstr1(0) = "ML =" & panel_182(datf1(6)) & ", ME =" & panel_182(datf1(8))
			If (opt(7) = 1) Then
				wstr1(0) = wstr1(0) & ", Mm =" & panel_182(datf1(15))
			End If
			wstr1(0) = wstr1(0) & "kN･m"
		Else
			wstr1(0) = "なし"
		End If
		
		If (opt(2) = 1) Then
			wstr1(1) = "ML =" & panel_182(datf1(7)) & ", ME =" & panel_182(datf1(9))
			If (opt(7) = 1) Then
				wstr1(1) = wstr1(1) & ", Mm =" & panel_182(datf1(16))
			End If
			wstr1(1) = wstr1(1) & "kN･m"
		Else
			wstr1(1) = "なし"
		End If
		
		Call RC6Mod.pr_print2(g, font1, pp(work), 2, "梁の応力", 12, "左側： " & wstr1(0))
		Call RC6Mod.pr_print1(g, font1, pp(work), 12, "右側： " & wstr1(1))
		'/////////
		For i = 0 To 2 - 1
			Call RC6Mod.num_out_31(resf(i), wstr1(i))
			If (wstr1(i) = "") Then
				wstr1(i) = "  0.0"
			End If
			If (resf(i) < resf(9)) Then
				wstr1(i) = wstr1(i) & " < "
			Else
				wstr1(i) = wstr1(i) & " > "
			End If
			Call RC6Mod.num_out_31(resf(9), str)
			wstr1(i) = wstr1(i) & str & "mm"
		Next i
		
		Call RC6Mod.pr_print1(g, font1, pp(work), 2, "長期応力から決まるパネルの必要板厚：" & wstr1(0))
		Call RC6Mod.pr_print1(g, font1, pp(work), 2, "短期応力から決まるパネルの必要板厚：" & wstr1(1))
		
		'----
		'//
		If (opt(7) = 1) Then
			' Ultimate check shown only when opt(7) = 1: resf(7) compared with resf(8).
			wstr1(0) = "曲げに換算した接合部の終局耐力 Mu = " & Format(resf(7), "#######0")
			If (resf(7) > resf(8)) Then
				wstr1(1) = " > "
			Else
				wstr1(1) = " < "
			End If
			wstr1(1) = wstr1(1) & Format(resf(8), "#######0") & "kN･m"
			Call RC6Mod.pr_print1(g, font1, pp(work), 2, wstr1(0) & wstr1(1))
		End If
		
		
		Call RC6Mod.pr_line(g, 0, 8 * RC6Mod.line_h, RC6Mod.pr_xw * RC6Mod.chrx, 8 * RC6Mod.line_h, 0, 1)
		font1.Dispose()
		
	End Sub
	
	'------------------------------------------------
	Private Function panel_182(ByVal s As Single) As String
		
		Dim str As String
		
		Dim ret_string As String
		
		
		RC6Mod.num_out_60(s, str)
		' A blank result becomes "     0", keeping the column width.
		If (str = "") Then
			str = "     0"
		End If
		ret_string = str
		Return (ret_string)
	End Function
    '------------------------------------------------
    ' \param[inout] ただのポインタ扱い
    ' \return ans1
    '------------------------------------------------
    Private Function pp(ByRef k As Single) As Single
        ' Raises the caller's variable, since k is ByRef: work 0 gives 1 on the first call and 2
        ' on the next.
        k = k + 1.0
        Dim ans1 As Single
        ans1 = k
        Return (ans1)
    End Function
    '------------------------------------------------
    '//subroutine 1 Input
    '------------------------------------------------
    Private Function panel_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef DATI1() As Integer, ByRef DATI2() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i, j As Integer
        Dim ans As Integer
        Dim a As Short
        '// FILWRK = (wname)->ext
        FileOpen(1, RC6Mod.FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, - 1)

		' Record n starts at (n - 1) * datsize + 1.
		Call RC6Mod.title_fil(title, 1, (n - 1) * RC6Mod.datsize + 1)
		'//
		For i = Dn1max To 14 Step - 1
			FileGet(1, datf1(i))
		Next i
		
		For i = 0 To Dn1maxOld Step 1
			FileGet(1, datf1(i))
		Next i
		'//
		For i = 0 To 1 Step 1
			' datf2 is read row by row: all 8 values for row 0, then row 1.
			For j = 0 To 7
				FileGet(1, datf2(i, j))
			Next j
		Next i
		'//
		For i = 0 To 10 - 1
			FileGet(1, resf(i))
		Next i
		'//
		For i = 0 To 6 - 1
			FileGet(1, a)
			DATI1(i) = a
		Next i
		
		For i = 0 To 5
			FileGet(1, a)
			DATI2(i) = a
		Next i
		
		' Twelve option shorts, indices 0 through Optmax, then 11 kei_mat entries.
		For i = 0 To Optmax
			FileGet(1, a)
			opt(i) = a
		Next i
		
		For i = 0 To 11 - 1
			FileGet(1, a)
			kei_mat(i) = a
		Next i
		
		FileClose(1)
		ans = 1
		panel_ref = ans
	End Function
	
	'------------------------------------------------
	'// PDF print
	'------------------------------------------------
	Public Sub panel_pdf()
		
		' Same page loop as panel_s_pdf, driving panel_180.
		RC6Mod.pr_page_count = 1
		RC6Mod.pr_data_count = 1
		Do 
			RC6Mod.pr_data_count = panel_180((Nothing))
			If (RC6Mod.pr_data_count = 0) Then
				RC6Mod.pr_page_count = 0
				Exit Do
			Else
				RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
                RC6Mod.pr_global_page = RC6Mod.pr_global_page + 1
				RC6Mod._c1pdf.NewPage()
			End If
		Loop 
	End Sub
End Class
