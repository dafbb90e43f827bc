' Handles the form's menu, toolbar, link-label, combo-box, paint and print events, turning each
' into calls that act on shared form state such as counter, current, job_flg, load_flag, pic_flag
' and frm_act. Handlers that reload a record change counter and current, then redisplay through
' show_dat, show_res, set_ctr, set_stat, title_set and update_draw. Toolbar buttons and the
' calculate button reuse the menu handlers by position rather than repeating their logic. The
' frm_act flag silences the selection and check handlers while code itself changes controls, and
' picShape.Paint picks a drawing routine from pic_flag, cboStyle and load_flag.
Option Strict Off
Option Explicit On

Partial Public Class frmYoh0
	Inherits System.Windows.Forms.Form
	
#Region "Windows フォーム デザイナで生成されたコード "
#End Region

#Region "  ＣＬＩＰ処理モジュール "


    ''' <summary>
    ''' With one record left, erasing closes the form; otherwise delete_data removes the current
    ''' record and counter drops by one.
    ''' </summary>
    Private Sub mnuErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuErase.Click

        If counter = 1 Then
            ' Each branch is gated by its own inf_100 entry, 3 for the last record and 6
            ' otherwise, and any value other than 1 leaves everything untouched.
            If Not (inf_100(3) = 1) Then
                Exit Sub
            End If
            counter = 0
            current = 0
            Me.Close()
        Else
            If Not (inf_100(6) = 1) Then
                Exit Sub
            End If
            If Not (delete_data(current) > 0) Then
                Exit Sub
            End If
            counter = counter - 1
            ' Keeps current from exceeding counter, e.g. erasing record 5 of 5 leaves counter 4,
            ' so current is pulled back to 4.
            If current > counter Then
                current = counter
            End If
            ' The status and title are refreshed only after mnuReturn_Click has run for the
            ' adjusted current.
            mnuReturn_Click(sender, e)
            set_stat()
            title_set()
        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        ' job_flg is preset to -1, and its value after load_delete becomes the new record count.
        job_flg = -1
        If load_delete() <= 0 Then
            Exit Sub
        End If
        counter = job_flg
        ' Jumps to the last record, and stops before any redisplay if do_read returns zero or
        ' less.
        current = counter
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
        update_draw()

    End Sub

    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        ' Unlike the delete path, counter is kept and only current moves to the last record.
        job_flg = -1
        If load_sort() <= 0 Then
            Exit Sub
        End If
        current = counter
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
        update_draw()

    End Sub

    Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click

        Yoh.frmMain.Activate()

    End Sub

#End Region

#Region "  メインメニュー処理モジュール "

    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

        do_calc()

    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click

        load_mat2()

    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' With help_file empty no help window is opened.
        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)

    End Sub

    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)

    End Sub


#End Region
#Region "  ツールボタン処理モジュール "


    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' The button's position selects the action, so reordering ToolBar1's buttons changes which
        ' menu handler runs; other indexes do nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : mnuOpen_Click(sender, e)
            Case 1 : mnuSave_Click(sender, e)
            Case 2 : mnuPrint_Click(sender, e)
            Case 3 : mnuPreview_Click(sender, e)
        End Select

    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : mnuAdd_Click(sender, e)
            Case 1 : mnuBefore_Click(sender, e)
            Case 2 : mnuNext_Click(sender, e)
        End Select

    End Sub

#End Region
#Region "  コマンドボタン処理モジュール "

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        mnuCalc_Click(sender, e)

    End Sub


#End Region

#Region "  リンクボタン処理モジュール "

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked

        load_mat1(kei_mat)

    End Sub

    Private Sub LinkBar2_LinkClicked1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar2.LinkClicked

        PanelBar.Visible = True

    End Sub

    Private Sub LinkBarOK_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked

        Dim i As Integer

        ' Index 9 in cboBarKei or 11 in cboBarPitch is the value LinkBarClose assigns to rows with
        ' bar_pla(i) zero or less; if any of the four rows holds one, nothing is stored.
        For i = 0 To 3
            If cboBarKei(i).SelectedIndex = 9 Or _
                cboBarPitch(i).SelectedIndex = 11 Then Exit Sub
        Next i

        ' bar_pla is three blocks of four: flags at 0-3, cboBarKei indexes at 4-7, cboBarPitch
        ' indexes at 8-11; row 2 writes slots 2, 6 and 10.
        For i = 0 To 3
            bar_pla(i) = 1
            bar_pla(4 + i) = cboBarKei(i).SelectedIndex
            bar_pla(8 + i) = cboBarPitch(i).SelectedIndex
        Next i
        mnuCalc_Click(sender, e)

    End Sub

    Private Sub LinkBarClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked

        Dim i As Integer

        PanelBar.Visible = False
        For i = 0 To 3
            If bar_pla(i) <= 0 Then
                cboBarKei(i).SelectedIndex = 9
                cboBarPitch(i).SelectedIndex = 11
            Else
                cboBarKei(i).SelectedIndex = bar_pla(4 + i)
                cboBarPitch(i).SelectedIndex = bar_pla(8 + i)
            End If
        Next i

    End Sub

    Private Sub LinkBar1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked

        Dim i As Integer
        Dim j As Integer

        For i = 0 To 3
            For j = 0 To 2
                ' svi1 keeps the same twelve bar_pla values regrouped by row, e.g. i=1, j=2 copies
                ' bar_pla(9) into svi1(5), so they can be put back after load_bar1.
                svi1(3 * i + j) = bar_pla(4 * j + i)
            Next j
            ' load_flag picks res2 or res4 as the source; rows 1, 3 and 5 are saved for each of
            ' the four columns.
            If load_flag = 0 Then
                svf1(i) = res2(1, i)
                svf2(i) = res2(3, i)
                svf3(i) = res2(5, i)
            Else
                svf1(i) = res4(1, i)
                svf2(i) = res4(3, i)
                svf3(i) = res4(5, i)
            End If
        Next i

        ' A first svf1 value below 0.001 stops with err_100 code 31 before any shared state
        ' changes.
        If svf1(0) < 0.001F Then
            err_100(31, 0)
            Exit Sub
        End If

        load_case = load_flag
        set_bar_ft1(bar_ft, 0)
        bar_310(kei_mat)
        If load_bar1() <= 0 Then Exit Sub

        ' Puts bar_pla back from svi1 and writes only row 5 of the chosen result array from svf3.
        For i = 0 To 3
            For j = 0 To 2
                bar_pla(4 * j + i) = svi1(3 * i + j)
            Next j
            If load_flag = 0 Then
                res2(5, i) = svf3(i)
            Else
                res4(5, i) = svf3(i)
            End If
        Next i

        mnuCalc_Click(sender, e)

    End Sub

