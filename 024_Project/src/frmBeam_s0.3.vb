' Moves beam input between the form's controls and the shared arrays datf1, datf2, datf3, dati1,
' dati2, dati3, opt, resf, dat_name and title, and stores or loads them as numbered records
' through Beam_s. get_val copies controls into the arrays, do_write stores record current, do_read
' loads record n, and show_dat copies the arrays back into controls. set_ctr, show_res and
' show_section then refresh enabled states, results and the section label. Record navigation
' always saves the current record before loading a neighbour, and frm_act is raised to 1 while
' controls are filled from code and reset to 0 afterwards.
Option Strict Off
Option Explicit On

Partial Public Class frmBeam_s0
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns 1 only when the current record is stored, after which results and section are
	''' redrawn and t_count is incremented; on failure nothing is redrawn and 0 is returned.
	''' </summary>
	Private Function do_calc() As Integer

		' Must run first, because do_write passes the arrays that get_val fills.
		Call get_val()
		If do_write(current) > 0 Then
			Call show_res()
			Call show_section()
			t_count += 1
			do_calc = 1
		Else
			do_calc = 0
		End If

	End Function

	''' <summary>
	''' Loads record n into the shared arrays; the show_before and show_next callers treat a result
	''' above 0 as success.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer

		do_read = Beam_s.beam_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title, n)

	End Function

	''' <summary>
	''' Stores the shared arrays as record n; the trailing 0 is passed unchanged on every call.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer

		do_write = Beam_s.beam_s_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title, n, 0)

	End Function

	''' <summary>
	''' nStat 0 takes the title from cboTitle and remembers it in cur_title; any other value reuses
	''' cur_title.
	''' </summary>
	Private Sub get_val(Optional ByVal nStat As Integer = 0)

		Dim i As Integer

		datf1(0) = str_to_float(txtDatf10.Text)
		datf1(1) = str_to_float(txtDatf11.Text)
		datf1(2) = str_to_float(txtDatf12.Text)

		dati3(10) = bool_to_int(chkStress.Checked)
		' With stress input off, datf1(3) and datf1(4) are zeroed so stale values are not stored.
		If chkStress.Checked Then
			datf1(3) = str_to_float(txtDatf13.Text)
			datf1(4) = str_to_float(txtDatf14.Text)
		Else
			For i = 3 To 4
				datf1(i) = 0
			Next
		End If
		datf1(5) = str_to_float(txtDatf15.Text)

		dati3(9) = cboSupport.SelectedIndex
		dati3(8) = cboLoad.SelectedIndex
		dati3(0) = Beam_s.ShapeIndexToData(cboShape.SelectedIndex)
		dati3(2) = txtDati30.Value
		opt(4) = cboBolt.SelectedIndex
		' And binds tighter than Or, so this matches shape codes 8 to 10 or 3; only these take
		' typed dimensions, and other codes keep datf3(0..3) unchanged.
		If (8 <= dati3(0)) And (dati3(0) <= 10) Or (dati3(0) = 3) Then
			For i = 0 To 3
				datf3(i) = str_to_float(txtDatf3(i).Text)
			Next
		End If

		If radHifuku0.Checked = True Then
			dati3(4) = 0
		ElseIf radHifuku1.Checked = True Then
			dati3(4) = 1
		Else
			dati3(4) = 2
		End If

		' datf1(9) is read only for the second and third radio choices; otherwise 0 is stored.
		If dati3(4) > 0 Then
			datf1(9) = str_to_float(txtSvf11.Text)
		Else
			datf1(9) = 0
		End If
		datf1(10) = 1
		datf1(11) = str_to_float(txtSvf13.Text)
		datf1(12) = str_to_float(txtSvf14.Text)
		dati3(11) = cboM0.SelectedIndex

		' Stored inverted; show_dat inverts it back when the record is loaded.
		dati3(3) = bool_to_int((Not chkJiju.Checked))
		dati3(7) = bool_to_int(chkZakutsu.Checked)

		datf1(6) = str_to_float(txtDatf16.Text)
		datf1(7) = str_to_float(txtDatf17.Text)
		datf1(8) = str_to_float(txtDatf18.Text)

		datf1(14) = str_to_float(txtFc.Text)

		dati3(12) = str_to_int(txtStad.Text, 0)
		dati3(13) = txtDati31.Value

		opt(0) = cboSteelMat.SelectedIndex
		opt(1) = cboBoltMat.SelectedIndex
		opt(2) = cboHTB.SelectedIndex
		opt(3) = cboMasatsu.SelectedIndex

		datf1(13) = str_to_float(txtSvf10.Text)

		' Blanks all three load slots first, so a slot whose combo is at index 0 is stored as
		' zeros with name "-".
		For i = 0 To 2
			dati1(i) = 0
			dati2(i) = 0
			Dim j As Integer
			For j = 0 To 4
				datf2(i, j) = 0
			Next
			dat_name(i) = "-"
		Next
		For i = 0 To 2
			Dim l As Integer = cboCmqNum(i).SelectedIndex

			If l > 0 Then
				' Support index 2 uses the second half of the load list, e.g. combo index 2 reads
				' cmq_list(18), matching init_cmq, which then lists cmq_name 17 to 20.
				If cboSupport.SelectedIndex = 2 Then
					l += 16
				End If
				dati1(i) = cmq_list(l)
				dati2(i) = bool_to_int(chkDati2(i).Checked)
				Dim j As Integer
				For j = 0 To 4
					' For load type 13 the second value is read as an integer and anything below
					' 0.1, such as a blank or 0, becomes 1.
					If dati1(i) = 13 And j = 1 Then
						datf2(i, j) = str_to_int(txtDatf2(i, j).Text, 0)
						If datf2(i, j) < 0.1 Then
							datf2(i, j) = 1
						End If
					Else
						datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
					End If
				Next
				dat_name(i) = lblName(i).Text
			End If
		Next

		' Clears the optional slots in dati3, datf3 and datf1 so that a disabled protection
		' section is stored as zeros.
		For i = 14 To 20
			dati3(i) = 0
		Next
		For i = 8 To 15
			datf3(i) = 0
		Next
		For i = 15 To 17
			datf1(i) = 0
		Next

		dati3(20) = bool_to_int(chkDouble.Checked)

		dati3(14) = bool_to_int(chkHogo1.Checked)
		datf1(16) = str_to_float(txtSvf15.Text)

		If dati3(14) > 0 Then
			dati3(15) = cboHogo1.SelectedIndex
			Dim l As Integer
			' Choice 4 maps to shp_num(6); combo index 1 gives shp_num(l) itself, and show_dat
			' reverses this with +1.
			If dati3(15) <> 4 Then
				l = dati3(15)
			Else
				l = 6
			End If
			dati3(16) = shp_num(l) + cboHogo2.SelectedIndex - 1
			dati3(17) = cboHogo3.SelectedIndex
			datf1(15) = str_to_float(txtHogo5.Text)

			If dati3(15) = 3 Then
				datf3(8) = str_to_float(txtHogo1.Text)
				datf3(9) = str_to_float(txtHogo2.Text)
				datf3(10) = str_to_float(txtHogo3.Text)
				datf3(11) = str_to_float(txtHogo4.Text)
			ElseIf dati3(15) = 4 Then
				' Copies five dimensions from hp_shape, whose row is the offset from shp_num(6),
				' e.g. combo index 1 reads row 0.
				If cboHogo2.SelectedIndex > 0 Then
					For i = 0 To 4
						datf3(8 + i) = hp_shape(dati3(16) - shp_num(6), i)
					Next
				Else
					For i = 0 To 4
						datf3(8 + i) = 0
					Next
				End If
			End If
			dati3(18) = bool_to_int(chkHogo2.Checked)
			dati3(19) = cboHogo4.SelectedIndex
			If dati3(19) = 2 Then
				datf1(17) = str_to_float(txtHogo6.Text)
			Else
				datf1(17) = 0
			End If
		End If

		If nStat = 0 Then
			title = cboTitle.Text
			cur_title = title
		Else
			title = cur_title
		End If
		' Writes the title into item current-1; an exception, such as an index past the list end,
		' is swallowed so the read still completes.
		frm_act = 1
		Try
			cboTitle.Items(current - 1) = title
		Catch ex As Exception
		End Try
		frm_act = 0

	End Sub

	''' <summary>
	''' nStat selects which group to refresh: 0 all, 1 shape, 2 support, 3 stress plus support, 4
	''' the third checkbox group and 5 protection; set_ctr_cmq runs only for 0.
	''' </summary>
	Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

		Dim b As Boolean
		Dim i As Integer
		If (nStat = 0) Or (nStat = 1) Then
			Dim l As Integer = Beam_s.ShapeIndexToData(cboShape.SelectedIndex)
			' Codes 3 and 9 enable four dimension boxes and 8 and 10 enable two; all other codes
			' disable typing and enable the member-list link.
			Select Case l
				Case 3, 9
					For i = 0 To 3
						txtDatf3(i).Enabled = True
					Next
					If l = 3 Then
						lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
					Else
						lblSection.Text = "せい x 幅 x 板厚 x ｒ"
					End If
					LinkMembShow.Enabled = False
				Case 8, 10
					For i = 0 To 1
						txtDatf3(i).Enabled = True
					Next
					For i = 2 To 3
						txtDatf3(i).Enabled = False
					Next
					If l = 10 Then
						lblSection.Text = "直径 x 板厚"
					Else
						lblSection.Text = "せい x 板厚"
					End If
					LinkMembShow.Enabled = False
				Case Else
					For i = 0 To 3
						txtDatf3(i).Enabled = False
					Next
					' The placeholder text is shown only when dati3(1) is 0; otherwise
					' show_section keeps the member label.
					If dati3(1) = 0 Then
						lblSection.Text = "（部材一覧から選択してください）"
					End If
					LinkMembShow.Enabled = True
			End Select

			' The controls for datf1(6..8), txtFc, txtStad and txtDati31 are enabled only for
			' shape codes up to 3 and for 11.
			If (l <= 3) Or (l = 11) Then
				b = True
			Else
				b = False
			End If
			txtDatf16.Enabled = b
			txtDatf17.Enabled = b
			txtDatf18.Enabled = b
			LabelB.Enabled = b
			LabelT.Enabled = b
			LabelTD.Enabled = b
			LabelFc.Enabled = b
			LabelStadD.Enabled = b
			LabelStadN.Enabled = b
			txtFc.Enabled = b
			txtStad.Enabled = b
			txtDati31.Enabled = b
		End If

		If (nStat = 0) Or (nStat = 3) Then
			b = chkStress.Checked
			txtDatf13.Enabled = b
			txtDatf14.Enabled = b
			LabelM.Enabled = b
			LabelQ.Enabled = b
			' Turning stress input on resets all three load slots to index 0 and locks them;
			' turning it off only unlocks the combos.
			If b = True Then
				Call init_cmq()
				Call set_ctr_cmq()
				For i = 0 To 2
					cboCmqNum(i).Enabled = False
				Next
			Else
				For i = 0 To 2
					cboCmqNum(i).Enabled = True
				Next
			End If
		End If

		If (nStat = 0) Or (nStat = 4) Then
			b = chkJiju.Checked
			radHifuku0.Enabled = b
			radHifuku1.Enabled = b
			radHifuku2.Enabled = b
			txtSvf11.Enabled = b
			lblSvf11.Enabled = b
		End If

		If (nStat = 0) Or (nStat = 2) Or (nStat = 3) Then
			If cboSupport.SelectedIndex < 2 Then
				b = True
			Else
				b = False
			End If
			txtSvf13.Enabled = b
			txtSvf14.Enabled = b
			lblSvf13.Enabled = b
			lblSvf14.Enabled = b

			' cboM0 is disabled for support index 2 or while stress input is on.
			If (cboSupport.SelectedIndex = 2) Or (chkStress.Checked = True) Then
				b = False
			Else
				b = True
			End If
			cboM0.Enabled = b
			LabelM0.Enabled = b
		End If


		If nStat = 0 Then
			Call set_ctr_cmq()
		End If

		If (nStat = 0) Or (nStat = 5) Then
			b = chkHogo1.Checked
			LabelHogo3.Enabled = b
			LabelHogo4.Enabled = b
			LabelHogo5.Enabled = b
			LabelHogo6.Enabled = b
			LabelHogo7.Enabled = b
			LabelHogo8.Enabled = b
			LabelHogo9.Enabled = b
			LabelHogo10.Enabled = b
			LabelHogo11.Enabled = b
			LabelHogo12.Enabled = b
			LabelHogo13.Enabled = b
			LabelHogo14.Enabled = b
			LabelHogo15.Enabled = b
			cboHogo1.Enabled = b
			cboHogo2.Enabled = b
			cboHogo3.Enabled = b
			cboHogo4.Enabled = b
			txtHogo1.Enabled = b
			txtHogo2.Enabled = b
			txtHogo3.Enabled = b
			txtHogo4.Enabled = b
			txtHogo5.Enabled = b
			txtHogo6.Enabled = b
			chkHogo2.Enabled = b
			' Within an enabled protection group, txtHogo1-4 follow cboHogo1 index 3 and txtHogo6
			' follows cboHogo4 index 2, the same cases in which get_val reads them.
			If chkHogo1.Checked = True Then
				If cboHogo1.SelectedIndex <> 3 Then
					b = False
				Else
					b = True
				End If
				txtHogo1.Enabled = b
				txtHogo2.Enabled = b
				txtHogo3.Enabled = b
				txtHogo4.Enabled = b
				LabelHogo5.Enabled = b
				LabelHogo6.Enabled = b
				LabelHogo7.Enabled = b
				LabelHogo8.Enabled = b
				LabelHogo9.Enabled = b

				If cboHogo4.SelectedIndex <> 2 Then
					b = False
				Else
					b = True
				End If

				LabelHogo14.Enabled = b
				LabelHogo15.Enabled = b
				txtHogo6.Enabled = b
			End If
		End If
	End Sub

	''' <summary>
	''' Index 0 disables and blanks a slot, resets its picture radio to the first option and
	''' unchecks chkDati2. For a chosen load, each input whose lblInp1 caption is blank is disabled,
	''' so only parameters that show_cmq_label labelled stay editable.
	''' </summary>
	Private Sub set_ctr_cmq()
		Dim b As Boolean
		Dim i As Integer
		For i = 0 To 2
			If cboCmqNum(i).SelectedIndex <> 0 Then
				b = True
			Else
				b = False
			End If
			Dim j As Integer
			For j = 0 To 4
				txtDatf2(i, j).Enabled = b
				chkDati2(i).Enabled = b
				radCmqPic(i, 0).Enabled = b
				radCmqPic(i, 1).Enabled = b
				If b = False Then
					txtDatf2(i, j).Text = ""
					lblInp1(i, j).Text = ""
					lblInp2(i, j).Text = ""
				Else
					If lblInp1(i, j).Text = "" Then
						txtDatf2(i, j).Enabled = False
						txtDatf2(i, j).Text = ""
					End If
				End If
			Next
			If b = False Then
				radCmqPic(i, 0).Checked = True
				chkDati2(i).Checked = False
			End If
		Next
	End Sub

	''' <summary>
	''' Shows "current / counter" and disables Previous on the first record and Next on the last;
	''' with counter 1 both are disabled.
	''' </summary>
	Private Sub set_stat()

		lblCount.Text = CStr(current) & " / " & CStr(counter)
		ToolBar2.Buttons.Item(1).Enabled = True
		ToolBar2.Buttons.Item(2).Enabled = True
		mnuBefore.Enabled = True
		mnuNext.Enabled = True
		If current = 1 Then
			ToolBar2.Buttons.Item(1).Enabled = False
			mnuBefore.Enabled = False
		End If
		If current = counter Then
			ToolBar2.Buttons.Item(2).Enabled = False
			mnuNext.Enabled = False
		End If

		Me.Text = frm_caption()

	End Sub

	''' <summary>
	''' The neighbour is read only after the current record is stored; current changes only after a
	''' successful read, so a failure leaves the form on the same record.
	''' </summary>
	Private Sub show_before()

		Call get_val()

		If (do_write(current) > 0) Then
			If (do_read(current - 1) > 0) Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				Call show_section()
				current = current - 1
				Call set_stat()
			End If
		End If

	End Sub

	Private Sub show_next()

		Call get_val()

		If (do_write(current) > 0) Then
			If (do_read(current + 1) > 0) Then
				Call show_dat()
				Call set_ctr()
				Call show_res()
				Call show_section()
				current = current + 1
				Call set_stat()
			End If
		End If

	End Sub

	''' <summary>
	''' The record index of cboTitle is not touched here; title_set rebuilds that list separately.
	''' </summary>
	Private Sub show_dat()

		Dim i, j As Integer
		frm_act = 1

		txtDatf10.Text = float_to_str(datf1(0), 0)
		txtDatf11.Text = float_to_str(datf1(1), 0)
		txtDatf12.Text = float_to_str(datf1(2), 0)
		chkStress.Checked = int_to_bool(dati3(10))
		If dati3(10) > 0 Then
			txtDatf13.Text = float_to_str(datf1(3), 0)
			txtDatf14.Text = float_to_str(datf1(4), 0)
		Else
			txtDatf13.Text = ""
			txtDatf14.Text = ""
		End If
		txtDatf15.Text = float_to_str(datf1(5), 0)
		cboSupport.SelectedIndex = dati3(9)
		' Integer division makes support indexes 2 and 3 give canti 1 and indexes 0 and 1 give 0;
		' it must be set before init_cmq fills the load lists.
		canti = dati3(9) \ 2
		cboLoad.SelectedIndex = dati3(8)
		cboShape.SelectedIndex = Beam_s.DataToShapeIndex(dati3(0))
		shape = Beam_s.ShapeIndexToData(cboShape.SelectedIndex)
		txtDati30.Value = dati3(2)
		cboBolt.SelectedIndex = opt(4)

		If ((8 <= dati3(0)) And (dati3(0) <= 10)) Or (dati3(0) = 3) Then
			For i = 0 To 3
				txtDatf3(i).Text = float_to_str(datf3(i), 0)
			Next
		Else
			For i = 0 To 3
				txtDatf3(i).Text = ""
			Next
		End If

		If dati3(4) = 0 Then
			radHifuku0.Checked = True
		ElseIf dati3(4) = 1 Then
			radHifuku1.Checked = True
		Else
			radHifuku2.Checked = True
		End If
		txtSvf11.Text = float_to_str(datf1(9), 0)
		txtSvf13.Text = float_to_str(datf1(11), 0)
		txtSvf14.Text = float_to_str(datf1(12), 0)
		cboM0.SelectedIndex = dati3(11)

		chkJiju.Checked = (Not int_to_bool(dati3(3)))
		chkZakutsu.Checked = int_to_bool(dati3(7))

		txtDatf16.Text = float_to_str(datf1(6), 0)
		txtDatf17.Text = float_to_str(datf1(7), 0)
		txtDatf18.Text = float_to_str(datf1(8), 0)

		txtFc.Text = float_to_str(datf1(14), 0)

		txtStad.Text = CStr(dati3(12))
		txtDati31.Value = dati3(13)

		cboSteelMat.SelectedIndex = opt(0)
		cboBoltMat.SelectedIndex = opt(1)
		cboHTB.SelectedIndex = opt(2)
		cboMasatsu.SelectedIndex = opt(3)
		txtSvf10.Text = float_to_str(datf1(13), 0)

		Call init_cmq()
		Call set_ctr_cmq()
		' Raised again because init_cmq resets frm_act to 0.
		frm_act = 1
		For i = 0 To 2
			If dati1(i) > 0 Then
				Dim l As Integer = get_cmq_index(dati1(i))

				' A load type with no list entry stops the loop and leaves the remaining slots
				' empty; for canti 16 is subtracted to turn a list index into a combo index.
				If l < 0 Then
					Exit For
				Else
					If canti > 0 Then
						l -= 16
					End If
					cboCmqNum(i).SelectedIndex = l
					chkDati2(i).Checked = int_to_bool(dati2(i))
					' show_cmq_label blanks the inputs, so the stored values are written after it.
					Call show_cmq_label(i)
					Call show_cmq_pic(i)
					For j = 0 To 4
						txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
					Next
					pic_cmq_index(i) = l
					lblName(i).Text = dat_name(i)
				End If
			End If
		Next

		frm_act = 1
		cboHogo3.SelectedIndex = 0
		chkDouble.Checked = int_to_bool(dati3(20))
		chkHogo1.Checked = int_to_bool(dati3(14))
		txtSvf15.Text = float_to_str(datf1(16), 0)

		txtHogo1.Text = ""
		txtHogo2.Text = ""
		txtHogo3.Text = ""
		txtHogo4.Text = ""
		txtHogo5.Text = ""
		txtHogo6.Text = ""
		chkHogo2.Checked = False
		' shape_hogo is set and set_memb_list rebuilds cboHogo2 before its index is restored, e.g.
		' dati3(16) equal to shp_num(l) selects index 1.
		If chkHogo1.Checked = True Then
			cboHogo1.SelectedIndex = dati3(15)
			shape_hogo = dati3(15)
			Call set_memb_list()
			Dim l As Integer
			If dati3(15) <> 4 Then
				l = dati3(15)
			Else
				l = 6
			End If
			cboHogo2.SelectedIndex = dati3(16) - shp_num(l) + 1
			cboHogo3.SelectedIndex = dati3(17)
			txtHogo5.Text = float_to_str(datf1(15), 0)

			If dati3(15) = 3 Then
				txtHogo1.Text = float_to_str(datf3(8), 0)
				txtHogo2.Text = float_to_str(datf3(9), 0)
				txtHogo3.Text = float_to_str(datf3(10), 0)
				txtHogo4.Text = float_to_str(datf3(11), 0)
			End If
			chkHogo2.Checked = int_to_bool(dati3(18))
			cboHogo4.SelectedIndex = dati3(19)
			If dati3(19) = 2 Then
				txtHogo6.Text = float_to_str(datf1(17), 0)
			End If
		Else
			shape_hogo = 0
			cboHogo1.SelectedIndex = 0
			Call set_memb_list()
		End If

		frm_act = 1
		cboTitle.Text = title
		cur_title = title
		frm_act = 0

	End Sub

	''' <summary>
	''' beam_s_dsp fills rflg for entries 0 to MAX_RESF; each label takes its text from Beam_s.m_dsp
	''' and turns red when its flag is nonzero.
	''' </summary>
	Private Sub show_res()

		Dim rflg(MAX_RESF) As Integer
		Call Beam_s.beam_s_dsp(datf1, dati3, resf, rflg, MAX_RESF)
		Dim i As Integer
		For i = 0 To MAX_RESF
			lblResf(i).Text = Beam_s.m_dsp(i)
			If rflg(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next

	End Sub

	Private Sub show_section()

		txtDati30.Value = dati3(2)
		txtDati31.Value = dati3(13)

		' Typed-dimension shapes keep the caption set_ctr gave them.
		If dati3(0) = 3 Or (dati3(0) >= 8 And dati3(0) <= 10) Then
			Exit Sub
		End If

		If dati3(1) > 0 Then
			Dim s As String
			Select Case dati3(0)
				Case 4
					s = "[ - "
				Case 5
					s = "C - "
				Case 6
					s = "2[ - "
				Case 7
					s = "2C - "
				Case 12
					s = "L - "
				Case 13
					s = "2L - "
				Case Else
					s = "H - "
			End Select
			Dim ii As Integer
			' Dimensions start at datf3(0) for code 11 and datf3(4) otherwise; the label appends
			' up to three more values and stops at the first below 0.001, so a zero thickness ends
			' it early.
			If dati3(0) = 11 Then
				ii = 0
			Else
				ii = 4
			End If
			s = s & float_to_str(datf3(ii), 0)
			Dim i As Integer
			For i = 1 To 3
				If datf3(ii + i) < 0.001 Then
					Exit For
				End If
				s = s & " x " & float_to_str(datf3(ii + i), 0)
			Next
			lblSection.Text = s
		End If

	End Sub

	' タイトルの設定
	Private Sub title_set()

		Dim i As Integer
		Dim s As String
		Dim t As String

		' Reads each title with title_fil from FilWrk, which is opened as file number 1, using the
		' offset (i-1)*datsize+1; e.g. record 3 starts at 2*datsize+1. The typed text is restored
		' afterwards.
		frm_act = 1
		t = cboTitle.Text
		cboTitle.Items.Clear()
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		For i = 1 To counter
			Call title_fil(s, 1, (i - 1) * datsize + 1)
			cboTitle.Items.Add(s)
		Next
		FileClose(1)

		cboTitle.Text = t
		frm_act = 0

	End Sub

	Private Sub pic_clear(ByVal nTarget As Integer)

		' Paints the picture box white through a temporary Graphics object that is disposed at End
		' Using.
		Using g As System.Drawing.Graphics = picCmq(nTarget).CreateGraphics
			g.Clear(System.Drawing.Color.White)
		End Using

	End Sub

	''' <summary>
	''' load_def(k,0) gives how many parameters the load has, and load_def(k,1..) index the caption
	''' tables; with a count of 2, the first two caption pairs are filled and the last three are
	''' blanked.
	''' </summary>
	Private Sub show_cmq_label(ByVal nTarget As Integer)

		Dim i As Integer
		Dim k As Integer = cboCmqNum(nTarget).SelectedIndex
		If k = 0 Then Exit Sub
		If canti > 0 Then
			k += 16
		End If
		For i = 1 To 5
			If i <= load_def(k, 0) Then
				lblInp1(nTarget, i - 1).Text = dis_inp1(load_def(k, i))
				lblInp2(nTarget, i - 1).Text = dis_inp2(load_def(k, i))
			Else
				lblInp1(nTarget, i - 1).Text = ""
				lblInp2(nTarget, i - 1).Text = ""
			End If
			txtDatf2(nTarget, i - 1).Text = ""
		Next

	End Sub

	Private Sub show_cmq_pic(ByVal nTarget As Integer)

		' The redraw link is shown only when the second picture option is chosen; the picture is
		' refreshed only for a selected load.
		If radCmqPic(nTarget, 0).Checked = True Then
			LinkRedraw(nTarget).Visible = False
		Else
			LinkRedraw(nTarget).Visible = True
		End If

		If cboCmqNum(nTarget).SelectedIndex = 0 Then Exit Sub
		Select Case nTarget
			Case 0
				picCmq0.Refresh()
			Case 1
				picCmq1.Refresh()
			Case 2
				picCmq2.Refresh()
		End Select

	End Sub

	Private Sub init_cmq()

		Dim i, j As Integer

		' Each combo gets cmq_name(0) followed by 1 to 16, or by 17 to 20 when canti is set, so
		' combo index i means list entry i or i+16, the offset used throughout.
		frm_act = 1
		For j = 0 To 2
			cboCmqNum(j).Items.Clear()
			cboCmqNum(j).Items.Add(cmq_name(0))
			If canti = 0 Then
				For i = 1 To 16
					cboCmqNum(j).Items.Add(cmq_name(i))
				Next
			Else
				For i = 17 To 20
					cboCmqNum(j).Items.Add(cmq_name(i))
				Next
			End If
			cboCmqNum(j).SelectedIndex = 0
			LinkRedraw(j).Visible = False
			Call pic_clear(j)

			pic_cmq_index(j) = 0
			lblName(j).Text = "-"
		Next
		frm_act = 0

	End Sub

	''' <summary>
	''' Returns -1 when no load is chosen or nothing can be drawn, 0 for the first picture option,
	''' and 1 when txtDatf10 exceeds 0.001 and at least one of the five inputs is nonzero; nLoad
	''' receives the list index and wk_cmq(0..5) the values read.
	''' </summary>
	Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer

		Dim i As Integer
		Dim n As Integer

		get_pic_stat = -1
		nLoad = cboCmqNum(nTarget).SelectedIndex
		If nLoad > 0 Then
			If canti > 0 Then
				nLoad += 16
			End If
			If radCmqPic(nTarget, 0).Checked = True Then
				get_pic_stat = 0
			Else
				wk_cmq(0) = str_to_float(txtDatf10.Text)
				If wk_cmq(0) > 0.001F Then
					n = 0
					For i = 0 To 4
						wk_cmq(i + 1) = str_to_float(txtDatf2(nTarget, i).Text)
						If Math.Abs(wk_cmq(i + 1)) > 0.001 Then
							n += 1
						End If
					Next
					If n > 0 Then
						get_pic_stat = 1
					End If
				End If
			End If
		End If

	End Function

	Private Sub set_memb_list()

		Dim i, ns, ne As Integer
		frm_act = 1
		cboHogo2.Items.Clear()
		' Choice 3 gets a single blank entry and no selection; choice 4 lists h_pat entries from
		' shp_num(6), and choice 1, for example, lists shp_list(24..48) after the first entry.
		If shape_hogo = 3 Then
			cboHogo2.Items.Add(" ")
			frm_act = 0
			Exit Sub
		End If

		cboHogo2.Items.Add(shp_list(0))

		Select Case shape_hogo
			Case 0 'H形鋼
				ns = 1
				ne = 23
			Case 1 '溝形鋼
				ns = 24
				ne = 48
			Case 2 '山形鋼
				ns = 49
				ne = 73
			Case 4 '管柱
				ns = shp_num(6)
				ne = ns + h_pat - 1
		End Select

		For i = ns To ne
			cboHogo2.Items.Add(shp_list(i))
		Next
		cboHogo2.SelectedIndex = 0
		frm_act = 0

	End Sub

End Class
