' A form that edits one input record for a calculation, runs the calculation, and manages a
' numbered list of stored records, with file, zip, XML, PDF and print commands. The record lives
' in shared arrays datf1, datf2, dati and opt plus title: get_val copies the controls into them,
' show_dat copies them back, and the calculate, read, write and export routines all take these
' same arrays. counter holds the number of stored records and t_count counts writes not yet saved.
' set_stat enables list-dependent commands only while counter is nonzero. frm_act = 1 marks
' form-driven control updates so the checkbox handlers skip set_ctr.
Option Strict Off
Option Explicit On
Partial Public Class frmPanel_s
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reads the form first so panel_s_150 sees current input. A positive return shows the results
	''' and yields 1. Otherwise the eight result labels are blanked so no stale result stays on
	''' screen, and it yields 0.
	''' </summary>
	Private Function do_calc() As Integer
		get_val()
		If panel_s_150(datf1, datf2, dati, opt, resf, resi) > 0 Then
			show_res()
			do_calc = 1
		Else
			Dim i As Integer
			For i = 0 To 7
				lblResf(i).Text = ""
			Next i
			do_calc = 0
		End If
	End Function

	''' <summary>
	''' Returns panel_s_ref's status unchanged for record n. Callers call show_dat only when it is
	''' positive, so the shared arrays are assumed filled only then.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		do_read = panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, n)
	End Function

	''' <summary>
	''' mnuWrite_Click passes counter + 1, so the record is stored one past the current count. The
	''' last argument is always 0 here.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		do_write = panel_s_170(datf1, datf2, dati, opt, resf, resi, title, n, 0)
	End Function

	''' <summary>
	''' One flag drives every command that needs at least one record. With counter at zero, cur_name
	''' is cleared, so a later Save goes through mnuName_Click to ask for a file name.
	''' </summary>
	Private Sub set_stat()
		Dim enb As Boolean
        If counter = 0 Then
            cur_name = ""
            enb = False
        Else
            enb = True
        End If
		lblCount.Text = CStr(counter)
		mnuCopy1.Enabled = enb
		mnuCopy2.Enabled = enb
		mnuSort.Enabled = enb
		mnuUpdate.Enabled = enb
		mnuDelete.Enabled = enb
		mnuPrint.Enabled = enb
		mnuDataPrint.Enabled = enb
		mnuPreview.Enabled = enb
		mnuName.Enabled = enb
		mnuSave.Enabled = enb
		mnuSaveZip.Enabled = enb
		mnuExpXml.Enabled = enb
		mnuNameOld.Enabled = enb
		mnuPdf.Enabled = enb
		' Index 0 of ToolBar1 (open) and of ToolBar2 (write) stays enabled, matching the index
		' dispatch in the ButtonClick handlers.
		ToolBar1.Buttons(1).Enabled = enb
		ToolBar1.Buttons(2).Enabled = enb
		ToolBar1.Buttons(3).Enabled = enb
		ToolBar1.Buttons(4).Enabled = enb
		ToolBar2.Buttons(1).Enabled = enb
		Me.Text = frm_caption()
	End Sub

	''' <summary>
	''' opt(2) and opt(3) are not read from any control. They keep the value 1 set at load.
	''' </summary>
	Private Sub get_val()
        opt(0) = bool_to_int(chkLeft.Checked)
        opt(1) = bool_to_int(chkRight.Checked)
        opt(4) = bool_to_int(chkSameBeam.Checked)
        opt(5) = bool_to_int(chkSameCol.Checked)

		Dim i As Integer
		For i = 0 To 4
			datf1(i) = str_to_float(txtDatf1(i).Text)
		Next i
		' datf2 layout: 0–4 left group, 5–9 right group, 10–13 and 14–17 a paired group. A group
		' whose checkbox is off is stored as 0 whatever its boxes show. For example, with chkLeft
		' unchecked, datf2(0..4) are all 0.
		For i = 0 To 17
			datf2(i) = 0
			' These branches do nothing, so the zero set just above is kept.
			If i <= 4 And opt(0) = 0 Then
			ElseIf (5 <= i And i <= 9 And opt(1) = 0) Then 
			Else
				datf2(i) = str_to_float(txtDatf2(i).Text)
			End If
		Next i
		' Copies the left group over the right group. If the left group is switched off its values
		' are already 0. So opt(0)=0, opt(1)=1, opt(4)=1 leaves datf2(5..9) all zero.
		If opt(1) = 1 And opt(4) = 1 Then
			For i = 0 To 4
				datf2(5 + i) = datf2(i)
			Next i
		End If
		' datf2(14..17) take datf2(10..13), ignoring whatever the disabled boxes 14–17 contain.
		If opt(5) = 1 Then
			For i = 0 To 3
                datf2(14 + i) = datf2(10 + i)
			Next i
		End If

		' Stored as raw indexes, so an unselected combo would give -1. Load selects index 0 for
		' both.
		dati(0) = cboSteelMat0.SelectedIndex
		dati(1) = cboSteelMat1.SelectedIndex
		title = txtTitle.Text
	End Sub

	''' <summary>
	''' Enable states follow the same rules get_val applies: each disabled box is exactly one that
	''' get_val ignores or overwrites. Keep the two routines in step when changing either.
	''' </summary>
	Private Sub set_ctr()
		Dim enb As Boolean
		Dim i As Integer
		enb = chkLeft.Checked
		For i = 0 To 4
			txtDatf2(i).Enabled = enb
		Next i

		enb = chkRight.Checked
		If (enb AndAlso (chkSameBeam.Checked)) Then enb = False
		For i = 5 To 9
			txtDatf2(i).Enabled = enb
		Next i

		enb = Not chkSameCol.Checked
		For i = 14 To 17
			txtDatf2(i).Enabled = enb
		Next i
	End Sub

	''' <summary>
	''' frm_act is 1 while checkboxes are set, so their CheckedChanged handlers skip set_ctr.
	''' Callers run set_ctr once afterward.
	''' </summary>
	Private Sub show_dat()
		frm_act = 1

		Dim i As Integer
		For i = 0 To 4
			txtDatf1(i).Text = float_to_str(datf1(i), 0)
		Next i
		For i = 0 To 17
			txtDatf2(i).Text = float_to_str(datf2(i), 0)
		Next i

		chkLeft.Checked = int_to_bool(opt(0))
		chkRight.Checked = int_to_bool(opt(1))
        chkSameBeam.Checked = int_to_bool(opt(4))
        chkSameCol.Checked = int_to_bool(opt(5))

		cboSteelMat0.SelectedIndex = dati(0)
		cboSteelMat1.SelectedIndex = dati(1)
		txtTitle.Text = title

		frm_act = 0
	End Sub

	''' <summary>
	''' ci has eight elements, 0 to 7, one per result label. panel_s_dsp fills it together with
	''' m_dsp, and a nonzero flag paints that label red.
	''' </summary>
	Private Sub show_res()
		Dim ci(7) As Integer
		panel_s_dsp(resf, resi, ci, 7)
		Dim i As Integer
		For i = 0 To 7
			lblResf(i).Text = m_dsp(i)
			If ci(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next i
	End Sub

	''' <summary>
	''' Records this form's position in cur_left/cur_top before showing frmUpdate. load0 = 0 means
	''' the window must be shown with Show. Otherwise the existing window is made visible and
	''' activated.
	''' </summary>
	Private Sub show_update()
		cur_left = Me.Left
		cur_top = Me.Top
		If load0 = 0 Then
			Call frmUpdate.Show()
		Else
			frmUpdate.Visible = True
			frmUpdate.Activate()
		End If
	End Sub

	''' <summary>
	''' When the list has become empty, an already loaded update window is hidden as well.
	''' </summary>
	Private Sub update_stat()
		set_stat()
		If (counter = 0 And load0 <> 0) Then
			frmUpdate.Visible = False
		End If
	End Sub

	''' <summary>
	''' Job settings are set first, then the control arrays are filled. The arrays must be filled
	''' before set_ctr or any routine that indexes lblResf, txtDatf1 or txtDatf2.
	''' </summary>
	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		job_id = 14
		mode = 0
		job_name = "柱梁の耐力比"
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
		Dim i As Integer
		For i = 0 To 7
			lblResf(i).Text = ""
		Next i

		txtDatf1(0) = txtDatf10
		txtDatf1(1) = txtDatf11
		txtDatf1(2) = txtDatf12
		txtDatf1(3) = txtDatf13
		txtDatf1(4) = txtDatf14
		For i = 0 To 4
			txtDatf1(i).Text = ""
		Next i
		' txtDatf1(4) gets a default. mnuWrite_Click clears only indexes 0–3, so this value
		' carries over between records.
		txtDatf1(4).Text = "1.5"

		txtDatf2(0) = txtDatf20
		txtDatf2(1) = txtDatf21
		txtDatf2(2) = txtDatf22
		txtDatf2(3) = txtDatf23
		txtDatf2(4) = txtDatf24
		txtDatf2(5) = txtDatf25
		txtDatf2(6) = txtDatf26
		txtDatf2(7) = txtDatf27
		txtDatf2(8) = txtDatf28
		txtDatf2(9) = txtDatf29
		txtDatf2(10) = txtDatf210
		txtDatf2(11) = txtDatf211
		txtDatf2(12) = txtDatf212
		txtDatf2(13) = txtDatf213
		txtDatf2(14) = txtDatf214
		txtDatf2(15) = txtDatf215
		txtDatf2(16) = txtDatf216
		txtDatf2(17) = txtDatf217
		For i = 0 To 17
			txtDatf2(i).Text = ""
		Next i

		ToolTip1.SetToolTip(LabelHH, "H形鋼のせい")
		ToolTip1.SetToolTip(LabelHB, "H形鋼の幅")
		ToolTip1.SetToolTip(LabelHTw, "H形鋼のウェブ厚")
		ToolTip1.SetToolTip(LabelHTf, "H形鋼のフランジ厚")
		ToolTip1.SetToolTip(LabelHR, "H形鋼のウェブフィレットの半径")
		ToolTip1.SetToolTip(LabelBH1, "□形鋼のせい")
		ToolTip1.SetToolTip(LabelBB1, "□形鋼の幅")
		ToolTip1.SetToolTip(LabelBT1, "□形鋼の板厚")
		ToolTip1.SetToolTip(LabelBR1, "□形鋼の隅部のアールの半径")
		ToolTip1.SetToolTip(LabelBH2, "□形鋼のせい")
		ToolTip1.SetToolTip(LabelBB2, "□形鋼の幅")
		ToolTip1.SetToolTip(LabelBT2, "□形鋼の板厚")
		ToolTip1.SetToolTip(LabelBR2, "□形鋼の隅部のアールの半径")
		ToolTip1.SetToolTip(LabelNL1, "長期軸力")
		ToolTip1.SetToolTip(LabelNE1, "地震時の軸力")
		ToolTip1.SetToolTip(LabelNL2, "長期軸力")
		ToolTip1.SetToolTip(LabelNE2, "地震時の軸力")

	    ' Fixed here and never changed by any control in this form.
	    opt(2) = 1
        opt(3) = 1

		' Guards the checkbox handlers while defaults are applied. set_ctr is then called once
		' explicitly.
		frm_act = 1
		chkLeft.Checked = True
        chkRight.Checked = True
		cboSteelMat0.SelectedIndex = 0
		cboSteelMat1.SelectedIndex = 0
		set_ctr()
		frm_act = 0

		' When get_command_line returns true, the update window opens straight away.
		If get_command_line() Then
			Call show_update()
		End If
	End Sub

	''' <summary>
	''' Refreshes the command states each time the form regains focus, since other windows may
	''' change counter.
	''' </summary>
	Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		mode = 0
		update_stat()
	End Sub

	Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
		put_win_pos(Me.Left, Me.Top, 0)
		Call frmUpdate.Dispose()
	End Sub

	''' <summary>
	''' Only unsaved writes (t_count &gt; 0) prompt. A result of 0 saves and still cancels closing
	''' if no file name was chosen. -1 cancels. Any other value closes without saving.
	''' </summary>
	Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		If (t_count > 0) Then
			Dim ret As Integer
			ret = inf_100(9)
			If (ret = 0) Then
				Call mnuSave_Click(sender, e)
				If cur_name = "" Then e.Cancel = True
			ElseIf (ret = -1) Then
				e.Cancel = True
				Exit Sub
			End If
		End If
	End Sub

	''' <summary>
	''' A prompt result of 0 abandons the command. Otherwise the list is emptied and unsaved changes
	''' are discarded.
	''' </summary>
	Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
		If (t_count > 0) Then
			If (inf_100(10) = 0) Then Exit Sub
			t_count = 0
		End If
		counter = 0
		current = 0
		update_stat()
	End Sub

	Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
		If (t_count > 0) Then
			If (inf_100(10) = 0) Then Exit Sub
		End If

		OpenFileDialog1.InitialDirectory = cur_dir

		If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
			' Path, name, directory and caption change only when read_data returns a positive
			' value.
			If (read_data(OpenFileDialog1.FileName, 0) > 0) Then
				cur_path = OpenFileDialog1.FileName
				cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				put_recent_file()
				Me.Text = frm_caption()
				Call show_update()
			End If
		End If
	End Sub

	Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim i As Integer
		i = 0
		' The late-bound sender.text needs Option Strict Off. Only the old-format menu caption
		' selects format 1. Calls from mnuSave or Closing pass other senders and get 0.
		If (sender.text = "旧版の形式で保存(&L)...") Then
			i = 1
		End If

		SaveFileDialog1.InitialDirectory = cur_dir

		' Path fields update only when the dialog returns OK.
		If (SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
			write_data(SaveFileDialog1.FileName, i, 0)
			cur_path = SaveFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			put_recent_file()
			Me.Text = frm_caption()
		End If
	End Sub

	Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
		' Trial mode blocks PDF output with an error message.
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If

		' Reuses the folder of the last PDF, if there was one.
		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
		End If

		If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			PdfFileName = SaveFileDialog2.FileName
			panel_s_pdf()
		End If
	End Sub

	''' <summary>
	''' With no file name yet, this becomes Save As.
	''' </summary>
	Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
            Exit Sub
        End If

		' A path that is not a zip archive is written directly. Otherwise the data goes to FilTmp
		' and frmWriteZip overwrites the archive at cur_path.
		If QueryZip(cur_path) = False Then
			write_data(cur_path, 0, 0)
			Exit Sub
		End If

		write_data(FilTmp, 0, 0)

		Dim sFrm As frmWriteZip
		sFrm = New frmWriteZip()
		sFrm.OverwriteZipFile(cur_path, cur_name)
		Call sFrm.Dispose()
	End Sub

	Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
		If (t_count > 0) Then
			If (inf_100(10) = 0) Then Exit Sub
		End If

		Dim sFrm As frmReadZip
		sFrm = New frmReadZip()
		sFrm.OpenZipFile()
		If sFrm.nStat > 0 Then
			' cur_path becomes the archive and cur_name the inner file's name. FilTmp is deleted
			' whenever nStat is positive, whether or not the read succeeded.
			If read_data(FilTmp, 0) > 0 Then
				cur_path = sFrm.strZip
				cur_name = System.IO.Path.GetFileNameWithoutExtension(sFrm.strFile)
				cur_dir = System.IO.Path.GetDirectoryName(cur_path)
				put_recent_file()
				Me.Text = frm_caption()
				Call show_update()
			End If
			System.IO.File.Delete(FilTmp)
		End If
		Call sFrm.Dispose()
	End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
		' The temp file is written before the zip dialog. Path fields change only if frmWriteZip
		' reports a positive nStat.
		write_data(FilTmp, 0, 0)
		Dim sFrm As frmWriteZip
		sFrm = New frmWriteZip()
		sFrm.SaveZipFile()
		If sFrm.nStat > 0 Then
			cur_path = sFrm.strZip
			cur_name = System.IO.Path.GetFileNameWithoutExtension(sFrm.strFile)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			put_recent_file()
			Me.Text = frm_caption()
		End If
		Call sFrm.Dispose()
	End Sub

	Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
		' Exporting needs at least one stored record.
		If (counter = 0) Then
			err_100(12, 0)
			Exit Sub
		End If

		If (load_exp_xml() > 0) Then
			panel_s_190(datf1, datf2, dati, opt, resf, resi, title)
		End If
	End Sub

	Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
		If (t_count > 0) Then
			If (inf_100(10) = 0) Then Exit Sub
		End If

		If (XmlFileName <> "") Then
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
		End If

		If (OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
			XmlFileName = OpenFileDialog2.FileName
			Dim i As Integer
			' A positive return becomes the new record count. cur_name is cleared so the next save
			' asks for a file name.
			i = panel_s_200(datf1, datf2, dati, opt, resf, resi, title)
			If (i > 0) Then
				counter = i
				current = 0
				cur_name = ""
				Me.Text = frm_caption()
				Call show_update()
			End If
		End If
	End Sub

	Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If

		' A fresh PrinterSettings resets the dialog each time. The page counters are set to 1
		' because PrintPage treats page 1 as its start.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		If (PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
			pr_page_count = 1
			pr_data_count = 1
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
			PrintDocument1.Print()
		End If
	End Sub

	Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
		Dim sFrm As frmPreview
		sFrm = New frmPreview
		pr_page_count = 1
		pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
		sFrm.PrintPreviewControl1.Document = PrintDocument1
		' OK from the preview goes through mnuPrint_Click, so its trial check still applies.
		If (sFrm.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
			mnuPrint_Click(sender, e)
		End If
		Call sFrm.Dispose()
	End Sub

	Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
		' job_flg = -1 is the marker that load_print_data overwrites. A value of 1 prints,
		' anything else previews. pr_some_data is reset whichever path ran.
		job_flg = -1
		If (load_print_data() > 0) Then
			pr_some_data = 1
			If (job_flg = 1) Then
				Call mnuPrint_Click(sender, e)
			Else
				Call mnuPreview_Click(sender, e)
			End If
		End If
		pr_some_data = 0
	End Sub

	Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
		load_prn_style()
	End Sub

	Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
		Me.Close()
	End Sub

	Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
		' Loads the last stored record, number counter, into the fields.
		If (do_read(counter) > 0) Then
			show_dat()
			set_ctr()
		End If
	End Sub

	Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
		' load_title leaves the chosen record number in job_flg.
		job_flg = -1
		If (load_title() > 0) Then
			If (do_read(job_flg) > 0) Then
				show_dat()
				set_ctr()
			End If
		End If
	End Sub

	Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
		job_flg = -1
		If (load_delete() > 0) Then
			' load_delete leaves the remaining record count in job_flg.
			counter = job_flg
			set_stat()
		End If
	End Sub

	Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
		job_flg = -1
		If (load_sort() > 0) Then
			set_stat()
		End If
	End Sub

	Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
		show_update()
	End Sub

	Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
		Call do_calc()
	End Sub

	Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
		Dim i As Integer
		get_val()
		' On success the text fields and results are cleared, but checkboxes, combos and
		' txtDatf1(4) are kept for the next entry. t_count marks the list as unsaved.
		If (do_write(counter + 1) > 0) Then
			counter += 1
			title = ""
			For i = 0 To 3
				txtDatf1(i).Text = ""
			Next i
			For i = 0 To 17
				txtDatf2(i).Text = ""
			Next i
			For i = 0 To 7
				lblResf(i).Text = ""
			Next i

			txtTitle.Text = title
			set_ctr()
			t_count += 1
			update_stat()
		End If
	End Sub

	Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
		If (help_file <> "") Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
	End Sub

	Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
		If (help_file <> "") Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Buttons dispatch by position, so reordering ToolBar1 changes which command runs.
		Dim i As Integer = ToolBar1.Buttons.IndexOf(e.Button)
		If (i = 0) Then
            Call mnuOpen_Click(sender, e)
		ElseIf (i = 1) Then
            Call mnuSave_Click(sender, e)
		ElseIf (i = 2) Then
            Call mnuPrint_Click(sender, e)
		ElseIf (i = 3) Then
            Call mnuPreview_Click(sender, e)
		ElseIf (i = 4) Then
            Call mnuCopy1_Click(sender, e)
		End If
	End Sub

	Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Dim i As Integer = ToolBar2.Buttons.IndexOf(e.Button)
		If (i = 0) Then
            Call mnuWrite_Click(sender, e)
		ElseIf (i = 1) Then
			Call mnuUpdate_Click(sender, e)
		End If
	End Sub

	Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
	End Sub

	Private Sub chkLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLeft.CheckedChanged
		' Skipped while frm_act is 1, during form-driven updates.
		If (frm_act = 0) Then
			set_ctr()
		End If
	End Sub

	Private Sub chkRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRight.CheckedChanged
		If (frm_act = 0) Then
			set_ctr()
		End If
	End Sub

	Private Sub chkSameBeam_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSameBeam.CheckedChanged
		If (frm_act = 0) Then
			set_ctr()
		End If
	End Sub

	Private Sub chkSameCol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSameCol.CheckedChanged
		If (frm_act = 0) Then
			set_ctr()
		End If
	End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Both counters at zero mean printing ended. A later call returns at once.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' On the first page, pr_init sizes the layout. A zero pr_xn or pr_yn stops the job with
        ' nothing printed.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' panel_s_180 returns zero when nothing is left to print. Otherwise another page is
        ' requested and max_page grows by one.
        pr_data_count = panel_s_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub
End Class