#End Region
    Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint

        Dim g As Graphics

        ' pic_flag 0 draws the exp variant chosen by cboStyle; otherwise load_flag picks res1 with
        ' 0 or res3 with 1 for the shape routine.
        If pic_flag = 0 Then
            If cboStyle.SelectedIndex = 0 Then
                g = e.Graphics
                yoh_draw_exp_a(g)
            Else
                g = e.Graphics
                yoh_draw_exp_b(g)
            End If
        Else
            If cboStyle.SelectedIndex = 0 Then
                If load_flag = 0 Then
                    g = e.Graphics
                    yoh_draw_shape_a(g, datf, opt, res1, 0)
                Else
                    g = e.Graphics
                    yoh_draw_shape_a(g, datf, opt, res3, 1)
                End If
            Else
                If load_flag = 0 Then
                    g = e.Graphics
                    yoh_draw_shape_b(g, datf, opt, res1, 0)
                Else
                    g = e.Graphics
                    yoh_draw_shape_b(g, datf, opt, res3, 1)
                End If
            End If
        End If

    End Sub

    Private Sub radPic0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPic1.CheckedChanged, radPic0.CheckedChanged

        ' Ignored while frm_act is nonzero, as it is while cboKa_SelectedIndexChanged resets
        ' radPic0.
        If frm_act <> 0 Then Exit Sub

        If radPic0.Checked = True Then
            pic_flag = 0
        Else
            pic_flag = 1
            ' get_val(0) runs only when switching to the shape view, before the picture is cleared
            ' and redrawn.
            get_val(0)
        End If
        pic_clear()
        picShape.Refresh()

    End Sub

    Private Sub cboKa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKa.SelectedIndexChanged, cboStyle.SelectedIndexChanged

        If frm_act <> 0 Then Exit Sub

        set_ctr()

        ' frm_act = 1 keeps the radPic and cboResult handlers from reacting to these changes made
        ' in code; it must return to 0 afterwards or every guarded handler stays silent.
        frm_act = 1
        pic_flag = 0
        load_flag = 0
        radPic0.Checked = True
        cboResult.SelectedIndex = 0
        frm_act = 0

        If pic_flag = 1 Then get_val(0)
        pic_clear()
        picShape.Refresh()


    End Sub

    Private Sub chkOpt0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOpt3.CheckedChanged, chkOpt2.CheckedChanged, chkOpt1.CheckedChanged, chkOpt0.CheckedChanged

        If frm_act <> 0 Then Exit Sub
        set_ctr()

    End Sub

    Private Sub cboResult_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResult.SelectedIndexChanged

        If frm_act <> 0 Then Exit Sub

        ' load_flag follows the chosen result index and is what picShape_Paint and LinkBar1 read.
        load_flag = cboResult.SelectedIndex

        get_val(0)
        ' datf(4) below 0.001 stops before any results are shown.
        If datf(4) < 0.001 Then
            Exit Sub
        End If
        ' Result index 1 needs opt(15) set; otherwise an error saying the earthquake calculation
        ' was not specified is shown and the picture and the 31 result labels are cleared.
        If load_flag = 1 And opt(15) = 0 Then
            err_200("地震時の計算は指定されていません", 0)
            pic_clear()
            Dim i As Integer
            For i = 0 To 30
                lblResf(i).Text = ""
            Next i
            Exit Sub
        End If
        show_res()
        ' The picture is redrawn only when the shape view is active.
        If pic_flag <> 1 Then Exit Sub
        pic_clear()
        picShape.Refresh()

    End Sub

    Private Sub txtDatf10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatf10.LostFocus

        ' Copies a non-empty txtDatf10 into txtDatf11 only while txtDatf11 is blank, so a typed
        ' value is never overwritten.
        If txtDatf10.Text <> "" And txtDatf11.Text = "" Then
            txtDatf11.Text = txtDatf10.Text
        End If

    End Sub


    Private Sub txtDatf8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatf8.LostFocus

        ' Same rule as txtDatf10: txtDatf9 is filled from txtDatf8 only while it is blank.
        If txtDatf8.Text <> "" And txtDatf9.Text = "" Then
            txtDatf9.Text = txtDatf8.Text
        End If

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' With either counter at zero the handler returns without drawing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' Only the first page calls pr_init with the page size; if pr_xn or pr_yn is zero
        ' afterwards, both counters are reset and printing stops.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 1)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' yoh_180's return replaces pr_data_count; zero ends the job, otherwise pr_page_count and
        ' max_page advance and another PrintPage event follows.
        pr_data_count = yoh_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub

End Class
