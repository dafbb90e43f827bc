' Event handlers for a Windows Forms window that pass menu, toolbar, combo box, radio button,
' link, paint and print events on to form-level helpers and shared fields. The frm_act field
' guards against re-entry: it is set to 1 around each change the code makes to a control, so the
' matching SelectedIndexChanged or CheckedChanged handler returns at once. The fields current
' (1-based) and counter hold the shown case and the case count; handlers change them and then call
' do_read, followed by init_view, set_stat and title_set. Print and preview set pr_page_count and
' pr_data_count to 1 before PrintDocument1 raises PrintPage, and pages are then produced until
' beam_r_1800 returns 0. Tab changes are checked with get_val and do_calc, and the tab goes back
' to the previous stage when a check fails.
Partial Class frmBeam_r0
    Inherits System.Windows.Forms.Form

    '*** Menu Handler ***
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' When bTrial is set, err_100(99, 1) is called and the handler returns before any dialog
        ' opens; mnuPrint_Click has the same gate, but preview does not.
        If bTrial Then err_100(99, 1) : Exit Sub

        ' Opens the dialog in the folder of the last exported file; while PdfFileName is empty,
        ' the dialog keeps its own starting folder.
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The chosen path is stored before do_calc(0) and beam_r_pdf run, and it also sets the
            ' starting folder for the next export; the return value of do_calc is not checked
            ' here.
            PdfFileName = SaveFileDialog2.FileName
            Call do_calc(0)
            Call beam_r_pdf()
        End If

    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then err_100(99, 1) : Exit Sub

        ' A fresh PrinterSettings object makes the dialog start from the default printer each
        ' time, not from the last choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call do_calc(0)
            Call set_pr_index()

            ' Both counters must be 1 here, because PrintPage returns without drawing when either
            ' one is 0 and runs pr_init only while pr_page_count is 1.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            ' Print raises PrintPage once per page until that handler sets HasMorePages to False.
            PrintDocument1.Print()
        End If

    End Sub
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim dlg As New frmPreview
        ' Calculation and print indexing run before the document is attached, because the preview
        ' control builds its pages by raising PrintPage straight away.
        Call do_calc(0)
        Call set_pr_index()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        dlg.PrintPreviewControl1.Document = PrintDocument1

        ' OK in the preview leads into the normal print path, which shows the printer dialog and
        ' resets both counters; the preview run left them at 0.
        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        dlg.Dispose()

    End Sub
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data so the value it holds afterwards can choose
        ' the output: 1 prints directly, and any other value opens the preview.
        job_flg = -1
        If load_print_data() > 0 Then
            'データの印刷
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If
        End If
        ' pr_some_data is cleared on every path, including when load_print_data returns 0 or less,
        ' so it is 1 only while the print or preview call runs.
        pr_some_data = 0
    End Sub
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Hiding the window instead of closing it keeps the form instance and its fields for later
        ' use.
        Me.Visible = False
    End Sub
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        frmMain.Close()
    End Sub
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the current case from storage and rebuilds the view only when do_read reports
        ' success.
        If do_read(current) > 0 Then
            init_view()
        End If
    End Sub
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' With only one case, a confirmed inf_100(3) clears both indexes and closes the form; the
        ' file is not deleted on this path.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
            Exit Sub
        End If

        If inf_100(6) = 1 Then

            Dim filename As String
            Dim filename2 As String

            ' The current case's temp file is deleted first, so the slot it frees can take the
            ' next file. The loop then moves each later file down one place in ascending order.
            ' For example, with counter 4 and current 2, file 2 is deleted, 3 becomes 2 and 4
            ' becomes 3.
            filename = get_temp_name(current)
            Kill(filename)
            For i As Integer = current + 1 To counter
                filename = get_temp_name(i)
                filename2 = get_temp_name(i - 1)
                Rename(filename, filename2)
            Next

            counter -= 1
            ' Keeps current in range when the last case was erased: with counter 4 and current 4,
            ' the loop does not run, counter becomes 3 and current is clamped to 3.
            If current > counter Then current = counter
            ' Reuses the reload handler to read and show the case now at current.
            mnuReturn_Click(sender, e)
            title_set()
            set_stat()
        End If

    End Sub
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        ' load_delete returns the new case count through job_flg, and the view then moves to the
        ' last remaining case.
        If load_delete() > 0 Then
            counter = job_flg
            current = counter
            If do_read(current) > 0 Then
                init_view()
                set_stat()
                title_set()
            End If
        End If
    End Sub
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            ' Sorting keeps counter as it is and shows the last case after the reorder.
            current = counter
            If do_read(current) > 0 Then
                init_view()
                set_stat()
                title_set()
            End If
        End If
    End Sub
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
    End Sub
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        ' Selecting tab 2 raises TabStage_SelectedIndexChanged, so the menu takes the same
        ' check-and-calculate path as clicking the tab.
        TabStage.SelectedIndex = 2
    End Sub
    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub
    Private Sub mnuDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDefault.Click
        load_default()
    End Sub
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help opens only when help_file is set; otherwise both help menus do nothing.
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

