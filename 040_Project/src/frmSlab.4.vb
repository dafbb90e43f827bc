' Handles the boundary combo box change and drives paged printing. The first page sets up the
' layout, then each page is drawn by Slab.slab_180 until it returns zero; pr_page_count and
' pr_data_count hold the state between PrintPage calls.
#Region " IMPORTS "

Imports System.Math
Imports C1.C1Pdf
Imports System.Drawing.Printing

#End Region


Partial Public Class frmSlab
    Inherits System.Windows.Forms.Form


#Region "Control Events"


    Private Sub cboBound_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBound.SelectedIndexChanged

        ' set_ctr runs only while frm_act is 0.
        If frm_act = 0 Then
            set_ctr()
        End If

    End Sub
#End Region

#Region "Report"


    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero in either counter means no print job is active, so nothing is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            ' If pr_init leaves pr_xn or pr_yn at zero, the job ends and both counters are reset.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' A nonzero result requests another page; zero ends the job.
        pr_data_count = Slab.slab_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub


#End Region


End Class
