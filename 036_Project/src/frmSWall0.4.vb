' Prints one page per PrintPage event by drawing it with Wall.swall_180, and asks for another page
' while that call returns nonzero; the page and data counters are kept in SRC6Mod.
Partial Public Class frmSWall0
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero counter leaves this page blank and HasMorePages at its default of False.
        If SRC6Mod.pr_page_count = 0 Or SRC6Mod.pr_data_count = 0 Then Exit Sub

        If SRC6Mod.pr_page_count = 1 Then
            SRC6Mod.pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If either value is zero after the first-page setup, the job is cancelled and both
            ' counters are reset.
            If SRC6Mod.pr_xn = 0 Or SRC6Mod.pr_yn = 0 Then
                SRC6Mod.pr_page_count = 0 : SRC6Mod.pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        SRC6Mod.pr_data_count = Wall.swall_180(e.Graphics)

        If SRC6Mod.pr_data_count = 0 Then
            SRC6Mod.pr_page_count = 0
            e.HasMorePages = False
        Else
            SRC6Mod.pr_page_count = SRC6Mod.pr_page_count + 1
            SRC6Mod.max_page = SRC6Mod.max_page + 1
            e.HasMorePages = True
        End If
    End Sub
End Class