#Region " *** Toolbar Click Handler***"
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Dispatch depends on button position, so reordering the toolbar buttons changes which
        ' action runs; positions not listed are ignored.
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

#Region "タイトル関連 *** Handler ***"
    ''' <summary>
    ''' The title text is saved when the list opens so that SelectedIndexChanged can restore it if
    ''' the chosen case cannot be read.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown

        '* 表題を選択前にもってくる

        cur_title = cboTitle.Text
    End Sub
    Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            ' The wheel event is marked handled so scrolling cannot change the selected case;
            ' err_100(98, 0) is called instead.
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        If frm_act = 1 Then Exit Sub

        ' When do_calc(2) returns 0 or less, the selection goes back to the shown case. The combo
        ' index is 0-based while current is 1-based, so current 3 maps to index 2.
        If do_calc(2) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' current changes only after a successful read, so a failed read leaves the previous case
        ' active.
        Dim n As Integer = cboTitle.SelectedIndex + 1
        If do_read(n) > 0 Then
            current = n
            init_view()
            set_stat()
        Else
            ' If the read fails, the shown case's title (cur_title) is put back.
            cboTitle.Text = cur_title
        End If
    End Sub
#End Region

#Region "左下荷重形関連 *** Handler ***"


#Region " *** 表示 ***"
#End Region

#Region " *** 荷重形選択 *** "

#Region " *** cboCmqNum *** ... 名前、荷重形状選択 "
    ''' <summary>
    ''' Five combo boxes share this handler; sender.Tag (0 to 4) selects the slot in cboCmqNum,
    ''' pic_cmq_index and radCmqPic.
    ''' </summary>
    Private Sub cboCmqNum0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCmqNum0.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged, cboCmqNum2.SelectedIndexChanged, cboCmqNum3.SelectedIndexChanged, cboCmqNum4.SelectedIndexChanged
        If frm_act <> 0 Then Exit Sub

        Dim tag As Integer = sender.Tag
        Dim i As Integer = cboCmqNum(tag).SelectedIndex

        ' pic_cmq_index holds the last index accepted for each slot, so picking the same entry
        ' again does nothing.
        If pic_cmq_index(tag) = i Then Exit Sub

        ' Moving a slot to index 0 needs inf_100(11) to return nonzero; otherwise the combo goes
        ' back to its recorded index under the frm_act guard.
        If i = 0 AndAlso inf_100(11) = 0 Then
            frm_act = 1
            cboCmqNum(tag).SelectedIndex = pic_cmq_index(tag)
            frm_act = 0
            Exit Sub
        End If

        frm_act = 1
        ' The radio handler does not test frm_act, so checking the first radio here also clears
        ' and redraws this slot before the explicit redraw below.
        radCmqPic(tag, 0).Checked = True
        frm_act = 0

        Call pic_clear(tag)
        Call show_cmq_label(tag)
        Call show_cmq_pic(tag)

        Call set_ctr_cmq()

        ' The new index is recorded only after the slot has been redrawn and set_ctr_cmq has run.
        pic_cmq_index(tag) = i
    End Sub
#End Region

#Region " *** radCmqPic *** ... 荷重形状入力選択"
    ''' <summary>
    ''' Ten radio buttons, two per slot, share this handler, with Tag giving the slot.
    ''' CheckedChanged fires for both the radio being cleared and the one being checked, so one
    ''' switch redraws the slot twice.
    ''' </summary>
    Private Sub radPic0_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic0_0.CheckedChanged, radPic0_1.CheckedChanged, radPic1_0.CheckedChanged, radPic1_1.CheckedChanged, radPic2_0.CheckedChanged, radPic2_1.CheckedChanged, radPic3_0.CheckedChanged, radPic3_1.CheckedChanged, radPic4_0.CheckedChanged, radPic4_1.CheckedChanged
        Dim tag As Integer = sender.Tag
        Call pic_clear(tag)
        Call show_cmq_pic(tag)
    End Sub
