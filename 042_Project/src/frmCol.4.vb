' Event handlers for the column form. Menu, toolbar, button and link clicks mostly forward to
' other routines, so toolbar buttons and menu items share one code path. Writing a record saves it
' under the next counter value and then blanks the inputs for a new entry. Selection and check
' changes call set_ctr only while frm_act is 0. Printing is paced by pr_page_count and
' pr_data_count: pr_init runs on the first page, col_180 runs on every page, and the job ends once
' either count is zero.
Option Strict Off
Option Explicit On

Imports System.io
Imports System.Math
Partial Public Class frmCol
    Inherits System.Windows.Forms.Form


    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click

        ' get_val is called before do_write, just as LinkShowDetail_LinkClicked calls it before
        ' load_col2.
        get_val()

        ' do_write gets the next record number. Only a result above zero is taken as success, so
        ' on zero or less the counter and all inputs stay as they were.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""

            Dim i As Integer
            ' Clears all 20 txtDatf boxes (indices 0 to 19) and all 26 lblResf labels (0 to 25).
            For i = 0 To 19
                txtDatf(i).Text = ""
            Next i
            For i = 0 To 25
                lblResf(i).Text = ""
            Next i

            txtDati0.Value = 0
            txtDati3.Value = 0
            txtQs0.Text = ""
            txtQs1.Text = ""
            txtQs2.Text = ""
            txtQs5.Text = ""
            txtQs6.Text = ""
            txtQs7.Text = ""
            txtXi0.Value = 0
            txtXi1.Value = 0
            txtXf0.Text = ""
            txtXf1.Text = ""
            txtXf4.Text = ""
            txtXf5.Text = ""

            ' title was just set to an empty string, so this blanks the title box.
            txtTitle.Text = title
            t_count = t_count + 1
            update_stat()
        End If
    End Sub


    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        Call load_mat2()
    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        Call load_mat3()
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

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's position picks the handler, so reordering the toolbar buttons changes which
        ' command runs. An index with no Case does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuOpen_Click(sender, e)
            Case 1
                Call mnuSave_Click(sender, e)
            Case 2
                Call mnuPrint_Click(sender, e)
            Case 3
                Call mnuPreview_Click(sender, e)
            Case 4
                Call mnuCopy1_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuWrite_Click(sender, e)
            Case 1
                Call mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Call mnuCalc0_Click(sender, e)
    End Sub

    Private Sub btnCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc1.Click
        Call mnuCalc1_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Call load_mat1(kei_mat)
    End Sub

    Private Sub cboBar2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBar2.SelectedIndexChanged
        ' Indices above 10 are allowed only when hi_bar is nonzero. Otherwise err_100 is shown and
        ' the choice resets to 0. That reset raises this event again, but index 0 passes the
        ' check, so it does not loop.
        If cboBar2.SelectedIndex > 10 And hi_bar = 0 Then
            err_100(70, 0)
            cboBar2.SelectedIndex = 0
        End If
    End Sub

    Private Sub LinkShowDetail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowDetail.LinkClicked
        get_val()
        Call load_col2(datf, dati, resf, ud, kei_mat)
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        ' The guard keeps set_ctr from running while frm_act is nonzero.
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub

    Private Sub cboXqs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXqs.SelectedIndexChanged, cboYqs.SelectedIndexChanged
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub

    Private Sub chkHoko0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHoko0.CheckedChanged, chkHoko1.CheckedChanged
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub

    Private Sub cboQs0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQs0.SelectedIndexChanged, cboQs1.SelectedIndexChanged, cboQs2.SelectedIndexChanged, cboQs3.SelectedIndexChanged
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Both counts must be nonzero when a page is requested, or nothing is drawn and
        ' HasMorePages keeps its default of False.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Return
        End If
        ' pr_init runs only on the first page and uses that page's bounds. If pr_xn or pr_yn comes
        ' back 0, both counts are reset and the job ends with no output.
        If pr_page_count = 1 Then
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Return
            End If
        End If
        ' col_180 draws onto this page and returns a count. A result of 0 makes this page the last
        ' one and resets pr_page_count.
        pr_data_count = col_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            Return
        End If
        ' Example: page 1 (count 1) calls pr_init, and col_180 returns a nonzero value, so the
        ' count becomes 2 and another page is requested. If col_180 then returns 0, the job stops.
        ' max_page grows on each page except the last.
        pr_page_count = pr_page_count + 1
        max_page = max_page + 1
        e.HasMorePages = True

    End Sub
End Class
