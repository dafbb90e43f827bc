' Connects the beam form's menus, toolbar buttons and input controls to the print, record,
' calculation and help routines kept elsewhere in the class. State passes through shared fields.
' job_flg is set to -1 before a dialog runs and holds the record or choice the dialog returns.
' counter marks the current record position. frm_act stops change handlers from running while the
' code itself fills controls. pr_page_count and pr_data_count drive pagination, so print and
' preview set both to 1 before a job starts, and an accepted preview hands on to printing.
Imports C1.C1Zip

Partial Public Class frmBeam
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナ生成コード "
#End Region

#Region " 印刷処理 "
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Dim res As DialogResult

        ' In trial mode printing is refused through err_100, but preview is not gated here.
        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings object is assigned each time, so the dialog opens with default
        ' settings instead of the previous choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings

        res = PrintDialog1.ShowDialog
        If res = DialogResult.OK Then
            ' Setting both counters to 1 makes PrintPage run pr_init on the first page of this
            ' job.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim pform As New frmPreview
        ' Preview renders through the same PrintDocument1 PrintPage handler, so the counters are
        ' reset exactly as for printing.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        pform.PrintPreviewControl1.Document = PrintDocument1
        Dim res As DialogResult = pform.ShowDialog()
        pform.Dispose()
        ' OK from the preview window sends the job on to printing, which shows the printer dialog
        ' and resets the counters again.
        If res = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' If load_print_data returns above 0, it leaves job_flg as 1 to print directly, and any
        ' other value falls back to preview.
        job_flg = -1
        If (load_print_data() > 0) Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        ' pr_some_data is 1 only while that print or preview runs, and it is cleared even when the
        ' dialog is cancelled.
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Close()
    End Sub
#End Region

#Region " フォームメニュー処理 "
    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        ' Reads the record at the current counter position and refreshes the display only when the
        ' read succeeds.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        If (load_title() > 0) Then
            ' The title dialog leaves the chosen record index in job_flg, which is then read.
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If (load_delete() > 0) Then
            ' After a deletion, the dialog reports the new record position through job_flg, and
            ' counter adopts it.
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If (load_sort() > 0) Then
            set_stat()
        End If
    End Sub
    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        Call get_val()
        ' Writes the collected values into the slot after the current last record, and only on
        ' success are counter and the form advanced.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            Dim i, j As Integer
            For i = 0 To 19
                txtDatf(i).Text = ""
            Next
            For i = 0 To 64
                lblResf(i).Text = ""
            Next
            cboTanbu0.Text = ""
            cboTanbu1.Text = ""
            ' The 18 txtDati fields form three groups of six. Within a group, positions 0, 2 and 4
            ' get 2, position 5 gets 200, and positions 1 and 3 get 0. For example, i = 11 gives
            ' 11 mod 6 = 5, so it gets 200.
            For i = 0 To 17
                If i Mod 6 = 0 Or i Mod 6 = 2 Or i Mod 6 = 4 Then
                    txtDati(i).Value = 2
                ElseIf i Mod 6 = 5 Then
                    txtDati(i).Value = 200
                Else : txtDati(i).Value = 0
                End If
            Next
            ' frm_act is 1 while the member combos are reset, so handlers that check it skip their
            ' work until it returns to 0.
            frm_act = 1
            For i = 0 To 2
                cboMem(i).SelectedIndex = 0
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next
            Next
            frm_act = 0
            txtTitle.Text = title
            t_count = t_count + 1
            update_stat()
        End If
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help is shown only when a help file path has been set.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub
#End Region

#Region " ツールバー処理 "
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are dispatched by their position in the toolbar, and a button beyond index 4
        ' does nothing.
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

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    Private Sub chkHunch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHunch.CheckedChanged
        ' Ignored while the form is being filled by code, so set_ctr runs only for user changes.
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    Private Sub chkTanbu0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTanbu0.CheckedChanged, chkTanbu1.CheckedChanged, chkTanbu2.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    Private Sub chkJoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJoint.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    Private Sub optQs0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQs0.CheckedChanged, optQs1.CheckedChanged, optQs2.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged, cboShape2.SelectedIndexChanged
        Dim i As Integer
        ' The control's Tag holds its index 0 to 2 into the cboShape and shape arrays.
        Dim id As Integer = sender.Tag
        Dim shape2(2) As Integer

        i = cboShape(id).SelectedIndex
        ' Exits while frm_act is 1 or when the selection equals the stored shape, so the member
        ' list is rebuilt only on a real change.
        If frm_act = 1 Or shape(id) = i Then Exit Sub

        shape(id) = i
        set_memb_list(id)
        set_ctr()
    End Sub

#Region " 180 印刷処理 "
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Either counter at 0 means the job has ended or was aborted, so nothing is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If (pr_page_count) = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init reports no usable layout (pr_xn or pr_yn is 0), the job is stopped
            ' without drawing.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_180 draws one page and returns nonzero while data remains. For a two-page job, page
        ' 1 returns nonzero, so the count becomes 2 and HasMorePages is True. Page 2 returns 0,
        ' which ends the job.
        pr_data_count = Beam.beam_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            ' max_page is incremented once for each page that has a following page.
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub
#End Region

End Class
