' Menu, toolbar, combo box, picture and print handlers for a form that steps through numbered
' records, with `current` as the 1-based record shown and `counter` as the record count.
' Navigation handlers read a record with do_read and repaint in a fixed order: show_dat,
' set_ctr(0), show_res, show_section. `frm_act` is a guard: it is set to 1 while code changes a
' combo selection, so the change handlers skip. Several beam_t dialog calls are preceded by
' job_flg = -1, and the value left in job_flg afterwards decides what happens next. Printing is
' driven by pr_page_count and pr_data_count, which preview sets to 1 before PrintPage runs.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam_t0
	Inherits System.Windows.Forms.Form
#Region "変数の定義"
#End Region

#Region "メニューイベント処理"
    ''' <summary>
    ''' Runs the calculation first so the preview shows current results. An OK from the preview
    ''' dialog hands off to mnuPrint_Click.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frmPreview As New Project.frmPreview
        do_calc()
        ' PrintPage stops at once if either counter is 0, and page 1 triggers the pr_init layout
        ' step.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPreview.PrintPreviewControl1.Document = PrintDocument1
        If frmPreview.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmPreview.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        Dim r As Integer

        ' After load_print_data, job_flg = 1 means print directly and any other value means
        ' preview.
        job_flg = -1
        r = beam_t.load_print_data()
        If r > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        ' Cleared whether or not anything was printed, so pr_some_data is 1 only during the print
        ' or preview started above.
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        beam_t.load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Hides the form instead of closing it, so the instance and its state stay.
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        beam_t.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        Dim bReturn As Integer

        ' Re-reads record `current` and repaints only when the read returns a positive value.
        bReturn = do_read(current)
        If bReturn > 0 Then
            show_dat()
            set_ctr(0)
            show_res()
            show_section()
        End If
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        Dim r As Integer

        ' With one record left, confirming through inf_100(3) resets both counters to 0 and closes
        ' the form. Otherwise the current record is deleted and `current` is clamped to the new
        ' count.
        If counter = 1 Then
            r = inf_100(3)
            If r = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            r = inf_100(6)
            If r = 1 Then
                r = delete_data(current)
                If r > 0 Then
                    counter -= 1
                    ' Example: with 5 records and current = 5, a delete leaves counter = 4 and
                    ' current = 4. With current = 2, it stays 2.
                    If current > counter Then current = counter
                    ' Reuses the Return handler to read and repaint the record now at `current`.
                    mnuReturn_Click(sender, e)
                    set_stat()
                    title_set()
                End If
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim r, bReturn As Integer

        job_flg = -1
        r = beam_t.load_delete()
        If r > 0 Then
            ' job_flg, returned from load_delete, is taken as the new record count, and the view
            ' jumps to the last record.
            counter = job_flg
            current = counter

            bReturn = do_read(current)
            ' A failed read leaves status and title as they were.
            If bReturn <= 0 Then Exit Sub

            show_dat()
            set_ctr(0)
            show_res()
            show_section()

            set_stat()
            title_set()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        Dim r, bReturn As Integer

        job_flg = -1
        r = beam_t.load_sort()
        If r > 0 Then
            ' Sorting keeps the count but moves the view to the last record.
            current = counter

            bReturn = do_read(current)
            If bReturn <= 0 Then Exit Sub

            show_dat()
            set_ctr(0)
            show_res()
            show_section()

            set_stat()
            title_set()
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        beam_t.frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuJIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJIS.Click
        beam_t.load_jis()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' An empty help_file turns both help items into no-ops.
        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub
#End Region

#Region "ツールバーイベント処理"
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by position, so reordering them changes which handler runs.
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
#End Region

#Region "その他のイベント処理"
    Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = cboTitle.Text
    End Sub
    Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the combo box from changing records by scrolling,
        ' and err_100(98, 0) is raised instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim rec_no As Integer

        ' Skips changes made by code under the frm_act guard.
        If frm_act = 1 Then Exit Sub

        ' Screen values are written to the current record before switching. If the write fails,
        ' the selection reverts under the guard so this handler does not re-run.
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' SelectedIndex is 0-based and records are 1-based, so index 2 selects record 3.
        rec_no = cboTitle.SelectedIndex + 1

        If do_read(rec_no) > 0 Then
            current = rec_no
            show_dat()
            set_ctr(0)
            show_res()
            show_section()
            set_stat()
        Else
            cboTitle.SelectedIndex = current - 1
        End If

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shared by four combo boxes, with the slot 0–3 taken from Tag. Re-selecting the stored index
    ''' does nothing. Choosing index 0 needs confirmation through inf_100(11), and a 0 reply
    ''' restores the old selection.
    ''' </summary>
    Private Sub cboCmqNum0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCmqNum0.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged, cboCmqNum2.SelectedIndexChanged, cboCmqNum3.SelectedIndexChanged
        Dim r, indx As Integer

        If frm_act <> 0 Then Exit Sub

        indx = sender.Tag
        r = cboCmqNum(indx).SelectedIndex
        If pic_cmq_index(indx) = r Then Exit Sub

        If r = 0 Then
            If inf_100(11) = 0 Then
                frm_act = 1
                cboCmqNum(indx).SelectedIndex = pic_cmq_index(indx)
                frm_act = 0
                Exit Sub
            End If
        End If

        frm_act = 1
        ' Resets the slot to its first radio option. The radio handler does not check frm_act, so
        ' it still clears and redraws here.
        radCmqPic(indx, 0).Checked = True
        frm_act = 0

        pic_clear(indx)
        show_cmq_label(indx)
        show_cmq_pic(indx)
        set_ctr_cmq()

        ' Stored last. This becomes the baseline for the early exit and for restoring a refused
        ' selection.
        pic_cmq_index(indx) = r
    End Sub

    ''' <summary>
    ''' Each slot's two radio buttons share the slot number in Tag. Any change clears and redraws
    ''' that slot.
    ''' </summary>
    Private Sub radPic0_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic0_0.CheckedChanged, radPic0_1.CheckedChanged, radPic1_0.CheckedChanged, radPic1_1.CheckedChanged, radPic2_0.CheckedChanged, radPic2_1.CheckedChanged, radPic3_0.CheckedChanged, radPic3_1.CheckedChanged
        Dim indx As Integer

        indx = sender.Tag
        pic_clear(indx)
        show_cmq_pic(indx)
    End Sub

    ''' <summary>
    ''' get_pic_stat returns a mode and fills ss. Mode 0 draws image ss - 1 from ImageListCmq at
    ''' (10, 10), so ss counts from 1. Mode 1 draws through c_shape_r, and any other mode draws
    ''' nothing.
    ''' </summary>
    Private Sub picCmq0_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint
        Dim wp, ss As Integer

        wp = get_pic_stat(0, ss)
        If wp = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ss - 1)
        ElseIf wp = 1 Then
            c_shape_r(e.Graphics, ss, wk_cmq)
        End If
    End Sub

    ''' <summary>
    ''' Same as picCmq0_Paint, for slot 1.
    ''' </summary>
    Private Sub picCmq1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint
        Dim wp, ss As Integer

        wp = get_pic_stat(1, ss)
        If wp = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ss - 1)
        ElseIf wp = 1 Then
            c_shape_r(e.Graphics, ss, wk_cmq)
        End If
    End Sub

    ''' <summary>
    ''' Same as picCmq0_Paint, for slot 2.
    ''' </summary>
    Private Sub picCmq2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint
        Dim wp, ss As Integer

        wp = get_pic_stat(2, ss)
        If wp = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ss - 1)
        ElseIf wp = 1 Then
            c_shape_r(e.Graphics, ss, wk_cmq)
        End If
    End Sub

    ''' <summary>
    ''' Same as picCmq0_Paint, for slot 3.
    ''' </summary>
    Private Sub picCmq3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq3.Paint
        Dim wp, ss As Integer

        wp = get_pic_stat(3, ss)
        If wp = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ss - 1)
        ElseIf wp = 1 Then
            c_shape_r(e.Graphics, ss, wk_cmq)
        End If
    End Sub

    Private Sub LinkRedraw0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw0.LinkClicked, LinkRedraw1.LinkClicked, LinkRedraw2.LinkClicked, LinkRedraw3.LinkClicked
        Dim indx As Integer

        indx = sender.Tag
        pic_clear(indx)
        show_cmq_pic(indx)
    End Sub

    Private Sub LinkCmqShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow.LinkClicked, LinkCmqShow2.LinkClicked
        ' When cmq_load is 0 the overview form is shown. Otherwise it is made visible again and
        ' brought to the front.
        If cmq_load = 0 Then
            beam_t.frmOverView.Show()
        Else
            beam_t.frmOverView.Visible = True
            beam_t.frmOverView.Activate()
        End If
    End Sub
    ''' <summary>
    ''' Needs cmq_sel &gt;= 0. An occupied slot (index not 0) gets a message. An empty slot gets
    ''' index cmq_sel + 1, so cmq_sel = 0 selects entry 1, and the combo handler then redraws the
    ''' slot.
    ''' </summary>
    Private Sub picCmq0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCmq0.Click, picCmq1.Click, picCmq2.Click, picCmq3.Click
        Dim indx, r As Integer

        indx = sender.Tag
        If cmq_sel < 0 Then Exit Sub

        If cboCmqNum(indx).SelectedIndex <> 0 Then
            err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
        Else
            r = cmq_sel + 1
            cboCmqNum(indx).SelectedIndex = r
        End If
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        If frm_act <> 0 Then Exit Sub
        ' A real shape change resets dati3(1) to 0 and refreshes controls with set_ctr(1).
        If cboShape.SelectedIndex = shape Then Exit Sub

        shape = cboShape.SelectedIndex
        dati3(1) = 0
        set_ctr(1)
    End Sub

    Private Sub LinkMembShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMembShow.LinkClicked
        Dim r As Integer

        ' Shapes 3, 8 and 9 get a message instead. Other shapes go through beam_t_160, and only a
        ' positive result is shown and written to the current record.
        If shape = 3 Or shape = 8 Or shape = 9 Then
            err_200("部材寸法を直接入力して下さい", 0)
        Else
            get_val(0)
            r = beam_t.beam_t_160(datf1, datf3, dati3, opt, resf)
            If r <= 0 Then Exit Sub

            show_res()
            show_section()
            do_write(current)
        End If
    End Sub
#End Region

#Region "印刷イベント処理"
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero counter means no print job is active.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' The first page sizes the layout. pr_xn or pr_yn of 0 ends the job with nothing
            ' printed.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_t_180 draws one page. A return of 0 ends the job, and anything else asks for
        ' another page. max_page is increased here but not reset.
        pr_data_count = beam_t.beam_t_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub
#End Region
End Class