#End Region

#End Region

#Region " *** 描画 ***"
    Private Sub picCmq0_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint
        Dim n As Integer
        Dim t As Integer
        ' get_pic_stat returns a mode and fills n. Mode 0 draws image n - 1 from ImageListCmq at
        ' (10, 10), since n is 1-based; mode 1 draws the shape from wk_cmq; any other mode draws
        ' nothing.
        t = get_pic_stat(0, n)
        If t = 0 Then
            'set_pic_sizeはPicBox_resizeより作動
            ImageListCmq.Draw(e.Graphics, 10, 10, n - 1)
        ElseIf t = 1 Then
            c_shape_r(e.Graphics, n, wk_cmq)
        End If
    End Sub
    ''' <summary>
    ''' Same as picCmq0_Paint, for slot 1; slots 2 to 4 below follow the same pattern.
    ''' </summary>
    Private Sub picCmq1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint
        Dim n As Integer
        Dim t As Integer
        t = get_pic_stat(1, n)
        If t = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, n - 1)
        ElseIf t = 1 Then
            c_shape_r(e.Graphics, n, wk_cmq)
        End If
    End Sub
    Private Sub picCmq2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint
        Dim n As Integer
        Dim t As Integer
        t = get_pic_stat(2, n)
        If t = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, n - 1)
        ElseIf t = 1 Then
            c_shape_r(e.Graphics, n, wk_cmq)
        End If
    End Sub
    Private Sub picCmq3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq3.Paint
        Dim n As Integer
        Dim t As Integer
        t = get_pic_stat(3, n)
        If t = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, n - 1)
        ElseIf t = 1 Then
            c_shape_r(e.Graphics, n, wk_cmq)
        End If
    End Sub
    Private Sub picCmq4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq4.Paint
        Dim n As Integer
        Dim t As Integer
        t = get_pic_stat(4, n)
        If t = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, n - 1)
        ElseIf t = 1 Then
            c_shape_r(e.Graphics, n, wk_cmq)
        End If
    End Sub
#End Region

#Region " *** リンク *** 荷重形は"
    ''' <summary>
    ''' Clears the slot given by the link's Tag and draws it again from its current settings.
    ''' </summary>
    Private Sub LinkRedraw0_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw0.LinkClicked, LinkRedraw1.LinkClicked, LinkRedraw2.LinkClicked, LinkRedraw3.LinkClicked, LinkRedraw4.LinkClicked

        Dim tag As Integer = sender.Tag
        Call pic_clear(tag)
        Call show_cmq_pic(tag)

    End Sub

    Private Sub LinkCmqShow_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow.LinkClicked
        ' When cmq_load is 0 the window is shown with Show; otherwise it is made visible and
        ' brought to the front.
        If cmq_load = 0 Then
            Beam_r.frmOverView.Show()
        Else
            Beam_r.frmOverView.Visible = True
            Beam_r.frmOverView.Activate()
        End If
    End Sub
    Private Sub picCmq0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCmq0.Click, picCmq1.Click, picCmq2.Click, picCmq3.Click, picCmq4.Click
        Dim tag As Integer = sender.Tag
        ' cmq_sel is the 0-based chosen load shape; a negative value leaves the slot unchanged.
        If cmq_sel < 0 Then Exit Sub

        ' A shape can be placed only into a slot whose combo index is 0.
        If cboCmqNum(tag).SelectedIndex <> 0 Then
            err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
            Exit Sub
        End If

        Dim tmp_cmq As Integer = cmq_sel + 1
        ' target_type 0 accepts shape numbers 1 to 16, and target_type 1 accepts only numbers
        ' above 16. For example, with target_type 1 and cmq_sel 19, tmp_cmq is 20, which becomes
        ' combo index 4.
        If (target_type = 0 And tmp_cmq > 16) Or (target_type = 1 And tmp_cmq <= 16) Then
            err_200("この荷重形はセットできません", 0)
            Exit Sub
        End If
        '半X／Y→X/Y
        If target_type = 1 Then tmp_cmq -= 16
        ' Setting the index raises the combo handler, which redraws the slot and records
        ' pic_cmq_index when frm_act is 0.
        cboCmqNum(tag).SelectedIndex = tmp_cmq

    End Sub
