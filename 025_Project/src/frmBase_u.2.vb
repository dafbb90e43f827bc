Partial Public Class frmBase_u
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One instance lives as long as this form: show_update shows or reactivates it, update_stat
    ''' hides it when no records remain, and the Closed handler disposes it.
    ''' </summary>
    Friend frmUpdate As New frmBase_u0

    ''' <summary>
    ''' Reads the controls into the shared arrays through get_val and passes them to base_u_150. A
    ''' positive result shows the results and returns 1. Any other result blanks all nine result
    ''' labels and returns 0, so results from an earlier input are never left on screen beside new
    ''' input.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If base_u_150(datf1, datf2, dati1, dati2, resf) > 0 Then
            show_res()
            Return 1
        End If
        For i As Integer = 0 To 8
            lblResf(i).Text = ""
        Next i
        Return 0
    End Function

    ''' <summary>
    ''' Fills the same shared arrays and title with record n through base_u_ref. Callers treat a
    ''' positive result as success and only then call show_dat to copy the arrays into the controls.
    ''' mnuCopy1 passes counter, the last written record.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return base_u_ref(datf1, datf2, dati1, dati2, resf, title, n)
    End Function

    ''' <summary>
    ''' Every menu item and toolbar button that works on stored records follows counter. With
    ''' counter at 0 they are all disabled and cur_name is cleared, so the next save goes through
    ''' the file-name dialog, because mnuSave_Click tests cur_name for an empty string.
    ''' </summary>
    Private Sub set_stat()
        Dim is_enable As Boolean = (counter <> 0)
        If counter = 0 Then cur_name = ""
        lblCount.Text = counter
        mnuCopy1.Enabled = is_enable
        mnuCopy2.Enabled = is_enable
        mnuSort.Enabled = is_enable
        mnuUpdate.Enabled = is_enable
        mnuDelete.Enabled = is_enable
        mnuPrint.Enabled = is_enable
        mnuDataPrint.Enabled = is_enable
        mnuPreview.Enabled = is_enable
        mnuName.Enabled = is_enable
        mnuSave.Enabled = is_enable
        mnuExpXml.Enabled = is_enable
        mnuNameOld.Enabled = is_enable
        mnuPdf.Enabled = is_enable
        ' These indexes match ToolBar2_ButtonClick and ToolBar1_ButtonClick. ToolBar1 buttons 1 to
        ' 4 are save, print, preview and copy, and button 0 (open) stays enabled. ToolBar2 button
        ' 1 is update, and button 0 (write) stays enabled.
        For i As Integer = 1 To 4
            ToolBar1.Buttons(i).Enabled = is_enable
        Next i
        ToolBar2.Buttons(1).Enabled = is_enable
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' Copies every input control into the shared arrays that the calculation, read and write
    ''' routines take. show_dat writes the same slots back the other way, so both methods must
    ''' change together. datf1 slots 11 to 14 are not set here.
    ''' </summary>
    Private Sub get_val()
        Dim i As Integer
        For i = 0 To 10
            datf1(i) = str_to_float(txtDatf(i).Text)
        Next i
        datf1(15) = str_to_float(txtFc.Text)
        For i = 0 To 3
            datf2(i) = str_to_float(txtDatf2(i).Text)
        Next i
        dati1(0) = txtDati0.Value
        dati1(1) = txtDati1.Value
        dati1(2) = str_to_int(txtDati2.Text)
        dati1(3) = str_to_int(txtDati3.Text)
        dati1(4) = str_to_int(txtDati4.Text)
        dati1(5) = cboPos.SelectedIndex
        dati1(6) = cboSteelMat.SelectedIndex
        dati1(7) = cboBar.SelectedIndex
        dati1(8) = cboBarMat.SelectedIndex
        ' Shapes 0 to 2 store a row of the H table in dati2(3). For example, shape 1 with cboMem
        ' index 1 stores shp_num(1), and index 0 (the shp_list(0) entry) stores shp_num(1) - 1.
        ' Shapes 3 and above store 0.
        dati2(0) = cboShape.SelectedIndex
        ' The list shows shp_list(0) first, so its index 1 is the row shp_num(shape) of the H table.
        If dati2(0) < 3 Then dati2(3) = shp_num(dati2(0)) + cboMem.SelectedIndex - 1 Else dati2(3) = 0
        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' Must run after shape is set. A box that is disabled is also emptied, so get_val reads it as
    ''' blank text instead of an old value. For example, shape 5 enables boxes 0 and 1 and clears
    ''' boxes 2 and 3.
    ''' </summary>
    Private Sub set_ctr()
        Dim i As Integer
        Dim b As Boolean
        For i = 0 To 3
            ' BH and □ take four sizes, ○ its diameter and thickness, a rolled H none.
            b = (shape = 3 Or shape = 4 Or (shape = 5 And i < 2))
            txtDatf2(i).Enabled = b
            If Not b Then txtDatf2(i).Text = ""
        Next i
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

    ''' <summary>
    ''' frm_act is set to 1 so that assigning cboShape does not fire the shape handler's rebuild.
    ''' shape must be assigned and set_memb_list called before cboMem.SelectedIndex, because
    ''' set_memb_list replaces the list items. set_ctr runs before the datf2 loop, so only the boxes
    ''' enabled for this shape are filled.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer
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
        ' set_memb_list ends by setting frm_act to 0, so it is raised again for the remaining
        ' control assignments.
        frm_act = 1
        ' This reverses the mapping in get_val. A stored dati2(3) equal to shp_num(shape) selects
        ' index 1, the first H section of that series.
        If shape < 3 Then cboMem.SelectedIndex = dati2(3) - shp_num(shape) + 1
        set_ctr()
        For i = 0 To 3
            If txtDatf2(i).Enabled Then txtDatf2(i).Text = float_to_str(datf2(i), 0)
        Next i
        txtTitle.Text = title
        frm_act = 0
    End Sub

    ''' <summary>
    ''' base_u_dsp fills flg for result slots 0 to 8, and those nine entries match the nine labels.
    ''' A nonzero flag turns that label red. The text comes from m_dsp.
    ''' </summary>
    Private Sub show_res()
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
        ' i1 and i2 give the first and last shp_list index for shapes 0, 1 and 2. The list is
        ' shp_list(0) followed by that range, so shape 2 gives 1 + 25 = 26 items. Shapes 3 and
        ' above get one blank item so that index 0 is still valid.
        Dim i1() As Integer = {1, 24, 49}
        Dim i2() As Integer = {23, 48, 73}
        frm_act = 1
        cboMem.Items.Clear()
        If shape >= 3 Then
            cboMem.Items.Add(" ")
        Else
            cboMem.Items.Add(shp_list(0))
            For i = i1(shape) To i2(shape)
                cboMem.Items.Add(shp_list(i))
            Next
        End If
        cboMem.SelectedIndex = 0
        ' frm_act is left at 0 whatever its value was on entry, so callers that need further
        ' suppression must set it to 1 again.
        frm_act = 0
    End Sub

    ''' <summary>
    ''' The form position is saved in cur_left and cur_top before frmUpdate appears. When load0 is 0
    ''' the form is shown with Show; otherwise the existing window is made visible and brought to
    ''' the front.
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
    ''' frmUpdate is hidden only once no records remain and load0 is nonzero.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the job identity and mode, the dialog folders and filters, the control arrays, blank
    ''' inputs and the first item of each list. All default selections are made with frm_act at 1.
    ''' If get_command_line returns True, the update form opens straight away.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        job_id = 15
        mode = KMODE.u_mode
        job_name = "埋込み柱脚の設計"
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
        ' get_val, show_dat, show_res, set_ctr and do_calc index these arrays, so none of them can
        ' run before this point. The earlier call to set_stat does not touch them.
        lblResf = New System.Windows.Forms.Label() {lblResf0, lblResf1, lblResf2, lblResf3, lblResf4, lblResf5, lblResf6, lblResf7, lblResf8}
        txtDatf = New System.Windows.Forms.TextBox() {txtDatf10, txtDatf11, txtDatf12, txtDatf13, txtDatf14, txtDatf15, txtDatf16, txtDatf17, txtDatf18, txtDatf19, txtDatf110}
        txtDatf2 = New System.Windows.Forms.TextBox() {txtDatf20, txtDatf21, txtDatf22, txtDatf23}
        For i = 0 To 8
            lblResf(i).Text = ""
        Next i
        For i = 0 To 10
            txtDatf(i).Text = ""
        Next i
        txtFc.Text = ""
        txtDati2.Text = ""
        txtDati3.Text = ""
        txtDati4.Text = ""
        picEx.Image = ImageList3.Images(0)
        frm_act = 1
        cboShape.SelectedIndex = 0
        shape = 0
        set_memb_list()
        ' set_memb_list reset frm_act to 0, so it is raised again for the remaining list
        ' selections.
        frm_act = 1
        cboPos.SelectedIndex = 0
        cboSteelMat.SelectedIndex = 0
        cboBar.SelectedIndex = 0
        cboBarMat.SelectedIndex = 0
        set_ctr()
        frm_act = 0
        If get_command_line() Then
            show_update()
        End If
    End Sub

    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        mode = KMODE.u_mode
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' The prompt appears only while t_count is above 0. If inf_100(9) returns 0, the data is
    ''' saved, and closing is cancelled if the save dialog left no file name. A return of -1 cancels
    ''' closing. Any other value closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim n As Integer
        If t_count > 0 Then
            n = inf_100(9)
            If n = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf n = -1 Then
                eventArgs.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' With unsaved writes pending, a 0 from inf_100(10) aborts. Otherwise the pending count is
    ''' dropped, all records are discarded by zeroing counter, and the menus are refreshed.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
        new_jis = 1
        new_fb = 1
    End Sub

    ''' <summary>
    ''' One handler serves both menu items. n is 1 only for mnuNameOld and is passed to write_data.
    ''' The path, name, folder, recent-file list and caption are updated only after the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim n As Integer = 0
        If eventSender Is mnuNameOld Then n = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, n)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' With no current name, which set_stat also forces when counter is 0, this falls back to the
    ''' save-as dialog.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
        Else
            write_data(cur_path, 0)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same unsaved-data check as mnuNew. The current file, recent list and caption change
    ''' only when read_data returns a positive value, and the update form then opens.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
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
    ''' Export is refused when there are no records. base_u_190 runs only if load_exp_xml returns a
    ''' positive value.
    ''' </summary>
    Private Sub mnuExpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then base_u_190()
    End Sub

    ''' <summary>
    ''' The positive count returned by base_u_200 becomes counter. cur_name is cleared, so the
    ''' imported records must be saved under a name the user picks.
    ''' </summary>
    Private Sub mnuImpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlMod.XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            Dim i As Integer = base_u_200()
            If i > 0 Then
                counter = i
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocked when bTrial is set. The dialog opens in the folder of the last PDF written.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            base_u_pdf()
        End If
    End Sub

    ''' <summary>
    ''' Blocked when bTrial is set. Both page counters are set to 1 before Print, because
    ''' PrintDocument1_PrintPage does nothing while either counter is 0.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' The preview renders through the same PrintDocument1 and PrintPage handler, so the counters
    ''' are reset here as well. Choosing OK prints for real through mnuPrint_Click, which resets the
    ''' counters again.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim Dlg As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        Dlg.PrintPreviewControl1.Document = PrintDocument1
        If Dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        Dlg.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        ' load_print_data leaves job_flg 1 to print at once, anything else to preview.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(eventSender, eventArgs)
            Else
                mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        ' Cleared on every path, including when load_print_data returns 0.
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        ' Loads the last written record back into the input controls.
        If do_read(counter) > 0 Then show_dat()
    End Sub

    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        ' load_title leaves the chosen record's number in job_flg.
        job_flg = -1
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then show_dat()
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' After a successful delete, job_flg holds the remaining record count.
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then set_stat()
    End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    ''' <summary>
    ''' The input is stored as record counter + 1. Only a positive result advances counter and
    ''' t_count, and t_count drives the save prompts in the New, Open, Import and Closing handlers.
    ''' </summary>
    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        Dim i As Integer
        get_val()
        If base_u_170(datf1, datf2, dati1, dati2, resf, title, counter + 1, 0) > 0 Then
            counter += 1
            ' The loads and the title are cleared; the section, base plate and materials stay.
            title = ""
            txtTitle.Text = ""
            For i = 2 To 5
                txtDatf(i).Text = ""
            Next i
            For i = 0 To 8
                lblResf(i).Text = ""
            Next i
            t_count += 1
            update_stat()
        End If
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
        ' The button positions map to menu actions. These indexes must agree with the enable rules
        ' in set_stat.
        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuOpen_Click(eventSender, eventArgs)
            Case 1
                mnuSave_Click(eventSender, eventArgs)
            Case 2
                mnuPrint_Click(eventSender, eventArgs)
            Case 3
                mnuPreview_Click(eventSender, eventArgs)
            Case 4
                mnuCopy1_Click(eventSender, eventArgs)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuWrite_Click(eventSender, eventArgs)
            Case 1
                mnuUpdate_Click(eventSender, eventArgs)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
        ' Ignores changes made in code while frm_act is 1, and selections that leave the shape
        ' unchanged. This avoids rebuilding cboMem and losing its selection.
        If frm_act = 1 Or shape = cboShape.SelectedIndex Then Exit Sub
        shape = cboShape.SelectedIndex
        set_memb_list()
        set_ctr()
    End Sub

    ''' <summary>
    ''' On the first page, pr_init sizes the layout from the page bounds, and a zero pr_xn or pr_yn
    ''' stops printing at once. After that, base_u_180 draws a page and returns a count. Zero ends
    ''' the job, and any other value requests another page. For example, with two pages the first
    ''' call returns nonzero, so pr_page_count becomes 2 and max_page rises by one. The second call
    ''' returns 0, so printing stops.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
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
