' Collects wall input values from the form's controls into the arrays datf, dati, title and
' kei_mat, and passes those same arrays to Swall routines that calculate, store, read back, export
' and print records. The record count (RC6Mod.counter) and the count of records written since the
' last New (RC6Mod.t_count) live in RC6Mod, and set_stat and update_stat enable or hide menus,
' toolbar buttons and the update window from them. Files go through RC6Mod.read_data and
' write_data, and zip files are staged through RC6Mod.FilTmp. Printing and preview set
' pr_page_count and pr_data_count to 1, and PrintDocument1_PrintPage then advances them page by
' page. RC6Mod.frm_act is held at 1 while code fills the controls and set back to 0 afterwards.
Option Strict Off
Option Explicit On
Imports System.io
Public Class frmSwall
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created once with this form and reused: show_update shows or reactivates it, update_stat
    ''' hides it when no records remain, and the Closed handler disposes it.
    ''' </summary>
    Dim frmUpdate As New frmSwall0

    ''' <summary>
    ''' datf has 20 elements (0..19), of which get_val and show_dat use 0..9; resf has 30 elements
    ''' and is only passed to Swall routines, never read here.
    ''' </summary>
    Dim datf(19), resf(29) As Single
    ''' <summary>
    ''' dati has 15 elements; get_val and show_dat use 0..7 (two counts, three list indexes and two
    ''' check flags).
    ''' </summary>
    Dim dati(14) As Integer
    Dim title As String
    ''' <summary>
    ''' Filled once by RC6Mod.get_kei_mat at load, then passed unchanged to every Swall read, write,
    ''' calculate and export call and to load_mat1.
    ''' </summary>
    Dim kei_mat(10) As Integer
#Region " Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    ''' Holds 13 labels (0..12) assigned in the Load handler; every loop over it runs 0 To 12,
    ''' matching the col array in show_res.
    ''' </summary>
    Private lblResf(12) As Label
#End Region

    ''' <summary>
    ''' Reads the controls again, so the result always reflects what is on screen. If swall_150
    ''' returns a positive value, the results are shown and 1 is returned; otherwise all 13 result
    ''' labels are blanked so no stale result stays visible, and 0 is returned.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If Swall.swall_150(datf, dati, resf, kei_mat) > 0 Then
            show_res()
            Return 1
        End If
        Dim i As Integer
        For i = 0 To 12
            lblResf(i).Text = ""
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Returns swall_ref's result unchanged; callers treat a value above 0 as success and only then
    ''' call show_dat and set_ctr to display the loaded arrays.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = Swall.swall_ref(datf, dati, resf, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' Callers pass counter + 1 as n, so each write adds a record after the last one; the return
    ''' value is checked with &gt; 0.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = Swall.swall_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' Exact inverse of show_dat: each control maps to the same array index in both, so a change to
    ''' one mapping must be made in the other.
    ''' </summary>
    Private Sub get_val()
        datf(0) = RC6Mod.str_to_float(txtDatf0.Text)
        datf(1) = RC6Mod.str_to_float(txtDatf1.Text)
        datf(2) = RC6Mod.str_to_float(txtDatf2.Text)
        datf(3) = RC6Mod.str_to_float(txtDatf3.Text)
        datf(4) = RC6Mod.str_to_float(txtDatf4.Text)
        datf(5) = RC6Mod.str_to_float(txtDatf5.Text)
        datf(6) = RC6Mod.str_to_float(txtDatf6.Text)
        datf(7) = RC6Mod.str_to_float(txtDatf7.Text)
        datf(8) = RC6Mod.str_to_float(txtDatf8.Text)
        ' Reads the combo's text rather than its selection, so a strength typed by hand is
        ' accepted as well as the seven listed ones.
        datf(9) = RC6Mod.str_to_float(cboFc.Text)
        dati(0) = CInt(txtDati0.Value)
        dati(1) = CInt(txtDati1.Value)
        dati(2) = CInt(txtDati2.Value)
        ' SelectedIndex values are stored directly, so these are list positions (-1 if nothing is
        ' selected), not bar sizes.
        dati(3) = cboBar1.SelectedIndex
        dati(4) = cboBar2.SelectedIndex
        dati(5) = cboBar3.SelectedIndex
        dati(6) = RC6Mod.bool_to_int(ChkDelta.Checked)
        dati(7) = RC6Mod.bool_to_int(ChkShinrai.Checked)
        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' Enables the controls for datf(7), datf(8), dati(1), dati(2) and the second and third bar
    ''' lists only while ChkDelta is checked. Disabled controls are still read by get_val, so their
    ''' values are stored either way.
    ''' </summary>
    Private Sub set_ctr()
        Dim flag As Boolean = ChkDelta.Checked
        lblDatf7.Enabled = flag
        txtDatf7.Enabled = flag
        lblDatf8.Enabled = flag
        txtDatf8.Enabled = flag
        lblBar2.Enabled = flag
        lblBar3.Enabled = flag
        cboBar2.Enabled = flag
        cboBar3.Enabled = flag
        txtDati1.Enabled = flag
        txtDati2.Enabled = flag
        lblHoop1.Enabled = flag
        lblHoop2.Enabled = flag
    End Sub

    ''' <summary>
    ''' With no records, cur_name is cleared so the next Save asks for a name, and every
    ''' record-dependent command is disabled. Toolbar button 0 on both toolbars (open and write)
    ''' stays enabled.
    ''' </summary>
    Private Sub set_stat()
        Dim flag As Boolean
        If RC6Mod.counter = 0 Then
            RC6Mod.cur_name = ""
            flag = False
        Else
            flag = True
        End If
        lblCount.Text = CStr(RC6Mod.counter)
        mnuCopy1.Enabled = flag
        mnuCopy2.Enabled = flag
        mnuSort.Enabled = flag
        mnuUpdate.Enabled = flag
        mnuDelete.Enabled = flag
        mnuPrint.Enabled = flag
        mnuDataPrint.Enabled = flag
        mnuPreview.Enabled = flag
        mnuName.Enabled = flag
        mnuSave.Enabled = flag
        mnuSaveZip.Enabled = flag
        mnuExpXml.Enabled = flag
        mnuPdf.Enabled = flag
        ' ToolBar1 buttons 1 to 4 are Save, Print, Preview and Copy, and ToolBar2 button 1 is
        ' Update, as dispatched in the ButtonClick handlers.
        ToolBar1.Buttons(1).Enabled = flag
        ToolBar1.Buttons(2).Enabled = flag
        ToolBar1.Buttons(3).Enabled = flag
        ToolBar1.Buttons(4).Enabled = flag
        ToolBar2.Buttons(1).Enabled = flag
        Me.Text = RC6Mod.frm_caption()
    End Sub

    ''' <summary>
    ''' Copies the arrays back into the controls. Setting ChkDelta.Checked raises CheckedChanged
    ''' only when the value changes, so callers run set_ctr afterwards as well.
    ''' </summary>
    Private Sub show_dat()
        RC6Mod.frm_act = 1
        txtDatf0.Text = RC6Mod.float_to_str(datf(0), 0)
        txtDatf1.Text = RC6Mod.float_to_str(datf(1), 0)
        txtDatf2.Text = RC6Mod.float_to_str(datf(2), 0)
        txtDatf3.Text = RC6Mod.float_to_str(datf(3), 0)
        txtDatf4.Text = RC6Mod.float_to_str(datf(4), 0)
        txtDatf5.Text = RC6Mod.float_to_str(datf(5), 0)
        txtDatf6.Text = RC6Mod.float_to_str(datf(6), 0)
        txtDatf7.Text = RC6Mod.float_to_str(datf(7), 0)
        txtDatf8.Text = RC6Mod.float_to_str(datf(8), 0)
        cboFc.Text = RC6Mod.float_to_str(datf(9), 0)
        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        ' dati(3) to dati(5) must be -1 or a valid position in the matching list, otherwise
        ' setting SelectedIndex throws. That means 0..8 for cboBar1, 0..11 for cboBar2 and 0..10
        ' for cboBar3.
        cboBar1.SelectedIndex = dati(3)
        cboBar2.SelectedIndex = dati(4)
        cboBar3.SelectedIndex = dati(5)
        ChkDelta.Checked = RC6Mod.int_to_bool(dati(6))
        ChkShinrai.Checked = RC6Mod.int_to_bool(dati(7))
        txtTitle.Text = title
        RC6Mod.frm_act = 0
    End Sub

    ''' <summary>
    ''' swall_dsp fills Swall.m_dsp with display strings and col with flags for entries 0..12. A
    ''' nonzero flag shows that result in red, and zero shows it in black.
    ''' </summary>
    Private Sub show_res()
        Dim col(12) As Integer
        Swall.swall_dsp(datf, dati, resf, col, 12)
        Dim i As Integer
        For i = 0 To 12
            lblResf(i).Text = Swall.m_dsp(i)
            If col(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores this form's position in RC6Mod before showing the update window. While load0 is 0 the
    ''' window is shown with Show; after that it is only made visible and activated.
    ''' </summary>
    Private Sub show_update()
        RC6Mod.cur_left = Me.Left
        RC6Mod.cur_top = Me.Top
        If RC6Mod.load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Hides the update window once no records remain, but only when load0 is nonzero, that is,
    ''' after the window has been loaded.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If RC6Mod.counter = 0 And Not (RC6Mod.load0 = 0) Then
            frmUpdate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Setup order matters: lblResf must be filled before its labels are cleared, and frm_act is
    ''' held at 1 while default values are placed. The command line is checked last, after the lists
    ''' and kei_mat are ready.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RC6Mod.job_id = 22
        RC6Mod.mode = 0
        RC6Mod.job_name = "耐震壁の変形能力"
        RC6Mod.pr_caption = RC6Mod.job_name
        Swall.ext_def()
        set_stat()
        Me.Left = RC6Mod.cur_left
        Me.Top = RC6Mod.cur_top
        ' Gives the Swall module a reference to this form.
        Swall.frmMain = Me
        OpenFileDialog1.InitialDirectory = RC6Mod.cur_dir
        SaveFileDialog1.InitialDirectory = RC6Mod.cur_dir
        OpenFileDialog1.Filter = RC6Mod.get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = RC6Mod.get_ext_name()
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
        lblResf(8) = lblResf8
        lblResf(9) = lblResf9
        lblResf(10) = lblResf10
        lblResf(11) = lblResf11
        lblResf(12) = lblResf12
        Dim i As Integer
        For i = 0 To 12
            lblResf(i).Text = ""
        Next
        ToolTip1.SetToolTip(lblDatf1, "スパン長")
        ToolTip1.SetToolTip(lblDatf2, "階高")
        ToolTip1.SetToolTip(lblDatf3, "限界状態時のせん断力")
        ToolTip1.SetToolTip(lblDatf4, "耐震壁の保証変形角")
        ToolTip1.SetToolTip(lblDatf5, "側柱の幅")
        ToolTip1.SetToolTip(lblDatf6, "側柱のせい")
        ' cboBar1 gets 9 entries (kei 0..8), so dati(3) ranges over 0..8.
        For i = 0 To 8
            cboBar1.Items.Add(Swall.kei(i))
        Next
        For i = 0 To 10
            cboBar2.Items.Add(Swall.bar_d_c(i))
            cboBar3.Items.Add(Swall.bar_d_c(i))
        Next
        ' cboBar2 gets one extra entry at index 11 that cboBar3 lacks, so dati(4) may be 11 while
        ' dati(5) is at most 10.
        cboBar2.Items.Add("高強度")
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        ' The defaults below leave datf(4) at 100, datf(8) at 40 and the bar lists at positions 0,
        ' 1 and 4, all within the lists just filled.
        cboFc.Text = "21"
        RC6Mod.frm_act = 1
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = "100"
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = "40"
        cboBar1.SelectedIndex = 0
        cboBar2.SelectedIndex = 1
        cboBar3.SelectedIndex = 4
        set_ctr()
        RC6Mod.frm_act = 0
        RC6Mod.get_kei_mat(kei_mat)
        ' When get_command_line returns True, the update window opens at once, just as after a
        ' successful File Open.
        If RC6Mod.get_command_line() Then
            show_update()
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the form regains focus, so changes to RC6Mod.counter made in other windows
    ''' update the menus and caption here.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        RC6Mod.mode = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' Stores the window position through put_win_pos, then disposes the update window, which is
    ''' owned by this form.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RC6Mod.put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' Asks only when t_count is above 0. A reply of 0 saves first, and closing is still cancelled
    ''' if no name was chosen (the Save As dialog was cancelled). A reply of -1 cancels closing, and
    ''' any other reply closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If RC6Mod.t_count > 0 Then
            Dim ret As Integer = RC6Mod.inf_100(9)
            If ret = 0 Then
                mnuSave_Click(sender, e)
                If RC6Mod.cur_name = "" Then e.Cancel = True
            ElseIf ret = -1 Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' If records are pending and inf_100(10) returns 0, nothing changes. Otherwise the pending
    ''' count, the record count and the current index are reset, and update_stat disables the menus
    ''' and hides the update window.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If RC6Mod.t_count > 0 Then
            If RC6Mod.inf_100(10) = 0 Then
                Exit Sub
            End If
            RC6Mod.t_count = 0
        End If
        RC6Mod.counter = 0
        RC6Mod.current = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' Uses the same confirmation as New. Path, name, folder, recent list and caption change only
    ''' when read_data returns a positive value, so a failed read leaves the current file as it was.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If RC6Mod.t_count > 0 Then
            If RC6Mod.inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = RC6Mod.cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If RC6Mod.read_data(OpenFileDialog1.FileName, 0) > 0 Then
                RC6Mod.cur_path = OpenFileDialog1.FileName
                RC6Mod.cur_name = Path.GetFileNameWithoutExtension(RC6Mod.cur_path)
                RC6Mod.cur_dir = Path.GetDirectoryName(RC6Mod.cur_path)
                RC6Mod.put_recent_file()
                Me.Text = RC6Mod.frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Save As: writes to the chosen file, then makes it the current path and name used by later
    ''' Save calls.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click
        SaveFileDialog1.InitialDirectory = RC6Mod.cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            RC6Mod.write_data(SaveFileDialog1.FileName, 0, 0)
            RC6Mod.cur_path = SaveFileDialog1.FileName
            RC6Mod.cur_name = Path.GetFileNameWithoutExtension(RC6Mod.cur_path)
            RC6Mod.cur_dir = Path.GetDirectoryName(RC6Mod.cur_path)
            RC6Mod.put_recent_file()
            Me.Text = RC6Mod.frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' With no current name this falls back to Save As. A plain file is rewritten in place. For a
    ''' path that QueryZip accepts, the data goes to FilTmp and frmWriteZip writes it into the
    ''' archive under cur_name.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If RC6Mod.cur_name = "" Then
            mnuName_Click(sender, e)
        ElseIf Not RC6Mod.QueryZip(RC6Mod.cur_path) Then
            RC6Mod.write_data(RC6Mod.cur_path, 0, 0)
        Else
            RC6Mod.write_data(RC6Mod.FilTmp, 0, 0)
            Dim frmZip As New frmWriteZip
            frmZip.OverwriteZipFile(RC6Mod.cur_path, RC6Mod.cur_name)
            frmZip.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' cur_path becomes the archive itself, while cur_name comes from the file inside it. FilTmp is
    ''' deleted whenever frmReadZip reports success, even if read_data then fails.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If RC6Mod.t_count > 0 Then
            If RC6Mod.inf_100(10) = 0 Then Exit Sub
        End If
        Dim frmZip As New frmReadZip
        frmZip.OpenZipFile()
        If frmZip.nStat > 0 Then
            If RC6Mod.read_data(RC6Mod.FilTmp, 0) > 0 Then
                RC6Mod.cur_path = frmZip.strZip
                RC6Mod.cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
                RC6Mod.cur_dir = Path.GetDirectoryName(RC6Mod.cur_path)
                RC6Mod.put_recent_file()
                Me.Text = RC6Mod.frm_caption()
                show_update()
            End If
            File.Delete(RC6Mod.FilTmp)
        End If
        frmZip.Dispose()
    End Sub

    ''' <summary>
    ''' FilTmp is written before the zip dialog opens, and the current path changes only if
    ''' frmWriteZip reports nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        RC6Mod.write_data(RC6Mod.FilTmp, 0, 0)
        Dim frmZip As New frmWriteZip
        frmZip.SaveZipFile()
        If frmZip.nStat > 0 Then
            RC6Mod.cur_path = frmZip.strZip
            RC6Mod.cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
            RC6Mod.cur_dir = Path.GetDirectoryName(RC6Mod.cur_path)
            RC6Mod.put_recent_file()
            Me.Text = RC6Mod.frm_caption()
        End If
        frmZip.Dispose()
    End Sub

    ''' <summary>
    ''' With no records, err_100(12, 0) is shown instead of the export dialog; swall_190 runs only
    ''' if load_exp_xml returns a positive value.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If RC6Mod.counter = 0 Then
            RC6Mod.err_100(12, 0)
            Exit Sub
        End If
        If Swall.load_exp_xml() > 0 Then
            Swall.swall_190(datf, dati, resf, title, kei_mat)
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts in the folder of the last XML file used. swall_200's positive result
    ''' becomes the record count, and cur_name is cleared so the next Save asks for a file name.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If RC6Mod.t_count > 0 Then
            If RC6Mod.inf_100(10) = 0 Then Exit Sub
        End If
        If XmlMod.XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlMod.XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            Dim ret As Integer = Swall.swall_200(datf, dati, resf, title, kei_mat)
            If ret > 0 Then
                RC6Mod.counter = ret
                RC6Mod.cur_name = ""
                RC6Mod.current = 0
                Me.Text = RC6Mod.frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocked with err_100(99, 1) when bTrial is set. The dialog starts in the last PDF folder,
    ''' and swall_pdf runs only after a file is chosen.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If RC6Mod.bTrial Then
            RC6Mod.err_100(99, 1)
            Exit Sub
        End If
        If RC6Mod.PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(RC6Mod.PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            RC6Mod.PdfFileName = SaveFileDialog2.FileName
            Swall.swall_pdf()
        End If
    End Sub

    ''' <summary>
    ''' Starts from new PrinterSettings each time, and sets both counters to 1 so PrintPage begins
    ''' with pr_init on its first page.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If RC6Mod.bTrial Then
            RC6Mod.err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            RC6Mod.pr_page_count = 1
            RC6Mod.pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = RC6Mod.cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' The counters are set before the preview renders. If the preview returns OK, mnuPrint_Click
    ''' resets them and prints for real.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frm As New frmPreview
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1
        PrintDocument1.DocumentName = RC6Mod.cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1
        If frm.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' job_flg is preset to -1, and load_print_data's dialog decides the action: 1 prints directly
    ''' and any other value previews. pr_some_data is 1 only while that output runs and is always
    ''' reset to 0 afterwards.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        RC6Mod.job_flg = -1
        If Swall.load_print_data() > 0 Then
            RC6Mod.pr_some_data = 1
            If RC6Mod.job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        RC6Mod.pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        Swall.load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Close()
    End Sub

    ''' <summary>
    ''' Loads the last stored record (number counter) back into the inputs.
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        If do_read(RC6Mod.counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' load_title leaves the chosen record number in job_flg, which is then passed to do_read.
    ''' </summary>
    Private Sub mnuCopy2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        RC6Mod.job_flg = -1
        If Swall.load_title() > 0 Then
            If do_read(RC6Mod.job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    ''' <summary>
    ''' load_delete leaves the new record count in job_flg, which becomes counter before the menus
    ''' are refreshed.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        RC6Mod.job_flg = -1
        If Swall.load_delete() > 0 Then
            RC6Mod.counter = RC6Mod.job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        RC6Mod.job_flg = -1
        If Swall.load_sort() > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    ''' <summary>
    ''' Appends the inputs as record counter + 1. On success the title and fields 1, 2, 3, 5, 6 and
    ''' 7 are cleared, while datf(0), datf(4), datf(8), concrete strength, bar choices, counts and
    ''' check boxes carry over to the next entry.
    ''' </summary>
    Private Sub mnuWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        get_val()
        If do_write(RC6Mod.counter + 1) > 0 Then
            RC6Mod.counter = RC6Mod.counter + 1
            title = ""
            txtDatf1.Text = ""
            txtDatf2.Text = ""
            txtDatf3.Text = ""
            txtDatf5.Text = ""
            txtDatf6.Text = ""
            txtDatf7.Text = ""
            txtTitle.Text = title
            RC6Mod.t_count = RC6Mod.t_count + 1
            update_stat()
        End If
    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        Swall.load_mat3()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If RC6Mod.help_file <> "" Then
            Help.ShowHelp(Me, RC6Mod.help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If RC6Mod.help_file <> "" Then
            Help.ShowHelp(Me, RC6Mod.help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    ''' <summary>
    ''' Button positions must match the indexes that set_stat enables and disables.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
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

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Swall.load_mat1(kei_mat)
    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub ChkDelta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkDelta.CheckedChanged
        set_ctr()
    End Sub

    ''' <summary>
    ''' Nothing is printed while either counter is 0. On page 1, pr_init measures the page, and a
    ''' zero pr_xn or pr_yn aborts. Then swall_180 draws one page and returns the remaining data
    ''' count. Example: if it returns nonzero, nonzero, then 0, three pages print, pr_page_count
    ''' goes 1, 2, 3, then 0, and max_page rises by 2.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If RC6Mod.pr_page_count = 0 Or RC6Mod.pr_data_count = 0 Then
            Exit Sub
        End If
        If RC6Mod.pr_page_count = 1 Then
            RC6Mod.pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If RC6Mod.pr_xn = 0 Or RC6Mod.pr_yn = 0 Then
                RC6Mod.pr_page_count = 0
                RC6Mod.pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        RC6Mod.pr_data_count = Swall.swall_180(e.Graphics)
        If RC6Mod.pr_data_count = 0 Then
            RC6Mod.pr_page_count = 0
            e.HasMorePages = False
        Else
            RC6Mod.pr_page_count = RC6Mod.pr_page_count + 1
            RC6Mod.max_page = RC6Mod.max_page + 1
            e.HasMorePages = True
        End If
    End Sub
End Class
