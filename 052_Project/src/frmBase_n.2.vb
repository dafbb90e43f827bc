' Runs the main window of the 根巻き柱脚 design job: get_val copies the input boxes into the shared
' arrays datf and dati, base_n_150 checks them, and show_res puts the results from resf into eight
' labels. Cases are stored by number through base_n_170 and read back through base_n_ref. counter
' holds how many cases are stored, and t_count, raised by each write and cleared by New, makes the
' New, Open, import and close paths ask before going on. set_stat must follow any change to
' counter so that the menus, tool buttons and caption match it. The file, zip, XML, PDF and print
' commands hand the data to shared routines, then set cur_path, cur_name and cur_dir together.
Partial Public Class frmBase_n
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns 1 when base_n_150 gives a positive result and the labels show it. Otherwise it
	''' returns 0 and blanks all eight result labels, so no result from earlier input stays on
	''' screen.
	''' </summary>
	Private Function do_calc() As Integer
		get_val()
		If base_n_150(datf, dati, resf) > 0 Then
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
	''' n is the case number. The return of base_n_ref is passed back unchanged, and callers check
	''' for a value above 0 before show_dat redisplays the arrays.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		do_read = base_n_ref(datf, dati, resf, title, n)
	End Function

	''' <summary>
	''' Stores the arrays and title as case n. mnuWrite passes counter + 1 so the case goes after
	''' the last stored one, and only a positive return advances counter.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		do_write = base_n_170(datf, dati, resf, title, n, 0)
	End Function

	''' <summary>
	''' With no stored cases (counter 0), every command that needs a case is disabled and cur_name
	''' is cleared, so mnuSave falls back to Save As. Any stored case enables them all. ToolBar1
	''' button 0 (Open) is not touched here.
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
		' In ToolBar1_ButtonClick, buttons 1 to 4 are Save, Print, Preview and Copy1; in
		' ToolBar2_ButtonClick, button 1 is Update.
		ToolBar1.Buttons(1).Enabled = enb
		ToolBar1.Buttons(2).Enabled = enb
		ToolBar1.Buttons(3).Enabled = enb
		ToolBar1.Buttons(4).Enabled = enb
		ToolBar2.Buttons(1).Enabled = enb
		Me.Text = frm_caption()
	End Sub

	Private Sub get_val()
		' The boxes map to datf and dati as base_n_150 reads them: steel B dati(0), D dati(12); base
		' plate B dati(2), D dati(13); bolts count dati(Dn), diameter dati(4), F datf(7); pedestal
		' B datf(0), D datf(11), H datf(1), dt datf(8), Fc datf(9); bars dati(5), dati(7), dati(9);
		' hoops dati(8), dati(6), dati(MAX_BAR); loads datf(2), datf(MAX_BAR), datf(3), datf(4),
		' inflection height datf(5).
		dati(0) = str_to_int(txtDati0.Text)
		dati(12) = str_to_int(txtDati12.Text)
		dati(2) = str_to_int(txtDati2.Text)
		dati(13) = str_to_int(txtDati13.Text)
		dati(Dn) = str_to_int(txtDati14.Text)
		dati(4) = str_to_int(txtDati4.Text)
		datf(7) = str_to_float(txtDatf7.Text)
		datf(9) = str_to_float(txtDatf9.Text)
		datf(0) = str_to_float(txtDatf0.Text)
		datf(11) = str_to_float(txtDatf11.Text)
		datf(1) = str_to_float(txtDatf1.Text)
		datf(8) = str_to_float(txtDatf8.Text)
		dati(5) = str_to_int(txtDati5.Text)
		' Combo boxes store their list position, not a value, with -1 when nothing is selected.
		' show_dat sets these positions back, so each stored index must lie within its list or be
		' -1.
		dati(7) = cboDati7.SelectedIndex
		dati(9) = cboDati9.SelectedIndex
		dati(8) = cboDati8.SelectedIndex
		dati(6) = str_to_int(txtDati6.Text)
		dati(MAX_BAR) = cboDati10.SelectedIndex
		datf(2) = str_to_float(txtDatf2.Text)
		datf(MAX_BAR) = str_to_float(txtDatf10.Text)
		datf(3) = str_to_float(txtDatf3.Text)
		datf(4) = str_to_float(txtDatf4.Text)
		datf(5) = str_to_float(txtDatf5.Text)
		' dati(11) holds bool_to_int of radShear1. show_dat reads any nonzero value as radShear1
		' and 0 as radShear0.
		dati(11) = bool_to_int(radShear1.Checked)
		title = txtTitle.Text
	End Sub
	Private Sub show_dat()
		' frm_act is 1 only while the boxes are filled from the arrays and returns to 0 at the
		' end. Integer fields go through float_to_str with 0 digits, as the single values do.
		frm_act = 1
		txtDati0.Text = float_to_str(dati(0), 0)
		txtDati12.Text = float_to_str(dati(12), 0)
		txtDati2.Text = float_to_str(dati(2), 0)
		txtDati13.Text = float_to_str(dati(13), 0)
		txtDati14.Text = float_to_str(dati(Dn), 0)
		txtDati4.Text = float_to_str(dati(4), 0)
		txtDatf7.Text = float_to_str(datf(7), 0)
		txtDatf9.Text = float_to_str(datf(9), 0)
		txtDatf0.Text = float_to_str(datf(0), 0)
		txtDatf11.Text = float_to_str(datf(11), 0)
		txtDatf1.Text = float_to_str(datf(1), 0)
		txtDatf8.Text = float_to_str(datf(8), 0)
		txtDati5.Text = float_to_str(dati(5), 0)
		cboDati7.SelectedIndex = dati(7)
		cboDati9.SelectedIndex = dati(9)
		cboDati8.SelectedIndex = dati(8)
		txtDati6.Text = float_to_str(dati(6), 0)
		cboDati10.SelectedIndex = dati(MAX_BAR)
		txtDatf2.Text = float_to_str(datf(2), 0)
		txtDatf10.Text = float_to_str(datf(MAX_BAR), 0)
		txtDatf3.Text = float_to_str(datf(3), 0)
		txtDatf4.Text = float_to_str(datf(4), 0)
		txtDatf5.Text = float_to_str(datf(5), 0)
		radShear0.Checked = (dati(11) = 0)
		radShear1.Checked = (dati(11) <> 0)
		txtTitle.Text = title
		frm_act = 0
	End Sub
	''' <summary>
	''' base_n_dsp fills m_dsp with the display strings and ci with one flag per result. A nonzero
	''' flag turns that label red and 0 keeps it black.
	''' </summary>
	Private Sub show_res()
		Dim ci(7) As Integer
		base_n_dsp(resf, ci, 7)
		Dim i As Integer
		For i = 0 To 7
			lblResf(i).Text = m_dsp(i)
			If ci(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next i
		' A main-bar count of 0 is chosen by base_n_150, which writes it back into dati(5).
		txtDati5.Text = float_to_str(dati(5), 0)
	End Sub
	''' <summary>
	''' cur_left and cur_top are set from this window before the update form is shown. While load0
	''' is 0 the form is opened with Show; after that the existing form is made visible and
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
	''' After set_stat, a loaded update form is hidden once counter is 0, for example after New or
	''' after deleting the last case.
	''' </summary>
	Private Sub update_stat()
		set_stat()
		If (counter = 0 And load0 <> 0) Then
			frmUpdate.Visible = False
		End If
	End Sub

	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		job_id = JOB_BASE_N
		mode = 0
		job_name = "根巻き柱脚の設計"
		pr_caption = job_name

		Base_n.ext_def()

		set_stat()
		Me.Left = cur_left
		Me.Top = cur_top

		Base_n.frmMain = Me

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

		' lblResf must be filled here before do_calc, show_res or mnuWrite index it; all eight
		' labels start blank.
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

		ToolTip1.SetToolTip(LabelDt, "根巻き柱の表面から主筋の重心までの距離")
		ToolTip1.SetToolTip(LabelL, "柱脚から反曲点までの高さ (0: M/Q)")
		ToolTip1.SetToolTip(LabelBarN, "0 のとき必要本数を求める")
		ToolTip1.SetToolTip(LabelNE, "地震時の軸力")

		' The defaults of base_n_init: dt 60, hoops @100, D22, SD345, Fc 21, F of steel_si(0).
		base_n_init(datf, dati, resf, title)
		show_dat()

		' When get_command_line returns True, the update form opens straight away, as after a
		' successful Open.
		If get_command_line() Then
			Call show_update()
		End If
	End Sub
	''' <summary>
	''' Each activation resets mode to 0 and reruns update_stat, so changes to counter made while
	''' another form had focus show up here.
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
	''' With t_count above 0, inf_100(9) decides: 0 saves through mnuSave_Click and then closes, -1
	''' cancels the close, and any other value closes without saving.
	''' </summary>
	Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		If (t_count > 0) Then
			Dim ret As Integer
			ret = inf_100(9)
			If (ret = 0) Then
				Call mnuSave_Click(sender, e)
			ElseIf (ret = -1) Then
				e.Cancel = True
				Exit Sub
			End If
		End If
	End Sub

	''' <summary>
	''' When t_count is above 0, a return of 0 from inf_100(10) abandons the command. Otherwise
	''' t_count is cleared and the case list is emptied by setting counter and current to 0.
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

	''' <summary>
	''' Same inf_100(10) guard as New. cur_path, cur_name, cur_dir and the recent-file list change
	''' only when read_data returns above 0.
	''' </summary>
	Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
		If (t_count > 0) Then
			If (inf_100(10) = 0) Then Exit Sub
		End If

		OpenFileDialog1.InitialDirectory = cur_dir

		If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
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

	''' <summary>
	''' i is the format flag for write_data. It is 1 only when the sender's caption exactly equals
	''' the old-format item's text, so that caption and this string must change together.
	''' </summary>
	Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim i As Integer
		i = 0
		If (sender.text = "旧版の形式で保存(&L)...") Then
			i = 1
		End If

		SaveFileDialog1.InitialDirectory = cur_dir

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
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If

		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
		End If

		If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			PdfFileName = SaveFileDialog2.FileName
			base_n_pdf()
		End If
	End Sub

	''' <summary>
	''' An unnamed set goes to Save As. A path for which QueryZip returns False is written directly.
	''' Otherwise the data go to FilTmp and frmWriteZip overwrites the zip at cur_path under
	''' cur_name.
	''' </summary>
	Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
            Exit Sub
        End If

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

	''' <summary>
	''' The archive is unpacked to FilTmp. Whenever nStat is above 0, FilTmp is deleted after the
	''' read, whether or not read_data succeeds.
	''' </summary>
	Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
		If (t_count > 0) Then
			If (inf_100(10) = 0) Then Exit Sub
		End If

		Dim sFrm As frmReadZip
		sFrm = New frmReadZip()
		sFrm.OpenZipFile()
		If sFrm.nStat > 0 Then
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

    ''' <summary>
    ''' FilTmp is written before the zip dialog opens. The current names change only when nStat is
    ''' above 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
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

	''' <summary>
	''' Export needs at least one stored case, and base_n_190 runs only after load_exp_xml returns
	''' above 0.
	''' </summary>
	Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
		If (counter = 0) Then
			err_100(12, 0)
			Exit Sub
		End If

		If (load_exp_xml() > 0) Then
			base_n_190(datf, dati, resf, title)
		End If
	End Sub

	''' <summary>
	''' A positive return from base_n_200 becomes counter. cur_name is cleared, so the imported set
	''' has no file name until it is saved as one.
	''' </summary>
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
			i = base_n_200(datf, dati, resf, title)
			If (i > 0) Then
				counter = i
				current = 0
				cur_name = ""
				Me.Text = frm_caption()
				Call show_update()
			End If
		End If
	End Sub

	''' <summary>
	''' Setting both print counters to 1 makes PrintPage start at its first-page branch, where
	''' pr_init runs.
	''' </summary>
	Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If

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
		If (sFrm.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
			mnuPrint_Click(sender, e)
		End If
		Call sFrm.Dispose()
	End Sub

	''' <summary>
	''' job_flg is -1 before load_print_data runs. If it is 1 afterwards the data print directly,
	''' and any other value previews. pr_some_data is reset to 0 on every path, including a return
	''' of 0 or less.
	''' </summary>
	Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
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

	''' <summary>
	''' Copies the last stored case (number counter) into the boxes as a starting point; counter
	''' itself is unchanged.
	''' </summary>
	Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
		If (do_read(counter) > 0) Then
			show_dat()
		End If
	End Sub

	''' <summary>
	''' load_title leaves the chosen case number in job_flg, and that case is then read.
	''' </summary>
	Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
		job_flg = -1
		If (load_title() > 0) Then
			If (do_read(job_flg) > 0) Then
				show_dat()
			End If
		End If
	End Sub

	''' <summary>
	''' The value load_delete leaves in job_flg becomes the new counter.
	''' </summary>
	Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
		job_flg = -1
		If (load_delete() > 0) Then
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

	''' <summary>
	''' The boxes are read first so the stored case matches the screen. Nothing else changes when
	''' do_write returns 0 or less.
	''' </summary>
	Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
		Dim i As Integer
		get_val()
		If (do_write(counter + 1) > 0) Then
			counter += 1
			title = ""
			' The loads are cleared for the next case; the sections and materials stay.
			txtDatf2.Text = ""
			txtDatf10.Text = ""
			txtDatf3.Text = ""
			txtDatf4.Text = ""
			For i = 0 To 7
				lblResf(i).Text = ""
			Next i

			txtTitle.Text = title
			' Raising t_count makes the close, New, Open and import guards ask before they discard
			' these writes.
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

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' While pr_page_count or pr_data_count is 0 no job is running, so the event draws nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' After pr_init, a zero pr_xn or pr_yn ends the job at once with no page drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' base_n_180 returns 0 when no cases are left to print, which ends the job. Otherwise
        ' another page is requested.
        pr_data_count = base_n_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            ' max_page grows by one each time another page is requested.
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub
End Class
