' 地下外壁の設計（新規）: the handlers, as 006's frmYoh has them.
Partial Public Class frmWall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input values of the case being entered. wall_get_val fills the array from the form, and
    ''' wall_show_dat puts it back. It is passed to wall_150 for calculation and to wall_170 for
    ''' storage.
    ''' </summary>
    Dim datw(Dn) As Single
    ''' <summary>
    ''' Fifteen result values (indices 0 to 14), the same count as bar_plw and opt1. wall_bar_list
    ''' reads them with bar_plw, and mnuWrite zeroes them before the next case is entered.
    ''' </summary>
    Dim rsw1(14) As Single
    ''' <summary>
    ''' Result values that wall_show_res puts on the form together with rsw1.
    ''' </summary>
    Dim rsw2(9) As Single
    ''' <summary>
    ''' Values that picLoad_Paint passes to wall_draw for the diagram.
    ''' </summary>
    Dim rsw3(4) As Single
    Dim opt2(4) As Single
    ''' <summary>
    ''' Bar choice per cell. wall_bar_panel and wall_bar_list edit it before a recalculation, and
    ''' mnuWrite zeroes it so the next case starts with no bars chosen.
    ''' </summary>
    Dim bar_plw(14) As Integer
    Dim opt0(2) As Integer
    ''' <summary>The bar defaults of the five cells (kei, least and largest pitch), from rc_usr at BAR_DEF.</summary>
    Dim opt1(14) As Integer
    ''' <summary>
    ''' Filled once in frmMain_Load by get_kei_mat. LinkBarMat passes it to load_mat1, and every
    ''' calculate, read and store call takes it.
    ''' </summary>
    Dim kei_mat(10) As Integer
    Dim bound As Integer
    Dim ltp As Integer
    Dim title As String = ""
    ''' <summary>
    ''' The one update window, created with this form. show_update shows it, and frmMain_Closed
    ''' disposes of it. Its own Closing handler only hides it, so it can be shown again.
    ''' </summary>
    Dim frmUpdate As New frmWall0

    ''' <summary>
    ''' Takes the form's values and runs wall_150. Only a positive result counts as success and gets
    ''' shown, and the method then returns 1. On failure the result labels are blanked and it
    ''' returns 0. Nothing is stored here; storing is done by mnuWrite through do_write.
    ''' </summary>
    Private Function do_calc() As Integer
        wall_get_val(Me, datw, opt0, opt2, bound, title)
        If wall_150(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, opt2, kei_mat, bound, ltp) > 0 Then
            wall_show_res(Me, datw, rsw1, rsw2, bar_plw, opt0)
            ' LinkBar1.Enabled also decides whether picLoad_Paint draws, so enabling it and then
            ' calling Refresh is what brings up the diagram.
            LinkBar1.Enabled = True
            LinkBar2.Enabled = True
            picLoad.Refresh()
            Return 1
        End If
        ' The label range is inclusive: lblResf0 through lblResf&MAX_RESF. Every one of these
        ' labels must exist, because Find(...)(0) takes the first match.
        For i As Integer = 0 To MAX_RESF
            Controls.Find("lblResf" & i, True)(0).Text = ""
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Loads stored case n into this form's fields through wall_ref. mnuCopy1 passes counter (the
    ''' last stored case), and mnuCopy2 passes the case number that load_title left in job_flg.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt2, title, kei_mat, bound, ltp, n)
    End Function

    ''' <summary>
    ''' Calculates and stores the current fields as case n, handing wall_170 the bar defaults in
    ''' opt1. mnuWrite passes counter + 1, so a new case is appended after the last one.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return wall_170(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, opt2, title, kei_mat, bound, ltp, n, 0)
    End Function

    Private Sub show_dat()
        wall_show_dat(Me, datw, opt0, opt2, bound, title)
    End Sub

    ''' <summary>
    ''' Menus and buttons that need stored cases follow counter &gt; 0. With no cases, cur_name is
    ''' cleared, so the next Save falls through to mnuName_Click and asks for a file name.
    ''' </summary>
    Private Sub set_stat()
        Dim flag As Boolean = counter > 0
        If Not flag Then cur_name = ""
        lblCount.Text = CStr(counter)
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
        mnuExpXml.Enabled = flag
        mnuNameOld.Enabled = flag
        mnuPdf.Enabled = flag
        ' Buttons 1 to 4 are Save, Print, Preview and Copy, following ToolBar1_ButtonClick. Button
        ' 0 (Open) stays enabled.
        For i As Integer = 1 To 4
            ToolBar1.Buttons(i).Enabled = flag
        Next
        ' ToolBar2 button 1 opens the update window, while button 0 (Write) is left enabled, so
        ' the first case can still be stored.
        ToolBar2.Buttons(1).Enabled = flag
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' The main window's position is kept in cur_left and cur_top, and frmWall0's Load uses it to
    ''' place itself 30 pixels lower. load0 is set to 1 by that Load. The first call therefore runs
    ''' Show, which triggers the Load, and later calls only unhide and activate the hidden instance.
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
        ' The update window is hidden once no cases remain. The load0 check limits this to a
        ' window that has already been loaded.
        If counter = 0 And load0 <> 0 Then frmUpdate.Visible = False
    End Sub

    ''' <summary>
    ''' Registers this form as frmMain, which frmWall0 uses for Add and Exit. It also loads the
    ''' material table and the bar defaults, then honours a command-line XML file first, or
    ''' otherwise get_command_line.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ss As Short
        Dim strXmlFileName As String = ""
        job_id = 9
        mode = 0
        job_name = "地下外壁の設計"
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
        wall_form_init(Me)
        get_kei_mat(kei_mat)
        ' the bar defaults: 15 Int16 from BAR_DEF, written back by mnuBar
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read)
        ' The position argument is given only on the first read and seeks to BAR_DEF. Each later
        ' call continues where the previous one stopped, so the 15 Short values are read as 30
        ' consecutive bytes.
        For i = 0 To 14
            If i = 0 Then
                FileGet(1, ss, BAR_DEF)
            Else
                FileGet(1, ss)
            End If
            opt1(i) = ss
        Next
        FileClose(1)
        ' After an XML import, counter takes the imported case count and cur_name is cleared, so
        ' saving asks for a name. current is set to 0, so frmWall0's Activated handler opens on
        ' the last case.
        If get_command_line_xml(strXmlFileName) Then
            XmlMod.XmlFileName = strXmlFileName
            Dim n As Integer = wall_200()
            If n > 0 Then
                counter = n
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        ElseIf get_command_line() Then
            show_update()
        End If
    End Sub

    ''' <summary>
    ''' mode = 0 marks the main window as active. frmWall0's Activated handler then sees mode
    ''' &lt;&gt; 1 and reruns its setup the next time it gets focus.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        mode = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' The window position is saved before the update form is disposed. That form cannot close
    ''' itself, because its Closing handler cancels the close and hides it instead.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' t_count counts changes not yet saved; mnuWrite and frmWall0's do_calc increase it. An
    ''' inf_100(9) answer of 0 saves, and the close is cancelled if the Save As dialog was dismissed
    ''' (cur_name is still empty). An answer of -1 cancels the close, and any other answer closes
    ''' without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ans As Integer
        If t_count > 0 Then
            ans = inf_100(9)
            If ans = 0 Then
                mnuSave_Click(sender, e)
                If cur_name = "" Then e.Cancel = True
            ElseIf ans = -1 Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' If inf_100(10) returns 0, nothing is cleared. Otherwise the case count and position go to
    ''' zero. update_stat then hides the update window and, through set_stat, clears cur_name.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The path, name and folder are only taken over when read_data returns a positive
            ' value. On failure the previous file stays current.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both menu items, and the sender decides old_flag. For the old format,
    ''' wall_old_file(1) runs before write_data and wall_old_file(2) after it, so the two calls
    ''' bracket the write.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim old_flag As Integer = 0
        If sender Is mnuNameOld Then old_flag = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If old_flag = 1 Then wall_old_file(1)
            write_data(SaveFileDialog1.FileName, old_flag, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            If old_flag = 1 Then wall_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            write_data(cur_path, 0, 2)
        End If
    End Sub

    ''' <summary>
    ''' Export needs at least one stored case. With none, err_100(12, 0) is shown instead of opening
    ''' the export dialog.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
        ElseIf load_exp_xml() > 0 Then
            wall_190()
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim n As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' The XML dialog starts in the folder of the last XML file used. That is either the
        ' command-line file or the previous import.
        If XmlMod.XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlMod.XmlFileName)
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            n = wall_200()
            If n > 0 Then
                counter = n
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' PdfFileName keeps the last output path, and the save dialog reopens in its folder.
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            wall_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        ' A new PrinterSettings object makes the dialog start from the default printer each time.
        ' The chosen settings are copied to PrintDocument1 only on OK.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Both counters must be 1 before printing starts: PrintDocument1_PrintPage runs
            ' pr_init only when pr_page_count is 1, and does nothing while either counter is 0.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim fs As New frmPreview
        ' The preview runs the same PrintPage handler, so the counters are reset here too.
        ' Choosing OK in the preview prints for real through mnuPrint_Click, which resets them
        ' again.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        fs.PrintPreviewControl1.Document = PrintDocument1
        If fs.ShowDialog() = Windows.Forms.DialogResult.OK Then mnuPrint_Click(sender, e)
        fs.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data. A job_flg of 1 afterwards means print, and
        ' any other value means preview. pr_some_data is 1 only for that run and is set back to 0
        ' whatever the outcome.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the last stored case into the input form as a starting point. wall_set_ctr then
    ''' brings the dependent controls in line with the loaded values. counter does not change.
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        If do_read(counter) > 0 Then
            show_dat()
            wall_set_ctr(Me)
        End If
    End Sub

    ''' <summary>
    ''' load_title leaves the chosen case number in job_flg. That number is then read like any
    ''' stored case.
    ''' </summary>
    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                wall_set_ctr(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' load_delete leaves the new case count in job_flg. set_stat then disables the menus if it is
    ''' 0.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then set_stat()
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        Dim i As Integer
        ' The form is read into the fields before storing, so edits made since the last
        ' calculation are what gets saved.
        wall_get_val(Me, datw, opt0, opt2, bound, title)
        ' counter only grows when wall_170 reports success, so a failed store leaves the case list
        ' unchanged.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            ' the next case starts from this one, without its title, size and results
            title = ""
            txtTitle.Text = ""
            txtDatw0.Text = ""
            txtDatw1.Text = ""
            For i = 0 To 14
                bar_plw(i) = 0
                rsw1(i) = 0
            Next
            For i = 0 To MAX_RESF
                Controls.Find("lblResf" & i, True)(0).Text = ""
            Next
            ' Each stored case counts as one unsaved change for the prompts in Closing, New, Open
            ' and Import.
            t_count = t_count + 1
            update_stat()
            ' Disabling LinkBar1 also stops picLoad_Paint from drawing, so the Refresh below
            ' clears the diagram until the next calculation.
            LinkBar1.Enabled = False
            LinkBar2.Enabled = False
            PanelBar.Visible = False
            picLoad.Refresh()
        End If
    End Sub

    Private Sub mnuBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBar.Click
        Dim i As Integer
        ' svi1 is the shared copy that the frmWall1 dialog edits. It is copied back into opt1 and
        ' written to rc_usr only on OK, so Cancel discards the edits.
        For i = 0 To 14
            svi1(i) = opt1(i)
        Next
        cur_left = Me.Left
        cur_top = Me.Top
        Dim fm As New frmWall1
        If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i = 0 To 14
                opt1(i) = svi1(i)
            Next
            ' Writes at the same BAR_DEF offset and in the same 15-Short layout that frmMain_Load
            ' and frmWall0's do_write read. CShort throws OverflowException for a value outside
            ' -32768 to 32767.
            FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
            For i = 0 To 14
                Dim s As Short = CShort(opt1(i))
                If i = 0 Then
                    FilePut(1, s, BAR_DEF)
                Else
                    FilePut(1, s)
                End If
            Next
            FileClose(1)
        End If
        fm.Dispose()
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.Index)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button 4 (Copy) exists only on this form's toolbar. frmWall0's ToolBar1 handles indices
        ' 0 to 3.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : mnuOpen_Click(sender, e)
            Case 1 : mnuSave_Click(sender, e)
            Case 2 : mnuPrint_Click(sender, e)
            Case 3 : mnuPreview_Click(sender, e)
            Case 4 : mnuCopy1_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : mnuWrite_Click(sender, e)
            Case 1 : mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        do_calc()
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    Private Sub LinkBar2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBar2.LinkClicked
        PanelBar.Visible = True
    End Sub

    ''' <summary>
    ''' wall_bar_panel reads the panel's bar choices into bar_plw. A positive return triggers a
    ''' recalculation with those bars.
    ''' </summary>
    Private Sub LinkBarOK_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked
        If wall_bar_panel(Me, bar_plw) > 0 Then do_calc()
    End Sub

    ''' <summary>
    ''' Hides the bar panel and redraws the results from the current fields without recalculating.
    ''' </summary>
    Private Sub LinkBarClose_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked
        PanelBar.Visible = False
        wall_show_res(Me, datw, rsw1, rsw2, bar_plw, opt0)
    End Sub

    ''' <summary>
    ''' wall_bar_list works from the results in rsw1 and edits bar_plw. A positive return triggers a
    ''' recalculation.
    ''' </summary>
    Private Sub LinkBar1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked
        If wall_bar_list(rsw1, bar_plw, kei_mat, opt0) > 0 Then do_calc()
    End Sub

    ''' <summary>
    ''' One handler serves three controls. The control-state refresh is skipped while frm_act is
    ''' nonzero; frmWall0 raises that flag around its own programmatic list updates.
    ''' </summary>
    Private Sub cboBound_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboBound.SelectedIndexChanged, cboEarth.SelectedIndexChanged, chkWater.CheckedChanged
        If frm_act = 0 Then wall_set_ctr(Me)
    End Sub

    Private Sub picLoad_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picLoad.Paint
        ' Draws only after a successful calculation, because LinkBar1 is enabled exactly then and
        ' cleared by mnuWrite.
        If LinkBar1.Enabled Then wall_draw(e.Graphics, picLoad.Width, picLoad.Height, datw, rsw3, ltp)
    End Sub

    ''' <summary>
    ''' Each call draws one page through wall_180, and printing continues until wall_180 returns 0.
    ''' On the first page pr_init sizes the layout from the page bounds. If pr_xn or pr_yn comes out
    ''' 0, nothing fits, so both counters are zeroed and the document ends empty. max_page is
    ''' increased on every page but never reset in this handler.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        pr_data_count = wall_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            Exit Sub
        End If
        pr_page_count = pr_page_count + 1
        max_page = max_page + 1
        e.HasMorePages = True
    End Sub
End Class
