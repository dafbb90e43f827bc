Partial Public Class frmBrace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in New and kept for the life of this form: show_update shows it, update_stat hides
    ''' it when the set is empty, and Closed disposes it.
    ''' </summary>
    Friend frmUpdate As frmBrace0
    ''' <summary>
    ''' The joint being edited. get_val fills these buffers from the controls and show_dat copies
    ''' them back, while brace_150, brace_ref and brace_170 read or fill the same buffers.
    ''' </summary>
    Dim datf(Dn) As Single
    Dim dati(Sn) As Integer
    Dim resf(Rn) As Single
    Dim title As String
    ''' <summary>
    ''' Load replaces both arrays with ones built from the designer controls, so no method that
    ''' indexes lblResf or txtDati may run before Load.
    ''' </summary>
    Dim lblResf(MAX_RESF) As System.Windows.Forms.Label
    Dim txtDati(7) As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The shape index that the member list was last built for. The value -1 means no list has been
    ''' built yet, so the first user change of cboShape always rebuilds it.
    ''' </summary>
    Dim shape As Integer = -1

    ''' <summary>
    ''' The update form is only constructed here. It is first shown by show_update, after this form
    ''' has loaded.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        frmUpdate = New frmBrace0
    End Sub

    ''' <summary>
    ''' Returns 1 when brace_150 reports success and the results are displayed. Otherwise it returns
    ''' 0 and blanks every result label, so no earlier result stays beside inputs it no longer
    ''' matches.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If brace_150(datf, dati, resf) > 0 Then
            show_res()
            Return 1
        End If
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next i
        Return 0
    End Function

    ''' <summary>
    ''' Reads record n into the shared buffers. Callers treat a result above 0 as success and only
    ''' then call show_dat.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return brace_ref(datf, dati, resf, title, n)
    End Function

    ''' <summary>
    ''' With counter = 0, every command that needs a stored joint is disabled and cur_name is
    ''' cleared, so a later Save goes through the name dialog. ToolBar1 buttons 1 to 4 (Save, Print,
    ''' Preview, Copy1) follow the same flag, while button 0 (Open) stays enabled.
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
        mnuSaveZip.Enabled = is_enable
        mnuExpXml.Enabled = is_enable
        mnuNameOld.Enabled = is_enable
        mnuPdf.Enabled = is_enable
        For i As Integer = 1 To 4
            ToolBar1.Buttons(i).Enabled = is_enable
        Next i
        ToolBar2.Buttons(1).Enabled = is_enable
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' The eight txtDati boxes map to dati(0) to dati(7) in order. Each combo stores its
    ''' SelectedIndex, which is -1 when nothing is selected.
    ''' </summary>
    Private Sub get_val()
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        For i As Integer = 0 To 7
            dati(i) = str_to_int(txtDati(i).Text)
        Next i
        dati(8) = cboShape.SelectedIndex
        dati(9) = cboMem.SelectedIndex         ' 1-based within its family, 0 for none
        dati(10) = cboBolt.SelectedIndex
        dati(11) = cboRow.SelectedIndex
        dati(12) = cboSteel.SelectedIndex
        dati(13) = cboHtb.SelectedIndex
        dati(14) = bool_to_int(chkBolt.Checked)
        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' frm_act = 1 makes cboShape_SelectedIndexChanged return early while the stored shape is set.
    ''' set_memb_list is then called explicitly so the member list matches dati(8).
    ''' </summary>
    Private Sub show_dat()
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        For i As Integer = 0 To 7
            ' A zero value is shown as an empty box rather than "0".
            txtDati(i).Text = If(dati(i) = 0, "", CStr(dati(i)))
        Next i
        cboShape.SelectedIndex = dati(8)
        set_memb_list()
        ' set_memb_list ends by setting frm_act to 0, so the guard is raised again here. The
        ' member index must be set after the rebuild, because before it dati(9) would point into
        ' the previous family's list.
        frm_act = 1
        cboMem.SelectedIndex = dati(9)
        cboBolt.SelectedIndex = dati(10)
        cboRow.SelectedIndex = dati(11)
        cboSteel.SelectedIndex = dati(12)
        cboHtb.SelectedIndex = dati(13)
        chkBolt.Checked = int_to_bool(dati(14))
        txtTitle.Text = title
        frm_act = 0
    End Sub

    ''' <summary>
    ''' brace_dsp fills m_dsp and flg for indices 0 to MAX_RESF. A nonzero flag draws that value in
    ''' red.
    ''' </summary>
    Private Sub show_res()
        Dim flg(MAX_RESF) As Integer
        brace_dsp(datf, resf, flg, MAX_RESF)
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            lblResf(i).ForeColor = If(flg(i) = 0, System.Drawing.Color.Black, System.Drawing.Color.Red)
        Next
    End Sub

    ''' <summary>
    ''' The members of the family: L and 2L take shp_list(1..shp_num(1)) (angles, user ones last),
    ''' [ and 2[ shp_list(shp_num(2)..shp_num(3)) (channels), each after the empty choice.
    ''' </summary>
    Private Sub set_memb_list()
        Dim i1, i2 As Integer
        frm_act = 1
        ' Recorded so that cboShape_SelectedIndexChanged can later tell whether a new selection
        ' changes the family.
        shape = cboShape.SelectedIndex
        ' Indices 0 and 1 are the angle family and take range 1 to shp_num(1). Any other index
        ' takes range shp_num(2) to shp_num(3).
        If shape < 2 Then
            i1 = 1 : i2 = shp_num(1)
        Else
            i1 = shp_num(2) : i2 = shp_num(3)
        End If
        cboMem.Items.Clear()
        ' shp_list(0) always sits at position 0, so member index 0 means no member, as get_val
        ' records in dati(9).
        cboMem.Items.Add(shp_list(0))
        For i As Integer = i1 To i2
            cboMem.Items.Add(shp_list(i))
        Next
        ' Resetting to the empty choice drops the member of the previous family. show_dat sets the
        ' stored member afterwards.
        cboMem.SelectedIndex = 0
        frm_act = 0
    End Sub

    ''' <summary>
    ''' This window's position is stored in cur_left and cur_top before the update form is shown.
    ''' While load0 is 0, Show is used. Otherwise the existing instance is made visible and brought
    ''' forward.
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
    ''' When the set is empty, the update window has no record to show and is hidden. The load0
    ''' check keeps this from touching a form that has never been shown.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If counter = 0 And load0 <> 0 Then frmUpdate.Visible = False
    End Sub

    ''' <summary>A file read in: its shapes checked against the lists, then the update window.</summary>
    Private Sub opened(ByVal path As String, ByVal name As String)
        shape_check()
        cur_path = path
        ' path and name are separate because, for an archive, path is the zip file and name is the
        ' entry inside it. mnuOpenZip passes strZip and strFile.
        cur_name = System.IO.Path.GetFileNameWithoutExtension(name)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        show_update()
    End Sub

    ''' <summary>
    ''' The control arrays are built and the bolt combos filled before brace_init and show_dat.
    ''' show_dat indexes txtDati and selects items in cboBolt and cboHtb, so this order must be
    ''' kept.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        job_id = JOB_BRACE
        mode = KMODE.u_mode
        job_name = "ブレース接合部の設計"
        pr_caption = job_name
        Brace.ext_def()
        Brace.frmMain = Me
        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.Filter = get_ext_name()
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        lblResf = New System.Windows.Forms.Label() {lblResf0, lblResf1, lblResf2, lblResf3, lblResf4, lblResf5, lblResf6, lblResf7, lblResf8, lblResf9, lblResf10, lblResf11, lblResf12}
        txtDati = New System.Windows.Forms.TextBox() {txtDati0, txtDati1, txtDati2, txtDati3, txtDati4, txtDati5, txtDati6, txtDati7}
        ' cboBolt gets five entries and cboHtb three, so dati(10) must stay within 0 to 4 and
        ' dati(13) within 0 to 2 for show_dat to select them.
        For i As Integer = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next i
        For i As Integer = 0 To 2
            cboHtb.Items.Add(htb_c(i))
        Next i
        brace_init(datf, dati, resf, title)
        show_dat()
        ' When get_command_line returns True, shape_check runs and the update window opens, as
        ' opened does for a menu-chosen file, but no recent file or path is recorded here.
        If get_command_line() Then
            shape_check()
            show_update()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every activation, including a return from the update window, so the enabled commands
    ''' follow any change to counter made there.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        mode = KMODE.u_mode
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        ' The window position is saved before frmUpdate is disposed.
        put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' This only asks when t_count &gt; 0. inf_100(9) returning 0 saves first, -1 cancels the
    ''' close, and any other value closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim n As Integer
        If t_count > 0 Then
            n = inf_100(9)
            If n = 0 Then
                mnuSave_Click(eventSender, eventArgs)
            ElseIf n = -1 Then
                eventArgs.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' inf_100(10) confirms discarding calculations counted in t_count; a result of 0 abandons the
    ''' command. Emptying the set then lets update_stat disable the commands and hide the update
    ''' window.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub

    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim n As Integer = 0
        ' The sender's identity chooses the format: the old-format item passes n = 1 to
        ' write_data.
        If eventSender Is mnuNameOld Then n = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        ' cur_path, cur_name and cur_dir change only when the dialog returns OK.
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
    ''' An unnamed set goes to Save As. An archive is written to FilTmp first, and then
    ''' OverwriteZipFile replaces its entry.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
        ElseIf QueryZip(cur_path) Then
            write_data(FilTmp, 0)
            Dim frm As New frmWriteZip
            frm.OverwriteZipFile(cur_path, cur_name)
            frm.Dispose()
        Else
            write_data(cur_path, 0)
        End If
    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' opened runs only after read_data returns above 0, so a failed read leaves the path
            ' and name unchanged. For a plain file the same name serves as both path and entry
            ' name.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then opened(OpenFileDialog1.FileName, OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim frm As New frmReadZip
        frm.OpenZipFile()
        If frm.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then opened(frm.strZip, frm.strFile)
            ' The temporary extract is deleted whenever the archive dialog succeeded, whether or
            ' not the read did.
            System.IO.File.Delete(FilTmp)
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        ' FilTmp is written before the archive dialog, and the current path changes only when
        ' nStat > 0.
        write_data(FilTmp, 0)
        Dim frm As New frmWriteZip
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

    Private Sub mnuExpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        ' Scratch buffers are passed, so exporting leaves datf, dati, resf and title (the joint on
        ' screen) untouched.
        Dim f(Dn), r(Rn) As Single, d(Sn) As Integer, t As String = ""
        If load_exp_xml() > 0 Then brace_190(f, d, r, t)
    End Sub

    Private Sub mnuImpXml_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlMod.XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            ' Import also uses scratch buffers. i is the number of imported joints, and a value of
            ' 0 or less leaves the state unchanged.
            Dim f(Dn), r(Rn) As Single, d(Sn) As Integer, t As String = ""
            Dim i As Integer = brace_200(f, d, r, t)
            If i > 0 Then
                counter = i
                ' Clearing the name makes the next Save ask for a file name instead of writing
                ' over a previous one.
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' The folder of the last PDF is reused as the dialog's starting point.
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            brace_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Both counters must be 1 so that PrintPage starts with pr_init on the first page.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim Dlg As New frmPreview
        ' The preview renders the document itself, so the counters are reset here. If it returns
        ' OK, mnuPrint_Click resets them again before printing.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        Dlg.PrintPreviewControl1.Document = PrintDocument1
        If Dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then mnuPrint_Click(eventSender, eventArgs)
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
        ' This is cleared on every path, so a later single print is not affected.
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        ' Copies the last stored joint into the editor as a starting point. No record is written
        ' and counter does not change.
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
            ' load_delete leaves the remaining joint count in job_flg.
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        ' Sorting keeps the count, so only the status and caption are refreshed.
        If load_sort() > 0 Then set_stat()
    End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        get_val()
        ' The joint is appended as record counter + 1. counter advances only when brace_170
        ' reports success, so a failed write leaves the set as it was.
        If brace_170(datf, dati, resf, title, counter + 1, 0) > 0 Then
            counter += 1
            ' The title and the results are cleared; the inputs stay for the next joint.
            title = ""
            txtTitle.Text = ""
            For i As Integer = 0 To MAX_RESF
                lblResf(i).Text = ""
            Next i
            ' A positive t_count makes New, Open, Import and closing ask for confirmation.
            t_count += 1
            update_stat()
        End If
    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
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
        ' L and 2L share the angle list, [ and 2[ the channel list.
        If frm_act = 1 Or (shape >= 0 And (shape < 2) = (cboShape.SelectedIndex < 2)) Then
            shape = cboShape.SelectedIndex
            Exit Sub
        End If
        set_memb_list()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' The first page calls pr_init with the page size. A layout with zero rows or columns ends
        ' the job at once.
        If pr_page_count = 1 Then
            pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                eventArgs.HasMorePages = False
                Exit Sub
            End If
        End If
        ' brace_180 returns 0 once all data has been drawn. Any other value asks for another page
        ' and advances pr_page_count and max_page.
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
