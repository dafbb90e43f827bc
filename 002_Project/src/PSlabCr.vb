'*********************************************************************
'								スラブラッチェックリスト印刷
'*********************************************************************
Imports System.Drawing.Printing

Public Class PSlabCr
	'スラブラッチェックの印刷 H12
	'平成１１年度基準、旧基準はよって異なる
	Private Const Dn As Integer = 14
	Private Const Sn As Integer = 9
	Private Const Rn As Integer = 19
	Private Const MAX_RESF As Integer = 8
	Private Const DATA_BYTE As Integer = 291
	''' <summary>
	''' Fills the shared lookup tables and print settings, so it must run before slab_180 or
	''' slab_181 index kei or use pr_xw and pr_yw.
	''' </summary>
	Public Sub ext_def()
		bar_m_c(0) = "SD295"
		bar_m_c(1) = "SD345"
		bar_m_c(2) = "SD390"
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

		' Each bar_at entry is in the same index order as the bar sizes in bar_d_c, D10 to D41.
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

		' The kei strings are padded to six characters; slab_181 trims them and indexes kei by
		' dati(0) and dati(1), so those stored codes must be 0 to 8.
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
		counter = 0      'RC6Mod.bas
		current = 0

		'出力データモード[現在条件] 
		mode = 0
		t_count = 0
		' slab_ref uses datsize as the record stride, so it has to match the fixed record length
		' in FilWrk.
		datsize = DATA_BYTE    'データファイルサイズ
		cur_name = ""      '現在のファイル名、名前
		cur_path = ""      '        フルパス

		' slab_181 draws its frame pr_xw characters wide and pr_yw - 1 lines high, here 82 by 12,
		' which covers body rows 1 to 11.
		pr_xw = 82
		pr_yw = 13

	End Sub
	''' <summary>
	''' 印字メイン H12
	''' </summary>
	Public Function slab_180(ByVal g As Graphics) As Integer
		' Returns the record number to resume from on the next page, or 0 once every record to
		' print has been printed.
		Dim ii, k, js, pn As Integer
		Dim datf(Dn) As Single
		Dim dati(Sn) As Integer
		Dim ii2, pn2 As Integer
		Dim resf(Rn) As Double
		Dim title As String = Nothing
		Dim j2 As Integer
		Dim f_pout As Integer = 0
		Dim ld As Integer = 0
		pn2 = pr_page_count
		ii2 = pr_data_count
		cur_x = origin_x : cur_y = origin_y
		pr_page(g, pn2)
		If pn2 = 1 Then
			pr_caption_print(g)
			write_detail(g, 1, "P09")
			write_detail(g, 2, "P09")
			If pr_query_page() = True Then
				If pr_xn = 1 Or f_pout = 1 Then Return 1
				f_pout = 1
			End If
		End If
		' With pr_some_data = 1, only records whose onoff flag is 1 print, and the loop stops at
		' the last such record.
		If pr_some_data = 0 Then
			j2 = counter
		Else
			j2 = 0
			For k = 1 To counter
				If onoff(k) = 1 Then j2 = k
			Next
		End If
		For ii = ii2 To j2
			js = 1
			If pr_some_data = 1 Then js = onoff(ii)
			If js = 0 Then GoTo sk1
			pn = slab_ref(datf, dati, resf, title, ii)
			If pn > 0 Then
				If pn2 = 1 And pr_query_page() = True Then
					ld = 0
					If pr_xn = 1 Or f_pout = 1 Then Return ii
					f_pout = 1
				End If
				slab_181(g, datf, dati, resf, title)
				ld = ld + 1
				' For example, with pr_yn = 3, pr_xn = 1 and counter = 7, calls print records 1-3,
				' 4-6 and then 7, returning 4, 7 and 0. With pr_xn other than 1, the first full
				' block only sets f_pout, and the next full block ends the page.
				If ii < counter And ld = pr_yn Then
					ld = 0
					If pr_xn = 1 Or f_pout = 1 Then Return ii + 1
					f_pout = 1
				End If
				pr_set_info(f_pout, ld)
			Else
				Return 0
			End If
sk1:
		Next
		Return 0
	End Function

	Private Sub slab_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Double, ByVal title As String)
		' 印字メイン H12
		Dim s As String
		Dim fn As New Font(pr_font_name, CSng(pr_font_size1))
		pr_scale_x = 1 : pr_scale_y = 1
		pr_title_print(g, title, 0)
		pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
		' charts head
		Dim yt As Single = 12
		pr_print1(g, fn, 1, 2, "計算条件")
		s = "スラブ厚(mm) " & Format(datf(0), "####0")
		s = s & ", 主筋のかぶり厚(mm) " & Format(datf(1), "####0")
		s = s & ", 作用曲げ(kN･m/m) " & Format(datf(2), "#####0.00")
		pr_print1(g, fn, 1, yt, s)
		s = "引張側配筋 " & Trim(kei(dati(0))) & "@" & Format(datf(4), "####0")
		If dati(2) = 0 Then
			s = s & ", 圧縮側配筋 " & Trim(kei(dati(1))) & "@" & Format(datf(5), "####0")
		Else
			s = s & " ( 圧縮側配筋は考慮しない )"
		End If
		pr_print1(g, fn, 2, yt, s)
		s = "コンクリート Fc" & Format(datf(7), "####0")
		s = s & ", 乾燥収縮ひずみεsh = " & Format(datf(3), "####0.00") & " x1.0E-4"
		pr_print1(g, fn, 3, yt, s)
		s = "ひび割れ幅の算定は"
		If dati(3) = 0 Then s = s & "引張鉄筋位置" Else s = s & "コンクリート表面"
		s = s & "で行なう"
		pr_print1(g, fn, 4, yt, s)
		' Output Results of Calc
		pr_print1(g, fn, 5, 2, "計算結果")
		s = "平均ひび割れ間隔 lav(mm) = " & Format(resf(5), "####0.0")
		s = s & " ( pe = " & Format(resf(3), "####0.0000") & " )"
		pr_print1(g, fn, 5, yt, s)
		s = "鉄筋の応力σt(N/mm2) = " & Format(resf(4), "####0.0")
		' resf(6) is scaled by 10000 so that it matches the printed x1.0E-4 unit.
		s = s & ", 鉄筋の平均ひずみεtav = " & Format(10000 * resf(6), "####0.00") & " x1.0E-4"
		pr_print1(g, fn, 6, yt, s)
		s = "平均ひび割れ幅(mm) 鉄筋位置 " & Format(resf(8), "####0.00")
		If dati(3) = 1 Then s = s & " ・ コンクリート表面 " & Format(resf(9), "####0.00")
		pr_print1(g, fn, 7, yt, s)
		s = "最大ひび割れ幅(mm) " & Format(resf(10), "####0.00")
		pr_print1(g, fn, 8, yt, s)
		s = "目標ひび割れ幅 " & Format(datf(6), "####0.00") & "mm "
		' The target crack width counts as met only when resf(11) is above 1.
		If resf(11) > 1 Then
			s = s & "を満足している"
		Else
			s = s & "を満足していない"
		End If
		pr_print2(g, fn, 9, 2, "性能検証", yt, s)
		pr_print2(g, fn, 10, 2, "参考値", yt, "目標ひび割れ幅に達する時の鉄筋の応力(σt) と作用曲げ(M)")
		s = "σt(N/mm2) = " & Format(resf(12), "####0.0")
		s = s & ", M(kN･m/m) = " & Format(resf(13), "####0.00")
		pr_print1(g, fn, 11, yt, s)
		fn.Dispose()
	End Sub

	''' <summary>
	''' Increments the caller's variable and returns its new value.
	''' </summary>
	Private Function pp(ByRef k As Single) As Single
		k = k + 1
		Return k
	End Function

	Private Function slab_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Double, ByRef title As String, ByVal n As Integer) As Integer
		Dim ii As Integer

		' The file is opened and closed on every call with file number 1, so number 1 must not
		' already be open elsewhere.
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		' Record n starts at byte (n - 1) * datsize + 1 because binary FileGet positions are
		' 1-based, so record 3 starts at 2 * 291 + 1 = 583.
		title_fil(title, 1, (n - 1) * datsize + 1)
		For ii = 0 To Dn
			FileGet(1, datf(ii))
		Next
		' The integer fields are stored as 2-byte values; reading them straight into Integer would
		' take 4 bytes each and misalign every later field.
		Dim w_ii As Short
		For ii = 0 To Sn
			FileGet(1, w_ii)
			dati(ii) = w_ii
		Next
		For ii = 0 To Rn
			FileGet(1, resf(ii))
		Next
		FileClose(1)
		Return 1
	End Function
	Public Sub slab_pdf()
		pr_page_count = 1
		pr_data_count = 1
		' Each pass renders one page. A nonzero return is the next record to print, so the page
		' counters advance and a new PDF page is added before looping.
		Do
			pr_data_count = slab_180(Nothing)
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
