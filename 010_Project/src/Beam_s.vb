' Checks steel built-up beam records, computes their allowable stresses and check ratios, and
' keeps each record at a fixed-size slot in a binary work file for printing, PDF output and XML
' exchange. col_s_150 validates the input, derives section properties and gets the moment and
' shear, either as entered or summed from up to three load cases. It then calls col_s_cal, or
' hands other shapes to the frmCol_s2 dialog through the svf and svi arrays in col_s_160.
' col_s_170 writes a record at byte (n-1)*datsize+1 and col_s_ref reads it back in the same field
' order; printing, export and import are built on that pair. Globals such as counter, datsize,
' FilWrk and the stl_mat/blt_* options are shared between these routines.
Option Strict Off
Option Explicit On 
Imports C1.C1Pdf

Module Beam_s

	' 鉄骨集合梁用

	Private Const EPS As Single = 0.001
	Private Const EPP As Single = 0.0001
	''' <summary>
	''' Upper index of the steel material tables stl_f, stl_40 and stl_c, which are indexed by
	''' opt(0).
	''' </summary>
	Public Const Dn As Integer = 8
	''' <summary>
	''' Last index of the result array resf; resf(Rn) holds the span-to-deflection ratio.
	''' </summary>
	Public Const Rn As Integer = 16
	Public Const MAX_RESF As Integer = 12
	Public Const MAX_PIC As Integer = 2
	Public Const PIC_TOP As Integer = 20
	Public Const PIC_LEFT As Integer = 10
	Public Const MAX_SHAPE As Integer = 14
	Private Const DATA_BYTE_OLD As Integer = 257
	''' <summary>
	''' Record size in bytes used as datsize. The numeric fields written by col_s_170 take 236 bytes
	''' (49 singles and 20 shorts), so 51 bytes precede them in each slot.
	''' </summary>
	Private Const DATA_BYTE As Integer = 287
	Public frmMain As frmCol_s

	'サブルーチンへの受け渡し用
	Public stl_mat, blt_n, htb_mat, blt_d, blt_p As Integer
	Public blt_h As Single
	Public frmOverView As New frmCmqShow
	''' <summary>
	''' Maps the stored shape code dati3(0), 0 to 14, to the number passed to prn_stl: 12 is
	''' skipped, so codes 12, 13 and 14 become 13, 14 and 15. XML import searches it in reverse.
	''' </summary>
	Private DATA_TO_SNUM() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 13, 14, 15}
	''' <summary>
	''' stl_f and stl_40 are per-material values whose ratio reduces ft in col_s_cal; blt_r is
	''' indexed by blt_d.
	''' </summary>
	Public stl_f(Dn), stl_40(Dn), blt_r(4) As Single
	Public stl_c(Dn), blt_c(4), htb_c(2) As String
	''' <summary>
	''' Copies of one record handed to frmCol_s2 by col_s_160. Only svf2, svf3 and svi1 are copied
	''' back after OK.
	''' </summary>
	Public svf1(8), svf2(7), svf3(Rn) As Single
	Public svi1(9), svi2(5) As Integer
	''' <summary>
	''' Display strings filled by col_s_dsp, with indexes 0 to 12 matching the dsp_flag positions.
	''' </summary>
	Public m_dsp(12) As String

	<STAThread()> _
	Public Sub Main()
		' If get_user_info fails, the program ends without showing the main form.
		If Not get_user_info() Then
			Application.Exit()
		Else
			Application.Run(New frmCol_s)
		End If
	End Sub

	''' <summary>
	''' Resets counters and file and layout globals, and sets datsize before any record access. It
	''' then loads the steel and shape tables and the load-case defaults.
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
		pr_xw = 82
		pr_yw = 16
		PicScale = 0.686

		MainFormWidth = 712 '標準
		MainFormHeight = 508 '標準

		stl_def()
		stl_def_add()
		set_hp_shape()

		ext_def_cmq()
		get_file_name()
	End Sub

	'集合梁のデータチェック
	Public Function col_s_150( _
		ByRef datf1() As Single, _
		ByRef datf2(,) As Single, _
		ByRef datf3() As Single, _
		ByRef dati1() As Integer, _
		ByRef dati2() As Integer, _
		ByRef dati3() As Integer, _
		ByRef opt() As Integer, _
		ByRef resf() As Single) As Integer

		' Returns 1 when the record was checked and computed, and 0 after an error message or a
		' cancelled dialog. resf is cleared first, so a rejected record leaves zero results.
		' dati3, datf3 and resf are changed in place.
		Dim ok As Integer
		Dim al() As Single
		Dim i, i0, lf, ag(2) As Integer
		Dim lf0, lf1 As Integer
		Dim r0, r1 As Single
		Dim wk() As Single
		Dim wkf(5) As Single

		ok = 0
		For i = 0 To Rn
			resf(i) = 0
		Next

		If datf1(0) < EPS Then
			err_300("部材長")
			Return ok
		End If

		'BCP,BCR材は角形鋼管しかダメ
		If (opt(0) > 5) And (dati3(0) <> 12) Then
			err_200("BCP, BCR 材は角形鋼管にしか使えません", 0)
			Return ok
		End If

		' dati3(3) is the shape code the catalogue index dati3(1) was chosen for; col_s_ref sets
		' it equal to dati3(0). A changed shape code therefore discards the old index.
		If dati3(0) <> dati3(3) Then
			dati3(1) = 0
		End If

		ReDim al(7)
		ReDim wk(4)

		' Codes 3, 7, 11, 12 and 13 are defined by typed dimensions in datf3: four of them, or two
		' for code 13.
		If (dati3(0) = 3) Or (dati3(0) = 7) Or ((dati3(0) >= 11) And (dati3(0) <= 13)) Then

			Select Case dati3(0)
				Case 3, 7, 11, 12
					lf = 4
				Case 13
					lf = 2
			End Select

			For i = 0 To 4
				wk(i) = 0
			Next

			For i = 0 To 6
				al(i) = 0
			Next

			For i = 0 To lf - 1
				wk(i) = datf3(i)
				If wk(i) < EPS Then
					' For code 12 the fourth dimension may be left zero; every other required
					' dimension must be positive.
					If (dati3(0) = 12) And (i = 3) Then
					Else
						err_300("部材サイズ")
						Return ok
					End If
				End If
			Next

			If dati3(0) = 3 Then
				bh_ai(wk, al)
			ElseIf dati3(0) = 12 Then
				' Both outer sizes must exceed twice wk(2). For example, 100 by 100 with wk(2)=50
				' fails, since 100 < 100.001.
				If (wk(0) < (2.0 * wk(2) + EPS)) Or (wk(1) < (2.0 * wk(2) + EPS)) Then
					err_100(27, 0)
					Return ok
				End If
				' A nonzero wk(3) must exceed wk(2).
				If (wk(3) > EPS) And (wk(3) < (wk(2) + EPS)) Then
					err_100(28, 0)
					Return ok
				End If
				bx_ai(wk, al)
			ElseIf dati3(0) = 13 Then
				' The first dimension must exceed twice the second, as the error names them
				' diameter and plate thickness.
				If wk(0) < (2.0 * wk(1) + EPS) Then
					err_400("直径", "板厚")
					Return ok
				End If
				pi_ai(wk, al)
			Else
				ct_ai(wk, al)
			End If
		ElseIf dati3(1) > 0 Then
			' Catalogue shapes get their dimensions and properties from stl_shp by index. Code 14
			' instead reads five dimensions from datf3 and uses hp_ai.
			If dati3(0) <> 14 Then
				Call stl_shp(dati3(1), wk, al)
			Else
				For i = 0 To 4
					wk(i) = datf3(i)
				Next
				hp_ai(wk, al)
			End If
		End If

		For i = 0 To 2
			ag(i) = dati1(i)
		Next

		'応力
		i0 = 0
		'応力の値の入力
		If dati3(10) = 1 Then
			resf(0) = datf1(3)
			resf(1) = datf1(4)
		Else
			'自動計算
			m0_flg = dati3(11)
			' Each load slot whose code maps to a case index above 0 is run through cmq_calc,
			' which fills the global c0. c0(3) is added to M, and the two end shears c0(4) and
			' c0(5) are summed separately. dati2(i)=1 doubles the case, which is printed as both
			' sides.
			wkf(0) = datf1(0)
			r0 = 0
			r1 = 0

			For i = 0 To 2
				lf0 = get_cmq_index(dati1(i))
				If lf0 > 0 Then
					For lf1 = 0 To 4
						wkf(lf1 + 1) = datf2(i, lf1)
					Next

					cmq_calc(lf0, wkf)
					If dati2(i) = 1 Then
						For lf1 = 1 To 5
							c0(lf1) = 2.0 * c0(lf1)
						Next
					End If
					resf(0) = resf(0) + c0(3)
					r0 = r0 + c0(4)
					r1 = r1 + c0(5)
					delt_100(lf0, wkf)
					If dati2(i) = 1 Then
						delta = 2.0 * delta
					End If
					resf(14) = resf(14) + delta
					' i0 counts the active load cases and is passed on to col_s_cal or col_s_160.
					i0 = i0 + 1
				End If
			Next

			' Q is the larger end sum. For example, end shears of (3, 5) and (4, 2) give r0=7 and
			' r1=7, so Q=7.
			If r0 > r1 Then
				resf(1) = r0
			Else
				resf(1) = r1
			End If
			' The summed deflection term is scaled here; col_s_cal passes it through kn_to_t and
			' divides by E times I.
			resf(14) = resf(14) * 1000000.0
		End If

		' Shapes with typed dimensions or a catalogue index are computed here; any other shape
		' goes through the dialog.
		If (dati3(0) = 3) Or (dati3(0) = 7) Or ((dati3(0) >= 11) And (dati3(0) <= 13)) Or (dati3(1) > 0) Then
			Call stl_def()
			col_s_cal(i0, wk, al, datf1, dati3, opt, resf)
			ok = 1
		Else
			ok = col_s_160(i0, datf1, datf3, dati3, opt, resf)
		End If
		Return (ok)
	End Function

	'集合梁の計算
	Public Sub col_s_cal( _
		ByVal lf As Integer, _
		ByVal sp() As Single, _
		ByVal ai() As Single, _
		ByRef datf() As Single, _
		ByRef dati() As Integer, _
		ByVal opt() As Integer, _
		ByRef resf() As Single)

		' Computes the allowable stresses ft, fb and fc and the bending, combined and bolt ratios.
		' Results go into resf(2..13), resf(15) and resf(16), a governing-case code into dati(5),
		' and possibly a bolt count into dati(2). ai holds the area in ai(0), the moments of
		' inertia in ai(1..2) and the section moduli in ai(3..4), and the indexes are offset by
		' the load axis dati(8).
		Dim al1, e, als2, al2, als0 As Single
		Dim i As Integer
		Dim al0, al3, an As Single
		Dim d As Integer
		Dim qa As Single
		Dim l(2) As Single
		Dim t0, t1, t2, t3 As Single

		'弾性係数
		Call set_young(e)

		' al1=1 is the default moment-gradient factor used when no distribution is computed.
		i = 0 : als2 = 0 : al2 = 0 : al1 = 1 : al0 = 0

		'初期化
		stl_mat = opt(0)
		blt_n = opt(1)
		htb_mat = opt(2)
		blt_p = opt(3)
		blt_d = opt(4)
		blt_h = datf(8)

		' Converts the stored code to the internal one: codes below 12 are unchanged, 14 becomes
		' 0, 12 becomes 14 and 13 becomes 15.
		If dati(0) < 12 Then
			d = dati(0)
		ElseIf dati(0) = 14 Then
			d = 0
		Else
			d = dati(0) + 2
		End If

		' The long-term allowable tension is F/1.5.
		als0 = stl_f(stl_mat) / 1.5
		'応力のセット
		al3 = kn_to_t(100.0 * resf(0))
		al3 = Math.Abs(al3)
		'許容圧縮応力度
		If (d <= 7) Or (d >= 12) Then
			Call stl_fc1(d, ai, sp(3), 100.0 * datf(1), 100.0 * datf(2), al2, l)
			resf(8) = l(0)
			resf(9) = l(1)
		Else
			Call stl_fc2(d, ai, 100.0 * datf(1), 100.0 * datf(2), 0.1 * datf(6), 0.1 * datf(7), al2, l)
			resf(8) = l(0)
			resf(9) = l(1)
			resf(10) = l(2)
		End If

		'応力が0でないとき
		If (Math.Abs(resf(0))) > EPS Then
			' Lateral buckling is evaluated only about the strong axis, for d other than 6 and 10,
			' and when dati(9) is not 1. Otherwise fb is set to ft.
			If (dati(8) = 0) And (d <> 6) And (d <> 10) And (dati(9) <> 1) Then
				'曲げモーメントの分布を求める
				If dati(6) <> 0 Then
					' The moment at x = L/2 - datf(2) on a parabola with peak M is 4Mx(L-x)/L².
					' The factor al1 = 1.75 - 1.05 t2 + 0.3 t2² is then clamped to 1..2.3. For
					' example, L=6 and datf(2)=1.5 give t2=0.75 and al1≈1.131.
					t0 = Math.Abs(resf(0))
					t3 = datf(0) / 2.0 - datf(2)
					'l'が負にならない為
					If t3 < EPS Then
						t3 = 0
					End If
					t1 = -4.0 * t0 * t3 * t3 / (datf(0) * datf(0))
					t1 = t1 + 4.0 * t0 * t3 / datf(0)
					t2 = t1 / t0
					al1 = (1.75 - 1.05 * t2) + 0.3 * t2 * t2
					If al1 < 1 Then
						al1 = 1
					ElseIf al1 > 2.3 Then
						al1 = 2.3
					End If
					al0 = t2
				End If
				'許容曲げ応力度
				Call stl_fb(d, sp, ai, 100.0 * datf(2), 0.1 * datf(7), al1, als2, al0)
			Else
				'検討しないときは長期許容応力度を代入
				als2 = als0
			End If
		End If

		'短期のとき*1.5
		If dati(7) > 0 Then
			als0 = als0 * 1.5
			al2 = al2 * 1.5
			als2 = als2 * 1.5
		End If
		' For codes 3, 7, 11 and 14, an sp(3) above 40 reduces ft by the stl_40/stl_f ratio of the
		' material.
		If (dati(0) = 3 Or dati(0) = 7 Or dati(0) = 11 Or dati(0) = 14) Then
			If sp(3) > 40 Then
				als0 = als0 * stl_40(stl_mat) / stl_f(stl_mat)
			End If
		End If

		'CT,L,LT材の剛度
		t0 = 0.1 * datf(7) / 2.0 + ai(5)
		If d >= 8 And d < 10 Then
			ai(2) = 2.0 * (ai(2) + t0 * t0 * ai(0))
			ai(4) = ai(2) / (0.1 * sp(1) + 0.1 * datf(7) / 2.0)
			ai(0) = 2.0 * ai(0)
			ai(1) = 2.0 * ai(1)
			ai(3) = 2.0 * ai(3)
		ElseIf d = 10 Then
			ai(2) = 2.0 * (ai(2) + t0 * t0 * ai(0))
			ai(3) = 2.0 * ai(4)
			ai(4) = ai(1) / (0.1 * sp(1) + 0.1 * datf(7) / 2.0)
			ai(0) = 2.0 * ai(0)
			ai(1) = 2.0 * ai(1)
		ElseIf d = 11 Then
			ai(1) = 2.0 * (ai(1) + t0 * t0 * ai(0))
			ai(3) = ai(3) / (0.1 * sp(1) + 0.1 * datf(7) / 2.0)
			ai(0) = 2.0 * ai(0)
			ai(2) = 2.0 * ai(2)
			ai(4) = 2.0 * ai(4)
		End If

		'検定比と判定式
		If als2 > EPS Then
			If d <> 6 Then
				'検定比Mb
				resf(5) = Math.Abs(al3 / ai(3 + dati(8)) / als2)
			Else
				t0 = al3 / 1.4142
				t1 = 0.1 * sp(0) / 1.4142
				t2 = t1 - ai(5) * 1.4142
				t3 = Math.Abs(t0 / (ai(2) / t1))
				t3 = t3 + Math.Abs(t0 / (ai(3) / t2))
				resf(5) = t3 / als0
				i = 7
			End If
		End If

		'端部ボルトの検定比
		If dati(4) = 0 Then
			Call blt_qa(qa)
			If dati(7) = 1 Then
				qa = 1.5 * qa
			End If
			t0 = 0
			t1 = kn_to_t(datf(5))
			t2 = kn_to_t(resf(1))
			t1 = t1 * t1 + t2 * t2
			If (t1 > EPS) Then
				t0 = Math.Sqrt(CDbl(t1))
			End If
			If dati(2) = 0 Then
				dati(2) = Int(t0 / qa) + 1
			End If

			resf(7) = Math.Abs(t0 / (qa * dati(2)))
		Else
			dati(2) = 0
		End If

		'軸力
		an = kn_to_t(datf(5))
		If an > EPS Then
			If (d <> 6) Or (resf(5) < EPS) Then
				t0 = an / ai(0) / al2 + resf(5)
				t2 = al3 / ai(3 + dati(8)) / als0
				t1 = t2 - an / ai(0) / als0
				If (resf(5) < EPS) Then
					i = 5
					resf(4) = al2
					resf(6) = t0
				Else
					If t0 > t1 Then
						i = 1
						resf(4) = al2
						resf(6) = t0 - resf(5)
					Else
						i = 2
						resf(5) = t2
						resf(6) = an / ai(0) / als0
					End If
				End If
			Else
				t0 = al3 / 1.4142
				t1 = 0.1 * sp(0) / 1.4142
				t2 = t1 - ai(5) * 1.4142
				t3 = Math.Abs(t0 / (ai(2) / t1))
				t3 = t3 + Math.Abs(t0 / (ai(3) / t2))
				resf(5) = t3 / als0
				resf(6) = an / ai(0) / al2
				i = 8
			End If
		ElseIf an < -EPS Then
			' A negative axial force is tension. With end bolts, one hole area (diameter blt_r
			' plus 0.1×blt_h, times the plate thickness) is deducted, doubled for paired members
			' and only when it is smaller than the area. Shapes 4, 5 and 6 take further
			' deductions.
			If (dati(4) = 0) Then
				t0 = blt_r(blt_d) + 0.1 * blt_h
				If (d <= 4) Or (d = 6) Or (d = 8) Or (d = 10) Then
					t1 = 0.1 * sp(2)
				Else
					t1 = 0.1 * sp(3)
				End If
				t0 = t0 * t1
				If d >= 8 And d <= 11 Then
					t0 = 2.0 * t0
				End If
				If t0 < ai(0) Then
					ai(0) = ai(0) - t0
				End If
			End If
			If d = 4 Then
				ai(0) = ai(0) - 0.01 * sp(1) * sp(3)
			ElseIf d = 5 Then
				ai(0) = ai(0) - 0.01 * sp(3) * (sp(1) + 2.0 * sp(2))
			ElseIf d = 6 Then
				ai(0) = ai(0) - 0.01 * sp(0) * sp(2) / 2.0
			End If
			' Code 6 is tension alone. Codes 3 and 4 keep the larger of the two combined forms,
			' against ft or fb. Code 9 is for d=6.
			If (resf(5) < EPS) Then
				i = 6
				resf(6) = (-an) / ai(0) / als0
			Else
				If d <> 6 Then
					t2 = (al3 / ai(3 + dati(8))) / als0
					t3 = (al3 / ai(3 + dati(8))) / als2
					t0 = t2 - an / ai(0) / als0
					t1 = t3 + an / ai(0) / als2
					If t0 > t1 Then
						i = 3
						resf(5) = t2
						resf(6) = (-an) / ai(0) / als0
					Else
						i = 4
						resf(5) = t3
						resf(6) = (-an) / ai(0) / als2
					End If
				Else
					resf(6) = (-an) / ai(0) / als0
					i = 9
				End If
			End If
		End If

		' These slots are what the printout and XML label ft, fb, I, Z and A. dati(5) selects the
		' combination text in prn_arg.
		resf(2) = als0
		resf(3) = als2
		If d <> 6 Then
			resf(11) = ai(1 + dati(8))
			resf(12) = ai(3 + dati(8))
		Else
			resf(11) = ai(2)
			resf(12) = ai(3)
		End If

		resf(13) = ai(0)
		dati(5) = i

		'変位
		If (resf(14) > EPS) Then
			If d <> 6 Then
				resf(15) = kn_to_t(resf(14)) / (e * resf(11))
			Else
				t2 = kn_to_t(resf(14)) / 1.4142
				t0 = t2 / (e * ai(2))
				t1 = t2 / (e * ai(3))
				resf(15) = Math.Sqrt(CDbl(t0 * t0 + t1 * t1))
			End If
			resf(Rn) = 100.0 * datf(0) / resf(15)
		End If
	End Sub

	'集合梁の計算 (その他)
	Public Function col_s_160( _
		ByVal nt As Integer, _
		ByRef datf1() As Single, _
		ByRef datf3() As Single, _
		ByRef dati3() As Integer, _
		ByRef opt() As Integer, _
		ByRef resf() As Single) As Integer

		' Records of other shapes are edited and computed in frmCol_s2 through the sv* globals; nt
		' travels in svi2(5). Returns 1 on OK after copying datf3, resf and dati3(0..9) back, and
		' 0 on cancel with the caller's arrays untouched.
		Dim ok As Integer
		Dim i As Integer
		Dim d As frmCol_s2

		Call stl_def()

		For i = 0 To 8
			svf1(i) = datf1(i)
		Next

		For i = 0 To 7
			svf2(i) = datf3(i)
		Next

		For i = 0 To Rn
			svf3(i) = resf(i)
		Next

		For i = 0 To 9
			svi1(i) = dati3(i)
		Next

		For i = 0 To 4
			svi2(i) = opt(i)
		Next
		svi2(5) = nt
		job_flg = 0

		stl_mat = opt(0)
		d = New frmCol_s2

		If d.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

			For i = 0 To 7
				datf3(i) = svf2(i)
			Next

			For i = 0 To Rn
				resf(i) = svf3(i)
			Next

			For i = 0 To 9
				dati3(i) = svi1(i)
			Next
			ok = 1
		Else
			ok = 0
		End If

		Return (ok)
	End Function

	''' <summary>
	''' Fills m_dsp with display text and sets dsp_flag(i)=1 where a ratio exceeds 1. max_dsp must
	''' not exceed 12 or the dsp_flag bounds.
	''' </summary>
	Public Sub col_s_dsp(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByRef dsp_flag() As Integer, ByVal max_dsp As Integer)
		Dim i As Integer


		For i = 0 To max_dsp
			m_dsp(i) = ""
			dsp_flag(i) = 0
		Next

		' A record with M, Q and ft all near zero has no results, so every field stays blank.
		If Math.Abs(resf(0)) + Math.Abs(resf(1)) + Math.Abs(resf(2)) < 0.001 Then Return

		If dati(10) > 0 Then
			m_dsp(0) = float_to_str(datf(3), 0)
			m_dsp(1) = float_to_str(datf(4), 0)
		Else
			m_dsp(0) = Format(resf(0), "#####0.0")
			m_dsp(1) = Format(resf(1), "#####0.0")
		End If

		For i = 0 To 2
			m_dsp(2 + i) = num_out_f(resf(2 + i))
		Next

		Call num_out_22(resf(5), m_dsp(5))
		If resf(5) > 1 Then dsp_flag(5) = 1
		Call num_out_22(resf(5) + resf(6), m_dsp(6))
		If resf(5) + resf(6) > 1 Then dsp_flag(6) = 1
		Call num_out_22(resf(7), m_dsp(7))
		If resf(7) > 1 Then dsp_flag(7) = 1

		'変位
		If (resf(15) > 0.00001) Then
			m_dsp(8) = Format(10.0 * resf(15), "#####0.0")
			If resf(Rn) < 10000 Then
				m_dsp(9) = "1/" & Format(Int(resf(Rn)), "####")
			Else
				m_dsp(9) = "1/9999"
			End If
		End If


		For i = 0 To 2
			Call num_out_41(resf(8 + i), m_dsp(10 + i))
		Next
	End Sub

	''' <summary>
	''' With flag 0 the record is checked first and nothing is written if col_s_150 returns 0;
	''' import passes 1 to store the data unchecked. The write order must match col_s_ref exactly,
	''' because the slots are positional.
	''' </summary>
	Public Function col_s_170( _
		ByVal datf1() As Single, _
		ByVal datf2(,) As Single, _
		ByVal datf3() As Single, _
		ByVal dati1() As Integer, _
		ByVal dati2() As Integer, _
		ByVal dati3() As Integer, _
		ByVal opt() As Integer, _
		ByVal resf() As Single, _
		ByVal title As String, ByVal n As Integer, _
		Optional ByVal flag As Integer = Nothing) As Integer

		'フラグが0で計算がOKならば進む
		If flag = 0 Then
			If col_s_150(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf) = 0 Then
				col_s_170 = 0
				Exit Function
			End If
		End If

		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Write)
		Call title_fil(title, 0, CInt(((n - 1) * datsize) + 1))
		Dim ii As Integer
		For ii = 0 To 7
			FilePut(1, datf1(ii))
		Next
		For ii = 0 To 2
			Dim ik As Integer
			For ik = 0 To 4
				FilePut(1, datf2(ii, ik))
			Next
		Next
		For ii = 0 To 7
			FilePut(1, datf3(ii))
		Next
		For ii = 0 To Rn
			FilePut(1, resf(ii))
		Next

		FilePut(1, datf1(8))
		' The integer fields are narrowed to 16-bit values for storage.
		Dim us As Short
		For ii = 0 To 2
			us = dati1(ii) : FilePut(1, us)
		Next
		For ii = 0 To 2
			us = dati2(ii) : FilePut(1, us)
		Next
		For ii = 0 To 6
			us = dati3(ii) : FilePut(1, us)
		Next
		For ii = 7 To 8
			us = dati3(ii) : FilePut(1, us)
		Next
		For ii = 0 To 2
			us = opt(ii) : FilePut(1, us)
		Next
		us = opt(4) : FilePut(1, us)
		' Four small codes are packed as decimal digits, so each must stay within 0..9. For
		' example, opt(3)=1, dati3(9)=0, dati3(10)=1 and dati3(11)=1 give 1101.
		us = opt(3) + 10 * dati3(9) + 100 * dati3(10) + 1000 * dati3(11)
		FilePut(1, us)
		FileClose(1)
		col_s_170 = 1
	End Function

	''' <summary>
	''' Reads record n into the arrays in the same order col_s_170 wrote it, and returns 1 whenever
	''' it completes.
	''' </summary>
	Public Function col_s_ref _
  ( _
   ByRef datf1() As Single, _
   ByRef datf2(,) As Single, _
   ByRef datf3() As Single, _
   ByRef dati1() As Integer, _
   ByRef dati2() As Integer, _
   ByRef dati3() As Integer, _
   ByRef opt() As Integer, _
   ByRef resf() As Single, _
   ByRef title As String, ByVal n As Integer) As Integer

		'データメモリ参照

		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		Call title_fil(title, 1, CInt(((n - 1) * datsize) + 1))
		Dim ii As Integer
		For ii = 0 To 7
			FileGet(1, datf1(ii))
		Next
		For ii = 0 To 2
			Dim ik As Integer
			For ik = 0 To 4
				FileGet(1, datf2(ii, ik))
			Next
		Next
		For ii = 0 To 7
			FileGet(1, datf3(ii))
		Next
		For ii = 0 To Rn
			FileGet(1, resf(ii))
		Next

		FileGet(1, datf1(8))
		Dim us As Short
		For ii = 0 To 2
			FileGet(1, us)
			dati1(ii) = us
		Next
		For ii = 0 To 2
			FileGet(1, us)
			dati2(ii) = us
		Next
		For ii = 0 To 6
			FileGet(1, us)
			dati3(ii) = us
		Next
		For ii = 7 To 8
			FileGet(1, us)
			dati3(ii) = us
		Next
		For ii = 0 To 2
			FileGet(1, us)
			opt(ii) = us
		Next
		FileGet(1, us)
		opt(4) = us
		FileGet(1, us)
		' Unpacks the digits: 1101 gives opt(3)=1, dati3(9)=0, dati3(10)=1 and dati3(11)=1.
		opt(3) = us Mod 10
		dati3(9) = (us Mod 100) \ 10
		dati3(10) = (us \ 100) Mod 10
		dati3(11) = us \ 1000
		FileClose(1)
		' Sets the marker col_s_150 compares, so a stored catalogue index is kept while the shape
		' code is unchanged.
		dati3(3) = dati3(0)
		Return 1
	End Function

	''' <summary>
	''' Sets the defaults a new record starts from, which import also relies on for elements missing
	''' from the XML: hole term datf1(8)=2, opt(2)=1 and opt(4)=2.
	''' </summary>
	Public Sub col_s_init( _
  ByRef datf1() As Single, _
  ByRef datf2(,) As Single, _
  ByRef datf3() As Single, _
  ByRef dati1() As Integer, _
  ByRef dati2() As Integer, _
  ByRef dati3() As Integer, _
  ByRef opt() As Integer, _
  ByRef resf() As Single, _
  ByRef title As String)

		Dim i As Integer

		'初期化
		For i = 0 To 8
			datf1(i) = 0
		Next
		datf1(8) = 2 : For i = 0 To 2
			Dim j As Integer
			For j = 0 To 4
				datf2(i, j) = 0
			Next
		Next
		For i = 0 To 7
			datf3(i) = 0
		Next
		For i = 0 To 2
			dati1(i) = 0
			dati2(i) = 0
		Next
		For i = 0 To 11
			dati3(i) = 0
		Next
		For i = 0 To 4
			opt(i) = 0
		Next
		opt(2) = 1 : opt(4) = 2
		For i = 0 To Rn
			resf(i) = 0
		Next
		title = ""
	End Sub

	''' <summary>
	''' Checks every stored record's shape code and catalogue index against the built-in and
	''' user-pattern ranges, and shows message 52 once if any record is out of range.
	''' </summary>
	Public Sub shape_check()
		Dim n, n0, d1 As Integer
		Dim a As Short, b As Short
		Dim m0 As Integer

		n0 = 0 : m0 = 0

		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)

		For d1 = 1 To counter
			n = 0
			m0 = CInt(((d1 - 1) * datsize) + 1)
			' Skips the 51 leading bytes and the 208 bytes of singles and shorts before dati3, so
			' a and b are dati3(0) and dati3(1).
			m0 = m0 + 51 + 208
			FileGet(1, a, m0)
			FileGet(1, b)
			If (a = 4) Or (a = 8) Then
				If b > 85 + w_pat Then
					n = 1 : b = 85
				End If
			ElseIf (a = 5) Or (a = 9) Then
				If b > 114 + c_pat Then
					n = 1 : b = 114
				End If
			ElseIf (a = 6) Or (a = 10) Then
				If b > 141 + l_pat Then
					n = 1 : b = 141
				End If
			ElseIf (a = 14) Then
				If h_pat > 0 Then
					n = 1 : b = CShort(h_pat)
				Else
					n = 1 : a = 2 : b = 73
				End If
			End If
			n0 = n0 + n
		Next
		FileClose(1)
		If (n0 > 0) Then err_100(52, 0)
	End Sub

	'ユーザー定義の申請を行う鉄骨形状の数を調べる
	Public Function get_user_shape() As Integer
		' Counts the records that use user-defined shapes: an index beyond the built-in range for
		' families 4/8, 5/9 and 6/10, and every record with code 14. The same offset as in
		' shape_check is used.
		Dim n As Integer
		Dim m0, d1 As Integer
		Dim t, l As Short

		m0 = 0 : n = 0
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)

		For d1 = 1 To counter
			m0 = CInt(((d1 - 1) * datsize) + 1)
			m0 = m0 + 51 + 208
			FileGet(1, t, m0)
			FileGet(1, l)
			If (t = 4) Or (t = 8) Then
				If l > 85 Then
					n = n + 1
				End If
			ElseIf (t = 5) Or (t = 9) Then
				If l > 114 Then
					n = n + 1
				End If
			ElseIf (t = 6) Or (t = 10) Then
				If l > 141 Then
					n = n + 1
				End If
			ElseIf (t = 14) Then
				n = n + 1
			End If
		Next

		FileClose(1)

		get_user_shape = n
	End Function

	'鉄骨集合梁の印刷
	Public Function col_s_180(ByVal g As Graphics) As Integer
		' Prints one page starting at record pr_data_count, and returns the record to start the
		' next page from, or 0 when printing is finished or a read fails. Records fill pr_yn rows
		' per column. For example, with pr_yn=3 and pr_xn=2, records 1–3 and 4–6 fill the two
		' columns and 7 is returned.
		Dim ag() As Single
		Dim i, c As Integer
		Dim _datf2(2, 4) As Single
		Dim ag1(7) As Single
		Dim dati1(2), dati2(2), dati3(11), _
		 opt(4), f, idm1, pd, d As Integer
		Dim t As Integer
		Dim ag0(16) As Single
		Dim title As String
		ReDim ag(8)
		ReDim dati1(2)
		ReDim dati2(2)
		ReDim dati3(11)
		ReDim opt(4)

		f = pr_page_count : idm1 = pr_data_count
		cur_x = origin_x : cur_y = origin_y

		Call pr_page(g, f)

		If (f = 1) Then
			Call pr_caption_print(g)
		End If

		c = 0 : d = 0

		'印刷範囲の設定
		If pr_some_data = 0 Then
			pd = counter
		Else
			pd = 0
			For i = 1 To counter
				If onoff(i) = 1 Then pd = i
			Next
		End If

		For i = idm1 To pd
			t = 1
			If pr_some_data = 1 Then t = onoff(i)
			If t <> 0 Then
				If col_s_ref(ag, _datf2, ag1, dati1, dati2, dati3, opt, ag0, title, i) > 0 Then
					col_s_181(g, ag, _datf2, ag1, dati1, dati2, dati3, opt, ag0, title)
					d = d + 1
					If (i < pd) And (d = pr_yn) Then
						d = 0
						If (pr_xn = 1) Or (c = 1) Then
							Return (i + 1)
						Else
							c = 1
						End If
					End If
					Call pr_set_info(c, d)
				Else
					Return (0)
				End If
			End If
		Next i

		Return (0)
	End Function

	''' <summary>
	''' Writes one record's text block at fixed row positions, then draws its load diagrams. Large
	''' values switch to float_to_str so the fixed formats do not overflow.
	''' </summary>
	Private Sub col_s_181(ByVal g As Graphics, _
		ByVal datf1() As Single, _
		ByVal datf2(,) As Single, _
		ByVal datf3() As Single, _
		ByVal dati1() As Integer, _
		ByVal dati2() As Integer, _
		ByVal dati3() As Integer, _
		ByVal opt() As Integer, _
		ByVal resf() As Single, _
		ByVal title As String)

		Dim al As String
		Dim sw As Single
		Dim dum As String
		Dim pr_font As New Font(pr_font_name, pr_font_size1)

		pr_scale_x = 1 : pr_scale_y = 1

		Call pr_title_print(g, title, 0)
		Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

		Call num_out_32(datf1(0), dum) : al = "部材長: " & Trim(dum) & "m"

		al = al & ", 荷重種別: "
		If dati3(7) = 0 Then
			al = al & "長期"
		Else
			al = al & "短期"
		End If

		If resf(0) > EPS Or resf(1) > EPS Then
			al = al & ", 荷重の作用方向: "
			If dati3(8) = 0 Then
				al = al & "強軸回り"
			Else
				al = al & "弱軸回り"
			End If
		End If

		Call pr_print1(g, pr_font, 1.0, 2.0, al)
		If dati3(10) <> 0 Then
			Call pr_print1(g, pr_font, 5.0, 9.0, "応力は直接入力による")
		End If
		Call num_out_51(resf(0), dum)
		If dum = "" Then
			dum = "0.0"
		End If
		al = "応力   M = " & Trim(dum)

		Call num_out_51(resf(1), dum)
		If dum = "" Then
			dum = "0.0"
		End If
		al = al & ", Q = " & Trim(dum)
		'N:
		If unit_si = 0 Then
			Call num_out_32(datf1(5), dum)
			If dum = "" Then
				dum = "  0.00"
			End If
		Else
			Call num_out_51(datf1(5), dum)
			If dum = "" Then
				dum = "0.0"
			End If
		End If

		al = al & ", N = " & Trim(dum)

		Call pr_print1(g, pr_font, 8.0, 2.0, al)

		Dim dsp_stl As Integer

		al = "部材 "
		' Codes of 12 and above are shifted by one for prn_stl, matching DATA_TO_SNUM.
		If dati3(0) < 12 Then
			dsp_stl = dati3(0)
		Else
			dsp_stl = dati3(0) + 1
		End If
		Call prn_stl(dsp_stl, datf3, opt(0), dum)
		al = al & dum

		'ボルト端部検定
		If dati3(4) = 0 Then
			al = al & ", 端部ボルト "
			al = al & Format(dati3(2), "###")
			al = al & "-" & blt_c(opt(4))
			If (opt(1) = 0) Then
				al = al & " (H.T.B. " & htb_c(opt(2))
			Else
				al = al & " (中ボルト"
			End If
			If (opt(3) Mod 10) = 0 Then
				al = al & " 一面)"
			Else
				al = al & " 二面)"
			End If
		End If
		Call pr_print1(g, pr_font, 9.0, 2.0, al)

		'断面性質
		If resf(13) > 100000 Then
			al = "A = " & float_to_str(resf(13), 1)
		Else
			al = "A = " & Format(resf(13), "#####.0")
		End If
		If dati3(0) <> 6 Then
			If resf(11) > 10000000 Then
				al = al & ", I = " & float_to_str(resf(11), 1)
			Else
				al = al & ", I = " & Format(resf(11), "#######.0")
			End If
			If resf(12) > 1000000 Then
				al = al & ", Z = " & float_to_str(resf(12), 1)
			Else
				al = al & ", Z = " & Format(resf(12), "######.0")
			End If

		Else
			al = al & ", Iu = " & Format(resf(11), "#######.0")
			al = al & ", Iv = " & Format(resf(12), "#######.0")
		End If
		If datf1(1) > EPS Then
			Call num_out_32(datf1(1), dum) : _
				 al = al & ", lkx = " & Trim(dum)
			Call num_out_32(datf1(2), dum) : _
				 al = al & ", lky = " & Trim(dum) & "m"
		End If
		Call pr_print1(g, pr_font, 10.0, 9.0, al)

		al = ""
		' The slenderness ratios are printed only under a positive axial force, and λ1 only for
		' paired members that returned one.
		If datf1(5) > EPS Then
			Call num_out_41(resf(8), dum) : _
				 al = "λx = " & Trim(dum)
			Call num_out_41(resf(9), dum) : _
				 al = al & ", λy = " & Trim(dum)
			If resf(10) > EPS Then
				al = al & ", "
			End If
		End If
		If resf(10) > EPS Then
			Call num_out_41(resf(10), dum) : _
				 al = al & "λ1 = " & Trim(dum)
			Call num_out_41(datf1(6), dum) : _
				 al = al & " (l1 = " & Trim(dum)
			If datf1(7) > EPS Then
				al = al & ", t = " & float_to_str(datf1(7), 0)
			End If
			al = al & "mm)"
		End If
		Call pr_print1(g, pr_font, 11.0, 9.0, al)

		'許容応力度の印刷
		sw = 1
		al = "許容応力度"
		If dati3(7) = 1 Then al = al & "(短期)"
		al = al & "  ft = " & num_out_f(resf(2) / sw)
		If resf(3) > EPS Then
			al = al & ", fb = " & num_out_f(resf(3) / sw)
		End If
		If resf(4) > EPS Then
			al = al & ", fc = " & num_out_f(resf(4) / sw)
		End If
		Call pr_print1(g, pr_font, 12.0, 2.0, al)

		al = "曲げ検定比 "
		Call prn_arg(dati3(5), dum) : al = al & dum
		' Codes 0, 5, 6 and 7 show only the total ratio; the other codes show bending + axial =
		' total.
		If dati3(5) = 0 Or dati3(5) = 5 Or dati3(5) = 6 Or dati3(5) = 7 Then
			Call num_out_22(resf(5) + resf(6), dum) : _
				al = al & dum
		Else
			Call num_out_22(resf(5), dum) : _
				al = al & dum & " +"
			Call num_out_22(resf(6), dum) : _
				al = al & dum & " ="
			Call num_out_22(resf(5) + resf(6), dum) : _
				 al = al & dum
		End If

		If dati3(4) = 0 And resf(7) > EPS Then
			Call num_out_22(resf(7), dum)
			al = al & ", 端部ボルトの検定比" & dum
		End If
		Call pr_print1(g, pr_font, 13.0, 2.0, al)

		If resf(15) > 0.00001 And resf(15) < 1000 Then
			Call num_out_41(10.0 * resf(15), dum)
			al = "変位量 δ = " & Trim(dum) & "mm"
			al = al & " = 1/ "
			If resf(Rn) > 9999 Then
				al = al & "9999"
			Else
				al = al & Format(Int(resf(Rn)), "####")
			End If
			Call pr_print1(g, pr_font, 14.0, 2.0, al)
		End If

		Call pr_line(g, 0, (9 * line_h), pr_xw * chrx, (9 * line_h), 0, 1)
		Call pr_line(g, 0, (13 * line_h), pr_xw * chrx, (13 * line_h), 0, 1)
		Call col_s_182(g, datf1, datf2, dati1, dati2)
		pr_font.Dispose()
	End Sub

	''' <summary>
	''' Draws each active load case side by side, each 160 drawing units wide, scaled to 23
	''' character widths. cur_y is restored afterwards so the next record's position does not drift.
	''' </summary>
	Private Sub col_s_182(ByVal g As Graphics, _
		ByVal wk0() As Single, _
		ByVal wkf As Single(,), _
		ByVal wki0() As Integer, _
		ByVal wki1() As Integer)

		Dim pr_font As Font
		Dim i, lf, lf0, num As Integer
		Dim wk(5) As Single
		Dim ax As Single
		Dim dx As Integer = 23

		pr_font = New Font(pr_font_name, pr_font_size2)

		l_g = 50 : ax = 160

		Dim by As Single = cur_y

		pr_scale_x = (dx * chrx / ax) : pr_scale_y = pr_scale_x

		cur_x = cur_x + (5 * chrx) : cur_y = cur_y + line_h

		wk(0) = wk0(0) : num = 0

		For i = 0 To 2
			lf = get_cmq_index(wki0(i))
			If lf > 0 Then
				If num > 0 Then
					cur_x = cur_x + (pr_scale_x * ax)
				End If
				num = num + 1 : For lf0 = 0 To 4
					wk(lf0 + 1) = wkf(i, lf0)
				Next
				pr_shape_r1(g, lf, wk, 30)
				If wki1(i) = 1 Then
					Call pr_print0(g, pr_font, 10.0, 20.0, "（両側）")
				End If
			End If
		Next
		cur_y = by
		pr_font.Dispose()
	End Sub

	'XMLへの出力
	Public Sub col_s_190()
		' Writes every record to the XML file, then optionally converts it to HTML. A missing
		' sample stylesheet stops only the HTML step, after the XML is already written.
		Dim aid(2) As Integer
		Dim aia(2) As Integer
		Dim ait(11) As Integer
		Dim ajt(4) As Integer
		Dim title, htm_name, sty_file, sty_name, xml_name As String
		Dim s_num As Integer
		Dim af(8), resf(16) As Single
		Dim idat(2, 4), aig(7) As Single

		xml_name = XmlFileName : sty_name = XmlRootName

		FileOpen(2, xml_name, OpenMode.Output)
		PutDeclare()
		PutTagOpen(sty_name, "", -1)

		For s_num = 1 To counter
			If col_s_ref(af, idat, aig, aid, aia, ait, ajt, resf, title, s_num) > 0 Then
				PutTagOpen("Record", "", 0)
				col_s_191(af, idat, aig, aid, aia, ait, ajt, resf, title)
				PutTagClose("Record", 0)
			End If
		Next

		PutTagClose(sty_name, -1)
		FileClose(2)

		If bMakeHtm Then
			htm_name = HtmFileName
			If bSampleXsl Then
				' For example, job_id 3 selects Sample_S03.Xsl.
				sty_file = "Sample_S" & Format(job_id, "00") & ".Xsl"
				sty_name = xsl_path & "\" & sty_file
				If Not System.IO.File.Exists(sty_name) Then
					err_200("スタイルシート " & sty_file & " が見つかりません", 0)
					Exit Sub
				End If
			Else
				sty_name = XslFileName
			End If
			ExportHtm(xml_name, sty_name, htm_name)
		End If
	End Sub

	''' <summary>
	''' Writes one Record's elements. The code values go into ID attributes so col_s_201 can restore
	''' them, alongside readable text.
	''' </summary>
	Private Sub col_s_191(ByVal datf1() As Single, _
		ByVal datf2(,) As Single, _
		ByVal datf3() As Single, _
		ByVal dati1() As Integer, _
		ByVal dati2() As Integer, _
		ByVal dati3() As Integer, _
		ByVal opt() As Integer, _
		ByVal resf() As Single, _
		ByVal title As String)

		Dim dum, al As String
		Dim i, s_num, b, d, j As Integer
		Dim wkf(5) As Single

		PutElement("Name", "", title, 1, 0)
		Call num_out_32(datf1(0), dum) : PutElement("L", "", dum, 1, 0)
		al = MakeStrProp("ID", CStr(dati3(7)))
		If dati3(7) = 0 Then
			dum = "長期"
		Else
			dum = "短期"
		End If
		PutElement("荷重種別", al, dum, 1, 0)
		al = MakeStrProp("ID", CStr(dati3(8)))
		If dati3(8) = 0 Then
			dum = "強軸"
		Else
			dum = "弱軸"
		End If
		PutElement("荷重の作用方向", al, dum, 1, 0)
		If dati3(10) = 0 Then
			dum = "自動計算"
		Else
			dum = "直接入力"
		End If
		PutElement("応力の値", MakeStrProp("ID", CStr(dati3(10))), dum, 1, 0)

		PutElement("M", "", Format(resf(0), "#########.0"), 1, 0)
		PutElement("Q", "", Format(resf(1), "#########.0"), 1, 0)
		PutElement("N", "", Format(datf1(5), "#########.0"), 1, 0)

		s_num = DATA_TO_SNUM(dati3(0))
		Call prn_stl(s_num, datf3, -1, dum)
		al = MakeStrProp("ID", CStr(dati3(0)))
		PutElement("部材", al, dum, 1, 0)
		al = MakeStrProp("ID", CStr(opt(0)))
		PutElement("鉄骨材料", al, stl_c(opt(0)), 1, 0)
		al = MakeStrProp("ID", CStr(opt(1)))
		If (opt(1) = 0) Then
			dum = htb_c(opt(2))
		Else
			dum = "中ボルト"
		End If
		PutElement("ボルト材料", al, dum, 1, 0)

		If dati3(4) = 0 Then
			' The friction-surface count is written as opt(3)+1; import subtracts 1.
			al = MakeStrProp("摩擦面", CStr(opt(3) + 1))
			al = al & MakeStrProp("穴径", Format(datf1(8), "##0.0"))

			dum = Format(dati3(2), "###")
			dum = dum & "-" & blt_c(opt(4))
			PutElement("端部ボルト", al, dum, 1, 0)
		End If

		PutElement("I", "", Format(resf(11), "#########.0"), 1, 0)
		PutElement("Z", "", Format(resf(12), "#########.0"), 1, 0)
		PutElement("A", "", Format(resf(13), "#########.0"), 1, 0)

		Call num_out_32(datf1(1), dum) : PutElement("lkx", "", dum, 1, 0)
		Call num_out_32(datf1(2), dum) : PutElement("lky", "", dum, 1, 0)
		Call num_out_41(resf(8), dum) : PutElement("λx", "", dum, 1, 0)
		Call num_out_41(resf(9), dum) : PutElement("λy", "", dum, 1, 0)
		Call num_out_41(resf(10), dum) : PutElement("λ1", "", dum, 1, 0)
		Call num_out_41(datf1(6), dum) : PutElement("l1", "", dum, 1, 0)
		Call num_out_41(datf1(7), dum) : PutElement("t", "", dum, 1, 0)

		PutElement("ft", "", num_out_f(resf(2)), 1, 0)
		PutElement("fb", "", num_out_f(resf(3)), 1, 0)
		PutElement("fc", "", num_out_f(resf(4)), 1, 0)
		Call prn_arg(dati3(5), dum)
		al = MakeStrProp("ID", CStr(dati3(5)))
		al = al & MakeStrProp("Name", dum)
		Call num_out_22(resf(5) + resf(6), dum)
		PutElement("検定比M", al, dum, 1, 0)

		Call num_out_22(resf(7), dum) : PutElement("検定比Q", "", dum, 1, 0)
		Call num_out_41(10.0 * resf(15), dum)
		PutElement("δ", "", dum, 1, 0)
		PutElement("δ_L", "", float_to_int_to_str(resf(Rn)), 1, 0)

		d = 0 : wkf(0) = datf1(0)
		For i = 0 To 2
			b = get_cmq_index(dati1(i))
			If b > 0 Then
				d = d + 1
				For j = 0 To 4
					wkf(j + 1) = datf2(i, j)
				Next
				Call PutCmqData(b, wkf, dati2(i), d, 1)
			End If
		Next

	End Sub

	'XMLファイルから鉄骨集合梁データの読み込み
	Public Function col_s_200() As Integer
		' Imports XML records into a fresh work file. The old file is kept as FilTmp and restored
		' if nothing was imported or an exception occurred; the backup is then deleted either way.
		Dim ag() As Single
		Dim c, n As Integer
		Dim _datf2(2, 4) As Single
		Dim ag1(7) As Single
		Dim dati1(2), dati2(2), dati3(11) As Integer
		Dim opt(4) As Integer
		Dim reader As System.Xml.XmlTextReader
		Dim title As String

		Dim ag0(16) As Single

		ReDim ag(8)
		ReDim dati1(2)
		ReDim dati2(2)
		ReDim dati3(11)
		ReDim opt(4)

		n = 0
		reader = New System.Xml.XmlTextReader(XmlFileName)
		' No external resources are resolved while reading.
		reader.XmlResolver = Nothing
		If System.IO.File.Exists(FilWrk) Then
			FileCopy(FilWrk, FilTmp)
			System.IO.File.Delete(FilWrk)
		End If

		Try

			While (reader.Read())
				If reader.NodeType = System.Xml.XmlNodeType.Element Then
					If reader.Name = "Record" Then
						' Each Record starts from defaults, so elements missing from it keep the
						' col_s_init values. Records are stored unchecked at slots 1..n.
						Call col_s_init(ag, _datf2, ag1, dati1, dati2, dati3, _
							opt, ag0, title)
						c = col_s_201(ag, _datf2, ag1, _
							dati1, dati2, dati3, opt, ag0, title, reader)
						If c > 0 Then
							n = n + 1
							col_s_170(ag, _datf2, ag1, _
								dati1, dati2, dati3, opt, ag0, title, n, 1)
						End If
					End If
				End If
			End While
		Catch
			n = 0
		End Try
		reader.Close()

		If n = 0 Then
			err_100(80, 0)
			If System.IO.File.Exists(FilTmp) Then FileCopy(FilTmp, FilWrk)
		End If
		If System.IO.File.Exists(FilTmp) Then System.IO.File.Delete(FilTmp)

		col_s_200 = n
	End Function

	'XMLファイルから鉄骨集合梁データの読み込み (サブ)
	Private Function col_s_201( _
		ByRef datf1() As Single, _
		ByRef datf2(,) As Single, _
		ByRef datf3() As Single, _
		ByRef dati1() As Integer, _
		ByRef dati2() As Integer, _
		ByRef dati3() As Integer, _
		ByRef opt() As Integer, _
		ByRef resf() As Single, _
		ByRef title As String, _
		ByRef reader As System.Xml.XmlTextReader) As Integer

		' Reads elements until the closing Record tag and returns 1, or returns 0 if the stream
		' ends first. Codes come from attributes on element start. Text is assigned by the most
		' recent element name, kept in kstr.
		Dim i0, i, j, n As Integer
		Dim kstr, val As String
		Dim wkf(5) As Single

		Try
			n = 0

			'要素を読み取る
			While (reader.Read())
				If reader.NodeType = System.Xml.XmlNodeType.Element Then
					kstr = reader.Name
					Select Case kstr
						Case "荷重種別" : dati3(7) = GetIntAttr(reader, "ID")
						Case "荷重の作用方向" : dati3(8) = GetIntAttr(reader, "ID")
						Case "応力の値" : dati3(10) = GetIntAttr(reader, "ID")
						Case "鉄骨材料" : opt(0) = GetIntAttr(reader, "ID")
						Case "ボルト材料" : opt(1) = GetIntAttr(reader, "ID")
						Case "端部ボルト"
							opt(3) = GetIntAttr(reader, "摩擦面") - 1
							datf1(8) = GetFloatAttr(reader, "穴径")
						Case "Load"
							' Only the first three Load elements are kept; any further ones are
							' ignored.
							If n <= 2 Then
								Call GetCmqData(dati1(n), wkf, dati2(n), reader)
								For j = 0 To 4
									datf2(n, j) = wkf(j + 1)
								Next
								n = n + 1
							End If
					End Select
				ElseIf reader.NodeType = System.Xml.XmlNodeType.Text Then
					val = reader.Value
					Select Case kstr
						Case "Name" : title = val
						Case "L" : datf1(0) = str_to_float(val)
						Case "M" : datf1(3) = str_to_float(val)
						Case "Q" : datf1(4) = str_to_float(val)
						Case "N" : datf1(5) = str_to_float(val)
						' get_stl_memb returns the shape family i0 and the index i. The family is
						' then found in DATA_TO_SNUM to recover the stored shape code.
						Case "部材" : get_stl_memb(val, i0, i, datf3, 0)
							dati3(1) = i
							For j = 0 To 14
								If i0 = DATA_TO_SNUM(j) Then
									dati3(0) = j : Exit For
								End If
							Next
						Case "ボルト材料" : opt(2) = get_list_index(val, htb_c, 2)
						Case "端部ボルト" : Call get_bar_data1(val, blt_c, 4, dati3(2), i, opt(4))
						Case "lkx" : datf1(1) = str_to_float(val)
						Case "lky" : datf1(2) = str_to_float(val)
						Case "l1" : datf1(6) = str_to_float(val)
						Case "t" : datf1(7) = str_to_float(val)
					End Select
				ElseIf reader.NodeType = System.Xml.XmlNodeType.EndElement AndAlso reader.Name = "Record" Then
					col_s_201 = 1 : Exit Function
				End If
			End While
		Catch
			' An error is reported and passed on, so col_s_200 discards the whole import.
			err_100(81, 0)
			Throw
		End Try

		col_s_201 = 0
	End Function

	''' <summary>
	''' Renders pages into the PDF until col_s_180 returns 0, adding a new page after each page that
	''' returns a next record. _pdf=1 routes the drawing to the PDF, so no Graphics is passed. A
	''' zero layout size produces no file.
	''' </summary>
	Public Sub col_s_pdf()
		pr_page_count = 1 : pr_data_count = 1
		Call pdf_init()

		If (pr_xn = 0) Or (pr_yn = 0) Then
			pr_page_count = 0 : pr_data_count = 0
			Exit Sub
		End If

		_pdf = 1

		While True
			pr_data_count = col_s_180(Nothing)
			If (pr_data_count = 0) Then
				pr_page_count = 0
				Exit While
			Else
				pr_page_count = pr_page_count + 1
				_c1pdf.NewPage()
			End If
		End While

		_pdf = 0
		_c1pdf.Save(PdfFileName)

		If inf_200("このPDF文書を開きますか？") = 1 Then

			Try
				System.Diagnostics.Process.Start(PdfFileName)
			Catch
				err_200("PDF文書が開けません", 0)
			End Try

		End If
	End Sub

	'印刷設定
	Public Sub load_prn_style()
		' Each dialog helper saves the active form's position in cur_left and cur_top before
		' showing its dialog. Helpers with a result return 1 on OK and 0 otherwise.
		Dim f As Form
		Dim d As frmPrnStyle

		f = Form.ActiveForm
		d = New frmPrnStyle
		cur_left = f.Left
		cur_top = f.Top
		d.ShowDialog()
		d.Dispose()
	End Sub

	'印刷の対象を選択
	Public Function load_print_data() As Integer
		Dim ok As Integer
		Dim f As Form
		Dim d As frmPrnData

		f = Form.ActiveForm
		d = New frmPrnData
		cur_left = f.Left
		cur_top = f.Top
		ok = 0
		If d.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			ok = 1
		End If
		d.Dispose()
		load_print_data = ok
	End Function

	'タイトルの変更
	Public Function load_title() As Integer
		Dim ok As Integer
		Dim f As Form
		Dim d As frmTitle

		f = Form.ActiveForm
		d = New frmTitle
		cur_left = f.Left
		cur_top = f.Top
		ok = 0
		If d.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			ok = 1
		End If
		d.Dispose()
		load_title = ok
	End Function

	'データの削除
	Public Function load_delete() As Integer
		Dim ok As Integer
		Dim f As Form
		Dim d As frmDelete

		f = Form.ActiveForm
		d = New frmDelete
		cur_left = f.Left
		cur_top = f.Top
		ok = 0
		If d.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			ok = 1
		End If
		d.Dispose()
		load_delete = ok
	End Function

	'データの並べ替え
	Public Function load_sort() As Integer
		Dim ok As Integer
		Dim f As Form
		Dim d As frmSort

		f = Form.ActiveForm
		d = New frmSort
		cur_left = f.Left
		cur_top = f.Top
		ok = 0
		If d.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			ok = 1
		End If
		d.Dispose()
		load_sort = ok
	End Function

	'ボルトの材料に関する資料
	Public Sub load_jis()
		Dim f As Form
		Dim d As frmMatJis

		f = Form.ActiveForm
		d = New frmMatJis
		cur_left = f.Left
		cur_top = f.Top
		d.ShowDialog()
		d.Dispose()
	End Sub

	'XMLファイルの出力
	Public Function load_exp_xml() As Integer
		Dim ok As Integer
		Dim f As Form
		Dim d As frmExpXml

		f = Form.ActiveForm
		d = New frmExpXml
		cur_left = f.Left
		cur_top = f.Top
		ok = 0
		If d.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			ok = 1
		End If
		d.Dispose()
		load_exp_xml = ok
	End Function

End Module