#End Region
#End Region

#Region "スパン関連 *** Handler ***"
    Private Sub cboSpan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSpan.SelectedIndexChanged
        If frm_act = 0 Then
            ' span takes the 0-based combo index and is the upper limit for the position links and
            ' the grid row check.
            span = cboSpan.SelectedIndex
            set_ctr(-1)
        End If
    End Sub

    Private Sub cboStat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStat.SelectedIndexChanged
        If frm_act = 0 Then
            set_ctr(-1)
        End If
    End Sub

    Private Sub cboMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMethod.SelectedIndexChanged
        If frm_act = 0 Then
            set_ctr(-1)
        End If
    End Sub

    Private Sub tbBase_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tb As System.Windows.Forms.DataGridCell = DataGridBase.CurrentCell
        Dim n As Integer = tb.RowNumber
        ' Rejects a keystroke when the current grid row is above span; DataGridCell.RowNumber is
        ' 0-based, so with span 2 only rows 0 to 2 accept input.
        If n > span Then e.Handled = True
    End Sub

#End Region

#Region "ステージ関連 *** Handler ***"
    Private Sub TabStage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabStage.SelectedIndexChanged
        ' Ignored until frm_load is set, and while the code itself is changing the tab.
        If frm_load = 0 Or frm_act = 1 Then Exit Sub
        Dim n As Integer

        '前ステージでの検査
        If get_val(-1, 0) = 0 Then
            'エラーならば前に戻す
            frm_act = 1
            ' stage still holds the previous tab index, which is updated only at the end, so this
            ' returns the user to the tab that failed its check.
            TabStage.SelectedIndex = stage
            frm_act = 0
            Exit Sub
        End If

        n = TabStage.SelectedIndex

        If n > 0 Then
            Select Case n
                Case 2
                    '計算直前
                    If do_calc(0) = 0 Then
                        frm_act = 1
                        TabStage.SelectedIndex = stage
                        frm_act = 0
                        Exit Sub
                    End If
                    Call show_res()
            End Select

            '端部を初期化
            frm_act = 1
            radPos1(0).Checked = True
            radPos2(0).Checked = True
            frm_act = 0
            target_pos = 0


            Call show_dat(n)


            Call set_ctr(n)
        End If

        ' Tab 0 skips the refresh and only records the new stage.
        stage = n
    End Sub
#End Region

