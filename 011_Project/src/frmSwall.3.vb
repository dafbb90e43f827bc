Partial Public Class frmSwall
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImgTool1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgTool2 As System.Windows.Forms.ImageList
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents chkR3 As System.Windows.Forms.CheckBox
    Friend WithEvents mnuHiBar As System.Windows.Forms.MenuItem

    ''' <summary>The update window, created once, shown again as needed, disposed on Closed.</summary>
    Private frmUpdate As frmSwall0
    ''' <summary>One R08 record (see Swall): datf(0..29), dati(0..54), resf(0..69).</summary>
    Private datf(29), resf(69) As Single
    ''' <summary>
    ''' kei_mat holds eleven material indices. get_kei_mat fills it at load, and load_mat1 edits it
    ''' in place. Every read, write, calculation and export passes it along with datf, dati and
    ''' resf.
    ''' </summary>
    Private dati(54), kei_mat(10) As Integer
    Private title As String
    ''' <summary>
    ''' lblResf and cboBar2 start empty and are bound to the designer's controls in frmMain_Load, so
    ''' any code that indexes them before Load has run meets Nothing.
    ''' </summary>
    Private lblResf(26) As Label
    Private cboBar2(4) As ComboBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        frmUpdate = New frmSwall0
    End Sub

    ''' <summary>
    ''' Only the designer's components container is released here; frmUpdate is disposed in
    ''' frmMain_Closed instead.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Reads the inputs, then lets swall_150 compute resf. Returns 1 after the results are shown
    ''' and 0 when the input is refused; mnuCalc_Click discards the value.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If swall_150(datf, dati, resf, kei_mat) > 0 Then
            show_res()
            Return 1
        End If
        ' A refused input clears all 27 result labels, so no earlier result stays on screen.
        For i As Integer = 0 To 26
            lblResf(i).Text = ""
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Loads stored case n into datf, dati, resf, title and kei_mat, overwriting the current input.
    ''' Callers show it with show_dat only when the result is above 0.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return swall_ref(datf, dati, resf, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' mnuWrite_Click passes counter + 1 and advances counter only when this returns above 0, so a
    ''' refused write leaves the count and the inputs alone.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return swall_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    ''' <summary>The inputs, in the slots frmSwall0's get_val uses.</summary>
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
        datf(12) = str_to_float(cboFc.Text)
        ' The numeric boxes fill slots 1, 2, 4, 6, 8, 10, 11 and 13. show_dat reads the same slots
        ' back, so both lists must change together.
        dati(1) = CInt(txtDati0.Value)
        dati(2) = CInt(txtDati1.Value)
        dati(4) = CInt(txtDati2.Value)
        dati(6) = CInt(txtDati3.Value)
        dati(8) = CInt(txtDati4.Value)
        dati(10) = CInt(txtDati5.Value)
        dati(11) = CInt(txtDati6.Value)
        dati(13) = CInt(txtDati7.Value)
        ' The combo indices fill the remaining slots 0, 3, 5, 7, 9 and 12; a combo with nothing
        ' selected stores -1.
        dati(0) = cboBar1.SelectedIndex
        dati(3) = cboBar2(0).SelectedIndex
        dati(5) = cboBar2(1).SelectedIndex
        dati(7) = cboBar2(2).SelectedIndex
        dati(9) = cboBar2(3).SelectedIndex
        dati(12) = cboBar2(4).SelectedIndex
        dati(15) = bool_to_int(chkGamma.Checked)
        dati(16) = cboMethod.SelectedIndex
        dati(17) = bool_to_int(chkR3.Checked)
        ' Both check boxes as bits: 1 left, 2 right.
        dati(14) = If(chkDati0.Checked, 1, 0) + If(chkDati1.Checked, 2, 0)
        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' Empty in this class, so the calls after show_dat and at the end of Load change no control.
    ''' </summary>
    Private Sub set_ctr()
    End Sub

    Private Sub set_stat()
        Dim b As Boolean
        ' With no stored cases the file name is dropped and every command that needs one is off.
        If counter = 0 Then
            cur_name = ""
            b = False
        Else
            b = True
        End If
        ' counter is converted to text implicitly, so 0 shows as "0".
        lblCount.Text = counter
        mnuCopy1.Enabled = b
        mnuCopy2.Enabled = b
        mnuSort.Enabled = b
        mnuUpdate.Enabled = b
        mnuDelete.Enabled = b
        mnuPrint.Enabled = b
        mnuDataPrint.Enabled = b
        mnuPreview.Enabled = b
        mnuName.Enabled = b
        mnuNameOld.Enabled = b
        mnuSave.Enabled = b
        mnuExpXml.Enabled = b
        mnuPdf.Enabled = b
        ' ToolBar1: 0 open stays on; 1-4 save, print, preview, copy. ToolBar2: 0 write stays on.
        ToolBar1.Buttons(1).Enabled = b
        ToolBar1.Buttons(2).Enabled = b
        ToolBar1.Buttons(3).Enabled = b
        ToolBar1.Buttons(4).Enabled = b
        ToolBar2.Buttons(1).Enabled = b
        ' The caption is rebuilt last, after cur_name may have been cleared above.
        Me.Text = frm_caption()
    End Sub

    Private Sub show_dat()
        ' frm_act is 1 while the controls are being filled and returns to 0 at the end, as Load
        ' does around its defaults.
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)
        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf7.Text = float_to_str(datf(7), 0)
        txtDatf8.Text = float_to_str(datf(8), 0)
        txtDatf9.Text = float_to_str(datf(9), 0)
        txtDatf10.Text = float_to_str(datf(10), 0)
        txtDatf11.Text = float_to_str(datf(11), 0)
        cboFc.Text = float_to_str(datf(12), 0)
        txtDati0.Value = dati(1)
        txtDati1.Value = dati(2)
        txtDati2.Value = dati(4)
        txtDati3.Value = dati(6)
        txtDati4.Value = dati(8)
        txtDati5.Value = dati(10)
        txtDati6.Value = dati(11)
        txtDati7.Value = dati(13)
        ' Each assigned index must exist in its combo or the assignment throws. The valid ranges
        ' are 0 to 8 for cboBar1, 0 to 9 for dati(3), dati(5) and dati(7), and 0 to 10 for dati(9)
        ' and dati(12), whose combos also hold 高強度.
        cboBar1.SelectedIndex = dati(0)
        cboBar2(0).SelectedIndex = dati(3)
        cboBar2(1).SelectedIndex = dati(5)
        cboBar2(2).SelectedIndex = dati(7)
        cboBar2(3).SelectedIndex = dati(9)
        cboBar2(4).SelectedIndex = dati(12)
        chkGamma.Checked = int_to_bool(dati(15))
        cboMethod.SelectedIndex = dati(16)
        chkR3.Checked = int_to_bool(dati(17))
        ' Bit 1 ticks chkDati0 and bit 2 ticks chkDati1, so a stored 3 ticks both and a stored 2
        ' only the right one.
        chkDati0.Checked = (dati(14) And 1) <> 0
        chkDati1.Checked = (dati(14) And 2) <> 0
        txtTitle.Text = title
        frm_act = 0
    End Sub

    Private Sub show_res()
        ' 27 flags, one per result label; a nonzero flag paints the value red.
        Dim fl(26) As Integer
        ' swall_dsp fills the shared m_dsp strings and fl for indices 0 to 26, the bound passed,
        ' and the loop copies both onto the labels.
        swall_dsp(datf, dati, resf, fl, 26)
        For i As Integer = 0 To 26
            lblResf(i).Text = m_dsp(i)
            lblResf(i).ForeColor = If(fl(i) = 0, Color.Black, Color.Red)
        Next
    End Sub

    Private Sub show_update()
        ' The window's position is kept first, so the update window opens beside it.
        cur_left = Me.Left
        cur_top = Me.Top
        ' While load0 is 0 the window is opened with Show; otherwise it is made visible again and
        ' brought to the front.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    ''' <summary>
    ''' set_stat refreshes the count, commands and caption. Activated, New and Write call this
    ''' instead, so the update window also follows the count.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        ' The update window is hidden once no cases remain, if it has been shown.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' mode is set to 0 here and again on every activation.
        job_id = 8
        mode = 0
        job_name = "耐震壁の設計"
        pr_caption = job_name
        Swall.ext_def()
        set_stat()
        ' The window reopens where frmMain_Closed last stored it through put_win_pos.
        Me.Left = cur_left
        Me.Top = cur_top
        Swall.frmMain = Me
        ' Both file dialogs start in cur_dir and filter by get_ext_name. FilterIndex is 1-based,
        ' so 1 selects the first filter pair.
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
        ' The labels are bound into lblResf before anything clears or fills results by index.
        For i = 0 To 26
            ' Controls.Find with True searches nested containers too. If a label of that name is
            ' missing, indexing (0) throws and Load stops.
            lblResf(i) = CType(Controls.Find("lblResf" & i, True)(0), Label)
            lblResf(i).Text = ""
        Next
        ToolTip1.SetToolTip(lblDatf1, "スパン長")
        ToolTip1.SetToolTip(lblDatf2, "階高")
        ToolTip1.SetToolTip(lblDatf3, "壁の内のり高さ")
        ToolTip1.SetToolTip(lblDatf4, "開口の幅")
        ToolTip1.SetToolTip(lblDatf5, "開口の高さ")
        ToolTip1.SetToolTip(lblDatf6, "左側の柱の幅")
        ToolTip1.SetToolTip(lblDatf7, "左側の柱のせい")
        ToolTip1.SetToolTip(lblDatf8, "右側の柱の幅")
        ToolTip1.SetToolTip(lblDatf9, "右側の柱のせい")
        ' The array must be bound before the items are added below and before get_val or show_dat
        ' reads cboBar2(i).
        cboBar2(0) = cboBar20
        cboBar2(1) = cboBar21
        cboBar2(2) = cboBar22
        cboBar2(3) = cboBar23
        cboBar2(4) = cboBar24
        ' cboBar1 gets kei(0) to kei(8), so its indices run 0 to 8.
        For i = 0 To 8
            cboBar1.Items.Add(kei(i))
        Next
        For i = 0 To 4
            ' Each of the five bar combos gets bar_d_c(0) to bar_d_c(9), indices 0 to 9.
            For ii As Integer = 0 To 9
                cboBar2(i).Items.Add(bar_d_c(ii))
            Next
        Next
        ' Only the hoop combos get 高強度, at index 10.
        cboBar2(3).Items.Add("高強度")
        cboBar2(4).Items.Add("高強度")
        ' The list offers fixed Fc values, but get_val reads cboFc.Text, so a typed value is used
        ' as well.
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Text = "21"
        frm_act = 1
        ' Span, heights, opening and columns start blank; only txtDatf11 gets a default, 1.5.
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = "1.5"
        cboBar1.SelectedIndex = 0
        ' All five bar combos start at index 1, then hoop combos 3 and 4 are moved back to index
        ' 0. Each change raises SelectedIndexChanged, which passes because both indices are below
        ' 10.
        For i = 0 To 4
            cboBar2(i).SelectedIndex = 1
        Next
        cboBar2(3).SelectedIndex = 0
        cboBar2(4).SelectedIndex = 0
        cboMethod.SelectedIndex = 0
        set_ctr()
        frm_act = 0
        ' kei_mat is filled before a file named on the command line is opened.
        get_kei_mat(kei_mat)
        ' When get_command_line returns True, the update window is shown at once.
        If get_command_line() Then
            show_update()
        End If
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' counter is shared, so refreshing on every activation shows changes made while another
        ' window had focus.
        mode = 0
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The position is stored only when the window has actually closed, that is after Closing
        ' did not cancel.
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' inf_100(9): 0 saves first, -1 stays open, anything else closes without saving.
        If t_count > 0 Then
            Dim ret As Integer = inf_100(9)
            If ret = 0 Then
                mnuSave_Click(sender, e)
                ' If the save dialog was cancelled, cur_name is still empty and the window stays
                ' open.
                If cur_name = "" Then e.Cancel = True
            ElseIf ret = -1 Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' With unsaved writes, inf_100(10) returning 0 keeps everything; otherwise t_count,
        ' counter and current all go to 0.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            ' inf_100(10) returning 0 cancels the open. The file's data replaces the cases only
            ' when read_data returns above 0.
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                ' cur_dir follows the opened file, so the next dialog starts in its folder.
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>名前をつけて保存 and 旧版の形式で保存, told apart by caption as frmSwall0 does.</summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim wk_f As Integer = 0
        ' The sender's caption is read late-bound and compared in full, accelerator included. A
        ' changed menu caption would save in the current format.
        If sender.Text = "旧版の形式で保存(&L)..." Then wk_f = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, wk_f, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' With no file name yet, Save behaves as Save As in the current format, since mnuName's
        ' caption is not the old-format one.
        If cur_name = "" Then
            mnuName_Click(mnuName, e)
        Else
            write_data(cur_path, 0, 2)
        End If
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no stored cases, err_100(12, 0) refuses the export before any dialog opens.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            swall_190(datf, dati, resf, title, kei_mat)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' The dialog starts in the folder of the last imported file when there is one.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' The count read replaces the record count; cur_name is cleared so the next save asks
            ' for a name.
            Dim ret As Integer = swall_200(datf, dati, resf, title, kei_mat)
            If ret > 0 Then
                counter = ret
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' When bTrial is set, err_100(99, 1) is shown and nothing is written; mnuPrint_Click does
        ' the same.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            swall_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' A fresh PrinterSettings is made each time, so the dialog starts from the default printer
        ' and not the last choice.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Both counters at 1 start the PrintPage sequence at the first page and the first
            ' record.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frm As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1
        ' Choosing OK in the preview prints through mnuPrint_Click, with its own dialog and
        ' counter reset.
        If frm.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' load_print_data leaves 1 in job_flg for a direct print; any other value previews.
        job_flg = -1
        If load_print_data() > 0 Then
            ' pr_some_data is 1 only while this print or preview runs. It is reset to 0
            ' afterwards, even when the dialog was cancelled.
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
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        ' The last stored case, number counter, is copied into the inputs.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        If load_title() > 0 Then
            ' load_title leaves the chosen case in job_flg.
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' load_delete leaves the remaining case count in job_flg.
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        ' load_sort returning above 0 refreshes the commands and caption; counter is left
        ' unchanged.
        If load_sort() > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        get_val()
        ' A new case goes in slot counter + 1; the wall, bars and columns stay for the next one.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            txtDatf1.Text = ""
            txtDatf2.Text = ""
            txtDatf3.Text = ""
            txtDatf4.Text = ""
            txtDatf5.Text = ""
            txtDatf10.Text = ""
            txtTitle.Text = title
            ' t_count rises by one per write. While it is above 0, Closing, New, Open and Import
            ' ask before discarding.
            t_count = t_count + 1
            update_stat()
        End If
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        load_mat3()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by position, so reordering them in the designer changes the command
        ' each runs. set_stat enables them by the same positions.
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
        ' Button 0 writes a case and button 1 opens the update window.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' load_mat1 edits kei_mat in place, so later calculations and writes use the changed
        ' materials.
        load_mat1(kei_mat)
    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Once either counter is 0 the job has ended and nothing more is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            ' pr_init lays out the page on the first call only. When it leaves pr_xn or pr_yn at
            ' 0, the job ends without drawing.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' swall_180 draws one page and returns 0 once nothing is left.
        pr_data_count = swall_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            ' Both counters grow for as long as swall_180 reports more to print; max_page is not
            ' reset here.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    Private Sub cboBar23_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBar23.SelectedIndexChanged
        ' 高強度 (index 10) is refused while no high-strength bar is defined.
        If cboBar23.SelectedIndex > 9 And hi_bar = 0 Then
            err_100(70, 0)
            ' Setting index 0 raises this handler again, and the second call passes since 0 is not
            ' above 9.
            cboBar23.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboBar24_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBar24.SelectedIndexChanged
        ' The same check applies to the second hoop combo: error 70 is shown and the index falls
        ' back to 0.
        If cboBar24.SelectedIndex > 9 And hi_bar = 0 Then
            err_100(70, 0)
            cboBar24.SelectedIndex = 0
        End If
    End Sub

End Class
