' Event handlers for the beam form: menu, toolbar and button clicks mostly forward to other
' handlers or loaders, and check and option changes call set_ctr to update the controls. Writing
' reads the inputs with get_val, saves them through do_write, then resets the input and result
' controls for the next entry. Printing uses the shared counters pr_page_count and pr_data_count:
' the first page calls pr_init, and each page calls beam_180 until it returns zero.
Partial Public Class frmBeam
    Inherits System.Windows.Forms.Form
#Region " Windows Form デザイナで生成されたコード "

#End Region

#Region " setting sub,function "
    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        Dim i As Integer
        get_val()
        ' do_write receives the next counter value; only a positive return advances counter and
        ' clears the form, so on failure the user's inputs stay in place.
        If (do_write(counter + 1) > 0) Then
            counter = counter + 1
            title = ""

            ' Clears the 18 text inputs and, below, the 32 result labels.
            For i = 0 To 17
                txtDatf(i).Text = ""
            Next i
            For i = 0 To 31
                lblResf(i).Text = ""
            Next i
            cboTanbu0.Text = ""
            cboTanbu1.Text = ""
            For i = 0 To 17
                ' The integer inputs come in groups of six; position 4 of each group (indices 4,
                ' 10, 16) resets to 2 and every other index to 0.
                If ((i Mod 6) = 4) Then
                    txtDati(i).Value = 2
                Else
                    txtDati(i).Value = 0
                End If
            Next i
            txtXi.Value = 0
            txtXf0.Text = ""
            txtTitle.Text = title
            ' t_count rises together with counter, then update_stat refreshes the status display.
            t_count = t_count + 1
            update_stat()
        End If
    End Sub
    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub
    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        load_mat3()
    End Sub
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their position in the toolbar, so reordering the buttons changes
        ' which handler runs; any index not listed does nothing.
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
        ' set_ctr runs only while frm_act is 0; the check handlers below follow the same rule.
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
    Private Sub chkTanki_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTanki.CheckedChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
    Private Sub chkTanbu1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTanbu2.CheckedChanged, chkTanbu1.CheckedChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
    Private Sub chkDt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDt.CheckedChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
    Private Sub LinkShowDetail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowDetail.LinkClicked
        ' get_val runs first, as in mnuWrite_Click, before the shared arrays are passed to
        ' load_beam2.
        get_val()
        load_beam2(datf, dati, opt, resf, ud, kei_mat)
    End Sub
    Private Sub cboBar2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBar2.SelectedIndexChanged
        ' When hi_bar is 0, indices above 10 are refused: err_100 reports it and the selection
        ' goes back to 0. That reset raises this event again, but index 0 passes the check.
        If (cboBar2.SelectedIndex > 10 And hi_bar = 0) Then
            err_100(70, 0)
            cboBar2.SelectedIndex = 0
            Exit Sub
        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Nothing is drawn unless both counters are nonzero, and HasMorePages stays False, so the
        ' job ends.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If
        ' Only the first page calls pr_init with the page size; if pr_xn or pr_yn comes back 0,
        ' both counters reset and printing stops.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' beam_180 draws one page and returns a count; zero ends the job and resets the page
        ' count, and any other value advances pr_page_count and max_page and asks for another
        ' page.
        pr_data_count = beam_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
    Private Sub optQs0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQs3.CheckedChanged, optQs0.CheckedChanged, optQs1.CheckedChanged, optQs2.CheckedChanged
        ' These option changes call set_ctr without checking frm_act.
        set_ctr()
    End Sub

#End Region
End Class
