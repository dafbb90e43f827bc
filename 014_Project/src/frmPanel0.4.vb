' Draws the panel combo box with an icon per item, reruns set_ctr when the panel, chkQu or cboQd
' changes, and prints pages in a loop. Panel selection only triggers set_ctr while frm_act is 0.
' Printing relies on pr_page_count and pr_data_count being nonzero beforehand; the first page
' calls pr_init, and each page continues while panel_180 returns a nonzero count.
Option Strict Off
Option Explicit On
Partial Public Class frmPanel0
	Inherits System.Windows.Forms.Form

    Private Sub cboPanel_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboPanel.DrawItem

        ' An index below zero has no item to draw, so Items(e.Index) would fail.
        If e.Index < 0 Then Exit Sub

        e.DrawBackground()
        Dim br As Brush = Brushes.Black

        ' Image index equals item index, so ImageListPanel must hold one image per item, in item
        ' order.
        ImageListPanel.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)

        ' Text sits beside the image: bounds at (0,40) put it at (36,56).
        e.Graphics.DrawString(cboPanel.Items(e.Index), e.Font, br, e.Bounds.X + 36, e.Bounds.Y + 16)

        e.DrawFocusRectangle()
    End Sub

    Private Sub cboPanel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPanel.SelectedIndexChanged
        If frm_act = 0 Then set_ctr()
    End Sub
	
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		
		'ページカウントが０の時はプリントしない
		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
		
		'初期値セット（最初の時だけ）
		If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            ' Clearing both counters makes later PrintPage calls exit at once.
            If pr_xn = 0 Or pr_yn = 0 Then ' バインド位置が無効なら中止
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
		End If
		
		'収録データ数取得
		pr_data_count = panel_180(e.Graphics)
		
		'ページカウント終了
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            Exit Sub
        End If

        '次のページへ
        pr_page_count = pr_page_count + 1
        ' max_page grows only on pages that ask for another page.
        max_page = max_page + 1
        e.HasMorePages = True
		
    End Sub


    Private Sub chkQu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQu.CheckedChanged
        set_ctr()
    End Sub

    Private Sub cboQd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQd.SelectedIndexChanged
        set_ctr()
    End Sub
End Class
