' Routes toolbar, button and link clicks to the existing menu and loader handlers. It repaints the
' shape picture box either as the explanatory diagram or as the shape built from datf, depending
' on pic_flag. The option, checkbox and combo handlers do nothing while frm_act is nonzero.
' Printing keeps pr_page_count and pr_data_count between PrintPage calls: only the first page runs
' pr_init, and each page's base_a_180 result decides whether another page follows.
Partial Public Class frmBase0
    Inherits System.Windows.Forms.Form

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' The button's position picks the action, so reordering the toolbar changes which handler
        ' runs; a fourth or later button does nothing.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuAdd_Click(sender, e)
            Case 1
                Call mnuBefore_Click(sender, e)
            Case 2
                Call mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Call load_mat1(kei_mat)
    End Sub

    Private Sub picShape_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        ' Zero draws the explanatory diagram, and any other value draws the shape from datf.
        If pic_flag = 0 Then
            Call base_a_draw_exp(e.Graphics)
        Else
            Call base_a_draw_shape(e.Graphics, datf)
        End If
    End Sub

    Private Sub radPic0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPic1.CheckedChanged, radPic0.CheckedChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        If radPic0.Checked Then
            pic_flag = 0
        Else
            pic_flag = 1
            ' get_val(0) runs only when switching to the shape view, before the clear and refresh
            ' that repaint from datf.
            Call get_val(0)
        End If
        Call pic_clear()
        picShape.Refresh()
    End Sub

    Private Sub chkHenshin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHenshin.CheckedChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        Call set_ctr()
    End Sub

    Private Sub cboBar0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBar0.SelectedIndexChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        ' cboBar1 follows cboBar0 only in this direction; changing cboBar1 does not update
        ' cboBar0.
        If chkXY.Checked = True Then
            cboBar1.SelectedIndex = cboBar0.SelectedIndex  '筋違いX=Y
        End If
    End Sub

    Private Sub chkXY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkXY.CheckedChanged
        If frm_act <> 0 Then
            Exit Sub
        End If
        Call set_ctr()
    End Sub

    Private Sub txtDatf4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatf4.LostFocus
        ' txtDatf5 is filled only while empty, so a value already typed there is kept.
        If txtDatf4.Text <> "" And (txtDatf5.Text = "") Then
            txtDatf5.Text = txtDatf4.Text        '基礎用 1.2014/01/04
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' A zero in either counter means no job is in progress; HasMorePages stays false, so
        ' printing stops.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        If pr_page_count = 1 Then
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 1)
            ' A zero grid size from pr_init resets both counters and ends the job at once.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' Example: after page 1 prints data, pr_page_count becomes 2, so pr_init is skipped on the
        ' next call.
        pr_data_count = base_a_180(e.Graphics)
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
