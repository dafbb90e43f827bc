' Drives multi-page printing for the form using pr_page_count and pr_data_count, which must both
' be nonzero before printing starts. On page 1, pr_init sizes the layout and stops if pr_xn or
' pr_yn is zero. After that, slab_180 draws each page and returns the data count left. While that
' count is nonzero, the page counters advance and another page is requested.
Partial Public Class frmSlab0
    Inherits System.Windows.Forms.Form

#Region " Printing "

    '％印刷ページ設定
    Private Sub PrintDocument1_PrintPage( _
                    ByVal sender As Object, _
                    ByVal e As System.Drawing.Printing.PrintPageEventArgs _
                ) Handles PrintDocument1.PrintPage

        If (pr_page_count = 0 Or pr_data_count = 0) Then Exit Sub

        If (pr_page_count = 1) Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If (pr_xn = 0 Or pr_yn = 0) Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        pr_data_count = slab_180(e.Graphics)
        If (pr_data_count = 0) Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub

#End Region

End Class
