' Runs the record editor form. do_read loads one record of a work store into shared arrays (datf,
' dati, opt1, bar_pla, resf, title, kei_mat), show_dat copies it onto the controls, and get_val
' reads the controls back before do_write stores the record again. current is the 1-based position
' of the shown record and counter is the record count. cboTitle lists one title per record, so
' list index current - 1 matches current. Stepping to the previous, next or picked record saves
' the shown one first and stays put if that save fails. While frm_act is 1,
' cboTitle_SelectedIndexChanged ignores the programmatic control changes made in that time.
Option Strict Off
Option Explicit On
Partial Public Class frmKai0
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Saves the form into the current record and, only when do_write returns 1 or more, refreshes
	''' results and drawing. It then returns 1, and otherwise 0, since the function value keeps its
	''' default. t_count rises on each success. While it is above 0, New, Open, Open Zip and XML
	''' import ask inf_100(10) before going on.
	''' </summary>
	Private Function do_calc() As Integer
		
		get_val()
		If do_write(current) >= 1 Then
			show_res()
			t_count += 1
			update_draw()
			do_calc = 1
		End If
		
	End Function
	
	''' <summary>
	''' Loads record n into the shared arrays and title. Callers treat a result of 1 or more as
	''' success and leave the form as it is otherwise.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		
		Dim f As Integer
		
		f = kai_ref(datf, dati, bar_pla, opt1, opt2, resf, title, kei_mat, n)
		
		do_read = f
		
	End Function
	
	''' <summary>
	''' Stores the shared arrays and title as record n, passing 0 as the last argument. The callers
	''' that check the result treat a value below 1 as a failed save.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		
		Dim f As Integer
		
		f = kai_170(datf, dati, bar_pla, opt1, opt2, resf, title, kei_mat, n, 0)
		
		do_write = f
		
	End Function
	
	''' <summary>
	''' nStat = 1 takes the title from cur_title, kept as shown or when the list dropped down. By
	''' SelectedIndexChanged the combo text already shows the newly picked title, and that title
	''' must not be written over the old record.
	''' </summary>
	Private Sub get_val(Optional ByVal nStat As Integer = 0)
		
		' Entries 0 to 12 come from the text boxes in order. datf(13) is not touched here, so it
		' keeps whatever the last do_read left, and datf(14) comes from cboFc further down.
		datf(0) = str_to_float(txtDatf0.Text)
		datf(1) = str_to_float(txtDatf1.Text)
		datf(2) = str_to_float(txtDatf2.Text)
		datf(3) = str_to_float(txtDatf3.Text)
		datf(4) = str_to_float(txtDatf4.Text)
		datf(5) = str_to_float(txtDatf5.Text)
		datf(6) = str_to_float(txtDatf6.Text)
		datf(7) = str_to_float(txtDatf7.Text)
		datf(8) = str_to_float(txtDatf8.Text)
		datf(9) = str_to_float(txtDatf9.Text)
		datf(10) = str_to_float(txtDatf10.Text)
		datf(11) = str_to_float(txtDatf11.Text)
		datf(12) = str_to_float(txtDatf12.Text)
		
		' Combo positions are stored as zero-based SelectedIndex values, which show_dat writes
		' back unchanged, so reordering a combo's items would change the meaning of stored
		' records.
		dati(0) = txtDati.Value
		opt1(0) = cboOpt10.SelectedIndex
		opt1(1) = cboOpt11.SelectedIndex
		opt1(2) = cboOpt12.SelectedIndex
		dati(1) = cboBar.SelectedIndex
		datf(14) = str_to_float(cboFc.Text) '追加 2010.06.29
		
		' Check boxes are kept as integers through bool_to_int and restored by int_to_bool in
		' show_dat.
		opt1(3) = bool_to_int(chkOpt.Checked)
		opt1(4) = bool_to_int(chkGamma.Checked) '2013.10.22
		
		If nStat = 0 Then
			title = cboTitle.Text
			cur_title = title
		Else
			title = cur_title
		End If
		
		'02-09-26 追加　Start
		
		frm_act = 1
		
		' Replaces the current record's list entry so the drop-down shows the edited title at
		' once. frm_act is 1 around it, so any selection event raised by the replacement is
		' ignored. The Try swallows the error raised when current is 0 or lies beyond the list.
		Try
			cboTitle.Items.Item(current - 1) = title
		Catch oExcept As System.Exception
		End Try
		
		frm_act = 0
		
		'02-09-26 追加　End
		
	End Sub
	
	Private Sub set_ctr()
		
		Dim bEnable As Boolean
		
		' The bar inputs are enabled only when cboOpt10 is at index 1 and opt1(2) equals
		' cboOpt12's selection. get_val fills opt1(2) from that combo, and show_dat writes it back
		' to the combo.
		If (opt1(2) = cboOpt12.SelectedIndex) And (cboOpt10.SelectedIndex = 1) Then
			bEnable = True
		Else
			bEnable = False
		End If
		
		lblDatf10.Enabled = bEnable
		txtDatf10.Enabled = bEnable
		lblDati1.Enabled = bEnable
		lblDati2.Enabled = bEnable
		txtDati.Enabled = bEnable
		cboBar.Enabled = bEnable
		
		' cboOpt12 is usable only when the two indexes add up to 2, for example 1 and 1, or 2 and
		' 0.
		If (cboOpt10.SelectedIndex + cboOpt11.SelectedIndex) = 2 Then
			cboOpt12.Enabled = True
		Else
			cboOpt12.Enabled = False
		End If
		
		' With cboOpt10 away from index 0, the field is locked and reset to 1, so get_val then
		' stores 1 in datf(12).
		If cboOpt10.SelectedIndex = 0 Then
			lblDatf12.Enabled = True
			txtDatf12.Enabled = True
		Else
			lblDatf12.Enabled = False
			txtDatf12.Enabled = False
			txtDatf12.Text = "1"
		End If
		
	End Sub
	
	Private Sub set_stat()
		
		' Shows the position as current / counter, for example 3 / 5. ToolBar2 buttons 1 and 2 are
		' previous and next, matching ToolBar2_ButtonClick.
		lblCount.Text = CStr(current) & " / " & CStr(counter)
		ToolBar2.Buttons(1).Enabled = True
		ToolBar2.Buttons(2).Enabled = True
		mnuBefore.Enabled = True
		mnuNext.Enabled = True
		' Both directions end up disabled when counter is 1, so the menus and toolbar cannot ask
		' for record 0 or counter + 1.
		If current = 1 Then
			ToolBar2.Buttons(1).Enabled = False
			mnuBefore.Enabled = False
		End If
		If current = counter Then
			ToolBar2.Buttons(2).Enabled = False
			mnuNext.Enabled = False
		End If
		
		Me.Text = frm_caption()
		
	End Sub
	
	Private Sub show_before()
		
		' The shown record is saved before the previous one is read. If either step fails, current
		' and the form stay as they were. show_res runs before current is decremented, using only
		' the freshly read arrays.
		get_val()
		If do_write(current) >= 1 Then
			If do_read(current - 1) >= 1 Then
				show_dat()
				set_ctr()
				show_res()
				current = current - 1
				set_stat()
				update_draw()
			End If
		End If
		
	End Sub
	
	Private Sub show_next()
		
		' Same order as show_before, one record forward.
		get_val()
		If do_write(current) >= 1 Then
			If do_read(current + 1) >= 1 Then
				show_dat()
				set_ctr()
				show_res()
				current = current + 1
				set_stat()
				update_draw()
			End If
		End If
		
	End Sub
	
	Private Sub show_dat()
		
		' frm_act stays 1 while the controls are filled, so setting cboTitle.Text does not make
		' the change handler treat the load as a user pick and save over it.
		frm_act = 1
		
		txtDatf0.Text = float_to_str(datf(0), 0)
		txtDatf1.Text = float_to_str(datf(1), 0)
		txtDatf2.Text = float_to_str(datf(2), 0)
		txtDatf3.Text = float_to_str(datf(3), 0)
		txtDatf4.Text = float_to_str(datf(4), 0)
		txtDatf5.Text = float_to_str(datf(5), 0)
		txtDatf6.Text = float_to_str(datf(6), 0)
		txtDatf7.Text = float_to_str(datf(7), 0)
		txtDatf8.Text = float_to_str(datf(8), 0)
		txtDatf9.Text = float_to_str(datf(9), 0)
		txtDatf10.Text = float_to_str(datf(10), 0)
		txtDatf11.Text = float_to_str(datf(11), 0)
		txtDatf12.Text = float_to_str(datf(12), 0)
		txtDati.Value = dati(0)
		cboOpt10.SelectedIndex = opt1(0)
		cboOpt11.SelectedIndex = opt1(1)
		cboOpt12.SelectedIndex = opt1(2)
		' Stored indexes must lie within each combo's item range, or the assignment throws.
		cboBar.SelectedIndex = dati(1)
		
		cboFc.Text = float_to_str(datf(14), 0) '追加 2010.06.29
		chkOpt.Checked = int_to_bool(opt1(3))
		chkGamma.Checked = int_to_bool(opt1(4)) '2013.10.22
		cboTitle.Text = title
		' cur_title is synced so that a later get_val(1) writes back this record's own title.
		cur_title = title
		
		frm_act = 0
		
	End Sub
	
	Private Sub show_res()
		
		' r_col gets one colour flag per result label, 0 to MAX_RESF. Only 26 labels are bound in
		' Load, so MAX_RESF must not exceed 25.
		Dim r_col(MAX_RESF) As Integer
		Dim i As Integer
		
		'2013.10.23
		Call kai_dsp(dati, bar_pla, resf, r_col, MAX_RESF)
		For i = 0 To MAX_RESF
			lblResf(i).Text = m_dsp(i)
			If r_col(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next 
		
		' A dati(2) of -1 leaves the bar combos untouched.
		If dati(2) = -1 Then Exit Sub
		
		If dati(2) < 2 Then
			txtDati.Value = dati(0)
		End If
		
		' For each of the 8 bar positions, row dati(2) of refr decides whether it applies. bar_pla
		' holds a per-position value at 0 to 7, the cboBarKei index at 8 to 15 and the cboBarPitch
		' index at 16 to 23, so position 2 uses bar_pla(2), bar_pla(10) and bar_pla(18).
		For i = 0 To 7
			If (refr(dati(2), i) <> 1) Or (bar_pla(i) <= 0) Then
				' Indexes 9 and 11 are the blank entries appended last in Load, so a position that
				' does not apply, or has a value of 0 or less, shows empty.
				cboBarKei(i).SelectedIndex = 9
				cboBarPitch(i).SelectedIndex = 11
			Else
				cboBarKei(i).SelectedIndex = bar_pla(8 + i)
				cboBarPitch(i).SelectedIndex = bar_pla(16 + i)
			End If
			' Enabling depends only on refr, so an applicable position with a zero value stays
			' editable even though it shows blank.
			If refr(dati(2), i) <> 1 Then
				cboBarKei(i).Enabled = False
				cboBarPitch(i).Enabled = False
			Else
				cboBarKei(i).Enabled = True
				cboBarPitch(i).Enabled = True
			End If
		Next 
		
	End Sub
	
	Private Sub pic_clear()
		
		Dim gr As System.Drawing.Graphics
		
		' A Graphics from CreateGraphics draws straight on the control outside a paint event and
		' has to be disposed here.
		gr = picShape.CreateGraphics()
		gr.Clear(System.Drawing.Color.White)
		gr.Dispose()
		
	End Sub
	
	Private Sub update_draw()
		
		' Drawing is refreshed only when pic_flag is 1; otherwise the picture keeps its last
		' content.
		If pic_flag <> 1 Then Exit Sub
		
		pic_clear()
		' Refresh repaints picShape at once after the white clear.
		picShape.Refresh()
		
	End Sub
	
	Private Sub title_set()
		
		Dim strTmp As String
		Dim min As Integer
		Dim max As Integer
		Dim i As Integer
		Dim cur_str As String
		Dim f As Integer
		
		frm_act = 1
		
		' The typed text is saved here and put back after the list is rebuilt, since Items.Clear
		' would otherwise lose it. frm_act guards both changes.
		cur_str = cboTitle.Text
		
		cboTitle.Items.Clear()
		
		f = 1
		
		' The work file is opened as file number 1 for binary reading, so no other code may hold
		' number 1 open at this point.
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
		
		min = f
		max = counter
		
		' Records run from 1 to counter. With counter 0 the loop is skipped and the list stays
		' empty.
		For i = min To max
			
			' Each record takes datsize bytes and FileOpen positions are 1-based, so record i
			' begins at ((i - 1) * datsize) + 1. For example, record 3 with a datsize of 100
			' starts at byte 201.
			title_fil(strTmp, 1, ((i - 1) * datsize) + 1)
			
			cboTitle.Items.Add(strTmp)
			
		Next 
		
		FileClose(1)
		
		cboTitle.Text = cur_str
		
		frm_act = 0
		
	End Sub
	
	Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		load0 = 1
		
		Me.Text = frm_caption()
		
		Me.Left = cur_left
		Me.Top = cur_top + 30
		
		OpenFileDialog1.InitialDirectory = cur_dir
		SaveFileDialog1.InitialDirectory = cur_dir
		OpenFileDialog1.Filter = get_ext_name()
		OpenFileDialog1.FilterIndex = 1
		SaveFileDialog1.Filter = get_ext_name()
		SaveFileDialog1.FilterIndex = 1
		
		OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
		OpenFileDialog2.FilterIndex = 1
		SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
		SaveFileDialog2.FilterIndex = 1
		
		Me.ShowInTaskbar = bTaskBar
		
		' The designer labels and combos are put into the lblResf, cboBarKei and cboBarPitch
		' arrays so that show_res can address them by index.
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
		
		Dim ii As Integer
		
		For ii = 0 To 25
			lblResf(ii).Text = ""
		Next 
		
		ToolTip1.SetToolTip(lblDatf0, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf1, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf2, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf3, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf4, "段部の幅")
		ToolTip1.SetToolTip(lblDatf5, "段部の高さ")
		ToolTip1.SetToolTip(lblDatf6, "スラブ厚")
		ToolTip1.SetToolTip(lblDatf7, "コンクリート縁から引張り鉄筋重心まで")
		ToolTip1.SetToolTip(lblDatf8, "段床部分の全荷重")
		ToolTip1.SetToolTip(lblDatf9, "踊場部分の全荷重")
		ToolTip1.SetToolTip(lblDatf10, "手すりの重量")
		
		LabelPos1.Text = LabelPos1.Text + vbLf + "上端筋"
		LabelPos2.Text = LabelPos2.Text + vbLf + "下端筋"
		LabelPos3.Text = LabelPos3.Text + vbLf + "上端筋"
		LabelPos4.Text = LabelPos4.Text + vbLf + "下端筋"
		LabelPos5.Text = LabelPos5.Text + vbLf + "上端筋"
		LabelPos6.Text = LabelPos6.Text + vbLf + "下端筋"
		LabelPos7.Text = LabelPos7.Text + vbLf + "上端筋"
		LabelPos8.Text = LabelPos8.Text + vbLf + "下端筋"
		LabelCol1.Text = LabelCol1.Text + vbLf + "(at)"
		
		cboBarKei(0) = cboBarKei0
		cboBarKei(1) = cboBarKei1
		cboBarKei(2) = cboBarKei2
		cboBarKei(3) = cboBarKei3
		cboBarKei(4) = cboBarKei4
		cboBarKei(5) = cboBarKei5
		cboBarKei(6) = cboBarKei6
		cboBarKei(7) = cboBarKei7
		
		cboBarPitch(0) = cboBarPitch0
		cboBarPitch(1) = cboBarPitch1
		cboBarPitch(2) = cboBarPitch2
		cboBarPitch(3) = cboBarPitch3
		cboBarPitch(4) = cboBarPitch4
		cboBarPitch(5) = cboBarPitch5
		cboBarPitch(6) = cboBarPitch6
		cboBarPitch(7) = cboBarPitch7
		
		' Each cboBarKei gets 9 entries from kei and then a blank at index 9. Each cboBarPitch
		' gets 11 entries from at_n and then a blank at index 11. show_res uses those blank
		' indexes to clear a position.
		For ii = 0 To 7
			Dim i As Integer
			
			For i = 0 To 8
				cboBarKei(ii).Items.Add(kei(i))
			Next 
			
			cboBarKei(ii).Items.Add("      ")
			cboBarKei(ii).SelectedIndex = 9
			
			For i = 0 To 10
				cboBarPitch(ii).Items.Add(at_n(i))
			Next 
			
			cboBarPitch(ii).Items.Add("    ")
			cboBarPitch(ii).SelectedIndex = 11
		Next 
		
		' get_val reads cboFc's Text rather than its index into datf(14), so the order of these
		' values carries no meaning.
		cboFc.Items.Clear()
		cboFc.Items.Add("18")
		cboFc.Items.Add("21")
		cboFc.Items.Add("24")
		cboFc.Items.Add("27")
		cboFc.Items.Add("30")
		cboFc.Items.Add("33")
		cboFc.Items.Add("36")
		cboFc.Text = "21"
		
		' PanelBar is laid over picShape and stays hidden until LinkBar2 shows it.
		PanelBar.BringToFront()
		PanelBar.Left = picShape.Left
		PanelBar.Top = picShape.Top
		PanelBar.Visible = False
		
		'02-12-02 変更　Start
		
		mnuNext.Text = "次のデータを表示(&F)"
		mnuNext.Shortcut = Shortcut.CtrlF
		
		'02-12-02 変更　End
		
		frm_act = 1
		' frm_act is 1 around the radio change, so code that checks it treats this start-up
		' setting as programmatic.
		radPic0.Checked = True
		frm_act = 0
		
		' Text boxes start empty except txtDatf7 at 40 and txtDatf11 and txtDatf12 at 1. They are
		' replaced once a record is loaded.
		txtDatf0.Text = ""
		txtDatf1.Text = ""
		txtDatf2.Text = ""
		txtDatf3.Text = ""
		txtDatf4.Text = ""
		txtDatf5.Text = ""
		txtDatf6.Text = ""
		txtDatf7.Text = "40"
		txtDatf8.Text = ""
		txtDatf9.Text = ""
		txtDatf10.Text = ""
		txtDatf11.Text = "1"
		txtDatf12.Text = "1"
		
	End Sub
	
	Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
		
		' While mode is 1 the handler does nothing, so the set-up below runs only on the first
		' activation after mode was reset.
		If mode = 1 Then Exit Sub
		
		mode = 1
		Me.Text = frm_caption()
		
		' current 0 means no record is shown yet, so the last record, counter, is loaded. If that
		' fails the form is closed, which the Closing handler turns into hiding.
		If current = 0 Then
			current = counter
			
			If do_read(current) >= 1 Then
				show_dat()
				set_ctr()
				show_res()
				update_draw()
			Else
				Me.Close()
			End If
		End If
		
		set_stat()
		title_set()
		
	End Sub
	
	Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		
		' Closing is cancelled and the form is hidden, so the instance, its state and its bound
		' control arrays survive to be shown again.
		eventArgs.Cancel = True
		Me.Visible = False
		
	End Sub
	
	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		
		' inf_100(10) returning 0 cancels. Otherwise New clears the count, position and file name
		' and hides this form.
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
			t_count = 0
		End If
		
		counter = 0
		current = 0
		cur_name = ""
		cur_path = ""
		Me.Visible = False
		
	End Sub
	
	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		
		' Same confirmation as mnuNew, but t_count is not reset here.
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		
		OpenFileDialog1.InitialDirectory = cur_dir
		
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			
			' A result below 1 aborts before the file name, caption or list change.
			If read_data(OpenFileDialog1.FileName, 0) < 1 Then Exit Sub
			
			cur_path = OpenFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			Call put_recent_file()
			
			Me.Text = frm_caption()
			
			frmMain.Text = job_name & "（追加） - " & cur_name
			
			title_set()
			
			' The last record is shown after opening.
			current = counter
			
			If do_read(current) = 0 Then Exit Sub
			
			show_dat()
			set_ctr()
			show_res()
			set_stat()
			update_draw()
			
		End If
		
	End Sub
	
	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		
		Dim fStat As Integer
		
		fStat = 0
		' Both menu items share this handler, and the sender's caption text picks the older
		' format, so changing that menu text changes the choice. The late-bound .text call relies
		' on Option Strict Off.
		If eventSender.text = "旧版の形式で保存(&L)..." Then fStat = 1
		
		get_val()
		' The form is saved into the current record before the file is written, so pending edits
		' reach the file. The result is not checked.
		Call do_write(current)
		
		SaveFileDialog1.InitialDirectory = cur_dir
		
		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			
			' kai_old_file(1) before and kai_old_file(2) after the write bracket the old-format
			' save.
			If fStat = 1 Then Call kai_old_file(1)
			
			Call write_data(SaveFileDialog1.FileName, fStat, 2)
			
			cur_path = SaveFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			Call put_recent_file()
			
			If fStat = 1 Then Call kai_old_file(2)
			
			Me.Text = frm_caption()
			
		End If
		
	End Sub
	
	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		
		' With no file name yet, Save behaves as Save As.
		If cur_name = "" Then
			Call mnuName_Click(eventSender, eventArgs)
			Exit Sub
		End If
		
		get_val()
		Call do_write(current)
		
		' A zip path is updated by writing the temporary file FilTmp and letting frmWriteZip
		' overwrite the archive under cur_name.
		If QueryZip(cur_path) = False Then
			Call write_data(cur_path, 0, 2)
		Else
			Call write_data(FilTmp, 0, 2)
			Dim wForm As New frmWriteZip
			Call wForm.OverwriteZipFile(cur_path, cur_name)
			Call wForm.Dispose()
		End If
		
	End Sub
	
	Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
		
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		
		' frmReadZip leaves the extracted data in FilTmp, and nStat above 0 means a file was
		' chosen.
		Dim rForm As New frmReadZip
		Call rForm.OpenZipFile()
		
		If rForm.nStat > 0 Then
			
			If read_data(FilTmp, 0) > 0 Then
				
				' cur_path is the archive, while cur_name comes from the file inside it.
				cur_path = rForm.strZip
				cur_name = System.IO.Path.GetFileNameWithoutExtension(rForm.strFile)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				Call put_recent_file()
				
				Me.Text = frm_caption()
				
				frmMain.Text = job_name & "（追加） - " & cur_name
				
				title_set()
				
				current = counter
				
				If do_read(current) <> 0 Then
					
					show_dat()
					set_ctr()
					show_res()
					set_stat()
					update_draw()
					
				End If
				
			End If
			
			' FilTmp is deleted whether or not read_data accepted it.
			System.IO.File.Delete(FilTmp)
			
		End If
		
		rForm.Dispose()
		
	End Sub
	
	Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
		
		get_val()
		Call do_write(current)
		
		' The store is written to FilTmp before the dialog opens, so this happens even if the zip
		' save is then cancelled.
		Call write_data(FilTmp, 0, 2)
		Dim wForm As New frmWriteZip
		Call wForm.SaveZipFile()
		
		' Only a completed save (nStat above 0) changes the current path and name.
		If wForm.nStat > 0 Then
			cur_path = wForm.strZip
			cur_name = System.IO.Path.GetFileNameWithoutExtension(wForm.strFile)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			Call put_recent_file()
			Me.Text = frm_caption()
		End If
		
		Call wForm.Dispose()
		
	End Sub
	
	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		
		' Export needs at least one record, and err_100(12, 0) handles the empty case.
		If counter = 0 Then
			Call err_100(12, 0)
			Exit Sub
		End If
		
		If load_exp_xml() < 1 Then Exit Sub
		
		Call kai_190()
		
	End Sub
	
	Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
		
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		
		' The previous XML file's folder is reused as the dialog's start folder.
		If XmlMod.XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
		End If
		
		If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		
		XmlMod.XmlFileName = OpenFileDialog2.FileName
		
		Dim f As Integer
		' kai_200's result becomes counter and must be at least 1. cur_name is then cleared, so
		' the next Save goes through the name dialog.
		f = kai_200()
		If f < 1 Then Exit Sub
		
		counter = f
		cur_name = ""
		Me.Text = frm_caption()
		
		title_set()
		
		current = counter
		
		If do_read(current) = 0 Then Exit Sub
		
		show_dat()
		set_ctr()
		show_res()
		set_stat()
		update_draw()
		
	End Sub
	
	Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
		
		' In trial mode, PDF output and printing stop at err_100(99, 1).
		If bTrial Then
			Call err_100(99, 1)
			Exit Sub
		End If
		
		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
		End If
		
		If SaveFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		
		PdfFileName = SaveFileDialog2.FileName
		
		' do_calc saves and recalculates the shown record before kai_pdf runs. Its result is not
		' checked.
		Call do_calc()
		Call kai_pdf()
		
	End Sub
	
	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		
		If bTrial Then
			Call err_100(99, 1)
			Exit Sub
		End If
		
		' A fresh PrinterSettings starts the dialog on the default printer each time.
		Dim prSet As New System.Drawing.Printing.PrinterSettings()
		
		PrintDialog1.PrinterSettings = prSet
		
		If PrintDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		
		' The page and record counters restart at 1 before every job, here and in
		' mnuPreview_Click.
		pr_page_count = 1
		pr_data_count = 1
		
		PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
		
		PrintDocument1.DocumentName = cur_name
		
		PrintDocument1.Print()
		
	End Sub
	
	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		
		Dim pForm As New frmPreview
		
		pr_page_count = 1
		pr_data_count = 1
		
		PrintDocument1.DocumentName = cur_name
		
		pForm.PrintPreviewControl1.Document = PrintDocument1
		
		' The preview form is disposed as soon as it closes. Only an OK result goes on to the
		' print dialog, which resets the counters again.
		Dim dRes As System.Windows.Forms.DialogResult = pForm.ShowDialog()
		pForm.Dispose()
		
		If dRes <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		
		mnuPrint_Click(eventSender, eventArgs)
		
	End Sub
	
	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
		
		' job_flg starts at -1 and is read after load_print_data: 1 prints directly, and any other
		' value previews.
		job_flg = -1
		
		If load_print_data() >= 1 Then
			
			pr_some_data = 1
			
			If job_flg = 1 Then
				Call mnuPrint_Click(eventSender, eventArgs)
			Else
				Call mnuPreview_Click(eventSender, eventArgs)
			End If
			
		End If
		
		' pr_some_data is 1 only while that print or preview runs, and it is cleared on every
		' path.
		pr_some_data = 0
		
	End Sub
	
	Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
		
		Call load_prn_style()
		
	End Sub
	
	Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		
		Me.Visible = False
		
	End Sub
	
	Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
		
		frmMain.Close()
		
	End Sub
	
	Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
		
		show_before()
		
	End Sub
	
	Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
		
		show_next()
		
	End Sub
	
	Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
		
		' Reloads the stored copy of the current record without writing, discarding unsaved edits
		' on the form.
		If do_read(current) < 1 Then Exit Sub
		
		show_dat()
		set_ctr()
		show_res()
		update_draw()
		
	End Sub
	
	Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
		
		' Erasing the only record, once inf_100(3) confirms, zeroes the count and hides the form
		' instead of calling delete_data.
		If counter = 1 Then
			If inf_100(3) <> 1 Then Exit Sub
			counter = 0
			current = 0
			Me.Close()
		Else
			
			If inf_100(6) <> 1 Then Exit Sub
			' After a delete the position is clamped: with 5 records and current 5, both become 4,
			' while a middle position is kept.
			If delete_data(current) < 1 Then Exit Sub
			counter = counter - 1
			If current > counter Then current = counter
			' mnuReturn_Click reloads whatever record is now at current, and then the status and
			' title list are rebuilt.
			Call mnuReturn_Click(eventSender, eventArgs)
			set_stat()
			title_set()
			
		End If
		
	End Sub
	
	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		
		' load_delete leaves the remaining record count in job_flg. That count becomes counter,
		' and the last record is shown.
		job_flg = -1
		
		If load_delete() < 1 Then Exit Sub
		
		counter = job_flg
		current = counter
		
		If do_read(current) < 1 Then Exit Sub
		
		show_dat()
		show_res()
		set_ctr()
		set_stat()
		title_set()
		update_draw()
		
	End Sub
	
	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		
		job_flg = -1
		
		' Sorting keeps counter, and the last record is shown afterwards.
		If load_sort() < 1 Then Exit Sub
		
		current = counter
		
		If do_read(current) < 1 Then Exit Sub
		
		show_dat()
		show_res()
		set_ctr()
		set_stat()
		title_set()
		update_draw()
		
	End Sub
	
	Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
		
		frmMain.Activate()
		
	End Sub
	
	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		
		Call do_calc()
		
	End Sub
	
	Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
		
		Call load_mat2()
		
	End Sub
	
	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
		
	End Sub
	
	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
		
	End Sub
	
	Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		Dim button As System.Windows.Forms.ToolBarButton = eventArgs.Button
		
		' ToolBar1 buttons 0 to 3 map to open, save, print and preview. Other indexes do nothing.
		Select Case ToolBar1.Buttons.IndexOf(button)
			Case 0
				Call mnuOpen_Click(eventSender, eventArgs)
			Case 1
				Call mnuSave_Click(eventSender, eventArgs)
			Case 2
				Call mnuPrint_Click(eventSender, eventArgs)
			Case 3
				Call mnuPreview_Click(eventSender, eventArgs)
		End Select
		
	End Sub
	
	Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Dim button As System.Windows.Forms.ToolBarButton = eventArgs.Button
		
		' ToolBar2 buttons 0 to 2 map to add, previous and next, the order set_stat relies on.
		Select Case ToolBar2.Buttons.IndexOf(button)
			Case 0
				Call mnuAdd_Click(eventSender, eventArgs)
			Case 1
				Call mnuBefore_Click(eventSender, eventArgs)
			Case 2
				Call mnuNext_Click(eventSender, eventArgs)
		End Select
		
	End Sub
	
	Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
		
		Call mnuCalc_Click(eventSender, eventArgs)
		
	End Sub
	
	Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown
		
		' The title is kept before the list opens, because by SelectedIndexChanged the combo text
		' already shows the picked title.
		cur_title = cboTitle.Text
		
	End Sub
	
	Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
		
		' Marking the wheel event handled keeps scrolling from changing the selected record.
		' err_100(98, 0) is then called.
		If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
			DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
		End If
		Call err_100(98, 0)
		
	End Sub
	
	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		
		' Programmatic selection changes made while frm_act is 1 are ignored.
		If frm_act = 1 Then Exit Sub
		
		get_val(1)
		' If the save fails, the selection is put back to current - 1 under frm_act, so the
		' handler does not run again.
		If do_write(current) <= 0 Then
			frm_act = 1
			cboTitle.SelectedIndex = current - 1
			frm_act = 0
			Exit Sub
		End If
		
		Dim new_cur As Integer
		
		' List index 0 is record 1.
		new_cur = cboTitle.SelectedIndex + 1
		
		' A failed read puts the selection back without frm_act. The handler then runs again for
		' current - 1, saving and reloading the shown record.
		If do_read(new_cur) < 1 Then
			cboTitle.SelectedIndex = current - 1
			Exit Sub
		End If
		
		' current changes only after both the save and the read succeed.
		current = new_cur
		
		show_dat()
		set_ctr()
		show_res()
		set_stat()
		update_draw()
		
	End Sub
	
	Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
		
		' load_mat1 receives kei_mat, the same array that do_read and do_write pass along with
		' each record.
		Call load_mat1(kei_mat)
		
	End Sub
	
	Private Sub LinkBar2_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar2.LinkClicked
		
		' Shows the bar panel that Load laid over picShape.
		PanelBar.Visible = True
		
	End Sub
End Class
