' Routes this form's menu, toolbar and control events to shared routines for calculating,
' switching between data records, showing help, opening the graph form and printing. The shared
' flag frm_act, when set to 1, makes the combo and checkbox handlers return at once, so selections
' made by code do not start a save or reload. A change in the title combo writes the current
' record before it reads the chosen one. Printing runs one page per PrintPage event, with the
' state kept in pr_page_count and pr_data_count.
Option Strict Off
Option Explicit On

Partial Public Class frmCol_n0
    Inherits System.Windows.Forms.Form

    '汎用変数

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuJIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJIS.Click
        load_jis()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help is shown only when help_file holds a path; otherwise both help menu items do
        ' nothing.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are dispatched by their position in the toolbar, so reordering them changes
        ' which menu handler runs; a position above 3 does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 '読込
                mnuOpen_Click(sender, e)
            Case 1 '保存
                mnuSave_Click(sender, e)
            Case 2 '印刷
                mnuPrint_Click(sender, e)
            Case 3 '印刷ﾌﾟﾚﾋﾞｭｰ
                mnuPreview_Click(sender, e)

        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 '追加
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event as handled keeps scrolling from changing the selected record;
        ' err_100(98, 0) is then called instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim idx As Integer

        ' Skips changes that the code itself makes while frm_act is 1.
        If frm_act = 1 Then Exit Sub
        get_val(1)
        ' The shown record is saved first. If the write returns zero or less, the selection goes
        ' back to it with frm_act raised so this handler does not run again. current is 1-based
        ' and the combo index is 0-based, so current 3 maps to SelectedIndex 2.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' Converts the 0-based combo position to a record number, so index 4 reads record 5.
        idx = cboTitle.SelectedIndex + 1
        If do_read(idx) > 0 Then
            current = idx
            show_dat()
            set_ctr(0)
            show_res()
            set_stat()
        Else
            ' When the read fails, the selection is moved back to the record still on screen.
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        Dim tmp As Integer
        tmp = cboShape.SelectedIndex
        ' Re-selecting the same shape leaves the member list and controls untouched.
        If frm_act = 1 Or shape = tmp Then Exit Sub
        shape = tmp
        set_memb_list()
        set_ctr(0)
    End Sub

    Private Sub chkCon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCon.CheckedChanged
        If frm_act = 0 Then set_ctr(0)
    End Sub

    Private Sub chkReikan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReikan.CheckedChanged
        If frm_act = 0 Then set_ctr(0)
    End Sub

    Private Sub txtDatf13_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDatf13.LostFocus
        ' Copies field 13 into field 14 only when field 14 is blank.
        If txtDatf14.Text = "" Then txtDatf14.Text = txtDatf13.Text
    End Sub

    Private Sub LinkShowGraph_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked
        Dim res As Integer

        ' The graph form opens only when col_n_150 returns a positive result; it receives the same
        ' arrays passed here.
        res = col_n_150(datf1, datf2, dati, opt, resf, resi)
        If res <= 0 Then Exit Sub
        load_col_n1(datf1, datf2, dati, resf)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '印刷処理(Graphics、1頁の幅、1頁の高さ)

        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        ' On the first page, pr_init lays out the sheet from the page size. If pr_xn or pr_yn
        ' comes back zero, the job ends with nothing printed.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)

            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' col_n_180 draws the page, and its result becomes pr_data_count. Zero ends the job and
        ' resets the page counter; otherwise another page is requested and max_page is
        ' incremented.
        pr_data_count = col_n_180(e.Graphics)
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
