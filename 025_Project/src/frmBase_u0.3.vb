Partial Public Class frmBase_u0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the on-screen case into record current and redraws the results only when base_u_170
    ''' reports a positive value. t_count then counts the successful runs; New, Open and XML import
    ''' check it before they discard data. Returns 1 on success and 0 otherwise.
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
    ''' Fills datf1, datf2, dati1, dati2, resf and title from record n through base_u_ref. Callers
    ''' treat a result above zero as success.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return base_u_ref(datf1, datf2, dati1, dati2, resf, title, n)
    End Function

    ''' <summary>
    ''' Writes the same arrays and title into record n through base_u_170. A result of zero or less
    ''' counts as a failed store, and callers then stop without changing the record shown.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return base_u_170(datf1, datf2, dati1, dati2, resf, title, n, 0)
    End Function

    ''' <summary>nStat 1 keeps cur_title, the title of the case shown before the pick.</summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim i As Integer
        ' The eleven boxes collected at Load fill datf1(0) to datf1(10). txtFc goes separately
        ' into datf1(15).
        For i = 0 To 10
            datf1(i) = str_to_float(txtDatf(i).Text)
        Next i
        datf1(15) = str_to_float(txtFc.Text)
        For i = 0 To 3
            datf2(i) = str_to_float(txtDatf2(i).Text)
        Next i
        ' NumericUpDown.Value is a Decimal and is narrowed to Integer here. The other integer
        ' inputs come from text through str_to_int.
        dati1(0) = txtDati0.Value
        dati1(1) = txtDati1.Value
        dati1(2) = str_to_int(txtDati2.Text)
        dati1(3) = str_to_int(txtDati3.Text)
        dati1(4) = str_to_int(txtDati4.Text)
        dati1(5) = cboPos.SelectedIndex
        dati1(6) = cboSteelMat.SelectedIndex
        dati1(7) = cboBar.SelectedIndex
        dati1(8) = cboBarMat.SelectedIndex
        dati2(0) = cboShape.SelectedIndex
        ' The member index is kept as an offset from shp_num(shape); show_dat reverses it. For
        ' shape 1, member list index 3 stores shp_num(1)+2, and reading back gives
        ' shp_num(1)+2-shp_num(1)+1 = 3. Shapes 3 and above store 0.
        If dati2(0) < 3 Then dati2(3) = shp_num(dati2(0)) + cboMem.SelectedIndex - 1 Else dati2(3) = 0
        ' With nStat 0 the combo text becomes the title. With nStat 1 the title saved before a
        ' drop-down pick is used instead, so the record being left is not renamed to the newly
        ' picked entry.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' frm_act 1 makes cboTitle_SelectedIndexChanged ignore the item replacement. Records are
        ' numbered from 1 but combo items from 0, so record current is item current-1.
        frm_act = 1
        If title IsNot Nothing And current >= 1 And current <= cboTitle.Items.Count Then cboTitle.Items(current - 1) = title
        frm_act = 0
    End Sub

    Private Sub set_ctr()
        Dim i As Integer
        Dim b As Boolean
        For i = 0 To 3
            ' Shapes 3 and 4 use all four size boxes and shape 5 only the first two. For shape 5
            ' boxes 0 and 1 are enabled, and boxes 2 and 3 are disabled and emptied.
            b = (shape = 3 Or shape = 4 Or (shape = 5 And i < 2))
            txtDatf2(i).Enabled = b
            If Not b Then txtDatf2(i).Text = ""
        Next i
        ' Only shapes below 3 choose a member from cboMem.
        cboMem.Enabled = (shape < 3)
        If shape = 3 Then
            lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
        ElseIf shape = 4 Then
            lblSection.Text = "せい x 幅 x 板厚 x ｒ"
        ElseIf shape = 5 Then
            lblSection.Text = "直径 x 板厚"
        Else
            lblSection.Text = ""
        End If
    End Sub

    Private Sub set_stat()
        ' For example, "2 / 5". Previous is enabled only above record 1 and Next only below the
        ' last record, so navigation stays within 1 to counter.
        lblCount.Text = current & " / " & counter
        ToolBar2.Buttons(1).Enabled = (current > 1)
        mnuBefore.Enabled = (current > 1)
        ToolBar2.Buttons(2).Enabled = (current < counter)
        mnuNext.Enabled = (current < counter)
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' Saves the current form into its record before loading record n. If either the write or the
    ''' read fails, the form and current stay as they were.
    ''' </summary>
    Private Sub show_rec(ByVal n As Integer)
        get_val(0)
        If do_write(current) <= 0 Then Exit Sub
        If do_read(n) <= 0 Then Exit Sub
        show_dat()
        show_res()
        ' current changes only after record n has loaded and been displayed.
        current = n
        set_stat()
    End Sub

    Private Sub show_dat()
        Dim i As Integer
        ' Setting the controls raises their change events. frm_act 1 makes the handlers skip them,
        ' which is also why shape is copied by hand below.
        frm_act = 1
        For i = 0 To 10
            txtDatf(i).Text = float_to_str(datf1(i), 0)
        Next i
        txtFc.Text = float_to_str(datf1(15), 0)
        txtDati0.Value = dati1(0)
        txtDati1.Value = dati1(1)
        txtDati2.Text = CStr(dati1(2))
        txtDati3.Text = CStr(dati1(3))
        txtDati4.Text = CStr(dati1(4))
        cboPos.SelectedIndex = dati1(5)
        cboSteelMat.SelectedIndex = dati1(6)
        cboBar.SelectedIndex = dati1(7)
        cboBarMat.SelectedIndex = dati1(8)
        cboShape.SelectedIndex = dati2(0)
        shape = dati2(0)
        set_memb_list()
        ' set_memb_list clears frm_act on exit, so it is set again before cboMem is changed.
        frm_act = 1
        If shape < 3 Then cboMem.SelectedIndex = dati2(3) - shp_num(shape) + 1
        set_ctr()
        ' Only boxes that set_ctr left enabled get values. The others stay empty.
        For i = 0 To 3
            If txtDatf2(i).Enabled Then txtDatf2(i).Text = float_to_str(datf2(i), 0)
        Next i
        cboTitle.Text = title
        ' Keeps cur_title equal to the loaded title, so a later get_val(1) reuses it.
        cur_title = title
        frm_act = 0
    End Sub

    Private Sub show_res()
        ' flg has nine entries, one per result label. base_u_dsp fills it together with m_dsp. A
        ' nonzero flag paints the value red, and zero paints it black.
        Dim flg(8) As Integer
        base_u_dsp(datf1, resf, flg, 8)
        For i As Integer = 0 To 8
            lblResf(i).Text = m_dsp(i)
            lblResf(i).ForeColor = If(flg(i) = 0, System.Drawing.Color.Black, System.Drawing.Color.Red)
        Next
    End Sub

    'H形鋼の一覧: H-細幅 1-23, H-中幅 24-48, H-広幅 49-73
    Private Sub set_memb_list()
        Dim i As Integer
        ' Bounds of each shape's range in shp_list: shape 0 uses entries 1 to 23, shape 1 uses 24
        ' to 48 and shape 2 uses 49 to 73. The Else branch therefore expects shape 0, 1 or 2.
        Dim i1() As Integer = {1, 24, 49}
        Dim i2() As Integer = {23, 48, 73}
        frm_act = 1
        cboMem.Items.Clear()
        If shape >= 3 Then
            ' Shapes 3 and above get a single blank entry, so SelectedIndex 0 below is always
            ' valid.
            cboMem.Items.Add(" ")
        Else
            ' Entry 0 is shp_list(0) for every shape. For shape 1 the list holds 26 entries:
            ' shp_list(0) and then shp_list(24) to shp_list(48).
            cboMem.Items.Add(shp_list(0))
            For i = i1(shape) To i2(shape)
                cboMem.Items.Add(shp_list(i))
            Next
        End If
        cboMem.SelectedIndex = 0
        frm_act = 0
    End Sub

    Private Sub title_set()
        Dim tt As String = Nothing
        frm_act = 1
        ' The text typed or shown in the combo is saved before the rebuild and restored
        ' afterwards.
        Dim cur_tt As String = cboTitle.Text
        cboTitle.Items.Clear()
        ' Reads each record's title straight from FilWrk. Binary positions start at 1, so record 3
        ' begins at 2*datsize+1.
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
        Me.Text = frm_caption()
        title_set()
        ' Selects the last record. The display and status are updated only if reading it succeeds.
        current = counter
        If do_read(current) <> 0 Then
            show_dat()
            show_res()
            set_stat()
        End If
    End Sub

    Private Sub frmUpdate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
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
        ShowInTaskbar = bTaskBar
        ' These arrays let get_val, show_dat and show_res loop over the controls by index. They
        ' must be built here, before the first Activated event uses them.
        lblResf = New System.Windows.Forms.Label() {lblResf0, lblResf1, lblResf2, lblResf3, lblResf4, lblResf5, lblResf6, lblResf7, lblResf8}
        txtDatf = New System.Windows.Forms.TextBox() {txtDatf10, txtDatf11, txtDatf12, txtDatf13, txtDatf14, txtDatf15, txtDatf16, txtDatf17, txtDatf18, txtDatf19, txtDatf110}
        txtDatf2 = New System.Windows.Forms.TextBox() {txtDatf20, txtDatf21, txtDatf22, txtDatf23}
        For i As Integer = 0 To 8
            lblResf(i).Text = ""
        Next i
        picEx.Image = ImageList3.Images(0)
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub

    Private Sub frmUpdate_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Setup runs only while mode is not 1. Once it has run, later activations return at once
        ' until mode changes elsewhere.
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()
        ' current 0 means no record is shown yet, so the last record is loaded. If that read fails
        ' the form is closed, which the Closing handler turns into hiding.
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
        ' Closing is cancelled and the form hidden, so Close calls in this form only hide it and
        ' its state survives.
        eventArgs.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ' When calculations have run, inf_100(10) returning 0 cancels the action. t_count is reset
        ' only after the check passes.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        new_jis = 1
        new_fb = 1
        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The path, folder, recent-file list and main caption change only when read_data
            ' returns a positive value.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                frmMain.Text = job_name & "（追加） - " & cur_name
                show_last()
            End If
        End If
    End Sub

    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim file1 As Integer = 0
        ' Two menu items share this handler. The one that sent the event decides the second
        ' argument passed to write_data.
        If eventSender Is mnuNameOld Then file1 = 1
        ' Stores the visible edits into the current record first, so the written file includes
        ' them.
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
        ' With no file name yet, Save goes through the Save As handler instead.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If
        get_val(0)
        do_write(current)
        write_data(cur_path, 0)
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' A fresh PrinterSettings is given to the dialog each time.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Recalculates so the printout matches the form. Setting both counters to 1 makes
            ' PrintPage start with pr_init.
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuExpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' With no records, err_100(12, 0) is shown and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then base_u_190()
    End Sub

    Private Sub mnuImpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        Dim nc As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' The dialog starts in the folder of the last imported XML file.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        XmlFileName = OpenFileDialog2.FileName
        nc = base_u_200()
        ' base_u_200 returns the number of imported records. Zero or less leaves the data as it
        ' was.
        If nc <= 0 Then Exit Sub
        counter = nc
        ' The imported data has no file name, so a later Save goes through the Save As dialog.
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
        base_u_pdf()
    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim frmPrev As New frmPreview
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPrev.PrintPreviewControl1.Document = PrintDocument1
        ' Confirming the preview prints through mnuPrint_Click, which resets the page counters the
        ' preview used.
        If frmPrev.ShowDialog = Windows.Forms.DialogResult.OK Then mnuPrint_Click(eventSender, eventArgs)
        frmPrev.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg starts at -1 and is read after load_print_data. A value of 1 prints directly,
        ' and any other value previews.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(eventSender, eventArgs)
            Else
                mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        ' pr_some_data is cleared on every path, whether or not printing happened.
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
        show_rec(current - 1)
    End Sub

    Private Sub mnuNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNext.Click
        show_rec(current + 1)
    End Sub

    Private Sub mnuReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the stored record without calling get_val, so unsaved edits on the form are
        ' discarded.
        If do_read(current) <= 0 Then Exit Sub
        show_dat()
        show_res()
    End Sub

    Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
        ' Erasing the only record needs inf_100(3) to return 1, and then resets the counts and
        ' hides the form.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Close()
            End If
        ElseIf inf_100(6) = 1 Then
            If delete_data(current) > 0 Then
                counter = counter - 1
                ' Keeps current in range. Deleting record 5 of 5 leaves counter 4 and current 4.
                If current > counter Then current = counter
                mnuReturn_Click(eventSender, eventArgs)
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' On success the new record count is taken from job_flg.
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

    Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
        load_jis()
    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button positions map to menu handlers. Index 0 opens, 1 saves, 2 prints and 3 previews.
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
        ' Buttons 1 and 2 are the ones set_stat enables or disables for previous and next.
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
        ' Saves the title before the drop-down pick, for get_val(1) in the SelectedIndexChanged
        ' handler.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event as handled stops it from changing the selected record.
        ' err_100(98, 0) is shown instead.
        If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim tmp As Integer
        ' Ignores selection changes made by code while frm_act is 1.
        If frm_act = 1 Then Exit Sub
        get_val(1)
        ' If the record being left cannot be stored, the old selection is restored under frm_act
        ' so this handler does not run again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' Combo index is 0-based and records are 1-based, so picking index 2 loads record 3.
        tmp = cboTitle.SelectedIndex + 1
        If do_read(tmp) > 0 Then
            current = tmp
            show_dat()
            show_res()
            set_stat()
        Else
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
        ' Ignores changes made by show_dat and re-selections of the same shape. Otherwise the
        ' member list and size boxes are rebuilt for the new shape.
        If frm_act = 1 Or shape = cboShape.SelectedIndex Then Exit Sub
        shape = cboShape.SelectedIndex
        set_memb_list()
        set_ctr()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero counter means printing has already stopped, so later page events do nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height)
            ' pr_xn or pr_yn of zero after pr_init ends the job with no pages.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                eventArgs.HasMorePages = False
                Exit Sub
            End If
        End If
        ' base_u_180 draws the page and returns 0 when nothing is left to print. Otherwise another
        ' page is requested and both page counts grow.
        pr_data_count = base_u_180(eventArgs.Graphics)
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
