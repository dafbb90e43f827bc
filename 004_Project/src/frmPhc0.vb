Partial Public Class frmPhc0
    Inherits System.Windows.Forms.Form

    ''' <summary>One record (see Phc): datf(0..10), dati(0..1), resf(0..6).</summary>
    Private datf(Dn), resf(Rn) As Single
    ''' <summary>
    ''' These are the update window's own record buffers, separate from frmPhc's, so moving between
    ''' cases here leaves the main window's inputs alone.
    ''' </summary>
    Private dati(1) As Integer
    Private title As String
    ''' <summary>The title of the case shown, kept for the record being left.</summary>
    Private cur_title As String
    ''' <summary>
    ''' The result labels are found in frmUpdate_Load, so do_calc and show_res must run after Load.
    ''' </summary>
    Private lblResf(MAX_RESF) As Label
    ''' <summary>
    ''' Maps each cboPile entry to its table row, as in the main window.
    ''' </summary>
    Private pileRow As New List(Of Integer)
    ''' <summary>
    ''' True while picGraph shows a diagram; set by show_res and never cleared here.
    ''' </summary>
    Private drawn As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>Calculates the case on screen and stores it in its place at once.</summary>
    Private Function do_calc() As Integer
        get_val()
        ' The case is stored at its own number, current, so an accepted calculation replaces the
        ' stored copy at once.
        If do_write(current) > 0 Then
            ' show_res shows resf as phc_170 left it; phc_150 is not called here.
            show_res()
            ' t_count counts every stored recalculation, so New, Open, import and Closing ask
            ' before discarding.
            t_count = t_count + 1
            Return 1
        End If
        Return 0
    End Function

    Private Function do_read(ByVal n As Integer) As Integer
        ' Reads case n into this window's buffers; callers change current only after a positive
        ' result.
        Return phc_ref(datf, dati, resf, title, n)
    End Function

    Private Function do_write(ByVal n As Integer) As Integer
        ' Writes the buffers as case n; the same call serves stores and calculations.
        Return phc_170(datf, dati, resf, title, n, 0)
    End Function

    ''' <summary>The inputs; nStat 0 takes the title from the list's text, otherwise cur_title.</summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        For i As Integer = 0 To 9
            datf(i) = str_to_float(CType(Controls.Find("txtDatf" & i, True)(0), TextBox).Text)
        Next
        dati(0) = cboGrade.SelectedIndex
        If nStat = 0 Then
            ' nStat 0 takes what is typed in cboTitle and also keeps it in cur_title for a later
            ' get_val(1).
            title = cboTitle.Text
            cur_title = title
        Else
            ' When a pick in the list has already replaced the text, cur_title still holds the
            ' title of the case being left.
            title = cur_title
        End If
        ' The list entry follows; when current - 1 is no entry (or the title is Nothing) only the
        ' field is set.
        frm_act = 1
        Try
            ' Example: with current 3, entry 2 is replaced; with current 0, Items(-1) throws, and
            ' the exception is caught.
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0
    End Sub

    Private Sub set_stat()
        ' Example: "2 / 5" means case 2 of 5 stored cases.
        lblCount.Text = current & " / " & counter
        ' Before and next are off at the first and the last case.
        ToolBar2.Buttons(1).Enabled = current > 1
        mnuBefore.Enabled = current > 1
        ToolBar2.Buttons(2).Enabled = current < counter
        mnuNext.Enabled = current < counter
        Me.Text = frm_caption()
    End Sub

    ''' <summary>Stores the case on screen, then shows case n (when it is read).</summary>
    Private Sub show_case(ByVal n As Integer)
        ' The case on screen is stored before n is read, so no edit is lost.
        get_val()
        ' If the store fails, the window stays on the current case and n is not read.
        If do_write(current) > 0 Then
            If do_read(n) > 0 Then
                ' current changes only after a successful read, so a failed read keeps the
                ' numbering consistent with the screen.
                current = n
                show_all()
            End If
        End If
    End Sub

    Private Sub show_all()
        ' Inputs, results and the status are refreshed together after current has changed.
        show_dat()
        show_res()
        set_stat()
    End Sub

    Private Sub show_dat()
        ' frm_act 1 keeps the cboPile and cboTitle handlers from reacting to these writes.
        frm_act = 1
        For i As Integer = 0 To 9
            CType(Controls.Find("txtDatf" & i, True)(0), TextBox).Text = float_to_str(datf(i), 0)
        Next
        cboGrade.SelectedIndex = dati(0)
        ' The product list is cleared because a stored case need not match any registered product.
        cboPile.SelectedIndex = -1
        cboTitle.Text = title
        ' cur_title follows the text, so a later get_val(1) stores this title.
        cur_title = title
        frm_act = 0
    End Sub

    Private Sub show_res()
        Dim fl(MAX_RESF) As Integer
        ' phc_dsp runs before the loop, which reads the flags in fl and the texts in m_dsp.
        phc_dsp(resf, fl, MAX_RESF)
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            lblResf(i).ForeColor = If(fl(i) = 0, Color.Black, Color.Red)
        Next
        ' picGraph_Paint draws only while drawn is True; Invalidate triggers the repaint now.
        drawn = True
        picGraph.Invalidate()
    End Sub

    ''' <summary>Rebuilds the title list from the work file, one entry per case in order.</summary>
    Private Sub title_set()
        Dim t As String = ""
        Dim keep As String
        frm_act = 1
        ' The typed text is kept because Items.Clear may change it, and it is put back at the end.
        keep = cboTitle.Text
        cboTitle.Items.Clear()
        ' File number 1 is the same one read_pile uses, so no other file may be open under that
        ' number now.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i As Integer = 1 To counter
            ' Case i starts at byte (i - 1) * datsize + 1; for example, case 3 starts at 2 *
            ' datsize + 1.
            title_fil(t, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(t)
        Next
        FileClose(1)
        cboTitle.Text = keep
        frm_act = 0
    End Sub

    ''' <summary>After the cases were replaced (open, import, delete, sort): the last one is shown.</summary>
    Private Sub show_last()
        ' The list is rebuilt first, because the cases and their order may have changed.
        title_set()
        ' current is set to counter before the read, so the last case is the one shown.
        current = counter
        If do_read(current) > 0 Then
            show_all()
        End If
    End Sub

    Private Sub fill_pile()
        ' The list is built in Load and again after a product edit here; the main window keeps its
        ' own copy.
        cboPile.Items.Clear()
        pileRow.Clear()
        For i As Integer = 0 To 11
            ' Rows with a diameter of 0.001 or less count as empty and are left out of the list
            ' and of pileRow.
            If svf1(i, 0) > 0.001 Then
                cboPile.Items.Add("φ" & float_to_str(svf1(i, 0), 0) & "×" & float_to_str(svf1(i, 1), 0) & " " & grade(System.Math.Max(svi1(i), 0)))
                pileRow.Add(i)
            End If
        Next
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' load0 1 tells frmPhc.show_update that the window exists, so it is made visible instead
        ' of shown again.
        load0 = 1
        Me.Text = frm_caption()
        Me.Left = cur_left
        ' The window opens 30 pixels below the main window.
        Me.Top = cur_top + 30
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
        ' bTaskBar decides whether this window gets its own taskbar button.
        Me.ShowInTaskbar = bTaskBar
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
        fill_pile()
        ' The caption and the Ctrl+F shortcut of mnuNext are set here in code.
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' mode 1 means the window is already in use, so an activation does not reload.
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()
        ' current 0: no case shown yet, so the last one is loaded.
        If current = 0 Then
            current = counter
            ' A failed read hides the window instead of showing an empty case.
            If do_read(current) > 0 Then
                show_dat()
                show_res()
            Else
                Me.Visible = False
            End If
        End If
        set_stat()
        ' The list is rebuilt on every activation that reloads, so cases written in the main
        ' window appear in it.
        title_set()
    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The window is only hidden; it lives as long as the main window.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            ' Only an answer other than 0 from inf_100(10) continues, and t_count is reset then.
            t_count = 0
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        ' The window hides with no cases; the main window's Activated handler then calls
        ' update_stat, which turns its commands off.
        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' cur_path and the names change only when read_data succeeds.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                ' The main caption is set directly here, not through frm_caption.
                frmMain.Text = job_name & "（追加） - " & cur_name
                ' show_last rebuilds the list and shows the last opened case.
                show_last()
            End If
        End If
    End Sub

    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim fg As Integer = 0
        If sender Is mnuNameOld Then fg = 1
        ' The case on screen is stored first, so its edits are saved.
        get_val()
        ' The result of do_write is not checked; the save goes ahead either way.
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' fg 1 for mnuNameOld is passed to write_data as its second argument.
            write_data(SaveFileDialog1.FileName, fg, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            ' With no name yet, Save acts as Save As, which stores the case itself.
            mnuName_Click(mnuName, e)
            Exit Sub
        End If
        get_val()
        ' The case on screen is stored first, so its edits are part of the saved data.
        do_write(current)
        ' QueryZip decides between rewriting the archive entry and writing the plain file.
        If QueryZip(cur_path) Then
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
        ' nStat above 0 means an entry was chosen and FilTmp holds it.
        If frmZip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = frmZip.strZip
                cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                ' The main caption is set the same way as after a plain Open.
                frmMain.Text = job_name & "（追加） - " & cur_name
                show_last()
            End If
            ' FilTmp is deleted after every chosen entry, whether read_data succeeded or not.
            File.Delete(FilTmp)
        End If
        frmZip.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        get_val()
        ' The case on screen is stored before FilTmp is written, so the archive contains its
        ' edits.
        do_write(current)
        write_data(FilTmp, 0, 2)
        Dim frmZip As New frmWriteZip
        frmZip.SaveZipFile()
        If frmZip.nStat > 0 Then
            cur_path = frmZip.strZip
            cur_name = Path.GetFileNameWithoutExtension(frmZip.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmZip.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no cases err_100(12, 0) reports it and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            ' phc_190 gets this window's buffers, which hold the case last read or stored here.
            phc_190(datf, dati, resf, title)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' phc_200 returns the number of imported cases, which imported checks.
            imported(phc_200(datf, dati, resf, title))
        End If
    End Sub

    Private Sub mnuImpR07_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpR07.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If OpenFileDialog3.ShowDialog() = DialogResult.OK Then
            ImpFileName = OpenFileDialog3.FileName
            ' phc_300 reads the R07 file into the buffers and returns the number of cases.
            imported(phc_300(datf, dati, resf, title))
        End If
    End Sub

    Private Sub imported(ByVal n As Integer)
        ' A result of 0 or below leaves the cases, the name and the screen as they were.
        If n > 0 Then
            counter = n
            cur_name = ""
            Me.Text = frm_caption()
            ' Unlike the main window, current is not reset here; show_last sets it to counter.
            show_last()
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' The case on screen is calculated first, so the document matches it.
            do_calc()
            phc_pdf()
        End If
    End Sub

    ''' <summary>
    ''' In trial mode err_100(99, 1) stops the command before any dialog opens.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' The case on screen is calculated and stored after the dialog's OK; the result of
            ' do_calc is not checked.
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frm As New frmPreview
        ' The case is calculated before the preview, and mnuPrint_Click calculates it again if the
        ' preview's OK leads to a print.
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1
        If frm.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        job_flg = -1
        ' load_print_data leaves 1 in job_flg for a direct print; any other value opens the
        ' preview.
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        ' pr_some_data goes back to 0 on every path.
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Close only hides the window, the same as its Closing handler.
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Ending goes through the main window, whose Closing asks about unsaved cases and whose
        ' Closed disposes this one.
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        ' set_stat turns this off at case 1, so current - 1 is at least 1 when the menu is used.
        show_case(current - 1)
    End Sub

    Private Sub mnuNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        ' show_case stores the case on screen before reading the next one.
        show_case(current + 1)
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Reading the stored case again discards the edits on screen; current does not change, so
        ' set_stat is not needed.
        If do_read(current) > 0 Then
            show_dat()
            show_res()
        End If
    End Sub

    Private Sub mnuErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' Erasing the only case leaves an empty set and hides the window.
        If counter = 1 Then
            ' inf_100(3) must return 1 before the last case is removed; no stored data is erased
            ' here, only the counts.
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Visible = False
            End If
        ElseIf inf_100(6) = 1 Then
            If delete_data(current) > 0 Then
                counter = counter - 1
                ' Example: erasing case 5 of 5 leaves counter 4 and moves current to 4, while
                ' erasing case 2 of 5 keeps current at 2, now the former case 3.
                If current > counter Then current = counter
                mnuReturn_Click(sender, e)
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' load_delete leaves the remaining case count in job_flg.
            counter = job_flg
            show_last()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            ' After a sort the numbering has changed, so the last case is shown again.
            show_last()
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' New cases are written in the main window; its Activated handler sets mode to 0, so this
        ' window reloads when it is next activated.
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuPhc1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPhc1.Click
        ' The product list here is rebuilt from the edited table.
        If load_phc1() > 0 Then
            fill_pile()
        End If
    End Sub

    Private Sub LinkPhc1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPhc1.LinkClicked
        mnuPhc1_Click(sender, e)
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
        ' This toolbar has four buttons; there is no copy button as in the main window.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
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

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' The indexes match set_stat: 1 is Before and 2 is Next, and both are turned off at the
        ' ends.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' The title of the case being left is kept before a pick replaces the text.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            ' Marking the wheel as handled stops it from changing the selection, which would
            ' switch cases; err_100(98, 0) is shown instead.
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        ' Changes made from code (frm_act 1) are no pick of another case.
        If frm_act = 1 Then Exit Sub
        ' The text already shows the picked title, so the one kept in cur_title is stored.
        get_val(1)
        If do_write(current) <= 0 Then
            ' If the case being left cannot be stored, the selection goes back to its entry and no
            ' other case is read.
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' Example: picking the third entry, index 2, reads case 3.
        Dim n As Integer = cboTitle.SelectedIndex + 1
        If do_read(n) > 0 Then
            current = n
            show_all()
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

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
            ' The diagram is drawn from this window's datf and dati, not the main window's.
            phc_draw(e.Graphics, datf, dati)
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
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
        ' phc_180 draws one page and returns 0 once nothing is left; a nonzero value asks for
        ' another page.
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
