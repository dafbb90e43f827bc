Partial Public Class frmPhc
    Inherits System.Windows.Forms.Form

    ''' <summary>The update window, created once, shown again as needed, disposed on Closed.</summary>
    Private frmUpdate As frmPhc0
    ''' <summary>One record (see Phc): datf(0..10), dati(0..1), resf(0..6).</summary>
    Private datf(Dn), resf(Rn) As Single
    ''' <summary>
    ''' Only dati(0) is touched in this form: get_val fills it from cboGrade and show_dat writes it
    ''' back. datf(0..9) mirror the boxes txtDatf0..txtDatf9, so a change to either count must also
    ''' change both loops.
    ''' </summary>
    Private dati(1) As Integer
    Private title As String
    ''' <summary>
    ''' Filled in frmMain_Load from the controls lblResf0 to lblResf{MAX_RESF}. Every entry is
    ''' Nothing until then, so do_calc and show_res may only run after Load.
    ''' </summary>
    Private lblResf(MAX_RESF) As Label
    ''' <summary>The row of svf1/svi1 behind each entry of cboPile.</summary>
    Private pileRow As New List(Of Integer)
    ''' <summary>True while picGraph shows the N-M diagram of the last calculation.</summary>
    Private drawn As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Built here, before Load, so show_update and update_stat can reach it at any time;
        ' frmMain_Closed is the one place it is disposed.
        frmUpdate = New frmPhc0
    End Sub

    ''' <summary>
    ''' Reads the inputs and calculates them with phc_150. It returns 1 and shows the results when
    ''' the calculation accepts them, else 0. The case is only shown, not stored; mnuWrite stores
    ''' it.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        ' phc_150 fills resf from datf and dati; a result of 0 or below is taken as a refused
        ' input.
        If phc_150(datf, dati, resf) > 0 Then
            show_res()
            Return 1
        End If
        ' A refused input clears the results and the diagram.
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next
        ' With drawn False, picGraph_Paint skips phc_draw, and Invalidate forces that repaint, so
        ' the previous diagram disappears together with the values.
        drawn = False
        picGraph.Invalidate()
        Return 0
    End Function

    ''' <summary>
    ''' Loads stored case n into datf, dati, resf and title through phc_ref. Callers refresh the
    ''' screen only when the result is above 0.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return phc_ref(datf, dati, resf, title, n)
    End Function

    ''' <summary>
    ''' Stores the record buffers as case n through phc_170 with a last argument of 0. Callers count
    ''' a result above 0 as success.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return phc_170(datf, dati, resf, title, n, 0)
    End Function

    ''' <summary>
    ''' Only datf(0..9), dati(0) and title are refreshed; any other entries, and resf, keep what the
    ''' last read or calculation left in them.
    ''' </summary>
    Private Sub get_val()
        For i As Integer = 0 To 9
            ' Controls.Find with True searches nested containers, and (0) takes the first match,
            ' so a missing box named txtDatf0 to txtDatf9 makes this index throw.
            datf(i) = str_to_float(CType(Controls.Find("txtDatf" & i, True)(0), TextBox).Text)
        Next
        ' With no grade chosen SelectedIndex is -1, and that value goes into dati(0) as it is.
        dati(0) = cboGrade.SelectedIndex
        title = txtTitle.Text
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
        ' counter is converted to text implicitly for the label.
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
        mnuSaveZip.Enabled = b
        mnuExpXml.Enabled = b
        mnuPdf.Enabled = b
        ' ToolBar1: 0 open stays on; 1-4 save, print, preview, copy. ToolBar2: 0 write stays on.
        ToolBar1.Buttons(1).Enabled = b
        ToolBar1.Buttons(2).Enabled = b
        ToolBar1.Buttons(3).Enabled = b
        ToolBar1.Buttons(4).Enabled = b
        ToolBar2.Buttons(1).Enabled = b
        ' The caption is rebuilt after cur_name may have been cleared above.
        Me.Text = frm_caption()
    End Sub

    Private Sub show_dat()
        ' frm_act 1 during these writes makes cboPile_SelectedIndexChanged ignore them, so no
        ' product overwrites the values being shown; it goes back to 0 at the end.
        frm_act = 1
        For i As Integer = 0 To 9
            CType(Controls.Find("txtDatf" & i, True)(0), TextBox).Text = float_to_str(datf(i), 0)
        Next
        cboGrade.SelectedIndex = dati(0)
        ' The product list is cleared because a stored case need not match any registered product.
        cboPile.SelectedIndex = -1
        txtTitle.Text = title
        frm_act = 0
    End Sub

    Private Sub show_res()
        ' 9 flags, one per result label; a nonzero flag paints the row's stress red.
        Dim fl(MAX_RESF) As Integer
        ' phc_dsp runs first because the loop below reads the flags it leaves in fl and the texts
        ' in m_dsp.
        phc_dsp(resf, fl, MAX_RESF)
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            lblResf(i).ForeColor = If(fl(i) = 0, Color.Black, Color.Red)
        Next
        ' drawn True lets picGraph_Paint draw the diagram from datf and dati, and Invalidate makes
        ' that paint happen now.
        drawn = True
        picGraph.Invalidate()
    End Sub

    ''' <summary>The registered products (svf1, svi1) with a diameter, as "φ外径×肉厚 種別".</summary>
    Private Sub fill_pile()
        cboPile.Items.Clear()
        ' pileRow is cleared with the list, so list index k always maps to table row pileRow(k).
        pileRow.Clear()
        ' Rows 0 to 11 are checked, and a row with a diameter of 0.001 or less counts as empty.
        ' Example: with only rows 0 and 3 filled, the list has two entries and pileRow holds 0 and
        ' 3.
        For i As Integer = 0 To 11
            If svf1(i, 0) > 0.001 Then
                ' Max(…, 0) shows a negative grade as grade(0) in the text only; selecting the
                ' entry then leaves cboGrade unchanged.
                cboPile.Items.Add("φ" & float_to_str(svf1(i, 0), 0) & "×" & float_to_str(svf1(i, 1), 0) & " " & grade(System.Math.Max(svi1(i), 0)))
                pileRow.Add(i)
            End If
        Next
    End Sub

    ''' <summary>Reads the registered products from the user table (bytes 4909-5124) into svf1/svi1.</summary>
    Private Sub read_pile()
        ' Each of the 12 rows is four Single values of 4 bytes and one Short of 2 bytes, 18 bytes
        ' in all. The 12 rows take 216 bytes, from 4909 up to 4909 + 215 = 5124.
        Dim s As Short
        ' File number 1 is fixed, so no other file may be open under number 1 at this moment;
        ' title_set in frmPhc0 uses the same number.
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read, , -1)
        For i As Integer = 0 To 11
            For j As Integer = 0 To 3
                If i = 0 And j = 0 Then
                    ' Only the first value is read at an explicit position; with -1 each later
                    ' FileGet reads on from where the previous one ended.
                    FileGet(1, svf1(i, j), 4909)
                Else
                    FileGet(1, svf1(i, j), -1)
                End If
            Next
            FileGet(1, s, -1)
            ' The grade is read as a Short and widened into svi1.
            svi1(i) = s
        Next
        FileClose(1)
    End Sub

    Private Sub show_update()
        ' The window's position is kept first, so the update window opens beside it.
        cur_left = Me.Left
        cur_top = Me.Top
        ' frmPhc0's Load sets load0 to 1. The first call therefore uses Show, which raises that
        ' Load, and later calls only make the hidden window visible again.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    Private Sub update_stat()
        ' set_stat runs first, so the count and the menus are current before the update window may
        ' be hidden.
        set_stat()
        ' The update window is hidden once no cases remain, if it has been shown.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' job_id, mode and job_name are set before ext_def, set_stat and frm_caption run, and the
        ' caption reads them.
        job_id = 5
        mode = 0
        job_name = "PHC杭の設計"
        pr_caption = job_name
        Phc.ext_def()
        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top
        ' This reference lets frmPhc0 reach this form: its mnuEnd closes it, and its open commands
        ' set this caption.
        Phc.frmMain = Me
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        OpenFileDialog3.Filter = "杭の地震時応力(*.R07)|*.R07|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        ' The result labels must be found here before any calculation or display can use lblResf.
        For i As Integer = 0 To MAX_RESF
            lblResf(i) = CType(Controls.Find("lblResf" & i, True)(0), Label)
            lblResf(i).Text = ""
        Next
        ToolTip1.SetToolTip(lblDatf1, "有効プレストレス (0 のとき種別の値)")
        ToolTip1.SetToolTip(lblDatf6, "最大軸力")
        ToolTip1.SetToolTip(lblDatf7, "最小軸力")
        For i As Integer = 0 To 5
            cboGrade.Items.Add(grade(i))
        Next
        ' read_pile fills svf1 and svi1, so it must run before fill_pile builds the list from
        ' them.
        read_pile()
        fill_pile()
        ' frm_act 1 makes handlers that check it ignore these default values.
        frm_act = 1
        For i As Integer = 2 To 9
            CType(Controls.Find("txtDatf" & i, True)(0), TextBox).Text = ""
        Next
        ' A new case starts with Fc 80, σe from the grade, grade A.
        txtDatf0.Text = "80"
        txtDatf1.Text = "0"
        cboGrade.SelectedIndex = 0
        frm_act = 0
        ' When get_command_line returns True the update window opens at once, as it does after
        ' Open.
        If get_command_line() Then
            show_update()
        End If
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' mode 0 lets frmPhc0's Activated handler run its setup again the next time that window is
        ' activated.
        mode = 0
        ' The update window may have changed counter (erase, delete, new), so the menus are
        ' refreshed on every return here.
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The window position is saved through put_win_pos; frmUpdate is disposed here because its
        ' own Closing only hides it.
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' inf_100(9): 0 saves first, -1 stays open, anything else closes without saving.
        If t_count > 0 Then
            Select Case inf_100(9)
                Case -1
                    e.Cancel = True
                Case 0
                    mnuSave_Click(mnuSave, e)
                    ' cur_name still empty after mnuSave means the Save As dialog was cancelled,
                    ' so the window stays open.
                    If cur_name = "" Then e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            ' A result of 0 from inf_100(10) keeps the current cases and leaves everything as it
            ' was.
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        ' Only the counts are reset; update_stat then turns the commands off and hides the update
        ' window.
        counter = 0
        current = 0
        update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The path, name and folder change only when read_data reports success; a failed read
            ' keeps the previous file name.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                ' put_recent_file runs after cur_path is set, since it follows the newly opened
                ' file.
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>名前をつけて保存, and 旧版の形式で保存 (the old header and record length).</summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim fg As Integer = 0
        ' fg 1 for mnuNameOld is passed to write_data as its second argument; mnuName passes 0.
        If sender Is mnuNameOld Then fg = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, fg, 2)
            ' The new path becomes the current file, so later Save calls write there without
            ' asking.
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' An empty cur_name means no file has been named yet, so Save acts as Save As.
        If cur_name = "" Then
            mnuName_Click(mnuName, e)
        ElseIf QueryZip(cur_path) Then
            ' In an archive the data goes to FilTmp and then over the entry cur_name.
            write_data(FilTmp, 0, 2)
            Dim frmZip As New frmWriteZip
            frmZip.OverwriteZipFile(cur_path, cur_name)
            frmZip.Dispose()
        Else
            write_data(cur_path, 0, 2)
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim frmZip As New frmReadZip
        frmZip.OpenZipFile()
        ' nStat above 0 means an entry was chosen and FilTmp was read from it; otherwise nothing
        ' is read.
        If frmZip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = frmZip.strZip
                cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            ' FilTmp is deleted after every chosen entry, whether read_data succeeded or not.
            File.Delete(FilTmp)
        End If
        frmZip.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' frmWriteZip packs FilTmp, so the data is written there first.
        write_data(FilTmp, 0, 2)
        Dim frmZip As New frmWriteZip
        frmZip.SaveZipFile()
        If frmZip.nStat > 0 Then
            ' cur_path becomes the archive and cur_name the entry name without its extension,
            ' which mnuSave then uses to overwrite that entry.
            cur_path = frmZip.strZip
            cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmZip.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no stored cases err_100(12, 0) reports it and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            ' phc_190 receives the record buffers only after load_exp_xml has returned a positive
            ' result.
            phc_190(datf, dati, resf, title)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' XmlFileName keeps the last XML file, so the dialog reopens in its folder.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' phc_200 returns the number of imported cases, which imported checks and counts.
            imported(phc_200(datf, dati, resf, title))
        End If
    End Sub

    Private Sub mnuImpR07_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpR07.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If OpenFileDialog3.ShowDialog() = DialogResult.OK Then
            ImpFileName = OpenFileDialog3.FileName
            imported(phc_300(datf, dati, resf, title))
        End If
    End Sub

    ''' <summary>After an import of n cases (none: nothing changes), as unsaved data in the update window.</summary>
    Private Sub imported(ByVal n As Integer)
        If n > 0 Then
            counter = n
            ' Imported cases have no file, so the next Save asks for a name.
            cur_name = ""
            ' current 0 makes frmPhc0's Activated handler load the last case when the window
            ' shows.
            current = 0
            Me.Text = frm_caption()
            show_update()
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode err_100(99, 1) stops the command before any dialog opens.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' PdfFileName keeps the last output, so the dialog opens in its folder.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            phc_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' The dialog starts from new default settings each time; the chosen ones are then copied
        ' into PrintDocument1.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Both counters are set to 1, so PrintDocument1_PrintPage starts a fresh job and calls
            ' pr_init on the first page.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frm As New frmPreview
        ' The counters are reset here as well, because the preview pages through
        ' PrintDocument1_PrintPage like a printout.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1
        If frm.ShowDialog() = DialogResult.OK Then
            ' mnuPrint_Click sets the counters to 1 again, so the print after the preview starts
            ' from the first page.
            mnuPrint_Click(sender, e)
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' load_print_data leaves 1 in job_flg for a direct print; any other value previews.
        job_flg = -1
        If load_print_data() > 0 Then
            ' pr_some_data is 1 only during the print or preview, and is set back to 0 on every
            ' path, including a cancel.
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
            ' show_dat only fills the inputs; nothing is calculated until the user calculates.
            show_dat()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        If load_title() > 0 Then
            ' load_title leaves the chosen case in job_flg.
            If do_read(job_flg) > 0 Then
                show_dat()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' job_flg is set to -1 before each dialog, so a value left by a previous one is not read
        ' as a result.
        job_flg = -1
        If load_delete() > 0 Then
            ' load_delete leaves the remaining case count in job_flg.
            counter = job_flg
            ' Only the status changes here; the update window reloads its list when it is next
            ' shown.
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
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
        ' A new case goes in slot counter + 1; the pile and the concrete stay for the next one.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            ' The loads in txtDatf6 to txtDatf9 are cleared for the next case, while txtDatf0 to
            ' txtDatf5, the grade and the product choice stay.
            txtDatf6.Text = ""
            txtDatf7.Text = ""
            txtDatf8.Text = ""
            txtDatf9.Text = ""
            txtTitle.Text = title
            ' t_count counts the write, so Closing, New and Open ask before the cases are
            ' discarded.
            t_count = t_count + 1
            update_stat()
        End If
    End Sub

    Private Sub mnuPhc1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPhc1.Click
        ' OK writes the products to the user table; the list follows.
        If load_phc1() > 0 Then
            ' The list is rebuilt from svf1 and svi1 as load_phc1 left them; the update window
            ' keeps its own list.
            fill_pile()
        End If
    End Sub

    Private Sub LinkPhc1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPhc1.LinkClicked
        mnuPhc1_Click(sender, e)
    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' With no help file the help commands do nothing.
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
        ' The button indexes match the ones set_stat turns on and off: 0 open, then save, print,
        ' preview and copy.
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
        ' Button 0 writes the case and button 1 opens the update window; set_stat turns only
        ' button 1 off.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    ''' <summary>A registered product fills the diameter, wall, Ae, Ie and grade.</summary>
    Private Sub cboPile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPile.SelectedIndexChanged
        ' frm_act 1 means show_dat is clearing the list; -1 means nothing is selected.
        If frm_act = 1 Or cboPile.SelectedIndex < 0 Then Exit Sub
        ' The list index is mapped to the table row through pileRow, because empty rows are left
        ' out of the list.
        Dim r As Integer = pileRow(cboPile.SelectedIndex)
        txtDatf2.Text = float_to_str(svf1(r, 0), 0)
        txtDatf3.Text = float_to_str(svf1(r, 1), 0)
        txtDatf4.Text = float_to_str(svf1(r, 2), 0)
        txtDatf5.Text = float_to_str(svf1(r, 3), 0)
        ' A negative grade in the table leaves cboGrade as it is.
        If svi1(r) >= 0 Then cboGrade.SelectedIndex = svi1(r)
    End Sub

    Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        If drawn Then
            ' phc_draw runs only after a calculation the program accepted, and draws from the
            ' current datf and dati.
            phc_draw(e.Graphics, datf, dati)
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Once either counter is 0 the job has ended and nothing more is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            ' pr_init runs on the first page only; if it leaves pr_xn or pr_yn at 0, the job ends
            ' with no page drawn.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' phc_180 draws one page and returns 0 once nothing is left.
        pr_data_count = phc_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            ' max_page grows by one with each further page; it is not reset here.
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

End Class
