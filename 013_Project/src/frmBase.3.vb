' Runs one design form: get_val copies the text boxes, combo boxes and check boxes into the shared
' arrays datf, dati1 and dati2. Base routines then calculate, store and fetch records from those
' arrays, and show_dat and show_res write the values back to the controls. The stored-record count
' in counter decides, through set_stat, which menus and toolbar buttons are usable, while t_count
' counts unsaved writes and triggers the discard or save prompts. frm_act set to 1 makes the
' CheckedChanged handlers ignore changes made by code. Printing runs page by page in
' PrintDocument1_PrintPage, driven by pr_page_count and pr_data_count, which the menu handlers set
' to 1 before each job.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports C1.C1Pdf

Partial Public Class frmBase
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls first so the calculation sees the current input. A positive result from
    ''' Base.base_b_150 shows the results; otherwise all 40 result labels are blanked. Returns 1 or
    ''' 0, though the callers here ignore it.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim i As Integer
        get_val()
        If Base.base_b_150(datf, dati1, dati2, resf, resi, ls, kei_mat) > 0 Then
            show_res()
            ' In shape mode the shape must follow the new datf, so the box is wiped and Refresh
            ' raises picShape_Paint to redraw it.
            If pic_flag = 1 Then
                pic_clear()
                picShape.Refresh()
            End If
            Return 1
        End If
        For i = 0 To 39
            lblResf(i).Text = ""
        Next
        If pic_flag = 1 Then pic_clear()
        Return 0
    End Function

    ''' <summary>
    ''' Loads record n into the shared arrays and title; callers treat a positive return as success
    ''' and only then call show_dat, so the controls never show a half-read record.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return Base.base_b_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' mnuWrite passes counter + 1, so each successful write appends a record after the last one;
    ''' the trailing 0 is passed unchanged on every call.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return Base.base_b_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' The only place control values move into the arrays, so it must run before any Base call that
    ''' reads datf. show_dat mirrors it index for index, and a new field needs the same index in
    ''' both. dati2(0) is not written here.
    ''' </summary>
    Private Sub get_val()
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
        ' The combo text is parsed rather than the selected item, so a strength typed outside the
        ' list is also taken.
        datf(13) = str_to_float(cboFc.Text)
        datf(14) = str_to_float(cboGamma.Text)
        dati1(0) = txtDati.Value
        ' SelectedIndex is -1 when no bar is selected, and that value is stored unchanged.
        dati2(1) = cboBar.SelectedIndex
        dati2(2) = bool_to_int(chkHenshin.Checked)
        dati2(3) = bool_to_int(chkHook.Checked)
        dati2(4) = bool_to_int(chkWeight2.Checked)
        dati2(5) = bool_to_int(chkWeight1.Checked)
        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' Fields 11 and 12, the long-term and seismic moments in the tooltips, are editable only while
    ''' chkHenshin is checked. Disabled boxes keep their text, and get_val still reads it.
    ''' </summary>
    Private Sub set_ctr()
        Dim flg As Boolean = chkHenshin.Checked
        txtDatf11.Enabled = flg
        txtDatf12.Enabled = flg
        lblDatf11.Enabled = flg
        lblDatf12.Enabled = flg
    End Sub

    Private Sub set_stat()
        Dim flg_mode As Boolean
        ' With no stored walls cur_name is cleared, so the next Save asks for a name.
        If counter = 0 Then
            cur_name = "" : flg_mode = False
        Else
            flg_mode = True
        End If
        ' Option Strict Off lets the Integer counter be assigned straight to Text.
        lblCount.Text = counter
        mnuCopy1.Enabled = flg_mode
        mnuCopy2.Enabled = flg_mode
        mnuSort.Enabled = flg_mode
        mnuUpdate.Enabled = flg_mode
        mnuDelete.Enabled = flg_mode
        mnuPrint.Enabled = flg_mode
        mnuDataPrint.Enabled = flg_mode
        mnuPreview.Enabled = flg_mode
        mnuName.Enabled = flg_mode
        mnuSave.Enabled = flg_mode
        mnuExpXml.Enabled = flg_mode
        mnuNameOld.Enabled = flg_mode
        mnuPdf.Enabled = flg_mode
        ' ToolBar1: Open stays, Save, Print, Preview and Copy follow; ToolBar2: Update follows.
        ToolBar1.Buttons.Item(1).Enabled = flg_mode
        ToolBar1.Buttons.Item(2).Enabled = flg_mode
        ToolBar1.Buttons.Item(3).Enabled = flg_mode
        ToolBar1.Buttons.Item(4).Enabled = flg_mode
        ToolBar2.Buttons.Item(1).Enabled = flg_mode
        ' The caption is rebuilt because cur_name may just have been cleared above.
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' Inverse of get_val. float_to_str gets 2 for datf(2), 1 for datf(14) and 0 for every other
    ''' field.
    ''' </summary>
    Private Sub show_dat()
        ' frm_act = 1 keeps the CheckedChanged handlers quiet while stored values are shown.
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 2)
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
        cboFc.Text = float_to_str(datf(13), 0)
        cboGamma.Text = float_to_str(datf(14), 1)
        txtDati.Value = dati1(0)
        cboBar.SelectedIndex = dati2(1)
        chkHenshin.Checked = int_to_bool(dati2(2))
        chkHook.Checked = int_to_bool(dati2(3))
        chkWeight2.Checked = int_to_bool(dati2(4))
        chkWeight1.Checked = int_to_bool(dati2(5))
        txtTitle.Text = title
        ' Back to 0 so user clicks reach the handlers again. Callers still call set_ctr, because
        ' the chkHenshin handler was muted here.
        frm_act = 0
    End Sub

    ''' <summary>
    ''' base_b_dsp fills the 40 flags in dsp_f, indices 0 to 39, and the label texts come from
    ''' m_dsp. Any nonzero flag turns its label red; for example, dsp_f(5) = 1 paints lblResf(5)
    ''' red.
    ''' </summary>
    Private Sub show_res()
        Dim dsp_f(39) As Integer
        Dim i As Integer
        base_b_dsp(datf, dati2, resf, resi, ls, dsp_f, 39, dati1(0))
        For i = 0 To 39
            lblResf(i).Text = m_dsp(i)
            If dsp_f(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' The main window position is stored before frmUpdate appears. load0 = 0 means the form is
    ''' created and shown; otherwise the existing instance is made visible and brought forward.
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

    Private Sub update_stat()
        set_stat()
        ' Once no records remain, an already loaded frmUpdate is hidden so it lists nothing stale.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Drawing on CreateGraphics is not kept, so the next Paint draws again on the white surface.
    ''' Dispose frees that Graphics object each time.
    ''' </summary>
    Private Sub pic_clear()
        Dim objGr As System.Drawing.Graphics
        objGr = picShape.CreateGraphics
        objGr.Clear(System.Drawing.Color.White)
        objGr.Dispose()
    End Sub

    '<=======================================================================>
    '   frmMain イベント処理系
    '<=======================================================================>

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' job_id and mode are set before ext_def and set_stat run.
        job_id = 11
        mode = 0
        job_name = "連続基礎の設計"
        pr_caption = job_name
        ext_def()
        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top
        ' Gives the Base routines a reference to this form instance.
        Base.frmMain = Me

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

        'データ出力項目
        For i = 0 To 39
            ' Find searches nested containers. Index (0) throws if a label is missing, so lblResf0
            ' to lblResf39 must all exist.
            lblResf(i) = CType(Me.Controls.Find("lblResf" & i, True)(0), Label)
            lblResf(i).Text = ""
        Next i

        ToolTip1.SetToolTip(lblDatf0, "長期軸力")
        ToolTip1.SetToolTip(lblDatf1, "地震時の軸力")
        ToolTip1.SetToolTip(lblDatf2, "荷重の支配長さ")
        ToolTip1.SetToolTip(lblDatf3, "壁の厚さ")
        ToolTip1.SetToolTip(lblDatf4, "左側の基礎スラブの出")
        ToolTip1.SetToolTip(lblDatf5, "右側の基礎スラブの出")
        ToolTip1.SetToolTip(lblDatf6, "基礎スラブの基端のせい")
        ToolTip1.SetToolTip(lblDatf7, "基礎スラブの先端のせい")
        ToolTip1.SetToolTip(lblDatf8, "コンクリート縁から引張鉄筋重心までの距離")
        ToolTip1.SetToolTip(lblDatf9, "基礎スラブの根入れ長")
        ToolTip1.SetToolTip(lblDatf11, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf12, "地震時の曲げ")

        ' Fills the bar list from Base.kei(0) to kei(8), nine entries; the default index 2 below
        ' selects the third.
        For i = 0 To 8
            cboBar.Items.Add(Trim(Base.kei(i)))
        Next
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        ' Defaults are set with the handlers muted, so set_ctr is called explicitly to enable the
        ' moment fields for the checked chkHenshin.
        frm_act = 1
        For i = 0 To 12
            CType(Me.Controls.Find("txtDatf" & i, True)(0), TextBox).Text = ""
        Next
        txtDatf8.Text = "80"
        cboBar.SelectedIndex = 2
        chkHenshin.Checked = True
        radPic0.Checked = True
        set_ctr()
        frm_act = 0

        ' kei_mat is loaded before the command line is handled because base_b_200 takes it.
        get_kei_mat(kei_mat)

        Dim tmpFile As String = ""
        ' An XML argument wins. A positive count loads those records with cur_name cleared, so
        ' Save asks for a name. Otherwise get_command_line decides whether the record list opens.
        If get_command_line_xml(tmpFile) Then
            XmlFileName = tmpFile
            Dim tmpcnt As Integer = Base.base_b_200(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            If tmpcnt > 0 Then
                counter = tmpcnt
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        Else
            If get_command_line() Then show_update()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every return to this window, for example from frmUpdate, whose actions may have
    ''' changed counter.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        mode = 0
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        ' The position is saved first, then the shared frmUpdate instance is disposed with the
        ' main form.
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ans As Integer
        ' Prompts only with unsaved writes. inf_100(9) returning 0 saves, and an empty cur_name
        ' afterwards means Save As was cancelled, so closing stops. -1 stops closing, and any
        ' other answer closes without saving.
        If t_count > 0 Then
            ans = inf_100(9)
            If ans = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                If cur_name = "" Then Cancel = True
            ElseIf ans = -1 Then
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    '<=======================================================================>
    '   frmMain Menu処理系
    '<=======================================================================>

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            ' inf_100(10) returning 0 keeps the current records; any other answer discards them
            ' and clears the unsaved count.
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then
            ' Same discard prompt as New before the open dialog.
            If inf_100(10) = 0 Then Exit Sub
        End If

        'ファイラーの初期ディレクトリセット
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Only a positive read_data result updates the path, name, directory, recent list and
            ' caption.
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

    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim old As Integer
        ' Both menu items share this handler, and the old format is picked by comparing the
        ' sender's caption text. Changing that caption turns the branch off, leaving old at its
        ' default 0.
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            old = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, old, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            RC6Mod.put_recent_file()

            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' With no name yet, Save becomes Save As. Closing relies on cur_name staying empty when
        ' that dialog is cancelled.
        If (cur_name = "") Then
            mnuName_Click(eventSender, eventArgs)
        Else
            write_data(cur_path, 0, 2)
        End If
    End Sub



    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' Export is refused through err_100 when no records are stored.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        ' base_b_190 runs only when load_exp_xml returns a positive value.
        If load_exp_xml() > 0 Then
            Base.base_b_190(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' The dialog starts in the folder of the last XML file.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' Same steps as the XML command-line load: a positive count replaces the records and
            ' clears cur_name.
            Dim tmpcnt As Integer = Base.base_b_200(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            If tmpcnt > 0 Then
                counter = tmpcnt
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        ' bTrial blocks PDF output before any dialog appears.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' base_b_pdf takes no arguments, so PdfFileName must be set before it runs.
            Base.base_b_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' New PrinterSettings each time, so the dialog starts from the default printer and not
        ' from the last choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Both counters at 1 make PrintPage call pr_init on the first page.
            pr_page_count = 1 : pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        ' No bTrial check here; choosing OK in the preview goes to mnuPrint_Click, which checks it
        ' and resets the counters left at 0 by the preview run.
        Dim mina As New frmPreview()
        pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        mina.PrintPreviewControl1.Document = PrintDocument1
        If mina.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        mina.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is -1 before load_print_data, which sets it: 1 prints directly, and any other
        ' value previews. pr_some_data is 1 only during that job and goes back to 0 on every path.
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

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        ' Copies the last stored record, number counter, into the input controls; set_ctr then
        ' matches the moment fields to the loaded check box.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        ' load_title returns the chosen record number through job_flg, which do_read then loads.
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        ' load_delete leaves the remaining record count in job_flg, and that becomes counter.
        If load_delete() > 0 Then
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        Dim i As Integer
        get_val()
        ' The write is checked first, so counter and t_count rise only on success; t_count feeds
        ' the prompts in New, Open and Closing.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            ' the loads and moments are cleared; the section, dt, fe and materials stay for the
            ' next wall
            txtDatf0.Text = ""
            txtDatf1.Text = ""
            txtDatf11.Text = ""
            txtDatf12.Text = ""
            datf(0) = 0 : datf(1) = 0 : datf(11) = 0 : datf(12) = 0

            For i = 0 To 39
                lblResf(i).Text = ""
            Next i

            txtTitle.Text = title : t_count = t_count + 1
            update_stat()
            ' After a write the view goes back to the explanation picture. frm_act is set to 1 so
            ' the radio handler does not fire, and the clear and redraw are done here instead.
            If pic_flag = 1 Then
                frm_act = 1 : pic_flag = 0 : radPic0.Checked = True
                frm_act = 0 : pic_clear()
                picShape.Refresh()
            End If

        End If
    End Sub

    '<=======================================================================>
    '   frmMain Toolbar処理系
    '<=======================================================================>

    Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are picked by position: Open, Save, Print, Preview, Copy. This order must match
        ' the button indices that set_stat enables.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                mnuOpen_Click(Sender, e)
            Case 1
                mnuSave_Click(Sender, e)
            Case 2
                mnuPrint_Click(Sender, e)
            Case 3
                mnuPreview_Click(Sender, e)
            Case 4
                mnuCopy1_Click(Sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' ToolBar2 position 0 writes and 1 opens the record list.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(Sender, e)
            Case 1
                mnuUpdate_Click(Sender, e)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        Dim objGr As System.Drawing.Graphics
        ' pic_flag 0 draws the explanation figure, and 1 draws the shape from datf. The shape view
        ' therefore relies on get_val having run, which the radio handler ensures.
        If pic_flag = 0 Then
            objGr = e.Graphics()
            Base.base_b_draw_exp(objGr)
        Else
            objGr = e.Graphics()
            Base.base_b_draw_shape(objGr, datf)
        End If
    End Sub

    ''' <summary>
    ''' Both radios share this handler, and a switch fires it for the button being unchecked and for
    ''' the one being checked.
    ''' </summary>
    Private Sub radPic0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radPic0.CheckedChanged, radPic1.CheckedChanged
        If frm_act = 0 Then
            If radPic0.Checked = True Then
                pic_flag = 0
            Else
                ' The shape view reads datf, so the current input is copied in before the redraw.
                pic_flag = 1 : get_val()
            End If
            pic_clear()
            picShape.Refresh()
        End If
    End Sub

    Private Sub chkHenshin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHenshin.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub


	Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		' A counter at 0 means the job already ended or was stopped, so later calls draw nothing.
		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
		
		If pr_page_count = 1 Then
			Call pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height, 1)
			
			' If pr_init leaves pr_xn or pr_yn at 0, the job stops on the first page.
			If pr_xn = 0 Or pr_yn = 0 Then
				pr_page_count = 0
				pr_data_count = 0
				eventArgs.HasMorePages = False
				Exit Sub
			End If
		End If
		
		' base_b_180 draws one page; a nonzero return means more is left. For example, returns of
		' 1, 1 and then 0 print three pages, with pr_page_count going 1, 2, 3 and then 0, and
		' max_page rising by 2.
		pr_data_count = base_b_180(eventArgs.Graphics)
		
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
