''' <summary>
''' This is the main form for beam crack-width cases. The case being edited lives in datf, dati,
''' resf and title, which are passed to the beam_ routines for calculation, storage and output.
''' </summary>
Public Class frmBeamCr
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Created once together with the main form and reused: show_update shows it, later calls only
    ''' make it visible again, and frmMain_Closed disposes it.
    ''' </summary>
    Private frmUpdate As frmBeamCr0 = New frmBeamCr0
    ''' <summary>
    ''' datf(0) to datf(5) come from txtDatf, and datf(7) is concrete strength Fc. dati(0) and
    ''' dati(1) are the main-bar and stirrup sizes, dati(2) to dati(5) the bar counts of txtDati
    ''' and dati(6) the tension-side-only check box.
    ''' </summary>
    Dim datf(Dn) As Single
    Dim dati(Sn) As Integer
    ''' <summary>
    ''' Results are kept in Double, unlike the Single inputs; the array goes to beam_150 for
    ''' calculation and then to beam_dsp for display.
    ''' </summary>
    Dim resf(Rn) As Double
    ''' <summary>
    ''' Case name: read from txtTitle by get_val, put back by show_dat, and cleared after each
    ''' confirmed write.
    ''' </summary>
    Dim title As String
    ''' <summary>
    ''' The order is average crack spacing, average bar strain, bar stress, average width, maximum
    ''' width and check result, then σt and M at the target width.
    ''' </summary>
    Dim lblResf(MAX_RESF) As System.Windows.Forms.Label
	''' <summary>
	''' The order is beam width, depth, cover, bending moment, shrinkage strain and target crack
	''' width.
	''' </summary>
	Dim txtDatf(MAX_DATF) As System.Windows.Forms.TextBox
	''' <summary>
	''' The tension bars of the first and second layer, then the compression bars (dati(2) to dati(5)).
	''' </summary>
	Dim txtDati(MAX_DATI) As System.Windows.Forms.TextBox

	Public Sub New()
        MyBase.New()

		InitializeComponent()

	End Sub
	
	''' <summary>
	''' Returns 1 when beam_150 returns a positive value and 0 otherwise; because get_val runs
	''' first, the calculation always uses what is on screen, not the last loaded record.
	''' </summary>
	Private Function do_calc() As Integer
        get_val()
        ' A failed calculation clears all eight result labels, so no earlier result stays beside
        ' new input.
        If beam_150(datf, dati, resf) > 0 Then
            show_res()
            do_calc = 1
        Else
            For i As Integer = 0 To MAX_RESF
                lblResf(i).Text = ""
            Next
            do_calc = 0
        End If
	End Function

	''' <summary>
	''' beam_ref fills datf, dati, resf and title from record n; callers put them on screen only
	''' when the returned value is positive.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		'------------------------------------------------------------
		'  Purpose: レコードの読み込み
		'  Inputs:  n - 読み込むレコード番号
		' Outputs:  none
        'Return値:  レコード数
		'------------------------------------------------------------
		
        do_read = beam_ref(datf, dati, resf, title, n)
	End Function
	
	''' <summary>
	''' Record numbers start at 1, so mnuWrite_Click passes counter + 1 to add a record after the
	''' last one.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		'------------------------------------------------------------
		'  Purpose: レコードの書き込み
		'  Inputs:  n - 書き込むレコード番号
		' Outputs:  none
        'Return値:  0=追加, 1=置換
		'------------------------------------------------------------
        do_write = beam_170(datf, dati, resf, title, n, 0)
	End Function
	
	Private Sub get_val()
		'------------------------------------------------------------
		'  Purpose: 画面上の値をデータセットにセットする
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		Dim i As Integer
        ' Each index reads its own text box through str_to_float, so txtDatf must hold a control
        ' for every index up to MAX_DATF before get_val runs; frmMain_Load fills it.
        For i = 0 To MAX_DATF
            datf(i) = str_to_float(txtDatf(i).Text)
        Next
		
		' Fc comes from the combo box's Text, not its SelectedIndex, so the stored value is the
		' number shown, e.g. "24" gives 24.
		datf(7) = str_to_float(cboFc.Text)
		' SelectedIndex is −1 when no size is chosen, and that −1 is stored; show_dat writes it
		' back, which leaves the box empty.
		dati(0) = cboBar0.SelectedIndex
		dati(1) = cboBar1.SelectedIndex
		' Text box i goes to dati(i + 2), e.g. txtDati(0) to dati(2) and txtDati(3) to dati(5),
		' leaving dati(0) and dati(1) for the bar sizes.
		For i = 0 To MAX_DATI
			dati(i + 2) = str_to_int(txtDati(i).Text)
		Next
		' bool_to_int here and int_to_bool in show_dat let the check box round-trip through one
		' integer.
		dati(6) = bool_to_int(chkTension.Checked)
		
		title = txtTitle.Text
	End Sub
	
	Private Sub set_ctr()
		'------------------------------------------------------------
		'  Purpose: 画面上のコントロールを初期状態にする
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
	End Sub
	
	Private Sub set_stat()
		'------------------------------------------------------------
		'  Purpose: メニュー、ツールバーのイネーブル状態を設定
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		Dim blnEnabled As Boolean
		
		' With no records every record-dependent menu item and tool bar button is disabled and
		' cur_name is cleared, so a later Save goes through Save As; with one or more records they
		' are all enabled.
		If counter = 0 Then
			cur_name = ""
			blnEnabled = False
		Else
			blnEnabled = True
		End If
		
		lblCount.Text = CStr(counter)
		
		' メニュー
		mnuCopy1.Enabled = blnEnabled
		mnuCopy2.Enabled = blnEnabled
		mnuSort.Enabled = blnEnabled
		mnuUpdate.Enabled = blnEnabled
		mnuDelete.Enabled = blnEnabled
		mnuPrint.Enabled = blnEnabled
		mnuDataPrint.Enabled = blnEnabled
		mnuPreview.Enabled = blnEnabled
		mnuName.Enabled = blnEnabled
		mnuSave.Enabled = blnEnabled
		mnuSaveZip.Enabled = blnEnabled
		mnuExpXml.Enabled = blnEnabled
        mnuNameOld.Enabled = blnEnabled
        mnuPdf.Enabled = blnEnabled
		
		' ツールバーボタン
		ToolBar1.Buttons(1).Enabled = blnEnabled
		' Buttons(1) to Buttons(4) are save, print, preview and copy in ToolBar1_ButtonClick's
		' order; Buttons(0), open, is never disabled here.
		ToolBar1.Buttons(2).Enabled = blnEnabled
		ToolBar1.Buttons(3).Enabled = blnEnabled
		ToolBar1.Buttons(4).Enabled = blnEnabled
		
		' Only the update button of ToolBar2 depends on records; Buttons(0), confirm, stays
		' enabled so a first record can be written.
		ToolBar2.Buttons(1).Enabled = blnEnabled
		
		Me.Text = frm_caption
	End Sub
	
	Private Sub show_dat()
		'------------------------------------------------------------
		'  Purpose: データセットの内容を画面に表示
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		Dim i As Integer
		
		' frm_act is 1 only while the controls are being filled from the data arrays and is set
		' back to 0 at the end of the method.
		frm_act = 1
        For i = 0 To MAX_DATF
            txtDatf(i).Text = float_to_str(datf(i), 0)
        Next
        cboFc.Text = float_to_str(datf(7), 0)
		
		' Setting SelectedIndex to −1 clears the box, while an index past the last item throws, so
		' dati(0) and dati(1) must be −1 or 0 to 10, the range filled from bar_d_c in
		' frmMain_Load.
		cboBar0.SelectedIndex = dati(0)
		cboBar1.SelectedIndex = dati(1)
		For i = 0 To MAX_DATI
			txtDati(i).Text = CStr(dati(i + 2))
		Next
		chkTension.Checked = int_to_bool(dati(6))
		
		txtTitle.Text = title
		frm_act = 0
	End Sub
	
	Private Sub show_res()
		'------------------------------------------------------------
		'  Purpose: 計算結果の文字列を表示
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		Dim lflag(7) As Integer
		
		Dim i As Integer
		
		' beam_dsp fills the shared m_dsp display strings and lflag, which has eight entries, 0 to
		' 7, one per result label.
		beam_dsp(datf, dati, resf, lflag, 7)
		
		For i = 0 To MAX_RESF
			lblResf(i).Text = m_dsp(i)
			' A nonzero flag shows the value in red and zero in black; both colours are set on
			' every call, so an earlier red does not linger.
			If (lflag(i) = 0) Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next 
	End Sub
	
	Private Sub show_update()
		'------------------------------------------------------------
		'  Purpose: Updateフォームの表示
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		cur_left = Me.Left
		' The main form's position is copied to the shared cur_left and cur_top before the update
		' form is shown or reactivated.
		cur_top = Me.Top
		
        ' load0 = 0 leads to Show; any other value only makes the existing form visible again and
        ' brings it to the front.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
	End Sub

	Private Sub update_stat()
		'------------------------------------------------------------
		'  Purpose: すべてのフォームの表示状態を再設定
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		set_stat()
		
		' With no records left the update form is hidden, but only when load0 is nonzero, the same
		' case in which show_update reuses it instead of calling Show.
		If counter = 0 And Not load0 = 0 Then
            frmUpdate.Visible = False
        End If
	End Sub
	
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'------------------------------------------------------------
		'  Purpose: このフォームがロードされるときに実行
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		job_id = JOB_BEAM_CR
        mode = 0
		job_name = "梁のひび割れ"
		pr_caption = job_name
		
		ext_def()
		
		set_stat()
		
		' The window opens at the shared cur_left and cur_top; frmMain_Closed stores its final
		' position with put_win_pos.
		Me.Left = cur_left
		Me.Top = cur_top
		
		Beam.frmMain = Me
		
		' ファイルパス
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

        ' The label and text box arrays are filled here, before show_dat and any calculation,
        ' because get_val, show_dat and show_res index them and would meet Nothing otherwise.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7

		Dim i As Integer
		For i = 0 To MAX_RESF
			lblResf(i).Text = ""
		Next 
		
        txtDatf(0) = txtDatf10
        txtDatf(1) = txtDatf11
        txtDatf(2) = txtDatf12
        txtDatf(3) = txtDatf13
        txtDatf(4) = txtDatf14
        txtDatf(5) = txtDatf15

        For i = 0 To MAX_DATF
            txtDatf(i).Text = ""
        Next 

        txtDati(0) = txtDati2
        txtDati(1) = txtDati3
        txtDati(2) = txtDati4
        txtDati(3) = txtDati5
		
		' The combo index, not its text, is stored in dati(0) and dati(1), so saved cases depend
		' on the order of bar_d_c(0) to bar_d_c(10).
		For i = 0 To 10
			cboBar0.Items.Add(bar_d_c(i))
			cboBar1.Items.Add(bar_d_c(i))
		Next 
		cboFc.Items.Clear()
		cboFc.Items.Add("18")
		cboFc.Items.Add("21")
		cboFc.Items.Add("24")
		cboFc.Items.Add("27")
		cboFc.Items.Add("30")
		cboFc.Items.Add("33")
		cboFc.Items.Add("36")
        ' This "21" is replaced by show_dat below with datf(7) as set by beam_init.
        cboFc.Text = "21"
		
		'デフォルトデータ
        ' The defaults are beam_init's: cover 40 mm, shrinkage 2 (x10^-4), target crack width
        ' 0.3 mm, Fc 21, D22 bars with D10 stirrups, two bars on each side, tension side only.
        ' Width, depth and moment start blank.
        beam_init(datf, dati, resf, title)
        show_dat()
        set_ctr()
		
		' When get_command_line returns True the update form opens right after start-up.
		If get_command_line() Then show_update()
	End Sub
	
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		'------------------------------------------------------------
		'  Purpose: このフォームがアクティブになるとき実行
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		mode = 0
		' The enabled state is worked out again each time this form is activated, so a change of
		' counter made in another window shows once focus returns.
		update_stat()
	End Sub
	
    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		'------------------------------------------------------------
		'  Purpose: このフォームがアンロードされた後実行
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------

        put_win_pos(Me.Left, Me.Top, 0)
        ' frmUpdate is disposed only here, after the window position has been saved.
        Me.frmUpdate.Dispose()
	End Sub
	
    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		'------------------------------------------------------------
		'  Purpose: このフォームがアンロードされる前に実行
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		Dim res As Integer
		
		' t_count counts confirmed writes since the last New. If inf_100(9) returns 0 the data is
		' saved first, and if cur_name is still empty afterwards (Save As cancelled) closing is
		' cancelled; −1 cancels closing; any other result closes without saving.
		If t_count > 0 Then
            res = inf_100(9)
            If res = 0 Then
                mnuSave_Click(sender, e)
                If cur_name = "" Then e.Cancel = True
            ElseIf res = -1 Then
                e.Cancel = True
                Exit Sub
            End If
        End If
	End Sub
	
	Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
		'------------------------------------------------------------
		'  Purpose: [新規作成] (ファイル) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		If t_count > 0 Then
			' inf_100(10) returning 0 aborts; otherwise the unsaved count is dropped before the
			' record list is emptied.
			If inf_100(10) = 0 Then Exit Sub
			t_count = 0
		End If
		
		' With counter at 0, update_stat disables the record menus, clears cur_name and hides the
		' update form.
		counter = 0
		current = 0
		update_stat()
	End Sub
	
	Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
		'------------------------------------------------------------
		'  Purpose: [開く] (ファイル) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		
        OpenFileDialog1.InitialDirectory = cur_dir
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' A positive return from read_data means the file was loaded; only then do path, name,
            ' folder, recent-file list and caption change and the update form open.
            If read_data(OpenFileDialog1.FileName) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
	End Sub
	
	Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		'------------------------------------------------------------
		'  Purpose: [名前をつけて保存] (ファイル) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		Dim ver As Integer
		
        ' Both Save As items share this handler and the sender's caption picks the format:
        ' write_data gets 1 only for the old-format item and 0 for the other. sender is an Object,
        ' so its text property is resolved at run time.
        If sender.text = "旧版の形式で保存(&L)..." Then
            ver = 1
        Else
            ver = 0
        End If
		
        SaveFileDialog1.InitialDirectory = cur_dir
		
		If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			write_data(SaveFileDialog1.FileName, ver)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension((cur_path))
            cur_dir = System.IO.Path.GetDirectoryName((cur_path))
            put_recent_file()
            Me.Text = frm_caption()
		End If
	End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        Dim PdfFileDir As String
        ' In trial mode PDF output is refused with err_100(99, 1), the same call that refuses
        ' printing.
        If bTrial = True Then
            err_100(99, 1)
        Else
            ' PdfFileName keeps the last PDF path; when it is set, the save dialog starts in that
            ' folder.
            If PdfFileName <> "" Then
                PdfFileDir = System.IO.Path.GetDirectoryName(PdfFileName)
                SaveFileDialog2.InitialDirectory = PdfFileDir
            End If
            If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                PdfFileName = SaveFileDialog2.FileName
                beam_pdf()
            End If
        End If
    End Sub
	
	Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
		'------------------------------------------------------------
		'  Purpose: [上書き保存] (ファイル) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            ' For a zip file (QueryZip True) the data is first written to the temporary FilTmp,
            ' then OverwriteZipFile packs it into cur_path under cur_name.
            If Not QueryZip(cur_path) Then
                write_data(cur_path, 0)
            Else
                write_data(FilTmp, 0)
                Dim frmWriteZip1 As New frmWriteZip
                Call frmWriteZip1.OverwriteZipFile(cur_path, cur_name)
                frmWriteZip1.Dispose()
            End If
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frmReadZip1 As New frmReadZip
        Call frmReadZip1.OpenZipFile()
        ' nStat > 0 means the zip dialog produced FilTmp. It is read and then deleted whether or
        ' not read_data succeeds, and afterwards cur_path names the zip while cur_name comes from
        ' the file inside it.
        If frmReadZip1.nStat > 0 Then
            If read_data(FilTmp) > 0 Then
                cur_path = frmReadZip1.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmReadZip1.strFile)
                cur_dir = System.IO.Path.GetDirectoryName((cur_path))
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            System.IO.File.Delete(FilTmp)
        End If
        frmReadZip1.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The data goes to FilTmp before the zip dialog opens; path, name and caption change only
        ' when the dialog reports nStat > 0.
        write_data(FilTmp, 0)
        Dim frmWriteZip1 As New frmWriteZip
        Call frmWriteZip1.SaveZipFile()
        If frmWriteZip1.nStat > 0 Then
            cur_path = frmWriteZip1.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmWriteZip1.strFile)
            cur_dir = System.IO.Path.GetDirectoryName((cur_path))
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWriteZip1.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no records err_100(12, 0) is shown and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            Call beam_190(datf, dati, resf, title)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim XmlFileDir As String, lRet As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then
            XmlFileDir = System.IO.Path.GetDirectoryName(XmlFileName)
            OpenFileDialog2.InitialDirectory = XmlFileDir
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' beam_200 returns the number of imported records; a positive count replaces counter,
            ' and cur_name is cleared so the next Save asks for a file name.
            lRet = beam_200(datf, dati, resf, title)
            If lRet > 0 Then
                counter = lRet : current = 0
                cur_name = ""
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        '------------------------------------------------------------
        '  Purpose: [印刷] (ファイル) のクリック処理
        '  Inputs:  none
        ' Outputs:  none
        '------------------------------------------------------------
        If bTrial = True Then
            err_100(99, 1)
        Else
            PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
            If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Both counters start at 1 so PrintDocument1_PrintPage runs pr_init on the first
                ' page; mnuPreview_Click prepares them the same way.
                pr_page_count = 1
                pr_data_count = 1
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                PrintDocument1.DocumentName = cur_name
                PrintDocument1.Print()
            End If
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        '------------------------------------------------------------
        '  Purpose: [印刷プレビュー] (ファイル) のクリック処理
        '  Inputs:  none
        ' Outputs:  none
        '------------------------------------------------------------
        Dim Dlg As New frmPreview()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        Dlg.PrintPreviewControl1.Document = PrintDocument1

        ' Confirming the preview goes on to the print dialog through mnuPrint_Click.
        If Dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        Dlg.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is −1 before the dialog; a value of 1 afterwards prints directly and any other
        ' value previews. pr_some_data is 1 only during that output and is 0 again afterwards,
        ' also when the dialog is cancelled.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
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
		'------------------------------------------------------------
		'  Purpose: [直前の確定データをコピー] (編集) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		If do_read(counter) > 0 Then
			' do_read(counter) loads the most recent record onto the screen; nothing changes when
			' it returns 0.
			show_dat()
            set_ctr()
		End If
	End Sub
	
	Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
		'------------------------------------------------------------
		'  Purpose: [任意の確定データをコピー] (編集) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		job_flg = -1
        If load_title() > 0 Then
            ' load_title leaves the chosen record number in job_flg, which is then read.
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
	End Sub
	
	Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
		'------------------------------------------------------------
		'  Purpose: [削除] (編集) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		job_flg = -1
        If load_delete() > 0 Then
            ' After a deletion load_delete leaves the new record count in job_flg, which becomes
            ' counter.
            counter = job_flg
            set_stat()
        End If
	End Sub
	
	Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
		'------------------------------------------------------------
		'  Purpose: [並べ替え] (編集) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		job_flg = -1
        If load_sort() > 0 Then
            set_stat()
        End If
	End Sub
	
	Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
		'------------------------------------------------------------
		'  Purpose: [データの更新] (編集) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		show_update()
	End Sub
	
	Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
		'------------------------------------------------------------
		'  Purpose: [計算] (実行) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		do_calc()
	End Sub
	
	Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
		'------------------------------------------------------------
		'  Purpose: [確定] (実行) のクリック処理
		'  Inputs:  none
		' Outputs:  none
		'------------------------------------------------------------
		
		get_val()
        ' Writing at counter + 1 adds the record at the end; on success counter and t_count each
        ' grow by one and update_stat enables the record menus.
        Dim ret As Integer = do_write(counter + 1)
        If ret > 0 Then
            counter += 1
            title = ""

            ' Only the section and the bending moment are cleared. Cover, shrinkage, bars, target
            ' width and Fc stay on screen as the start of the next case.
            txtDatf(0).Text = ""
            txtDatf(1).Text = ""
            txtDatf(3).Text = ""

            For i As Integer = 0 To MAX_RESF
                lblResf(i).Text = ""
            Next

            txtTitle.Text = title

            t_count += 1
            update_stat()
        End If
	End Sub
	
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)
        End If
    End Sub
	
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		'------------------------------------------------------------
		'  Purpose: ToolBarのボタンのクリック処理
		'  Inputs:  sender - ボタンオブジェクト
		'           e - イベント引数
		' Outputs:  none
		'------------------------------------------------------------
        Select Case (ToolBar1.Buttons.IndexOf(e.Button))
            Case 0
                mnuOpen_Click(sender, e)
            Case 1
                mnuSave_Click(sender, e)
            Case 2
                mnuPrint_Click(sender, e)
            Case 3
                mnuPreview_Click(sender, e)
            Case 4
                mnuCopy1_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		'------------------------------------------------------------
		'  Purpose: ToolBarのボタンのクリック処理
		'  Inputs:  sender - ボタンオブジェクト
		'           e - イベント引数
		' Outputs:  none
		'------------------------------------------------------------
        Select Case (ToolBar2.Buttons.IndexOf(e.Button))
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

	
	Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
		mnuCalc_Click(sender, e)
	End Sub
	
	' ********************************************************
	' *                印刷処理                              *
	' ********************************************************
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As System.Drawing.Graphics

        ' Both counters are 0 after a finished or stopped job, so any further page event draws
        ' nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        If pr_page_count = 1 Then
            g = e.Graphics
            ' Page setup runs once, on the first page, with the full page size; a pr_xn or pr_yn
            ' of 0 ends the job with nothing drawn.
            Call pr_init(g, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_180 draws one page and returns 0 when no data is left. In a two-page job the first
        ' call returns nonzero, so pr_page_count becomes 2 and HasMorePages asks for another page;
        ' the second call returns 0 and the job ends.
        pr_data_count = beam_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            ' max_page grows by one for each page that is followed by another.
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub

End Class
