' Draws one page per PrintPage event, driven by pr_page_count and pr_data_count, which callers set
' to 1 before printing starts. The first page calls pr_init with the page size, and col_s_180
' draws each page and returns nonzero while data remains. Every zero outcome clears the counters
' and ends the job.
Partial Public Class frmCol_s
    Inherits System.Windows.Forms.Form
    '
    '
    '---------------------------------------------------------------------------------------
    '   [印刷処理]
    '---------------------------------------------------------------------------------------
    Private Sub PrintDocument1_PrintPage( _
        ByVal sender As System.Object, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
        Handles PrintDocument1.PrintPage
        '
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        '
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init leaves pr_xn or pr_yn at zero, both counters are cleared so any further
            ' PrintPage call exits at the first test.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False : Exit Sub
            End If
        End If
        '
        pr_data_count = col_s_180(e.Graphics)
        '
        If pr_data_count = 0 Then
            pr_page_count = 0 : e.HasMorePages = False
            Exit Sub
        End If
        '   印刷データあり
        pr_page_count = pr_page_count + 1
        ' max_page is only raised here and is not reset in this handler.
        max_page = max_page + 1          '***** 全ページ
        ' More pages are requested whenever col_s_180 returned data; the job ends only once it
        ' returns 0.
        e.HasMorePages = True
        '
    End Sub
    '
End Class
