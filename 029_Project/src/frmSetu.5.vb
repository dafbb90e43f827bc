' Prints a job one PrintPage event at a time; Setu.setu_180 draws each page, and a nonzero result
' keeps the job going.
Option Strict Off
Option Explicit On

Partial Public Class frmSetu
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' Layout is set up only on the first page; a zero pr_xn or pr_yn cancels the job.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        pr_data_count = Setu.setu_180(e.Graphics)
        ' A zero result ends the job and resets the page counter.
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
