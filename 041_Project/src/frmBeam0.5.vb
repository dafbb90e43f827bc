' Handles this form's menus, toolbars and input controls, sending each action to shared routines
' such as do_read, do_write, show_dat, set_ctr and the load_* dialogs. The shared state is counter
' (the number of records) and current (a 1-based record position: the title combo index is always
' current - 1). frm_act works as a guard: while it is nonzero, code that changes controls does not
' re-trigger the handlers that check it. After a successful read, show_dat runs first, then
' set_ctr and show_res, and in most flows set_stat and title_set follow. Printing is driven page
' by page by counters kept in PrintPage.
Imports C1.C1Pdf
Imports C1.C1Zip

Partial Public Class frmBeam0
    Inherits System.Windows.Forms.Form

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' The form is only hidden, not closed, so WinForms keeps its controls and values for when
        ' it is shown again.
        Me.Visible = 0
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Closes frmMain rather than this form.
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' The record is redisplayed only when do_read(current) returns a positive value. On
        ' failure the screen is left unchanged.
        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' When only one record exists, confirming with inf_100(3) = 1 resets counter and current
        ' to 0 and closes the form. Otherwise the current record is deleted.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            If inf_100(6) = 1 Then
                If delete_data(current) > 0 Then
                    counter = counter - 1
                    ' Keeps current within range. With counter 5 and current 5, deleting leaves
                    ' counter 4 and current is clamped to 4. With current 2, it stays 2.
                    If current > counter Then current = counter
                    ' Reuses the Return handler to load and show whatever record is now at
                    ' current.
                    mnuReturn_Click(sender, e)
                    set_stat()
                    title_set()
                End If
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' job_flg is reset to -1 before load_delete. On success its resulting value becomes the
        ' new record count, and the view jumps to the last record.
        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
            End If
        End If

    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            ' After a sort the view moves to the last record. counter itself is not changed here.
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc0.Click
        do_calc(0)
    End Sub

    Private Sub mnuCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc1.Click
        do_calc(1)
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        load_mat3()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The action is chosen by button position, so reordering the toolbar buttons changes what
        ' each one runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : mnuOpen_Click(sender, e)
            Case 1 : mnuSave_Click(sender, e)
            Case 2 : mnuPrint_Click(sender, e)
            Case 3 : mnuPreview_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : mnuAdd_Click(sender, e)
            Case 1 : mnuBefore_Click(sender, e)
            Case 2 : mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Keeps the title text as it was when the list opened.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops scrolling from changing the selection, which would
        ' otherwise save the current record and switch to another. err_100(98) then runs.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim data_no As Integer
        ' A selection change made by code while frm_act = 1 is ignored.
        If frm_act = 1 Then Exit Sub
        Call get_val(1)
        ' The current record is written before switching. If the write fails, the selection is set
        ' back with frm_act raised, so this handler does not run again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' Combo indexes start at 0 and records at 1: selecting index 2 reads record 3.
        data_no = cboTitle.SelectedIndex + 1
        If do_read(data_no) > 0 Then
            current = data_no
            show_dat()

            set_ctr()
            show_res()
            set_stat()
        Else
            ' If the read fails, the selection returns to the record still shown.
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        mnuCalc0_Click(sender, e)
    End Sub

    Private Sub btnCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc1.Click
        mnuCalc1_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    Private Sub chkHunch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHunch.CheckedChanged
        ' set_ctr is refreshed only for changes the user makes, not while frm_act is set.
        If frm_act = 0 Then set_ctr()

    End Sub

    Private Sub chkTanki_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTanki.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkTanbu1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTanbu1.CheckedChanged, chkTanbu2.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub chkDt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDt.CheckedChanged
        If frm_act = 0 Then set_ctr()

    End Sub

    Private Sub LinkShowDetail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowDetail.LinkClicked
        ' get_val(0) gathers the on-screen values into the arrays before they are passed to the
        ' detail view.
        get_val(0)
        load_beam2(datf, dati, opt, resf, ud, kei_mat)
    End Sub

    Private Sub cboBar2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBar2.SelectedIndexChanged
        ' Indexes above 10 are accepted only when hi_bar is nonzero. Otherwise err_100(70) runs
        ' and the choice resets to the first entry.
        If cboBar2.SelectedIndex > 10 And hi_bar = 0 Then
            err_100(70)
            cboBar2.SelectedIndex = 0
        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' If either counter is zero, nothing is drawn and HasMorePages keeps its default of False,
        ' which ends the job.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' Layout is initialised only on the first page. A zero pr_xn or pr_yn clears both
            ' counters and stops printing.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0 : e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' Whatever beam_180 returns becomes pr_data_count. Zero finishes the job. Any other value
        ' advances the page counters and asks for another page.
        pr_data_count = beam_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0 : e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1

            e.HasMorePages = True
        End If
    End Sub

    Private Sub optQs0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQs0.CheckedChanged, optQs1.CheckedChanged, optQs2.CheckedChanged, optQs3.CheckedChanged
        ' Unlike the checkbox handlers, this one has no frm_act check, so set_ctr also runs when
        ' code changes these options.
        set_ctr()
    End Sub

End Class
