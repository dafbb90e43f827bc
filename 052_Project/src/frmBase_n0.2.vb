' Edits a series of stored calculation cases one record at a time, using the `datf`, `dati`,
' `resf` and `title` arrays as the go-between for the form's input boxes and the record store.
' `get_val` copies the boxes into the arrays and `do_write` stores them as record `current`.
' `do_read` fills the arrays from a record, and `show_dat` and `show_res` paint them back onto the
' form. Navigation, title selection, save, print and delete handlers all keep to the order "read
' boxes, write current, read target, show, then update `current` and `set_stat`". The handlers set
' `frm_act` to 1 around their own changes to `cboTitle` so that its change handler ignores them.
' `t_count` counts calculations, and it makes New, Open and Import ask `inf_100(10)` before
' discarding work.
Partial Public Class frmBase_n0
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns 1 after storing and showing the current inputs, or 0 when the write fails; on
	''' failure the result labels and `t_count` are left as they were.
	''' </summary>
	Private Function do_calc() As Integer
		get_val()
		If do_write(current) <= 0 Then
			do_calc = 0
			Exit Function
		End If
		show_res()
		' A nonzero `t_count` is what makes New, Open and Import ask for confirmation before
		' dropping the data.
		t_count = t_count + 1
		do_calc = 1
	End Function
	Private Function do_read(ByVal n As Integer) As Integer
		' Loads record n into the arrays and title; callers treat a result of 0 or less as failure
		' and leave `current` unchanged.
		do_read = base_n_ref(datf, dati, resf, title, n)
	End Function
	Private Function do_write(ByVal n As Integer) As Integer
		' Stores the arrays as record n; every caller runs `get_val` first so that the record
		' matches what is on screen.
		do_write = base_n_170(datf, dati, resf, title, n, 0)
	End Function
	Private Sub get_val(Optional ByVal nStat As Integer = 0)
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
		' The combo indexes are stored as they are, so a list's item order is part of the record
		' format.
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
		dati(11) = bool_to_int(radShear1.Checked)
		' `nStat` 1 is used from the title selection handler, where the combo text already shows
		' the newly picked title, so the title saved at drop-down time is used instead.
		If nStat = 0 Then
			title = cboTitle.Text
			cur_title = title
		Else
			title = cur_title
		End If
		' Raising `frm_act` stops the item replacement below from re-entering the title selection
		' handler.
		frm_act = 1
		Try
			' Any exception from the list update is swallowed, so the record write that follows
			' still happens even when the list has no entry for `current`.
			cboTitle.Items.Item(current - 1) = title
		Catch exc As Exception
		End Try
		frm_act = 0
	End Sub
	Private Sub set_stat()
		' For example, case 3 of 5 shows "3 / 5" with both arrows enabled; with 1 of 1 both checks
		' below disable both directions.
		lblCount.Text = CStr(current) & " / " & CStr(counter)
		' `ToolBar2` buttons 1 and 2 are previous and next, matching `ToolBar2_ButtonClick`.
		ToolBar2.Buttons(1).Enabled = True
		ToolBar2.Buttons(2).Enabled = True
		mnuBefore.Enabled = True
		mnuNext.Enabled = True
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
		get_val()
		' The edits are written back before moving, and `current` changes only after the neighbour
		' loads, so a failed read leaves the form on the same case.
		If do_write(current) <= 0 Then Exit Sub
		If do_read(current - 1) <= 0 Then Exit Sub
		show_dat()
		show_res()
		current = current - 1
		set_stat()

	End Sub
	Private Sub show_next()
		get_val()
		If do_write(current) <= 0 Then Exit Sub
		If do_read(current + 1) <= 0 Then Exit Sub
		show_dat()
		show_res()
		current = current + 1
		set_stat()
	End Sub

	Private Sub show_dat()
		' Setting the combos and the title raises change events, so `frm_act` holds them off until
		' the end.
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
		' `dati` values must be valid list indexes (or -1), otherwise assigning `SelectedIndex`
		' throws.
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
		' Any nonzero `dati(11)` selects `radShear1`, mirroring `bool_to_int` in `get_val`.
		radShear0.Checked = (dati(11) = 0)
		radShear1.Checked = (dati(11) <> 0)
		frm_act = 1
		cboTitle.Text = title
		cur_title = title
		frm_act = 0
	End Sub
	Private Sub show_res()
		Dim ci(7) As Integer
		' `base_n_dsp` fills `m_dsp` with the eight display strings and sets `ci(i)` nonzero for
		' values to flag; those are drawn in red.
		base_n_dsp(resf, ci, 7)
		Dim i As Integer
		For i = 0 To 7
			' Depends on Load having filled `lblResf`; before that the slots are Nothing.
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
	Private Sub title_set()
		Dim ftmp, cTemp As String
		Dim i As Integer

		' Rebuilding the list must not trigger selection handling, and `Clear` wipes the edit
		' text, so the text is saved and put back.
		frm_act = 1
		cTemp = cboTitle.Text
		cboTitle.Items.Clear()
		FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            ' Titles are read straight from the work file `FilWrk`, one per fixed-size record;
            ' with `datsize` 100, record 3 starts at byte position 201.
            title_fil(ftmp, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(ftmp)
        Next i
        FileClose(1)
        cboTitle.Text = cTemp
		frm_act = 0
	End Sub
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer


        ' Sets the module-level `load0` flag to 1.
        load0 = 1


        Me.Text = frm_caption()
        Me.Left = cur_left
        ' Opens 30 pixels below the stored top position and at the stored left position.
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

        ' Binds the array to the designer labels so `show_res` can loop over them; these eight
        ' slots must be filled before any result is shown.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7
        For i = 0 To 7
            lblResf(i).Text = ""
        Next i

        ToolTip1.SetToolTip(LabelDt, "根巻き柱の表面から主筋の重心までの距離")
        ToolTip1.SetToolTip(LabelL, "柱脚から反曲点までの高さ (0: M/Q)")
        ToolTip1.SetToolTip(LabelBarN, "0 のとき必要本数を求める")
        ToolTip1.SetToolTip(LabelNE, "地震時の軸力")

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' `mode` makes the setup below run once, not on every activation.
        If mode = 1 Then Exit Sub

        mode = 1
        Me.Text = frm_caption()

        ' `current` 0 means no case is shown yet, so the form starts at the last stored case; if
        ' that cannot be read the form is closed, which the Closing handler turns into a hide.
        If current = 0 Then
            current = counter
            If do_read(current) <= 0 Then
                Me.Close()
            Else
                show_dat()
                show_res()
            End If
        End If
        set_stat()
        title_set()

    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
     Handles Me.Closing
        ' Closing is cancelled and the form only hidden, so this instance and its state remain for
        ' the next show.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            ' `inf_100(10)` returning 0 means the user declined to discard the calculated work.
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        ' Zeroing the counts and the file name leaves nothing loaded; the form is then hidden.
        counter = 0
        current = 0

        cur_name = ""
        cur_path = ""

        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If (t_count > 0) Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' `read_data` replaces the stored cases; a result of 0 or less leaves the path and the
        ' caption untouched.
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then Exit Sub

        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)

        put_recent_file()
        Me.Text = frm_caption()
        frmMain.Text = job_name & "（追加） - " & cur_name

        title_set()


        ' After loading, the last case is shown, as on first activation.
        current = counter
        If do_read(current) = 0 Then
            Exit Sub
        End If
        show_dat()
        show_res()
        set_stat()


    End Sub

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles mnuName.Click, mnuNameOld.Click
        Dim n As Integer
        n = 0
        ' Picks the old-format output by comparing the menu caption text, so this string must
        ' match that caption exactly.
        If sender.text = "旧版の形式で保存(&L)..." Then n = 1

        get_val()
        ' The on-screen case is stored first so the saved file includes unsaved edits; the write's
        ' result is not checked.
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        write_data(SaveFileDialog1.FileName, n, 0)

        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)

        put_recent_file()

        Me.Text = frm_caption()


    End Sub
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            Call err_100(99, 1)
        Else
            ' Starts the dialog in the folder of the last PDF, if there was one.
            If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)

            If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                PdfFileName = SaveFileDialog2.FileName

                ' Recalculates so that `resf` is current before `base_n_pdf` writes it.
                Call do_calc()

                Call base_n_pdf()
            End If
        End If
    End Sub
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' With no file name yet, saving falls through to Save As.
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If

        get_val()
        do_write(current)

        ' When the target is an archive, the data is written to `FilTmp` and `frmWriteZip`
        ' replaces it inside the archive at `cur_path`.
        If Not QueryZip(cur_path) Then
            write_data(cur_path, 0, 0)
        Else
            write_data(FilTmp, 0, 0)
            Dim frm As New frmWriteZip
            Call frm.OverwriteZipFile(cur_path, cur_name)
            frm.Dispose()
        End If
    End Sub
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If (t_count > 0) Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim frm As New frmReadZip
        Call frm.OpenZipFile()
        If frm.nStat > 0 Then
            Dim nResult As Integer = read_data(FilTmp, 0)
            If nResult > 0 Then
                ' `cur_path` and `cur_dir` come from the archive, while `cur_name` comes from the
                ' file inside it.
                cur_path = frm.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name

                title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    show_res()
                    set_stat()
                End If
            End If
            ' The temporary file is deleted whether or not `read_data` succeeded.
            File.Delete(FilTmp)
        End If
        frm.Dispose()
    End Sub
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        get_val()
        do_write(current)

        ' `SaveZipFile` packs the data from `FilTmp`, so it must be written here first.
        write_data(FilTmp, 0, 0)

        Dim frm As New frmWriteZip
        Call frm.SaveZipFile()
        If frm.nStat > 0 Then
            cur_path = frm.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            put_recent_file()
            Me.Text = frm_caption()
        End If
        frm.Dispose()
    End Sub
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' Export is refused with message 12 when no cases exist.
        If counter = 0 Then
            Call err_100(12, 0)
        Else
            If load_exp_xml() > 0 Then
                Call base_n_190(datf, dati, resf, title)
            End If
        End If
    End Sub
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        Dim n As Integer

        If (t_count > 0) Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlMod.XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        XmlMod.XmlFileName = OpenFileDialog2.FileName

        ' base_n_200 returns the number of imported cases, or a value of 0 or less to abort with
        ' nothing changed.
        n = base_n_200(datf, dati, resf, title)
        If n <= 0 Then Exit Sub
        ' Clearing `cur_name` makes the next Save go through Save As instead of overwriting the
        ' old file.
        counter = n
        cur_name = ""
        Me.Text = frm_caption()

        title_set()
        current = counter
        If do_read(current) = 0 Then
            Exit Sub
        End If
        show_dat()
        show_res()
        set_stat()
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' A fresh `PrinterSettings` starts each print from default printer settings.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        do_calc()

        ' Both counters at 1 tell `PrintDocument1_PrintPage` to initialise the layout on the first
        ' page.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name

        PrintDocument1.Print()
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim w As New frmPreview

        do_calc()

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name

        w.PrintPreviewControl1.Document = PrintDocument1

        ' On OK the print path runs, which shows the printer dialog and recalculates again.
        If w.ShowDialog = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        w.Dispose()
    End Sub
    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        Dim n As Integer

        ' `load_print_data` sets `job_flg` to 1 to print; any other value gives a preview.
        ' `pr_some_data` is 1 only during that call and is reset afterwards.
        job_flg = -1
        n = load_print_data()
        If n > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub
    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()

    End Sub
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click

        ' Reloads the stored case, discarding unsaved edits in the boxes.
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        Dim Yes As Integer

        ' Erasing the only case clears everything and hides the form after confirmation
        ' (`inf_100(3)` returning 1).
        If counter = 1 Then
            Yes = inf_100(3)
            If Yes = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
            Exit Sub
        End If

        Yes = inf_100(6)
        If Yes <> 1 Then Exit Sub

        If delete_data(current) <= 0 Then Exit Sub

        counter = counter - 1
        ' Keeps `current` in range: erasing case 5 of 5 leaves `counter` 4, and `current` moves to
        ' 4.
        If current > counter Then current = counter

        mnuReturn_Click(sender, e)
        set_stat()

        title_set()

    End Sub
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim n As Integer
        job_flg = -1
        n = load_delete()
        If n <= 0 Then Exit Sub

        ' `load_delete` reports the remaining case count through `job_flg`.
        counter = job_flg
        current = counter
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_stat()
        title_set()
    End Sub
    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        Dim n As Integer
        job_flg = -1
        n = load_sort()
        If n <= 0 Then Exit Sub

        ' Sorting keeps the count; the last case is shown.
        current = counter
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
        set_stat()
        title_set()
    End Sub
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' Brings the main form forward, where new cases are entered.
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
     Handles ToolBar1.ButtonClick
        Dim n As Integer

        n = ToolBar1.Buttons.IndexOf(e.Button)
        Select Case n
            Case 0
                mnuOpen_Click(sender, e)
            Case 1
                mnuSave_Click(sender, e)
            Case 2
                mnuPrint_Click(sender, e)
            Case 3
                mnuPreview_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
     Handles ToolBar2.ButtonClick
        Dim n As Integer
        n = ToolBar2.Buttons.IndexOf(e.Button)
        Select Case n
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Remembers the title before the list opens; `get_val(1)` stores it with the case being
        ' left.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            ' Marks the wheel event handled so scrolling cannot change the case, then shows
            ' message 98.
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles cboTitle.SelectedIndexChanged
        Dim n As Integer

        ' Ignores changes made by the form's own code.
        If frm_act = 1 Then Exit Sub

        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            ' If the current case cannot be stored, the selection is put back under `frm_act` so
            ' this handler does not run again.
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' List positions are 0-based and cases 1-based, so item 0 is case 1.
        n = cboTitle.SelectedIndex + 1
        If do_read(n) <= 0 Then
            cboTitle.SelectedIndex = current - 1
            Exit Sub
        End If

        current = n
        show_dat()
        show_res()
        set_stat()
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
     Handles PrintDocument1.PrintPage
        ' Both counters at 0 mean printing has finished or the layout failed.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' `pr_init` sizes the layout from the page; `pr_xn` or `pr_yn` of 0 means nothing
            ' fits, so the job ends with no pages.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' base_n_180 returns 0 once all data has been drawn; otherwise another page follows.
        pr_data_count = base_n_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            ' `max_page` grows by one for each additional page.
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub
End Class
