' Moves one beam record between the input controls and the shared arrays datf, dati and title, and
' hands those arrays to BeamF routines for calculation, record read and write, XML, PDF, printing
' and zip files. get_val must run before any calculation or write so the arrays match the screen.
' show_dat is its reverse, and its callers run set_ctr afterwards. counter holds the number of
' stored records and drives which menus set_stat enables. t_count counts records written since the
' last New, and it triggers the save prompts. frm_act is 1 while the code fills controls, so
' checkbox events skip set_ctr during that time.
Option Strict Off
Option Explicit On

Partial Public Class frmBeamF
    Inherits System.Windows.Forms.Form

#Region "計算処理"

    ''' <summary>
    ''' Reads the screen into the arrays and runs BeamF.beam_150. A positive result shows the
    ''' results and returns 1. Otherwise the result labels are blanked and the function returns 0,
    ''' although mnuCalc_Click ignores the return value.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim i As Integer
        get_val()
        If BeamF.beam_150(datf, dati, resf, resi, kei_mat) > 0 Then
            show_res()
            do_calc = 1
            Exit Function
        End If
        ' Blanks labels 0–23, the same range wired up in Load, so results from an earlier run do
        ' not sit beside input that failed to calculate.
        For i = 0 To 23
            lblResf(i).Text = ""
        Next
        do_calc = 0
    End Function

#End Region

#Region "ファイル処理"

    ''' <summary>
    ''' n is the record number given to BeamF.beam_ref, which fills the arrays and title. Callers
    ''' treat a result above 0 as success before calling show_dat.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = BeamF.beam_ref(datf, dati, resf, resi, title, kei_mat, n)
    End Function
    ''' <summary>
    ''' The caller chooses n. mnuWrite_Click passes counter + 1, so the record is appended after the
    ''' last stored one.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = BeamF.beam_170(datf, dati, resf, resi, title, kei_mat, n, 0)
    End Function
#End Region

