' Handles the menu, toolbar, combo-box and print events of the column form and passes most of the
' work to shared helpers such as get_val, do_write, set_ctr and col_180. Writing a record stores
' the current input as record counter + 1. It then clears every input box and result label and
' resets the selectors for the next entry. The shared flag frm_act is raised to 1 while controls
' are changed from code, and the change handlers skip set_ctr while it is 1. Printing runs page by
' page, driven by the pr_page_count and pr_data_count counters.
Partial Public Class frmCol
    Inherits System.Windows.Forms.Form

#Region " Windows Form デザイナで生成されたコード "

    'この呼び出しは Windows Form デザイナで必要です。
    '警告: この手順は Windows Form デザイナに必要です。
    'Windows Form デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
#End Region

    Private Sub mnuWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        Dim i, j As Integer

        ' The form values are gathered before writing. The slot is counter + 1, so with 4 stored
        ' records the new one goes to slot 5, and counter advances only when do_write returns a
        ' positive value.
        get_val()
        If do_write(counter + 1) > 0 Then
            counter += 1
            title = ""
            ' These bounds assume txtDatf has at least 18 elements, txtSvf at least 4 and lblResf
            ' at least 28.
            For i = 0 To 17
                txtDatf(i).Text = ""
            Next
            For i = 0 To 3
                txtSvf(i).Text = ""
            Next
            For i = 0 To 27
                lblResf(i).Text = ""
            Next
            txtDati0.Value = 2
            txtDati1.Value = 2
            txtDati2.Value = 2
            txtDati3.Value = 2
            ' frm_act stays at 1 while the combo boxes are reset, so their change handlers do not
            ' call set_ctr for each selection made here. It is cleared once the reset is done.
            frm_act = 1
            cboSteelType.SelectedIndex = 0
            For i = 0 To 1
                cboMem(i).SelectedIndex = 0
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next
            Next
            frm_act = 0
            txtTitle.Text = title
            t_count += 1
            update_stat()
        End If
    End Sub
    Private Sub mnuUserMat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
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
        ' Buttons are matched by their position, so reordering ToolBar1 changes which menu handler
        ' each button runs; position 4 runs the copy command.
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
    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub
    Private Sub cboSteelType_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSteelType.DrawItem
        Dim b As System.Drawing.Brush
        ' Index is negative when there is no item to draw, and then nothing is painted.
        If e.Index < 0 Then Exit Sub
        e.DrawBackground()
        b = System.Drawing.Brushes.Black
        ' The icon comes from ImageListSteel at the same index as the item. The text is drawn 36
        ' pixels right of and 16 pixels below the item's corner so it sits beside the icon.
        ImageListSteel.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)
        e.Graphics.DrawString(CStr(cboSteelType.Items(e.Index)), e.Font, b, e.Bounds.X + 36, e.Bounds.Y + 16)
        e.DrawFocusRectangle()
        ' set_ctr runs on every item repaint unless frm_act is 1.
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape1.SelectedIndexChanged, cboShape0.SelectedIndexChanged
        Dim j, sft As Integer

        ' The Tag of cboShape0 and cboShape1 holds 0 or 1, which indexes cboShape and shape.
        ' Picking the index already stored in shape changes nothing.
        j = sender.Tag
        sft = cboShape(j).SelectedIndex
        If frm_act = 1 Or shape(j) = sft Then Exit Sub
        shape(j) = sft
        set_memb_list(j)

        set_ctr()
    End Sub

    Private Sub chkHoko0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHoko0.CheckedChanged, chkHoko1.CheckedChanged, chkShape.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub cboSteelType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSteelType.SelectedIndexChanged
        If frm_act = 0 Then set_ctr()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' pr_page_count is 1 on the first page, and the layout is set up from the page size then.
        ' If pr_init leaves pr_xn or pr_yn at 0, the job ends with both counters cleared.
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
        ' col_180 draws one page and returns the data left. For example, a return of 0 on page 3
        ' ends the job and resets pr_page_count; any other value requests another page and counts
        ' it in max_page.
        pr_data_count = col_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub
    Private Sub LinkShowGraph_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked
        ' load_col1 opens only after do_calc returns a positive value, so a failed calculation
        ' shows no graph.
        If do_calc() > 0 Then load_col1(opt, resf)
    End Sub

End Class
