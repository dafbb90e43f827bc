' Runs a composite-beam input and result form. get_val copies the text boxes, combos and check
' boxes into the shared arrays datf1, datf2, dati, opt and title, and show_dat copies them back.
' The calculation (beam_g_150) and the record store (beam_g_170 and beam_g_ref) work only on those
' arrays. counter holds the number of stored records and drives set_stat, which enables or
' disables the record menus. t_count grows with each write and triggers an inf_100 prompt before
' New, Open, import or close. frm_act is held at 1 while controls are filled by code. frmMain_Load
' must first fill the control arrays lblResf, txtDatf1, txtDatf2, cboShape and cboMem, because
' every other method indexes them.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam_g
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns 1 when beam_g_150 returns a positive value, after show_res displays the results.
	''' Otherwise it blanks all 27 result labels so no earlier result stays on screen, and returns
	''' 0.
	''' </summary>
	Private Function do_calc() As Integer
		Dim i, id As Integer
		
		' Refreshes the arrays from the controls first; without it the calculation would run on
		' whatever the last read or show_dat left in them.
		get_val()
		
		id = beam_g_150(datf1, datf2, dati, opt, resf)
		If id > 0 Then
			show_res()
			do_calc = 1
		Else
			For i = 0 To 26
				lblResf(i).Text = ""
			Next 
			do_calc = 0
		End If
		
	End Function
	
	
	Private Function do_read(ByVal n As Integer) As Integer
		' Loads record n into the shared arrays. Callers treat a positive return as success and
		' only then call show_dat.
		do_read = beam_g_ref(datf1, datf2, dati, opt, resf, title, n)
		
	End Function
	
	
	Private Function do_write(ByVal n As Integer) As Integer
		' mnuWrite passes counter + 1 here, so each new record is appended after the last one.
		do_write = beam_g_170(datf1, datf2, dati, opt, resf, title, n, 0)
		
	End Function
	
	
	''' <summary>
	''' One flag covers every action that needs at least one stored record. When counter is 0,
	''' cur_name is also cleared, so mnuSave then falls through to the naming dialog.
	''' </summary>
	Private Sub set_stat()
		Dim e As Boolean
		
		If counter = 0 Then
			cur_name = ""
			e = False
		Else
			e = True
		End If
		
		lblCount.Text = CStr(counter)
		
		mnuCopy1.Enabled = e
		mnuCopy2.Enabled = e
		mnuSort.Enabled = e
		mnuUpdate.Enabled = e
		mnuDelete.Enabled = e
		
		mnuPrint.Enabled = e
		mnuDataPrint.Enabled = e
		mnuPreview.Enabled = e
		
		mnuName.Enabled = e
		mnuSave.Enabled = e
		mnuSaveZip.Enabled = e
		mnuExpXml.Enabled = e
		mnuNameOld.Enabled = e
		mnuPdf.Enabled = e
		
		' Button 0 of ToolBar1 (open) and button 0 of ToolBar2 (write) are left enabled, because
		' both work with no records.
		ToolBar1.Buttons(1).Enabled = e
		ToolBar1.Buttons(2).Enabled = e
		ToolBar1.Buttons(3).Enabled = e
		ToolBar1.Buttons(4).Enabled = e
		ToolBar2.Buttons(1).Enabled = e
		
		Me.Text = frm_caption
		
	End Sub
	
	
	''' <summary>
	''' The array slots do not follow control order. datf1 0..12 come from txtDatf1, slots 17, 14
	''' and 15 come from txtSvf10, 12 and 13, slot 16 comes from txtFc, and slot 13 comes from the
	''' scallop box. show_dat reverses this same mapping, so the two methods must change together.
	''' </summary>
	Private Sub get_val()
		Dim i, idx1, j As Integer
		
		For i = 0 To 12
			datf1(i) = str_to_float(txtDatf1(i).Text)
		Next 
		datf1(17) = str_to_float(txtSvf10.Text)
		datf1(14) = str_to_float(txtSvf12.Text)
		datf1(15) = str_to_float(txtSvf13.Text)
		
		dati(16) = cboInpShape.SelectedIndex
		dati(17) = cboInpSize.SelectedIndex
		
		' Stored inverted (checked gives the int of False). show_dat applies Not again, so the
		' round trip returns the same box state.
		dati(9) = bool_to_int(Not chkWeb.Checked)
		dati(10) = bool_to_int(Not chkJoint.Checked)
		opt(6) = bool_to_int(chkSnow.Checked)
		
		opt(0) = cboSteelMat0.SelectedIndex
		opt(5) = cboSteelMat1.SelectedIndex
		opt(4) = cboBolt.SelectedIndex
		dati(14) = cboBarMat.SelectedIndex
		dati(13) = str_to_int(cboStad.Text, 0)
		datf1(16) = str_to_float(txtFc.Text)
		dati(12) = CInt(txtDati.Value)
		dati(11) = cboBar.SelectedIndex
		' Checked stores 2.1 and unchecked stores 0. show_dat tests for values above 2.0, so 2.1
		' reads back as checked.
		If chkScallop.Checked Then
			datf1(13) = 2.1
		Else
			datf1(13) = 0
		End If
		
		For i = 0 To 2
			dati(i) = cboShape(i).SelectedIndex
			' The member index is shp_num of the shape plus the combo position minus 1, because
			' combo item 0 is the shp_list(0) entry. For example, shp_num 24 with item 3 selected
			' stores 26, and show_dat restores 26 - 24 + 1 = 3.
			dati(3 + i) = shp_num(dati(i)) + cboMem(i).SelectedIndex - 1
		Next 
		
		' Mirrors set_ctr. Mode 1 takes position 2 from position 0, and mode 2 takes positions 1
		' and 2 from position 0. Values left in the disabled combos are overwritten here. The
		' first matching branch wins, so mode 2 in either combo copies both positions.
		If dati(16) = 2 Or dati(17) = 2 Then
			dati(1) = dati(0)
			dati(2) = dati(0)
		ElseIf dati(16) = 1 Or dati(17) = 1 Then 
			dati(2) = dati(0)
		End If
		' The size mode copies member indexes the same way the shape mode copies shapes, so
		' positions 1 and 2 reuse the member chosen at position 0.
		If dati(17) = 1 Then
			dati(5) = dati(3)
		ElseIf dati(17) = 2 Then 
			dati(4) = dati(3)
			dati(5) = dati(3)
		End If
		
		' Each datf2 row is zeroed first. Column 4 is only filled for shape 4, and shapes other
		' than 3 and 4 keep an all-zero row.
		For i = 0 To 2
			For j = 0 To 4
				datf2(i, j) = 0
			Next 
			' idx1 picks the control row to read from. In size mode 1, row 2 reads row 0; in size
			' mode 2, every row reads row 0.
			idx1 = i
			If dati(17) = 1 And i = 2 Then
				idx1 = 0
			ElseIf dati(17) = 2 Then 
				idx1 = 0
			End If
			' Shape 3 takes four typed dimensions from the text boxes. Shape 4 takes five values
			' from hp_shape, using the member index of the source row.
			If dati(i) = 3 Then
				For j = 0 To 3
					datf2(i, j) = str_to_float(txtDatf2(idx1, j).Text)
				Next 
			ElseIf dati(i) = 4 Then 
				For j = 0 To 4
					datf2(i, j) = hp_shape(dati(3 + idx1), j)
				Next 
			End If
		Next 
		
		title = txtTitle.Text
		
	End Sub
	
	
	''' <summary>
	''' a holds the enable state for the shape combos and b for the member combos. Mode 1 disables
	''' position 2, and mode 2 disables positions 1 and 2, matching the copying in get_val.
	''' </summary>
	Private Sub set_ctr()
		Dim e As Boolean
		Dim i, j As Integer
		Dim a(2), b(2) As Boolean
		
		For i = 0 To 2
			a(i) = True
			b(i) = True
		Next 
		
		If cboInpShape.SelectedIndex = 2 Then
			a(1) = False
			a(2) = False
		ElseIf cboInpShape.SelectedIndex = 1 Then 
			a(2) = False
		End If
		If cboInpSize.SelectedIndex = 2 Then
			b(1) = False
			b(2) = False
		ElseIf cboInpSize.SelectedIndex = 1 Then 
			b(2) = False
		End If
		
		For i = 0 To 2
			cboShape(i).Enabled = a(i)
			cboMem(i).Enabled = b(i)
			
			e = b(i)
			' The dimension boxes stay open only when their member combo is enabled and shape(i)
			' is 3. This reads the shape array, which show_dat keeps equal to dati(i), not the
			' combo itself.
			If e = True And shape(i) <> 3 Then e = False
			For j = 0 To 3
				txtDatf2(i, j).Enabled = e
				' Disabling also erases typed dimensions, so leaving shape 3 discards them.
				If e = False Then txtDatf2(i, j).Text = ""
			Next 
		Next 
		
		' With scallop checked, txtSvf12 is locked, but get_val still reads its text into
		' datf1(14).
		If chkScallop.CheckState = 1 Then
			txtSvf12.Enabled = False
		Else
			txtSvf12.Enabled = True
		End If
		
	End Sub
	
	
	''' <summary>
	''' Reverse of get_val. frm_act is held at 1 for the whole fill and dropped to 0 at the end.
	''' </summary>
	Private Sub show_dat()
		Dim i, j As Integer
		
		frm_act = 1
		
		For i = 0 To 12
			txtDatf1(i).Text = float_to_str(datf1(i), 0)
		Next 
		txtSvf10.Text = float_to_str(datf1(17), 0)
		txtSvf12.Text = float_to_str(datf1(14), 0)
		txtSvf13.Text = float_to_str(datf1(15), 0)
		
		cboInpShape.SelectedIndex = dati(16)
		cboInpSize.SelectedIndex = dati(17)
		chkWeb.Checked = Not int_to_bool(dati(9))
		chkJoint.Checked = Not int_to_bool(dati(10))
		chkSnow.Checked = int_to_bool(opt(6))
		
		cboSteelMat0.SelectedIndex = opt(0)
		cboSteelMat1.SelectedIndex = opt(5)
		cboBolt.SelectedIndex = opt(4)
		cboBarMat.SelectedIndex = dati(14)
		cboStad.Text = CStr(dati(13))
		txtFc.Text = float_to_str(datf1(16), 0)
		txtDati.Value = CDec(dati(12))
		cboBar.SelectedIndex = dati(11)
		
		If datf1(13) > 2.0# Then
			chkScallop.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkScallop.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		For i = 0 To 2
			cboShape(i).SelectedIndex = dati(i)
			shape(i) = dati(i)
			' set_memb_list rebuilds the member list for the new shape and ends by setting frm_act
			' to 0, which is why the next line raises it again.
			set_memb_list(i)
			frm_act = 1
			' For every shape except 3, the combo position is recovered from the stored member
			' index. Shape 3 has only a blank member item, so the stored dimensions fill the text
			' boxes instead.
			If dati(i) <> 3 Then
				cboMem(i).SelectedIndex = dati(3 + i) - shp_num(dati(i)) + 1
				For j = 0 To 3
					txtDatf2(i, j).Text = ""
				Next 
			Else
				For j = 0 To 3
					txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
				Next 
			End If
		Next 
		
		txtTitle.Text = title
		
		frm_act = 0
		
	End Sub
	
	
	''' <summary>
	''' beam_g_dsp fills m_dsp with display text and sets a flag in n for each result. A nonzero
	''' flag colours that label red. n has MAX_RESF + 1 elements because VB bounds are inclusive.
	''' </summary>
	Private Sub show_res()
		Dim i As Integer
		Dim n(MAX_RESF) As Integer
		
		beam_g_dsp(dati, resf, n, MAX_RESF)
		For i = 0 To MAX_RESF
			lblResf(i).Text = m_dsp(i)
			If n(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next 
		
	End Sub
	
	
	''' <summary>
	''' Rebuilds member list n from shape(n). Item 0 is always shp_list(0), followed by a fixed
	''' range: 1..23, 24..48 and 49..73 for shapes 0 to 2, and 74..73+h_pat for shape 4. For
	''' example, h_pat 5 gives 74..78. Shape 3 gets a single blank item with no selection.
	''' </summary>
	Private Sub set_memb_list(ByVal n As Integer)
		Dim i, r, e As Integer
		
		frm_act = 1
		cboMem(n).Items.Clear()
		
		If shape(n) = 3 Then
			cboMem(n).Items.Add(" ")
		Else
			cboMem(n).Items.Add(shp_list(0))
			Select Case shape(n)
				Case 0
					r = 1 : e = 23
				Case 1
					r = 24 : e = 48
				Case 2
					r = 49 : e = 73
				Case 4
					r = 74 : e = 73 + h_pat
			End Select
			For i = r To e
				cboMem(n).Items.Add(shp_list(i))
			Next 
			' Resets the selection to the leading item on every rebuild; show_dat then overrides
			' it with the stored member.
			cboMem(n).SelectedIndex = 0
		End If
		
		frm_act = 0
		
	End Sub
	
	
	''' <summary>
	''' Saves the form position into cur_left and cur_top before showing frmUpdate. When load0 is 0,
	''' frmUpdate is shown fresh; otherwise the existing window is made visible and activated.
	''' </summary>
	Private Sub show_update()
		
		cur_left = Me.Left
		cur_top = Me.Top
		
		If load0 = 0 Then
			frmUpdate.Show()
		Else
			frmUpdate.Visible = True
			frmUpdate.Activate()
		End If
		
	End Sub
	
	
	''' <summary>
	''' After refreshing the menus, the update window is hidden once no records remain, but only if
	''' it has been loaded (load0 not 0).
	''' </summary>
	Private Sub update_stat()
		
		set_stat()
		If counter = 0 And Not load0 = 0 Then
			frmUpdate.Visible = False
		End If
		
	End Sub
	
	
	''' <summary>
	''' The order here matters. ext_def runs before get_ext_name builds the file filters, and the
	''' control arrays are filled before anything clears them or set_memb_list and set_ctr index
	''' them.
	''' </summary>
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, j, id As Integer
		Dim fnam As String
		
		job_id = 6
		mode = 0
		
		job_name = "合成梁の設計"
		pr_caption = job_name
		
		ext_def()
		
		set_stat()
		Me.Left = cur_left
		Me.Top = cur_top
		
		frmMain = Me
		OpenFileDialog1.InitialDirectory = cur_dir
		SaveFileDialog1.InitialDirectory = cur_dir
		OpenFileDialog1.Filter = get_ext_name()
		OpenFileDialog1.FilterIndex = 1
		SaveFileDialog1.Filter = get_ext_name()
		SaveFileDialog1.FilterIndex = 1
		OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
		OpenFileDialog2.FilterIndex = 1
		OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
		OpenFileDialog3.FilterIndex = 1
		SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
		SaveFileDialog2.FilterIndex = 1
		
		lblResf(0) = lblResf0
		lblResf(1) = lblResf1
		lblResf(2) = lblResf2
		lblResf(3) = lblResf3
		lblResf(4) = lblResf4
		lblResf(5) = lblResf5
		lblResf(6) = lblResf6
		lblResf(7) = lblResf7
		lblResf(8) = lblResf8
		lblResf(9) = lblResf9
		lblResf(10) = lblResf10
		lblResf(11) = lblResf11
		lblResf(12) = lblResf12
		lblResf(13) = lblResf13
		lblResf(14) = lblResf14
		lblResf(15) = lblResf15
		lblResf(16) = lblResf16
		lblResf(17) = lblResf17
		lblResf(18) = lblResf18
		lblResf(19) = lblResf19
		lblResf(20) = lblResf20
		lblResf(21) = lblResf21
		lblResf(22) = lblResf22
		lblResf(23) = lblResf23
		lblResf(24) = lblResf24
		lblResf(25) = lblResf25
		lblResf(26) = lblResf26
		For i = 0 To 26
			lblResf(i).Text = ""
		Next 
		
		txtDatf1(0) = txtDatf10
		txtDatf1(1) = txtDatf11
		txtDatf1(2) = txtDatf12
		txtDatf1(3) = txtDatf13
		txtDatf1(4) = txtDatf14
		txtDatf1(5) = txtDatf15
		txtDatf1(6) = txtDatf16
		txtDatf1(7) = txtDatf17
		txtDatf1(8) = txtDatf18
		txtDatf1(9) = txtDatf19
		txtDatf1(10) = txtDatf110
		txtDatf1(11) = txtDatf111
		txtDatf1(12) = txtDatf112
		For i = 0 To 12
			txtDatf1(i).Text = ""
		Next 
		txtDatf2(0, 0) = txtDatf20
		txtDatf2(0, 1) = txtDatf21
		txtDatf2(0, 2) = txtDatf22
		txtDatf2(0, 3) = txtDatf23
		txtDatf2(1, 0) = txtDatf24
		txtDatf2(1, 1) = txtDatf25
		txtDatf2(1, 2) = txtDatf26
		txtDatf2(1, 3) = txtDatf27
		txtDatf2(2, 0) = txtDatf28
		txtDatf2(2, 1) = txtDatf29
		txtDatf2(2, 2) = txtDatf210
		txtDatf2(2, 3) = txtDatf211
		For i = 0 To 2
			For j = 0 To 3
				txtDatf2(i, j).Text = ""
			Next 
		Next 
		
		txtSvf10.Text = "2"
		txtSvf12.Text = "1"
		txtSvf13.Text = "1"
		
		cboShape(0) = cboShape0
		cboShape(1) = cboShape1
		cboShape(2) = cboShape2
		cboMem(0) = cboMem0
		cboMem(1) = cboMem1
		cboMem(2) = cboMem2
		' The extra shape entry is offered only when h_pat is positive, since shape 4 lists
		' shp_list entries 74..73+h_pat.
		For i = 0 To 2
			If h_pat > 0 Then
				cboShape(i).Items.Add("H-特殊")
			End If
		Next 
		
		For i = 0 To 4
			cboBolt.Items.Add(blt_c(i))
		Next 
		
		' Seeds datf1 13..15 with 1; the next get_val overwrites them from the controls.
		For i = 13 To 15
			datf1(i) = 1
		Next 
		
		ToolTip1.SetToolTip(LabelL, "スパン長")
		ToolTip1.SetToolTip(LabelML, "長期の曲げモーメント")
		ToolTip1.SetToolTip(LabelME, "地震時の曲げモーメント")
		ToolTip1.SetToolTip(LabelQL, "長期のせん断力")
		ToolTip1.SetToolTip(LabelB, "スラブの有効幅")
		ToolTip1.SetToolTip(LabelT, "スラブの厚さ")
		ToolTip1.SetToolTip(LabelTD, "スラブのかさ上げ高さ")
		
		picSlab.Image = ImageList3.Images(0)
		
		' frm_act stays at 1 while defaults are chosen and is set back after each set_memb_list
		' call, then cleared once set_ctr has run.
		frm_act = 1
		For i = 0 To 2
			cboShape(i).SelectedIndex = 0
			set_memb_list(i)
			frm_act = 1
		Next 
		
		cboInpShape.SelectedIndex = 0
		cboInpSize.SelectedIndex = 0
		
		chkWeb.CheckState = System.Windows.Forms.CheckState.Checked
		chkJoint.CheckState = System.Windows.Forms.CheckState.Checked
		cboBar.SelectedIndex = 0
		cboSteelMat0.SelectedIndex = 0
		cboSteelMat1.SelectedIndex = 0
		cboBolt.SelectedIndex = 2
		cboBarMat.SelectedIndex = 0
		
		chkScallop.CheckState = System.Windows.Forms.CheckState.Checked
		
		set_ctr()
		
		frm_act = 0
		
		' An XML path on the command line is imported through beam_g_200, whose positive return
		' becomes the record count. cur_name is cleared so the first save asks for a file name.
		' Otherwise a plain command line takes the shape_check and show_update path.
		If get_command_line_xml(fnam) = True Then
			XmlFileName = fnam
			id = beam_g_200()
			If id > 0 Then
				counter = id
				cur_name = ""
				current = 0
				Me.Text = frm_caption()
				show_update()
			End If
		ElseIf get_command_line() = True Then 
			shape_check()
			show_update()
		End If
		
	End Sub
	
	
	Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
		mode = 0
		update_stat()
		
	End Sub
	
	
	Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		
		' Stores the window position with put_win_pos, then disposes frmUpdate along with this
		' form.
		put_win_pos(Me.Left, Me.Top, 0)
		frmUpdate.Dispose()
		
	End Sub
	
	
	''' <summary>
	''' inf_100(9) decides what happens. A return of 0 saves; if cur_name is still empty afterwards,
	''' the naming dialog was cancelled and closing is stopped. A return of -1 stops closing. Any
	''' other value closes without saving.
	''' </summary>
	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim id As Integer
		
		If t_count > 0 Then
			id = inf_100(9)
			If id = 0 Then
				mnuSave_Click(eventSender, eventArgs)
				If cur_name = "" Then eventArgs.Cancel = True
			ElseIf id = -1 Then 
				eventArgs.Cancel = True
				Exit Sub
			End If
		End If
		
	End Sub
	
	
	''' <summary>
	''' An inf_100(10) return of 0 aborts. Otherwise stored records are dropped by setting counter
	''' to 0 and the write count t_count is reset.
	''' </summary>
	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		Dim id As Integer
		
		If t_count > 0 Then
			id = inf_100(10)
			If id = 0 Then Exit Sub
			t_count = 0
		End If
		
		counter = 0
		current = 0
		update_stat()
		
	End Sub
	
	
	''' <summary>
	''' A positive read_data return triggers shape_check, then path, name and directory are taken
	''' from the chosen file. Updating cur_dir makes the next dialog open in the same folder.
	''' </summary>
	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		Dim i, id As Integer
		
		If t_count > 0 Then
			id = inf_100(10)
			If id = 0 Then Exit Sub
		End If
		
		OpenFileDialog1.InitialDirectory = cur_dir
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			i = read_data(OpenFileDialog1.FileName, 0)
			If i > 0 Then
				shape_check()
				cur_path = OpenFileDialog1.FileName
				cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				
				put_recent_file()
				
				Me.Text = frm_caption()
				show_update()
			End If
		End If
		
	End Sub
	
	
	''' <summary>
	''' Handles two menu items and tells them apart by the sender's caption. Setting id to 1 selects
	''' the older file format. The late-bound .text call works only because Option Strict is Off,
	''' and renaming that menu caption would silently select the normal format.
	''' </summary>
	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim id As Integer = 0
		
		If eventSender.text = "旧版の形式で保存(&L)..." Then
			id = 1
		End If
		
		SaveFileDialog1.InitialDirectory = cur_dir
		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			write_data(SaveFileDialog1.FileName, id, 0)
			
			cur_path = SaveFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			
			put_recent_file()
			
			Me.Text = frm_caption()
		End If
		
	End Sub
	
	
	''' <summary>
	''' Without a name, this falls back to Save As. A plain file is written directly. For a zip, the
	''' data is written to FilTmp and frmWriteZip overwrites the archive at cur_path.
	''' </summary>
	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		
		If cur_name = "" Then
			mnuName_Click(eventSender, eventArgs)
		ElseIf QueryZip(cur_path) = False Then 
			write_data(cur_path, 0, 0)
		Else
			write_data(FilTmp, 0, 0)
			Dim frm As frmWriteZip = New frmWriteZip
			frm.OverwriteZipFile(cur_path, cur_name)
			frm.Dispose()
		End If
	End Sub
	
	Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
		Dim t_id As Integer
		If t_count > 0 Then
			t_id = inf_100(10)
			If t_id = 0 Then Exit Sub
		End If
		
		Dim frm As frmReadZip = New frmReadZip
		
		frm.OpenZipFile()
		' A positive nStat means frmReadZip produced FilTmp. cur_path becomes the archive, while
		' cur_name comes from the inner file. FilTmp is deleted whether or not read_data
		' succeeded.
		If frm.nStat > 0 Then
			If read_data(FilTmp, 0) > 0 Then
				shape_check()
				cur_path = frm.strZip
				cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				
				put_recent_file()
				
				Me.Text = frm_caption()
				show_update()
			End If
			System.IO.File.Delete(FilTmp)
		End If
		
		frm.Dispose()
	End Sub
	
	Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
		' The data must be in FilTmp before frmWriteZip packs it. The name and path change only if
		' the archive dialog reports success.
		write_data(FilTmp, 0, 0)
		
		Dim frm As frmWriteZip = New frmWriteZip
		
		frm.SaveZipFile()
		If frm.nStat > 0 Then
			cur_path = frm.strZip
			cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			
			put_recent_file()
			
			Me.Text = frm_caption()
		End If
		
		frm.Dispose()
	End Sub
	
	Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
		' Blocked in trial mode. The folder of the previous PDF is reused as the starting
		' directory.
		If bTrial = True Then
			err_100(99, 1)
			Exit Sub
		End If
		
		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
		End If
		
		If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			PdfFileName = SaveFileDialog2.FileName
			beam_g_pdf()
		End If
	End Sub
	
	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		' Export needs at least one stored record; with none, err_100(12, 0) is reported instead.
		If counter = 0 Then
			err_100(12, 0)
		ElseIf load_exp_xml() > 0 Then 
			beam_g_190()
		End If
	End Sub
	
	Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
		Dim n As Integer
		If t_count > 0 Then
			n = inf_100(10)
			If n = 0 Then Exit Sub
		End If
		
		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
		End If
		
		If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			XmlFileName = OpenFileDialog2.FileName
			' A positive count from beam_g_200 replaces counter. cur_name is cleared so a later
			' save prompts for a name.
			n = beam_g_200()
			If n > 0 Then
				counter = n
				cur_name = ""
				current = 0
				Me.Text = frm_caption()
				show_update()
			End If
		End If
		
	End Sub
	
	Private Sub mnuByText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByText.Click
		Dim n As Integer
		If t_count > 0 Then
			n = inf_100(10)
			If n = 0 Then Exit Sub
		End If
		
		If OpenFileDialog3.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			TxtFileName = OpenFileDialog3.FileName
			' beam_g_300 reads the file named in TxtFileName; its positive return becomes the new
			' record count.
			n = beam_g_300(datf1, datf2, dati, opt, resf, title)
			If n > 0 Then
				counter = n
				cur_name = ""
				current = 0
				Me.Text = frm_caption()
				show_update()
			End If
		End If
		
	End Sub
	
	Private Sub mnuByXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByXml.Click
		Dim id, n As Integer
		Dim i As String
		If t_count > 0 Then
			id = inf_100(10)
			If id = 0 Then Exit Sub
		End If
		
		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
		End If
		
		If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			' TxtFileName is temporarily pointed at FilTmp so XmlToText writes there and
			' beam_g_300 reads it back. The original name is restored and the temporary file
			' deleted even if the conversion fails.
			i = TxtFileName
			TxtFileName = FilTmp
			XmlFileName = OpenFileDialog2.FileName
            If XmlToText(0) > 0 Then
                n = beam_g_300(datf1, datf2, dati, opt, resf, title)
                If n > 0 Then
                    counter = n
                    cur_name = ""
                    current = 0
                    Me.Text = frm_caption()
                    show_update()
                End If
            End If
			TxtFileName = i
            System.IO.File.Delete(FilTmp)
        End If
	End Sub
	
	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		If bTrial = True Then
			err_100(99, 1)
			Exit Sub
		End If
		
		' A fresh PrinterSettings is used for each print. Page and data counters restart at 1 so
		' the print handler begins from the first page.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			pr_page_count = 1
			pr_data_count = 1
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.DocumentName = cur_name
			PrintDocument1.Print()
		End If
	End Sub
	
	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		Dim frm As frmPreview = New frmPreview
		
		pr_page_count = 1
		pr_data_count = 1
		PrintDocument1.DocumentName = cur_name
		frm.PrintPreviewControl1.Document = PrintDocument1
		' Confirming the preview goes on to the print dialog through mnuPrint_Click, so the trial
		' check still applies.
		If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			mnuPrint_Click(eventSender, eventArgs)
		End If
		frm.Dispose()
	End Sub
	
	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
		
		' job_flg is set to -1 before the selection dialog. A value of 1 afterwards means print,
		' and anything else means preview. pr_some_data is cleared whatever happens.
		job_flg = - 1
		If load_print_data() > 0 Then
			pr_some_data = 1
			If job_flg = 1 Then
				mnuPrint_Click(eventSender, eventArgs)
			Else
				mnuPreview_Click(eventSender, eventArgs)
			End If
		End If
		pr_some_data = 0
		
	End Sub
	
	Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
		load_prn_style()
	End Sub
	
	Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
		
		' Loads the last stored record (index counter) into the controls, then set_ctr restores
		' the enable states.
		If do_read(counter) > 0 Then
			show_dat()
			set_ctr()
		End If
		
	End Sub
	
	Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
		
		job_flg = - 1
		If load_title() > 0 Then
			' load_title leaves the chosen record index in job_flg, which is then passed as the
			' record to read.
			If do_read(job_flg) > 0 Then
				show_dat()
				set_ctr()
			End If
		End If
		
	End Sub
	
	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		
		job_flg = - 1
		If load_delete() > 0 Then
			' load_delete returns the remaining record count in job_flg.
			counter = job_flg
			set_stat()
		End If
		
	End Sub
	
	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		
		job_flg = - 1
		If load_sort() > 0 Then
			set_stat()
		End If
		
	End Sub
	
	Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
		
		show_update()
		
	End Sub
	
	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		Dim i, id As Integer
		
		' The return value is not used; do_calc already blanks the labels on failure.
		id = do_calc()
		
	End Sub
	
	''' <summary>
	''' Appends the current input as record counter + 1. On success, only the per-record inputs are
	''' cleared (numbers, dimensions, member choice, results and title). Shape, mode, material and
	''' check box settings carry over to the next record.
	''' </summary>
	Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
		Dim i, j, id As Integer
		
		get_val()
		id = do_write(counter + 1)
		If id > 0 Then
			counter = counter + 1
			
			title = ""
			For i = 0 To 12
				txtDatf1(i).Text = ""
			Next 
			frm_act = 1
			For i = 0 To 2
				cboMem(i).SelectedIndex = 0
				For j = 0 To 3
					txtDatf2(i, j).Text = ""
				Next 
			Next 
			frm_act = 0
			For i = 0 To 26
				lblResf(i).Text = ""
			Next 
			txtTitle.Text = title
			
			set_ctr()
			
			' Each successful write raises t_count, which later triggers the save prompts in
			' Closing and New.
			t_count = t_count + 1
			update_stat()
			
		End If
		
	End Sub
	
	Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
		
		load_jis()
		
	End Sub
	
	
	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
		
	End Sub
	
	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
		
	End Sub
	
	
	
	Private Sub ToolBar1_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Toolbar button positions map onto menu handlers, so enabling or disabling them in
		' set_stat must keep the same indexes.
		Select Case ToolBar1.Buttons.IndexOf(CType(eventArgs.Button, System.Windows.Forms.ToolBarButton))
			Case 0 'テクスト読込
				mnuOpen_Click(eventSender, eventArgs)
			Case 1 'テクスト保存
				mnuSave_Click(eventSender, eventArgs)
			Case 2 '印刷
				mnuPrint_Click(eventSender, eventArgs)
			Case 3 '印刷プレビュー
				mnuPreview_Click(eventSender, eventArgs)
			Case 4 '複写
				mnuCopy1_Click(eventSender, eventArgs)
		End Select
		
	End Sub
	
	Private Sub ToolBar2_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Select Case ToolBar2.Buttons.IndexOf(CType(eventArgs.Button, System.Windows.Forms.ToolBarButton))
			Case 0
				mnuWrite_Click(eventSender, eventArgs)
			Case 1 '変更
				mnuUpdate_Click(eventSender, eventArgs)
		End Select
		
	End Sub

End Class