#Region "データ設定・表示"

    ''' <summary>
    ''' Controls are copied by fixed index. datf 7 and 8 and dati 12 and 14 are not assigned here
    ''' and keep their previous values. Any new field must be added here and in show_dat at the same
    ''' index.
    ''' </summary>
    Private Sub get_val()
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(9) = str_to_float(txtDatf9.Text)
        ' Takes the combo's text, not its selection, so a typed strength that is not in the list
        ' is also accepted.
        datf(10) = str_to_float(cboFc.Text)
        datf(11) = str_to_float(txtDatf11.Text)
        dati(0) = txtDati0.Value
        dati(1) = txtDati1.Value
        dati(2) = txtDati2.Value
        dati(3) = txtDati3.Value
        dati(4) = txtDati4.Value
        dati(5) = txtDati5.Value
        dati(6) = txtDati6.Value
        dati(7) = txtDati7.Value
        dati(8) = txtDati8.Value
        dati(9) = txtDati9.Value
        dati(10) = txtDati10.Value
        dati(11) = txtDati11.Value
        dati(13) = bool_to_int(chkLd1.Checked)
        dati(15) = bool_to_int(chkGamma.Checked)
        ' Bar combos are stored as their SelectedIndex, not as text.
        dati(16) = cboBar1.SelectedIndex
        dati(17) = cboBar2.SelectedIndex
        dati(18) = bool_to_int(chkMethod0.Checked)
        dati(19) = bool_to_int(chkMethod1.Checked)
        title = txtTitle.Text
    End Sub
    ''' <summary>
    ''' Enables inputs to match the chosen options. chkMethod0 controls fields 2–4, chkMethod1
    ''' controls field 11, and field 6 is enabled only when chkLd1 is unchecked. A disabled field
    ''' keeps its text, and get_val still reads it.
    ''' </summary>
    Private Sub set_ctr()
        Dim b_flg As Boolean
        b_flg = chkMethod0.Checked
        txtDatf2.Enabled = b_flg
        txtDatf3.Enabled = b_flg
        txtDatf4.Enabled = b_flg
        lblDatf2.Enabled = b_flg
        lblDatf3.Enabled = b_flg
        lblDatf4.Enabled = b_flg
        b_flg = chkMethod1.Checked
        txtDatf11.Enabled = b_flg
        lblDatf11.Enabled = b_flg

        b_flg = Not chkLd1.Checked
        txtDatf6.Enabled = b_flg
        lblDatf6.Enabled = b_flg
    End Sub
    ''' <summary>
    ''' When counter is 0, cur_name is cleared so the next Save falls through to the Save As dialog.
    ''' Every record-dependent menu and button is then disabled. The caption is refreshed last,
    ''' after that clearing.
    ''' </summary>
    Private Sub set_stat()
        Dim b_flg As Boolean
        If counter = 0 Then
            cur_name = ""
            b_flg = False
        Else
            b_flg = True
        End If
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = b_flg
        mnuCopy2.Enabled = b_flg
        mnuSort.Enabled = b_flg
        mnuUpdate.Enabled = b_flg
        mnuDelete.Enabled = b_flg
        mnuPrint.Enabled = b_flg
        mnuDataPrint.Enabled = b_flg
        mnuPreview.Enabled = b_flg
        mnuName.Enabled = b_flg
        mnuSave.Enabled = b_flg
        mnuSaveZip.Enabled = b_flg
        mnuExpXml.Enabled = b_flg
        mnuNameOld.Enabled = b_flg
        mnuPdf.Enabled = b_flg

        ' These indices follow the mapping in the toolbar click handlers: 1 save, 2 print, 3
        ' preview, 4 copy, and ToolBar2 item 1 update. Item 0 of each toolbar is left enabled.
        ToolBar1.Buttons.Item(1).Enabled = b_flg
        ToolBar1.Buttons.Item(2).Enabled = b_flg
        ToolBar1.Buttons.Item(3).Enabled = b_flg
        ToolBar1.Buttons.Item(4).Enabled = b_flg
        ToolBar2.Buttons.Item(1).Enabled = b_flg

        Me.Text = frm_caption()
    End Sub
    ''' <summary>
    ''' frm_act is 1 during the assignments below, so checkbox CheckedChanged handlers skip set_ctr
    ''' while fields are half filled. Callers run set_ctr once afterwards.
    ''' </summary>
    Private Sub show_dat()
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)
        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf9.Text = float_to_str(datf(9), 0)
        cboFc.Text = float_to_str(datf(10), 0)
        txtDatf11.Text = float_to_str(datf(11), 0)
        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        txtDati3.Value = dati(3)
        txtDati4.Value = dati(4)
        txtDati5.Value = dati(5)
        txtDati6.Value = dati(6)
        txtDati7.Value = dati(7)
        txtDati8.Value = dati(8)
        txtDati9.Value = dati(9)
        txtDati10.Value = dati(10)
        txtDati11.Value = dati(11)
        cboBar1.SelectedIndex = dati(16)
        ' cboBar2's SelectedIndexChanged handler is not gated by frm_act. A stored index above 10
        ' with hi_bar at 0 is therefore reset to 0 here, and a message is shown.
        cboBar2.SelectedIndex = dati(17)
        chkLd1.Checked = int_to_bool(dati(13))
        chkGamma.Checked = int_to_bool(dati(15))
        chkMethod0.Checked = int_to_bool(dati(18))
        chkMethod1.Checked = int_to_bool(dati(19))
        txtTitle.Text = title
        frm_act = 0
    End Sub
    ''' <summary>
    ''' BeamF.beam_dsp fills BeamF.m_dsp with display strings and sd with one flag per result. A
    ''' nonzero flag paints that label red. sd(MAX_RESF) has MAX_RESF + 1 slots because a VB array
    ''' bound is inclusive.
    ''' </summary>
    Private Sub show_res()
        Dim i As Integer
        Dim sd(MAX_RESF) As Integer

        BeamF.beam_dsp(dati, resf, resi, sd, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = BeamF.m_dsp(i)
            If sd(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Saves this form's position in cur_left and cur_top before showing the update window. When
    ''' load0 is 0 that window is shown for the first time; otherwise the existing instance is made
    ''' visible and activated.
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
    ''' Also hides the update window once no records remain, but only if it has already been loaded.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If counter = 0 And load0 <> 0 Then frmUpdate.Visible = False
    End Sub

#Region "ウィンドウイベント"
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' job_id, job_name and pr_caption are shared settings that other routines read for this
        ' calculation type.
        job_id = 19
        mode = 0
        job_name = "梁筋の付着の検定"
        pr_caption = job_name

        ' BeamF.ext_def runs before get_ext_name is used for the dialog filters below.
        BeamF.ext_def()
        set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

        ' Gives BeamF routines a reference back to this form.
        BeamF.frmMain = Me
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

        ' lblResf must be filled before do_calc or show_res runs, because both index it from 0 to
        ' 23.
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
        For i = 0 To 23
            lblResf(i).Text = ""
        Next
        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "地震時の曲げ")
        ' Both bar combos get 11 entries from bar_d_c(0..10). cboBar2 also gets index 11, the
        ' high-strength entry that cboBar2_SelectedIndexChanged guards.
        For i = 0 To 10
            cboBar1.Items.Add(BeamF.bar_d_c(i))
            cboBar2.Items.Add(BeamF.bar_d_c(i))
        Next

        cboBar2.Items.Add("高強度")
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"
        ' frm_act = 1 stops the checkbox assignments below from calling set_ctr. It is then called
        ' once with all defaults in place.
        frm_act = 1
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf9.Text = "40"
        txtDatf11.Text = "1.1"
        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0
        chkLd1.Checked = True
        chkMethod1.Checked = True
        set_ctr()
        frm_act = 0

        ' kei_mat is loaded before a file given on the command line is opened. When
        ' get_command_line returns True, the update window is shown.
        get_kei_mat(kei_mat)

        If get_command_line() Then show_update()
    End Sub
    ''' <summary>
    ''' Recomputes menu state from counter every time the form regains focus.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        mode = 0
        update_stat()

    End Sub
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub
    ''' <summary>
    ''' t_count &gt; 0 means records were written since the last New. An inf_100(9) answer of 0
    ''' saves, -1 cancels closing, and any other value closes without saving. If the save left
    ''' cur_name empty, for example because Save As was cancelled, closing is cancelled.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ans As Integer
        If t_count > 0 Then
            ans = inf_100(9)
            If ans = 0 Then
                mnuSave_Click(sender, e)
                If cur_name = "" Then e.Cancel = True
            ElseIf ans = -1 Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub
#End Region

#Region "メニュー処理"
#Region "[ファイル]"
    ''' <summary>
    ''' If inf_100(10) returns 0 while unsaved records exist, the action stops. Otherwise the record
    ''' count and current position are zeroed, and update_stat clears cur_name.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub
    ''' <summary>
    ''' Only a read_data result above 0 updates the path, name, directory, recent-file list and
    ''' caption.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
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
    ''' Serves both save-as menus and tells them apart by the sender's caption. That late-bound
    ''' sender.text access relies on Option Strict Off. For the old format, beam_old_file(1) runs
    ''' before the write and beam_old_file(2) after it.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim n As Integer = 0

        If sender.text = "旧版の形式で保存(&L)..." Then
            n = 1
        End If
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If n = 1 Then BeamF.beam_old_file(1)
            write_data(SaveFileDialog1.FileName, n, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            If n = 1 Then BeamF.beam_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub
    ''' <summary>
    ''' With no name yet, Save acts as Save As. For a zip target, QueryZip is true: data goes first
    ''' to FilTmp, then frmWriteZip replaces the entry cur_name inside the zip at cur_path.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            If Not QueryZip(cur_path) Then
                write_data(cur_path, 0, 2)
            Else
                write_data(FilTmp, 0, 2)
                Dim frmZip As frmWriteZip = New frmWriteZip
                frmZip.OverwriteZipFile(cur_path, cur_name)
                frmZip.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' frmReadZip reports success through nStat. The data is then read from FilTmp, cur_path
    ''' becomes the zip file, and cur_name comes from the inner file name. FilTmp is deleted
    ''' whenever nStat &gt; 0, whether or not the read succeeds.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frmZip As frmReadZip = New frmReadZip
        frmZip.OpenZipFile()

        If frmZip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = frmZip.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmZip.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            System.IO.File.Delete(FilTmp)
        End If
        frmZip.Dispose()

    End Sub
    ''' <summary>
    ''' The records are written to FilTmp before the zip dialog opens. Path and name change only
    ''' when nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        write_data(FilTmp, 0, 2)
        Dim frmZip As frmWriteZip = New frmWriteZip
        frmZip.SaveZipFile()
        If frmZip.nStat > 0 Then
            cur_path = frmZip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmZip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmZip.Dispose()
    End Sub
    ''' <summary>
    ''' Requires at least one stored record. Otherwise err_100(12, 0) reports it.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If BeamF.load_exp_xml() > 0 Then
            BeamF.beam_190(datf, dati, resf, resi, title, kei_mat)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' The dialog opens in the folder of the last imported XML, if there is one.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            Dim n As Integer
            ' beam_200 returns the number of records imported. A positive count replaces counter,
            ' and cur_name is cleared so the next Save asks for a new name.
            n = BeamF.beam_200(datf, dati, resf, resi, title, kei_mat)
            If n > 0 Then
                counter = n
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Trial mode blocks PDF output. PdfFileName is set before beam_pdf, which takes no arguments.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            BeamF.beam_pdf()
        End If
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' Fresh PrinterSettings are used each time. Both print counters are set to 1 so PrintPage
        ' starts with pr_init.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub
    ''' <summary>
    ''' Closing the preview with OK calls mnuPrint_Click, which resets the counters, so printing
    ''' starts again from page 1.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frmPre As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPre.PrintPreviewControl1.Document = PrintDocument1
        If frmPre.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        frmPre.Dispose()
    End Sub
    ''' <summary>
    ''' load_print_data sets job_flg: 1 prints directly, anything else previews. pr_some_data is 1
    ''' only during that print and is reset to 0 on every path.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        job_flg = -1
        If BeamF.load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub
    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        BeamF.load_prn_style()
    End Sub
    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub
#End Region
#Region "[編集]"
    ''' <summary>
    ''' Reloads record number counter, the last one stored, into the inputs as a starting point.
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub
    Private Sub mnuCopy2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        ' load_title leaves the chosen record number in job_flg.
        If BeamF.load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        ' load_delete leaves the new record count in job_flg.
        If BeamF.load_delete() > 0 Then
            counter = job_flg
            set_stat()
        End If
    End Sub
    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If BeamF.load_sort() > 0 Then
            set_stat()
        End If
    End Sub
#End Region
#Region "[表示]"
    Private Sub mnuUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub
#End Region
#Region "[計算]"
    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub
    ''' <summary>
    ''' Appends the screen as record counter + 1. For example, with counter at 3, record 4 is
    ''' written and counter becomes 4. Only the title and fields 0–6 are cleared; strengths, bar
    ''' choices and options carry over to the next entry.
    ''' </summary>
    Private Sub mnuWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        get_val()
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            txtDatf0.Text = ""
            txtDatf1.Text = ""
            txtDatf2.Text = ""
            txtDatf3.Text = ""
            txtDatf4.Text = ""
            txtDatf5.Text = ""
            txtDatf6.Text = ""
            txtTitle.Text = title
            t_count = t_count + 1
            update_stat()
        End If
    End Sub
#End Region
#Region "[ヘルプ]"
    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
        End If
    End Sub
    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' The button index selects the same handler as the matching menu item.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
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

        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

#End Region

#Region "イベント処理"
    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        BeamF.load_mat1(kei_mat)
    End Sub

    ''' <summary>
    ''' Skips set_ctr while show_dat or Load is filling controls (frm_act = 1).
    ''' </summary>
    Private Sub chkLd1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLd1.CheckedChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' If either counter is 0, nothing prints. On page 1, pr_init sizes the page, and if pr_xn or
    ''' pr_yn is 0 afterwards, printing stops. beam_180 draws one page and returns nonzero while
    ''' data remain; each further page increments pr_page_count and max_page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        pr_data_count = BeamF.beam_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        BeamF.load_mat3()
    End Sub

    ''' <summary>
    ''' An index above 10 is the high-strength entry, which is allowed only when hi_bar is nonzero.
    ''' Resetting to 0 raises this event again, but index 0 passes the check.
    ''' </summary>
    Private Sub cboBar2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBar2.SelectedIndexChanged
        If cboBar2.SelectedIndex > 10 And hi_bar = 0 Then
            err_100(70, 0)
            cboBar2.SelectedIndex = 0
        End If
    End Sub

    Private Sub chkMethod0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMethod0.CheckedChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub

    Private Sub chkMethod1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMethod1.CheckedChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
#End Region

End Class
