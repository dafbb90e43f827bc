' 地下外壁の設計（更新）: the handlers, as 006's frmYoh0 has them.
Partial Public Class frmWall0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are separate from frmWall's, so editing a stored case here leaves the new case
    ''' being entered in the main window untouched.
    ''' </summary>
    Dim datw(Dn) As Single
    Dim rsw1(14) As Single
    Dim rsw2(9) As Single
    Dim rsw3(4) As Single
    Dim opt2(4) As Single
    Dim bar_plw(14) As Integer
    Dim opt0(2) As Integer
    Dim kei_mat(10) As Integer
    Dim bound As Integer
    Dim ltp As Integer
    Dim title As String = ""
    ''' <summary>
    ''' Title of the shown case. It is set by show_case, do_calc and cboTitle_DropDown, so
    ''' cboTitle_SelectedIndexChanged can store it with the case it leaves.
    ''' </summary>
    Dim cur_title As String = ""

    ''' <summary>Recalculates the shown case and stores it in its place (a case that has its bars keeps them).</summary>
    Private Function do_calc() As Integer
        wall_get_val(Me, datw, opt0, opt2, bound, title)
        cur_title = title
        ' Storing through wall_170 also calculates, so a stored case is always written with fresh
        ' results. Success counts as one unsaved change. Unlike frmWall's do_calc, failure leaves
        ' the result labels as they were.
        If do_write(current) > 0 Then
            wall_show_res(Me, datw, rsw1, rsw2, bar_plw, opt0)
            t_count = t_count + 1
            LinkBar1.Enabled = True
            LinkBar2.Enabled = True
            picLoad.Refresh()
            Return 1
        End If
        Return 0
    End Function

    Private Function do_read(ByVal n As Integer) As Integer
        Return wall_ref(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt2, title, kei_mat, bound, ltp, n)
    End Function

    ''' <summary>
    ''' The bar defaults are reread from rc_usr on every store, so values saved through frmWall's
    ''' mnuBar apply here without reopening. The file layout is the same as in frmWall.frmMain_Load.
    ''' File number 1 is also used by title_set and frmWall, so it must be closed before each use.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Dim opt1(14) As Integer
        Dim ss As Short
        ' the bar defaults, for cells that have no bar yet
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read)
        For i As Integer = 0 To 14
            If i = 0 Then FileGet(1, ss, BAR_DEF) Else FileGet(1, ss)
            opt1(i) = ss
        Next
        FileClose(1)
        Return wall_170(datw, rsw1, rsw2, rsw3, bar_plw, opt0, opt1, opt2, title, kei_mat, bound, ltp, n, 0)
    End Function

    ''' <summary>Shows case n (its data, results and diagram).</summary>
    Private Sub show_case(ByVal n As Integer)
        ' Only displays, so the fields must already hold case n, normally from do_read. current is
        ' set only after the display, and set_stat then updates the navigation buttons from it.
        wall_show_dat(Me, datw, opt0, opt2, bound, title)
        cur_title = title
        wall_set_ctr(Me)
        wall_show_res(Me, datw, rsw1, rsw2, bar_plw, opt0)
        LinkBar1.Enabled = True
        LinkBar2.Enabled = True
        current = n
        set_stat()
        picLoad.Refresh()
    End Sub

    ''' <summary>
    ''' With 5 cases and case 3 shown, the label reads "3 / 5" and both Back and Next are enabled.
    ''' With 1 case, current = 1 = counter, so both are disabled.
    ''' </summary>
    Private Sub set_stat()
        lblCount.Text = CStr(current) & " / " & CStr(counter)
        ToolBar2.Buttons(1).Enabled = current > 1
        ToolBar2.Buttons(2).Enabled = current < counter
        mnuBefore.Enabled = current > 1
        mnuNext.Enabled = current < counter
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' frm_act is 1 while the list is rebuilt, so cboTitle_SelectedIndexChanged ignores the
    ''' selection changes caused by Clear and Add. The text is saved and restored around the rebuild
    ''' because Items.Clear can change it.
    ''' </summary>
    Private Sub title_set()
        Dim i As Integer
        Dim tmp As String = ""
        frm_act = 1
        Dim cur_text As String = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            ' Cases are stored in FilWrk as records of datsize bytes, and file positions are
            ' 1-based. Case i's title is read from (i - 1) * datsize + 1; for example, case 3
            ' starts at 2 * datsize + 1.
            title_fil(tmp, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(tmp)
        Next
        FileClose(1)
        cboTitle.Text = cur_text
        frm_act = 0
    End Sub

    ''' <summary>Stores the shown case and shows case n.</summary>
    Private Sub show_other(ByVal n As Integer)
        wall_get_val(Me, datw, opt0, opt2, bound, title)
        ' If the shown case cannot be stored, nothing moves, so edits are not lost by navigating
        ' away.
        If do_write(current) <= 0 Then Exit Sub
        If do_read(n) <= 0 Then Exit Sub
        show_case(n)
        ' The list is rebuilt because storing the left case may have changed its title.
        title_set()
        cboTitle.Text = title
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' load0 = 1 tells frmWall.show_update to only unhide this window from now on.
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
        wall_form_init(Me)
    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' mode = 1 while this window is the active one. frmWall's Activated handler sets it back
        ' to 0, so this setup runs once per return from the main window, not on every activation.
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()
        ' no case shown yet: the last one
        If current = 0 Then
            If do_read(counter) > 0 Then
                show_case(counter)
            Else
                Me.Close()
            End If
        End If
        set_stat()
        title_set()
        ' current is 1-based and the list index 0-based, so case 3 is Items(2).
        cboTitle.Text = cboTitle.Items(current - 1).ToString()
    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close is cancelled and the window hidden, so frmWall's single instance stays
        ' reusable. Me.Close calls in this form therefore also only hide it, and
        ' frmWall.frmMain_Closed disposes of it.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' The title is captured before the selection changes, so the case being left is stored
        ' with its own title and not the one just picked.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the wheel from changing the selected case;
        ' err_100(98, 0) is shown instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        ' Ignores changes made while title_set rebuilds the list.
        If frm_act = 1 Then Exit Sub
        wall_get_val(Me, datw, opt0, opt2, bound, title)
        ' the case left keeps the title it had when the list was dropped down
        title = cur_title
        ' If the left case cannot be stored, the selection is put back to it. frm_act is raised
        ' around that so this handler is not run again by the reset.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' Turns the 0-based list index into a case number; the third item is case 3.
        Dim n As Integer = cboTitle.SelectedIndex + 1
        If do_read(n) > 0 Then
            show_case(n)
        Else
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    ''' <summary>
    ''' After the prompt, all case state and the file name are cleared and the window is hidden.
    ''' frmWall's set_stat picks up the zero count when it next runs.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                ' After a successful read_data, the last case is shown and the title list rebuilt
                ' for the new file.
                If do_read(counter) > 0 Then show_case(counter)
                title_set()
                cboTitle.Text = title
            End If
        End If
    End Sub

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim old_flag As Integer = 0
        If sender Is mnuNameOld Then old_flag = 1
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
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

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
        ElseIf load_exp_xml() > 0 Then
            wall_190()
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlMod.XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlMod.XmlFileName)
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            Dim n As Integer = wall_200()
            ' counter takes the imported case count, and cur_name is cleared so the next Save asks
            ' for a file name.
            If n > 0 Then
                counter = n
                cur_name = ""
                If do_read(counter) > 0 Then show_case(counter)
                title_set()
                cboTitle.Text = title
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            wall_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim fs As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        fs.PrintPreviewControl1.Document = PrintDocument1
        If fs.ShowDialog() = DialogResult.OK Then mnuPrint_Click(sender, e)
        fs.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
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

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Hides like the Closing handler, which leaves the window ready for show_update.
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Closes the whole program through the main window, whose Closing prompt covers unsaved
        ' changes and whose Closed handler disposes of this form.
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        ' show_other stores the shown case before moving, so Back never discards edits that can be
        ' stored.
        If current > 1 Then show_other(current - 1)
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        If current < counter Then show_other(current + 1)
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Rereads the stored copy of the shown case, which drops any unstored edits on the form.
        If do_read(current) > 0 Then show_case(current)
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' Erasing the only case needs confirmation through inf_100(3). The count is then zeroed
        ' and the window hidden (Close is turned into a hide).
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
            Exit Sub
        End If
        If inf_100(6) <> 1 Then Exit Sub
        ' After deleting, current is clamped to the new count. With 5 cases, deleting case 5 shows
        ' case 4. Deleting case 2 leaves current at 2 and shows whatever is now stored at that
        ' number.
        If delete_data(current) <= 0 Then Exit Sub
        counter = counter - 1
        If current > counter Then current = counter
        mnuReturn_Click(sender, e)
        title_set()
        cboTitle.Text = title
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' load_delete leaves the remaining case count in job_flg. At 0 there is nothing to
            ' show, so the window hides.
            counter = job_flg
            If counter = 0 Then
                Me.Visible = False
                Exit Sub
            End If
            If current > counter Then current = counter
            mnuReturn_Click(sender, e)
            title_set()
            cboTitle.Text = title
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() <= 0 Then Exit Sub
        ' Sorting changes which case each number refers to, so the view jumps to the last case and
        ' the list is rebuilt.
        If do_read(counter) > 0 Then show_case(counter)
        title_set()
        cboTitle.Text = title
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' Adding a case happens in the main window. Activating it sets mode to 0, so this window
        ' reruns its setup when it is activated again.
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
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
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : mnuOpen_Click(sender, e)
            Case 1 : mnuSave_Click(sender, e)
            Case 2 : mnuPrint_Click(sender, e)
            Case 3 : mnuPreview_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Buttons 1 and 2 follow set_stat's Back and Next rules, while Add (0) is always
        ' available.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : mnuAdd_Click(sender, e)
            Case 1 : mnuBefore_Click(sender, e)
            Case 2 : mnuNext_Click(sender, e)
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

    Private Sub LinkBarOK_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked
        If wall_bar_panel(Me, bar_plw) > 0 Then do_calc()
    End Sub

    Private Sub LinkBarClose_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked
        PanelBar.Visible = False
        wall_show_res(Me, datw, rsw1, rsw2, bar_plw, opt0)
    End Sub

    Private Sub LinkBar1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked
        If wall_bar_list(rsw1, bar_plw, kei_mat, opt0) > 0 Then do_calc()
    End Sub

    Private Sub cboBound_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboBound.SelectedIndexChanged, cboEarth.SelectedIndexChanged, chkWater.CheckedChanged
        ' Skipped while frm_act is 1, which title_set and the selection reset in
        ' cboTitle_SelectedIndexChanged raise around their list updates.
        If frm_act = 0 Then wall_set_ctr(Me)
    End Sub

    Private Sub picLoad_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picLoad.Paint
        ' Draws only once a case has been shown or calculated, because show_case and do_calc
        ' enable LinkBar1.
        If LinkBar1.Enabled Then wall_draw(e.Graphics, picLoad.Width, picLoad.Height, datw, rsw3, ltp)
    End Sub
End Class
