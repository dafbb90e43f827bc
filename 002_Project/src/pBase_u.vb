''' <summary>
''' Prints base-plate and anchor-bolt records from the binary work file FilWrk as paged output, one
''' block of text rows per record. base_u_pdf drives the paging loop and calls base_u_180 once per
''' page. base_u_180 chooses which records fall on that page, reads each one through base_u_ref and
''' draws it with base_u_181. The page number and the next record index pass between calls through
''' pr_page_count and pr_data_count, and a return of 0 ends the loop. ext_def resets the shared
''' counters and the record size before any printing.
''' </summary>
Public Class PBase_u
	Private Const EPS As Single = 0.001
	Private Const EPP As Single = 0.0001
	Private Const Dn1 As Integer = 19            '設計データ、密度
	Private Const Sn1 As Integer = 11            '設計結果、整数型
	Private Const Sn2 As Integer = 5             'データ定義、入力、整数型
	Private Const Rn As Integer = 20             '設計結果、実数型
	Private Const Dn1Old As Integer = 14         '設計データ、密度(Old)
	Private Const MAX_RESF As Integer = 8
	Private Const DATA_BYTE_OLD As Integer = 253 '旧データのバイト数-1(データ　長さ(Old)+2)
	Private Const DATA_BYTE As Integer = 283     'データのバイト数-1(データ　長さ+2)
	Private Const MAX_SHAPE As Integer = 6       '形鋼の種類
	Private DATA_TO_SNUM As Integer() = {0, 1, 2, 3, 13, 14, 15}
	Private Const BE_IND As Integer = 5
	Private Const FB_IND As Integer = 6
	Private Const BH_IND As Integer = 13
	Private Const MAX_BAR As Integer = 10        '梁主筋
	''' <summary>
	''' Bar diameters indexed by dati1(7), with 11 entries at indices 0 to 10. It is filled at the
	''' start of base_u_180, so base_u_181 relies on that having run first.
	''' </summary>
	Private bar_n(Sn1 - 1) As Integer
	''' <summary>
	''' Rebar grade names indexed by dati1(8).
	''' </summary>
	Private bar_mat(2) As String

	Public Sub ext_def()
		counter = 0
		current = 0
		mode = 0
		t_count = 0
		' Record length that base_u_ref uses to seek record n at byte (n-1)*datsize+1.
		datsize = DATA_BYTE
		datsize_old = DATA_BYTE_OLD
		cur_name = ""
		cur_path = ""
		pr_xw = 77
		pr_yw = 13
		Call stl_def()
		Call stl_def_add()
		Call set_hp_shape(1)
	End Sub

	''' <summary>
	''' Draws one page and returns the 1-based record index the next page starts from, or 0 when
	''' nothing remains. On the first page, a return of 1 means the caption and details alone filled
	''' the page.
	''' </summary>
	Public Function base_u_180(ByVal g As Graphics) As Integer
		Dim i, n As Integer
		Dim dati2(Sn2), dati1(Sn1), j2 As Integer
		Dim datf1(Dn1), datf2(7), resf(Rn) As Single, flg As Integer
		Dim title As String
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
		j2 = pr_page_count
		n = pr_data_count
		cur_x = origin_x
		cur_y = origin_y

		Call pr_page(g, j2)  '用紙定義
		Dim n1 As Integer = 0
		Dim n2 As Integer = 0
		If j2 = 1 Then
			Call pr_caption_print(g)
			Call write_detail(g, 1, "S15")
			write_detail(g, 2, "S15")
			If pr_query_page() = True Then
				' n1 = 1 records that the page has moved past its first block. When pr_xn is 1 or
				' that has already happened, a full block ends the page.
				If pr_xn = 1 Or n1 = 1 Then Return 1
				n1 = 1
			End If
		End If
		Dim k As Integer
		' k is the last record to print. It is counter, or with pr_some_data = 1 the highest
		' selected i; for example onoff = 1,0,1,0 gives k = 3. With nothing selected k stays 0 and
		' the loop never runs.
		If pr_some_data = 0 Then
			k = counter
		Else
			k = 0
			For i = 1 To counter
				If onoff(i) = 1 Then
					k = i
				End If
			Next i
		End If
		For i = n To k
			flg = 1
			If pr_some_data = 1 Then
				flg = onoff(i)
			End If
			If (flg) Then
				'データの取り出し
				If base_u_ref(datf1, datf2, dati1, dati2, resf, title, i) > 0 Then
					If j2 = 1 And pr_query_page() = True Then
						n2 = 0
						If pr_xn = 1 Or n1 = 1 Then Return i
						n1 = 1
					End If
					Call base_u_181(g, datf1, datf2, dati1, dati2, resf, title)
					n2 = n2 + 1
					' n2 counts records in the current block, and the i < counter test avoids
					' returning a start index past the last record.
					If i < counter And n2 = pr_yn Then  'end of page
						n2 = 0
						' Resumes the next page at the following record.
						If pr_xn = 1 Or n1 = 1 Then Return i + 1
						n1 = 1
					End If
					Call pr_set_info(n1, n2)
				Else
					Return 0
				End If
			End If
		Next i

		Return 0
	End Function
	Private Sub base_u_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2() As Single, _
				 ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf() As Single, ByVal title As String)
		Dim ipp, j As Integer
		Dim f(4), wf, fst(6) As Single, txt2(3) As String
		Dim fp As Font
		fp = New Font(pr_font_name, pr_font_size1)
		pr_scale_x = 1
		pr_scale_y = 1
		Call pr_title_print(g, title, 0)
		Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
		wf = 0

		' Shape codes 4 and 5 with grade 0 or 2 get tube grade names; every other combination
		' takes its name from stl_c.
		If dati2(0) = 4 And (dati1(6) = 0 Or dati1(6) = 2) Then
			If dati1(6) = 0 Then
				txt2(0) = "STKR400"
			Else
				txt2(0) = "STKR490"
			End If
		ElseIf dati2(0) = 5 And (dati1(6) = 0 Or dati1(6) = 2) Then
			If dati1(6) = 0 Then
				txt2(0) = "STK400"
			Else
				txt2(0) = "STK490"
			End If
		Else
			txt2(0) = stl_c(dati1(6))
		End If
		' Maps the shape code to the section number prn_stl expects: codes 0 to 3 stay the same,
		' and 4 to 6 become 13 to 15.
		Select Case dati2(0)
			Case 0, 1, 2, 3
				ipp = dati2(0)
			Case 4
				ipp = 13
			Case 5
				ipp = 14
			Case 6
				ipp = 15
		End Select
		' For codes 0 to 2, stl_shp looks up the dimensions for size index dati2(3) and overwrites
		' datf2(4..7) before prn_stl writes the section text into txt2(1).
		If dati2(0) < 3 Then
			Call stl_shp(dati2(3), f, fst)
			For j = 0 To 3
				datf2(4 + j) = f(j)
			Next
		End If
		Call prn_stl(ipp, datf2, -1, txt2(1))
		' pp advances wf and returns it, so each call prints on the next row.
		Call pr_print1(g, fp, pp(wf), 2, "鉄骨断面 " & txt2(1) & " (" & txt2(0) & ")")
		txt2(0) = Format(datf1(7), "####0") & " x " & Format(datf1(8), "####0")
		txt2(1) = Format(datf1(9), "####0")
		Call pr_print1(g, fp, pp(wf), 2, "ベースプレートの形状 " & txt2(0) & "mm, " & _
					 "アンカーボルトの間隔 " & txt2(1) & "mm")
		txt2(0) = Format(dati1(1), "####") & "-" & Format(dati1(2), "####") & "φ"
		txt2(1) = Format(dati1(3), "####")
		Call pr_print1(g, fp, pp(wf), 2, "アンカーボルト " & txt2(0) & " (F値 " & txt2(1) & ")")
		txt2(0) = Format(datf1(0), "####0") & " x " & Format(datf1(1), "####0")
		txt2(0) += "mm (Fc" & Format(datf1(15), "####") & ")"
		' Hoop bars are printed only when dati1(5) is 1, the side-column case.
		If dati1(5) = 1 Then
			txt2(1) = ", HOOP D" + Format(bar_n(dati1(7)), "##") + "@" + Format(dati1(4), "###0")
			txt2(1) = txt2(1) + " (" + bar_mat(dati1(8)) + ")"
		Else
			txt2(1) = ""
		End If
		Call pr_print1(g, fp, pp(wf), 2, "コンクリート柱 " & txt2(0) & txt2(1))
		If dati1(5) = 0 Then
			txt2(0) = "中柱"
		Else
			txt2(0) = "側柱"
		End If
		txt2(1) = Format(datf1(6), "###0.00")
		Call pr_print1(g, fp, pp(wf), 2, "柱の種別: " & txt2(0) & ",  柱の内のり高さ: " & txt2(1) & "m")
		' The printed axial force N is the sum of datf1(2) and datf1(3).
		txt2(0) = float_to_str(datf1(2) + datf1(3), 0)		'N
		txt2(1) = float_to_str(datf1(4), 0)		'M
		txt2(2) = float_to_str(datf1(5), 0)		'Q
		Call pr_print1(g, fp, pp(wf), 2, "柱脚位置の設計応力 N = " & txt2(0) & _
						", M = " & txt2(1) & ", Q = " & txt2(2))
		' Skips one row between the input block and the results.
		wf = wf + 1
		' Result lengths are multiplied by 10 and shown in mm, for example resf(13) = 45.3 prints
		' 453mm.
		txt2(0) = Format(10.0 * resf(BH_IND), "######0") + "mm"
		txt2(1) = Format(resf(1), "#####0")
		txt2(2) = Format(10.0 * resf(5), "######0")
		txt2(3) = Format(resf(6), "#####0.0")
		txt2(1) = "sMo = " + txt2(1) + ", be = " + txt2(2) + "mm, fB = " + txt2(3) + "N/mm2"
		Call pr_print1(g, fp, pp(wf), 2, "必要埋込み長さ " & txt2(0) & " (" & txt2(1) & ")")
		txt2(0) = Format(datf1(MAX_BAR), "######0") + "mm"
		' Compares the embedment length datf1(10) with 10*resf(12). A tie prints "<".
		If datf1(MAX_BAR) > 10.0 * resf(12) Then
			txt2(0) = txt2(0) + " > "
		Else
			txt2(0) = txt2(0) + " < "
		End If
		txt2(1) = Format(10.0 * resf(12), "######0")
		Call pr_print1(g, fp, pp(wf), 2, "埋込み長さの判定 bh = " & txt2(0) & "sQd/(be･fB) = " + txt2(1))
		txt2(0) = Format(resf(7), "#####0")
		txt2(1) = Format(resf(9), "#####0")
		If resf(7) > resf(9) Then
			txt2(0) = txt2(0) + " > "
		Else
			txt2(0) = txt2(0) + " < "
		End If
		Call pr_print1(g, fp, pp(wf), 2, "ベースプレート下面の許容曲げ耐力 " & txt2(0) & "設計曲げ応力 " & txt2(1))
		txt2(0) = Format(resf(8), "#####0")
		' resf(Sn1) is resf(11), the design shear shown beside the allowable shear resf(8).
		txt2(1) = Format(resf(Sn1), "#####0")
		If resf(8) > resf(Sn1) Then
			txt2(0) = txt2(0) + " > "
		Else
			txt2(0) = txt2(0) + " < "
		End If
		Call pr_print1(g, fp, pp(wf), 2, "ベースプレート下面の許容せん断耐力 " & txt2(0) & "設計せん断力 " & txt2(1))
		fp.Dispose()
	End Sub
	Private Function pp(ByRef k As Single) As Single
		k = k + 1
		Return k
	End Function
	''' <summary>
	''' Reads record n into the ByRef arrays, with fields read strictly in file order.
	''' </summary>
	Private Function base_u_ref(ByRef datf1() As Single, ByRef datf2() As Single, _
				 ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf() As Single, _
				  ByRef title As String, ByVal n As Integer) As Integer
		Dim k As Integer
		Dim dati_b As Short
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		' Positions the file at the record's start, for example n = 3 gives byte 2*283+1 = 567,
		' then reads the title.
		Call title_fil(title, 1, (n - 1) * datsize + 1)
		' datf1(19) down to datf1(15) come first in the record, followed by datf1(0) to datf1(14).
		For k = Dn1 To 15 Step -1
			FileGet(1, datf1(k))
		Next
		For k = 0 To Dn1Old
			FileGet(1, datf1(k))
		Next

		For k = 0 To 7
			FileGet(1, datf2(k))
		Next
		For k = 0 To Rn
			FileGet(1, resf(k))
		Next
		For k = 0 To Sn1
			' Integers are stored as 16-bit Short values and widened on read.
			FileGet(1, dati_b)
			dati1(k) = dati_b
		Next
		For k = 0 To Sn2
			FileGet(1, dati_b)
			dati2(k) = dati_b
		Next
		FileClose(1)
		' Always returns 1.
		Return 1
	End Function

	Public Sub base_u_pdf()
		' Starts at page 1 and record 1, then calls base_u_180 per page until it returns 0, adding
		' a new _c1pdf page after each one.
		pr_page_count = 1
		pr_data_count = 1
		While (True) 'ページが生成される間ループ
			pr_data_count = base_u_180(Nothing)
			If pr_data_count = 0 Then
				pr_page_count = 0
				Exit While
			End If
			pr_page_count = pr_page_count + 1
			pr_global_page = pr_global_page + 1
			_c1pdf.NewPage()
		End While
	End Sub
End Class
