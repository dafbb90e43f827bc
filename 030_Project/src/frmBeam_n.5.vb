' Event handlers for the frmBeam_n form. Menu, toolbar and button clicks are passed on to menu
' handlers, and combo-box and checkbox changes update the shape state before calling set_ctr. The
' shared flag frm_act is set while the form changes its own controls, which stops the change
' handlers from running again. Printing works page by page: pr_page_count and pr_data_count decide
' whether another PrintPage event follows.
#Region "Imports list"
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Math
Imports C1.C1Pdf
#End Region

#Region "Form frmBeam_n definition"
Partial Public Class frmBeam_n
    Inherits System.Windows.Forms.Form
#Region "Form menus"
    Private Sub mnuJIS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuJIS.Click
        load_jis()
    End Sub
    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContents.Click
        ' If help_file is empty, no help is shown.
        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub
    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearch.Click
        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub
#End Region

#Region "ToolBar1 and ToolBar2 Click Button event"
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The buttons are matched by their position in the Buttons collection, so reordering the
        ' toolbar changes which handler runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 ' File Open
                mnuOpen_Click(sender, e)
            Case 1 ' File Save
                mnuSave_Click(sender, e)
            Case 2 ' Print
                mnuPrint_Click(sender, e)
            Case 3 ' Preview
                mnuPreview_Click(sender, e)
            Case 4 ' Copy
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
#Region "Calculation button"
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub
#End Region

#Region "ComboBox index changed"
    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged, cboShape2.SelectedIndexChanged
        ' The sender's Tag holds the index into the cboShape and shape arrays, which lets one
        ' handler serve all three combos.
        Dim m As Integer = sender.Tag
        Dim i, n As Integer
        Dim ishape(2) As Integer
        n = cboShape(m).SelectedIndex
        ' This stops the handler from running again when the loop below sets SelectedIndex itself.
        ' It also skips a selection that did not change.
        If frm_act = 1 Or shape(m) = n Then Exit Sub
        ' Index 4 is applied to all three shapes. For example, picking 4 in cboShape1 also sets
        ' cboShape0 and cboShape2 to 4 and rebuilds each member list.
        If n = 4 Then ' form:special, set all shapes in form - dense
            frm_act = 1
            For i = 0 To 2
                shape(i) = n
                cboShape(i).SelectedIndex = n
                set_memb_list(i)
            Next
            frm_act = 0
        Else ' only one shape changed at the time
            shape(m) = n
            set_memb_list(m)
        End If
        set_ctr()
    End Sub

    Private Sub cboInpShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInpShape.SelectedIndexChanged
        ' A nonzero frm_act means the form is updating its own controls, so the change is ignored.
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    Private Sub cboInpSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInpSize.SelectedIndexChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub
#End Region

#Region "Printing"
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' When either counter is zero, there is no print job in progress.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' 1. print title, labels and frame (1 page only)
        If pr_page_count = 1 Then
            ' Only the first page measures the layout from the page bounds. If pr_xn or pr_yn
            ' comes back as zero, the job is reset and stops.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' 2. print data
        pr_data_count = beam_n_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            ' Both counters grow once for each page that will follow.
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub
#End Region

#Region "Form controls other than menus and toolbars"
    Private Sub chkScallop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScallop.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub
#End Region

End Class
#End Region
