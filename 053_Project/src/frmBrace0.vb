Partial Public Class frmBrace0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numeric inputs of the record on screen: get_val fills entries 0 and 1 from txtDatf0 and
    ''' txtDatf1, show_dat writes them back, and do_read and do_write pass the array along with
    ''' dati, resf and title.
    ''' </summary>
    Dim datf(Dn) As Single
    ''' <summary>
    ''' Integer inputs: entries 0 to 7 come from the txtDati boxes, 8 to 13 from the selected
    ''' indexes of the six combos, and 14 from chkBolt as 0 or 1.
    ''' </summary>
    Dim dati(Sn) As Integer
    ''' <summary>
    ''' Result values, filled through do_read or do_write and turned into label text by brace_dsp in
    ''' show_res.
    ''' </summary>
    Dim resf(Rn) As Single
    ''' <summary>
    ''' Title stored with the record; cur_title keeps the combo text saved on DropDown so get_val(1)
    ''' can restore it after the selection has already changed the combo text.
    ''' </summary>
    Dim title As String
    Dim cur_title As String
    ''' <summary>
    ''' Both arrays are replaced in Load by arrays of designer controls: 13 labels (lblResf0 to
    ''' lblResf12) and 8 text boxes; show_res indexes lblResf from 0 to MAX_RESF.
    ''' </summary>
    Dim lblResf(MAX_RESF) As System.Windows.Forms.Label
    Dim txtDati(7) As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Last cboShape index handled; -1 until the first member list is built, so the first shape
    ''' change always rebuilds cboMem.
    ''' </summary>
    Dim shape As Integer = -1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stores the controls into the buffers and writes the current record; only a positive write
    ''' shows results and raises t_count, which New, Open, OpenZip and ImpXml check before asking
    ''' with inf_100(10). Returns 1 or 0.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val(0)
        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' A positive return means the read succeeded, the only test callers make.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return brace_ref(datf, dati, resf, title, n)
    End Function

    ''' <summary>
    ''' A positive return means the record was written; show_rec and the title handler refuse to
    ''' move on otherwise.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return brace_170(datf, dati, resf, title, n, 0)
    End Function

    ''' <summary>nStat 1 keeps the title from before the list was dropped down.</summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        ' Every control is read on each call, so the buffers always mirror the whole screen before
        ' a write.
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        For i As Integer = 0 To 7
            dati(i) = str_to_int(txtDati(i).Text)
        Next i
        dati(8) = cboShape.SelectedIndex
        dati(9) = cboMem.SelectedIndex
        dati(10) = cboBolt.SelectedIndex
        dati(11) = cboRow.SelectedIndex
        dati(12) = cboSteel.SelectedIndex
        dati(13) = cboHtb.SelectedIndex
        dati(14) = bool_to_int(chkBolt.Checked)
        ' With nStat 0 the combo text becomes the title; otherwise cur_title is used, because when
        ' the list selection changes the combo already shows the newly picked title, and the
        ' record being left must keep its own.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' frm_act is 1 while the list item is replaced, so cboTitle_SelectedIndexChanged exits at
        ' once. The item index is current - 1 because records count from 1 and list items from 0;
        ' the guard skips current 0 or a list not yet filled.
        frm_act = 1
        If title IsNot Nothing And current >= 1 And current <= cboTitle.Items.Count Then cboTitle.Items(current - 1) = title
        frm_act = 0
    End Sub

    Private Sub set_stat()
        ' For example, current 1 and counter 1 shows "1 / 1" and disables both Before and Next;
        ' current 2 of 3 enables both.
        lblCount.Text = current & " / " & counter
        ToolBar2.Buttons(1).Enabled = (current > 1)
        mnuBefore.Enabled = (current > 1)
        ToolBar2.Buttons(2).Enabled = (current < counter)
        mnuNext.Enabled = (current < counter)
        Me.Text = frm_caption()
    End Sub

    Private Sub show_rec(ByVal n As Integer)
        ' Edits are saved before moving; if the write or the read fails the handler stops and
        ' current keeps its old value, so current only changes after both succeed.
        get_val(0)
        If do_write(current) <= 0 Then Exit Sub
        If do_read(n) <= 0 Then Exit Sub
        show_dat()
        show_res()
        current = n
        set_stat()
    End Sub

    Private Sub show_dat()
        ' frm_act 1 keeps the cboShape and cboTitle handlers from reacting while their values are
        ' set here.
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        For i As Integer = 0 To 7
            ' A zero value shows as an empty box.
            txtDati(i).Text = If(dati(i) = 0, "", CStr(dati(i)))
        Next i
        ' The shape is set first and set_memb_list rebuilds cboMem for it, so dati(9) is applied
        ' to the right list; set_memb_list resets frm_act to 0, hence the next line sets it to 1
        ' again.
        cboShape.SelectedIndex = dati(8)
        set_memb_list()
        frm_act = 1
        cboMem.SelectedIndex = dati(9)
        cboBolt.SelectedIndex = dati(10)
        cboRow.SelectedIndex = dati(11)
        cboSteel.SelectedIndex = dati(12)
        cboHtb.SelectedIndex = dati(13)
        chkBolt.Checked = int_to_bool(dati(14))
        cboTitle.Text = title
        ' Keeps cur_title in step with the record just shown.
        cur_title = title
        frm_act = 0
    End Sub

    Private Sub show_res()
        ' brace_dsp sets one flag per result; a flag of 0 shows black, any other value red, and
        ' each label takes its text from m_dsp(i).
        Dim flg(MAX_RESF) As Integer
        brace_dsp(datf, resf, flg, MAX_RESF)
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            lblResf(i).ForeColor = If(flg(i) = 0, System.Drawing.Color.Black, System.Drawing.Color.Red)
        Next
    End Sub

    ''' <summary>L and 2L list the angles, [ and 2[ the channels (as frmBrace).</summary>
    Private Sub set_memb_list()
        ' Shape indexes 0 and 1 list items 1 to shp_num(1) of shp_list, others shp_num(2) to
        ' shp_num(3); item 0, shp_list(0), always comes first, and the member choice is reset to
        ' it.
        Dim i1, i2 As Integer
        frm_act = 1
        shape = cboShape.SelectedIndex
        If shape < 2 Then
            i1 = 1 : i2 = shp_num(1)
        Else
            i1 = shp_num(2) : i2 = shp_num(3)
        End If
        cboMem.Items.Clear()
        cboMem.Items.Add(shp_list(0))
        For i As Integer = i1 To i2
            cboMem.Items.Add(shp_list(i))
        Next
        cboMem.SelectedIndex = 0
        frm_act = 0
    End Sub

    Private Sub title_set()
        ' Reads the title of every record straight from FilWrk: record i starts at byte (i - 1) *
        ' datsize + 1, so record 3 starts at 2 * datsize + 1. The combo text is kept across Clear,
        ' and frm_act blocks the selection handler meanwhile.
        Dim tt As String = Nothing
        frm_act = 1
        Dim cur_tt As String = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i As Integer = 1 To counter
            title_fil(tt, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(tt)
        Next i
        FileClose(1)
        cboTitle.Text = cur_tt
        frm_act = 0
    End Sub

    ''' <summary>Shows the last record after a file or list has been read in.</summary>
    Private Sub show_last()
        ' The title list is rebuilt before the read so get_val and set_stat see the new count; if
        ' the read fails, current already equals counter but the controls keep their old contents.
        Me.Text = frm_caption()
        title_set()
        current = counter
        If do_read(current) <> 0 Then
            show_dat()
            show_res()
            set_stat()
        End If
    End Sub

    ''' <summary>A file read in: its shapes checked against the lists, then its last record.</summary>
    Private Sub opened(ByVal path As String, ByVal name As String)
        ' The path and the name come in separately because for a zip file the path is the archive
        ' and the name is the inner file, which gives cur_name.
        shape_check()
        cur_path = path
        cur_name = System.IO.Path.GetFileNameWithoutExtension(name)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        frmMain.Text = job_name & "（追加） - " & cur_name
        show_last()
    End Sub

    Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The control arrays are built here because the designer controls exist only after
        ' InitializeComponent; the form opens 30 pixels below cur_top.
        load0 = 1
        Me.Text = frm_caption()
        Me.Left = cur_left
        Me.Top = cur_top + 30
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.Filter = get_ext_name()
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        ShowInTaskbar = bTaskBar
        lblResf = New System.Windows.Forms.Label() {lblResf0, lblResf1, lblResf2, lblResf3, lblResf4, lblResf5, lblResf6, lblResf7, lblResf8, lblResf9, lblResf10, lblResf11, lblResf12}
        txtDati = New System.Windows.Forms.TextBox() {txtDati0, txtDati1, txtDati2, txtDati3, txtDati4, txtDati5, txtDati6, txtDati7}
        ' Five bolt entries and three htb entries; the indexes stored in dati(10) and dati(13)
        ' point into these lists.
        For i As Integer = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next i
        For i As Integer = 0 To 2
            cboHtb.Items.Add(htb_c(i))
        Next i
    End Sub

    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' The setup runs once while mode stays 1. With current 0 (first showing or after New) the
        ' last record is loaded, and a failed read closes the form, which Closing turns into
        ' hiding.
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
            Else
                Me.Close()
            End If
        End If
        set_stat()
        title_set()
    End Sub

    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is cancelled and the form only hidden, so this instance and its fields survive;
        ' every Close() in this file therefore just hides it.
        eventArgs.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ' Unsaved calculations prompt with inf_100(10), and a 0 answer cancels. Resetting current
        ' to 0 makes the next Activated reload the last record.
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
        ' Unlike New, t_count is not reset here after the prompt.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then opened(OpenFileDialog1.FileName, OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim file1 As Integer = 0
        ' The old-format menu passes 1 as the second argument of write_data; the normal Save As
        ' passes 0.
        If eventSender Is mnuNameOld Then file1 = 1
        ' The screen is flushed into the current record so the saved file includes unsaved edits.
        get_val(0)
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, file1)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' With no file name yet, Save behaves as Save As.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If
        get_val(0)
        do_write(current)
        ' For a zip target the data goes to FilTmp first and frmWriteZip then replaces the entry
        ' inside cur_path.
        If QueryZip(cur_path) Then
            write_data(FilTmp, 0)
            Dim zipw As New frmWriteZip
            zipw.OverwriteZipFile(cur_path, cur_name)
            zipw.Dispose()
        Else
            write_data(cur_path, 0)
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim zipr As New frmReadZip
        zipr.OpenZipFile()
        ' The temporary file is deleted whenever the zip dialog succeeded, whether or not
        ' read_data accepted it.
        If zipr.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then opened(zipr.strZip, zipr.strFile)
            System.IO.File.Delete(FilTmp)
        End If
        zipr.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        get_val(0)
        do_write(current)
        ' The data is written to FilTmp before the zip dialog; path and name are updated only when
        ' nStat is positive.
        write_data(FilTmp, 0)
        Dim zipw As New frmWriteZip
        zipw.SaveZipFile()
        If zipw.nStat > 0 Then
            cur_path = zipw.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(zipw.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        zipw.Dispose()
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        ' In trial mode printing stops with err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' do_calc refreshes results; both page counters start at 1 so PrintPage calls pr_init
            ' on the first page.
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuExpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' Export needs at least one record, otherwise err_100(12, 0). f, d, r and t are scratch
        ' buffers for brace_190, so the form's own buffers are not passed.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        get_val(0)
        do_write(current)
        Dim f(Dn), r(Rn) As Single, d(Sn) As Integer, t As String = ""
        If load_exp_xml() > 0 Then brace_190(f, d, r, t)
    End Sub

    Private Sub mnuImpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        Dim nc As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        XmlFileName = OpenFileDialog2.FileName
        Dim f(Dn), r(Rn) As Single, d(Sn) As Integer, t As String = ""
        ' brace_200 returns the imported record count; 0 or less leaves the current state.
        ' cur_name is cleared so the next Save asks for a file name.
        nc = brace_200(f, d, r, t)
        If nc <= 0 Then Exit Sub
        counter = nc
        cur_name = ""
        show_last()
    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName
        do_calc()
        brace_pdf()
    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim frmPrev As New frmPreview
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPrev.PrintPreviewControl1.Document = PrintDocument1
        ' OK in the preview prints through mnuPrint_Click, which shows the print dialog and runs
        ' do_calc again.
        If frmPrev.ShowDialog = Windows.Forms.DialogResult.OK Then mnuPrint_Click(eventSender, eventArgs)
        frmPrev.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data; afterwards 1 selects printing and any other
        ' value the preview. pr_some_data is 1 only during that call and is always reset.
        job_flg = -1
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

    Private Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBefore.Click
        ' set_stat disables this menu at the first record, so the index stays at 1 or above.
        show_rec(current - 1)
    End Sub

    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
        show_rec(current + 1)
    End Sub

    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
        ' Re-reads the current record and discards the edits on screen, since no write comes
        ' first.
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
    End Sub

    Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
        ' Erasing the only record after inf_100(3) returns 1 empties the list and hides the form.
        ' Otherwise inf_100(6) must return 1; if the last record was erased, current moves back,
        ' e.g. counter 5 and current 5 become 4 and 4.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Close()
            End If
        ElseIf inf_100(6) = 1 Then
            If delete_data(current) > 0 Then
                counter = counter - 1
                If current > counter Then current = counter
                mnuReturn_Click(eventSender, eventArgs)
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        ' load_delete leaves the new record count in job_flg.
        If load_delete() > 0 Then
            counter = job_flg
            show_last()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then show_last()
    End Sub

    Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button position picks the handler: 0 Open, 1 Save, 2 Print, 3 Preview.
        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuOpen_Click(eventSender, eventArgs)
            Case 1
                mnuSave_Click(eventSender, eventArgs)
            Case 2
                mnuPrint_Click(eventSender, eventArgs)
            Case 3
                mnuPreview_Click(eventSender, eventArgs)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuAdd_Click(eventSender, eventArgs)
            Case 1
                mnuBefore_Click(eventSender, eventArgs)
            Case 2
                mnuNext_Click(eventSender, eventArgs)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown
        ' Saved here for get_val(1), before the picked item replaces the text.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled keeps the combo from changing records by scrolling;
        ' err_100(98, 0) is shown instead.
        If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim tmp As Integer
        ' get_val(1) keeps the old title for the record being left. If the write fails, the
        ' selection returns to the current record under frm_act so this handler does not run
        ' again.
        If frm_act = 1 Then Exit Sub
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' The list index counts from 0, records from 1: item 2 is record 3.
        tmp = cboTitle.SelectedIndex + 1
        If do_read(tmp) > 0 Then
            current = tmp
            show_dat()
            show_res()
            set_stat()
        Else
            ' This reset is not guarded by frm_act, so it re-enters this handler, which writes and
            ' reads the current record again.
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
        ' L and 2L share the angle list, [ and 2[ the channel list.
        If frm_act = 1 Or (shape >= 0 And (shape < 2) = (cboShape.SelectedIndex < 2)) Then
            shape = cboShape.SelectedIndex
            Exit Sub
        End If
        set_memb_list()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Either counter at 0 means printing has ended or was never started. On page 1 pr_init
        ' measures the page, and if pr_xn or pr_yn is 0 nothing is printed.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                eventArgs.HasMorePages = False
                Exit Sub
            End If
        End If
        ' brace_180 draws one page and returns a count; 0 ends the job, anything else asks for
        ' another page and raises max_page.
        pr_data_count = brace_180(eventArgs.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            eventArgs.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            eventArgs.HasMorePages = True
        End If
    End Sub
End Class