#Region "表示関連 *** Handler ***"
    ''' <summary>
    ''' Twenty radio buttons share this handler, with Tag giving the position. The position changes
    ''' only when get_val accepts the data of the current position.
    ''' </summary>
    Private Sub radPos10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPos10.CheckedChanged, _
                                                                                                            radPos11.CheckedChanged, _
                                                                                                            radPos12.CheckedChanged, _
                                                                                                            radPos13.CheckedChanged, _
                                                                                                            radPos14.CheckedChanged, _
                                                                                                            radPos15.CheckedChanged, _
                                                                                                            radPos16.CheckedChanged, _
                                                                                                            radPos17.CheckedChanged, _
                                                                                                            radPos18.CheckedChanged, _
                                                                                                            radPos19.CheckedChanged, _
                                                                                                            radPos20.CheckedChanged, _
                                                                                                            radPos21.CheckedChanged, _
                                                                                                            radPos22.CheckedChanged, _
                                                                                                            radPos23.CheckedChanged, _
                                                                                                            radPos24.CheckedChanged, _
                                                                                                            radPos25.CheckedChanged, _
                                                                                                            radPos26.CheckedChanged, _
                                                                                                            radPos27.CheckedChanged, _
                                                                                                            radPos28.CheckedChanged, _
                                                                                                            radPos29.CheckedChanged
        If frm_act = 1 Then Exit Sub

        '現在ステージの検査
        If get_val(-1, 0) > 0 Then
            target_pos = sender.Tag
            Call show_dat(-1)
            Call set_ctr(-1)
        End If
    End Sub
    Private Sub LinkNextPos1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNextPos1.LinkClicked
        ' Checking the neighbouring radio raises the position handler above. The links stay within
        ' 0 to span: with target_pos equal to span, Next does nothing.
        If target_pos < span Then radPos1(target_pos + 1).Checked = True
    End Sub
    Private Sub LinkBeforePos1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBeforePos1.LinkClicked
        If target_pos > 0 Then radPos1(target_pos - 1).Checked = True
    End Sub
    Private Sub LinkNextPos2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNextPos2.LinkClicked
        If target_pos < span Then radPos2(target_pos + 1).Checked = True
    End Sub
    Private Sub LinkBeforePos2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBeforePos2.LinkClicked
        If target_pos > 0 Then radPos2(target_pos - 1).Checked = True
    End Sub

    Private Sub radDati10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDati10.CheckedChanged, radDati11.CheckedChanged
        If frm_act = 0 Then
            set_ctr(-1)
        End If
    End Sub
#End Region

#Region "再計算ボタン *** Handler ***"
    Private Sub LinkCalc0_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCalc0.LinkClicked
        ' Recalculates with do_calc(1) and refreshes the display only when both the input check
        ' and the calculation return a positive value.
        If get_val(-1, 0) > 0 Then
            If do_calc(1) > 0 Then show_dat(-1)
        End If
    End Sub

    Private Sub LinkCalc1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCalc1.LinkClicked
        Dim i, j As Integer
        ' Sets indexes 0 to 3 and 5 to zero in each of three groups of six, leaving index 4
        ' unchanged; for group 1 these are 6 to 9 and 11. Recalculation then runs.
        For i = 0 To 2
            For j = 0 To 3
                txtDati(i * 6 + j).Value = 0
            Next
            txtDati(5 + i * 6).Value = 0
        Next

        Call LinkCalc0_LinkClicked(sender, e)


    End Sub
#End Region

#Region "部材リセットボタン *** Handler ***"
    Private Sub LinkDefault_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDefault.LinkClicked
        ' Uses the same reset as the menu command.
        mnuDefault_Click(sender, e)
        Exit Sub
    End Sub
#End Region

#Region "印刷 *** Handler ***"

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Returns without drawing once a job has ended and the counters are 0; HasMorePages stays
        ' at its default of False.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' The page is set up only on the first page; a zero pr_xn or pr_yn after pr_init ends
            ' the job with nothing printed.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_r_1800 draws one page and returns 0 when there is nothing left. For example, two
        ' nonzero returns followed by 0 give three pages. max_page is increased here but is not
        ' reset in this handler.
        pr_data_count = beam_r_1800(e.Graphics)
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

#Region "LinkName *** Handler ***"
    Private Sub LinkName0_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkName0.LinkClicked, LinkName1.LinkClicked, LinkName2.LinkClicked, LinkName3.LinkClicked, LinkName4.LinkClicked
        Dim tag As Integer = sender.tag
        Dim n1 As String = lblName(tag).Text
        ' n1 starts as the label's current text, and the label is updated only when load_name
        ' returns a positive value.
        If load_name(n1) > 0 Then
            lblName(tag).Text = n1
        End If
    End Sub

#End Region

End Class
