' Handles printing page by page and reacts to the name links and the frame (hogo) controls. The
' print handler shares pr_page_count and pr_data_count across calls: page 1 sets up the layout
' with pr_init, then each page takes its remaining-data count from beam_s_180. Printing goes on
' while that count is nonzero. The check box and combo handlers refresh the controls through
' set_ctr(5).
Option Strict Off
Option Explicit On
Partial Public Class frmBeam_s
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
            ' Layout is set up only on the first page, from the page size; zero pr_xn or pr_yn
            ' means nothing fits, so both counters are cleared and printing stops.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False : Exit Sub
            End If
        End If
        '
        pr_data_count = beam_s_180(e.Graphics)
        '
        If pr_data_count = 0 Then
            ' With pr_page_count back at 0, later PrintPage calls exit at the top until the caller
            ' sets it to 1 again.
            pr_page_count = 0 : e.HasMorePages = False
            Exit Sub
        End If
        '   印刷データあり
        pr_page_count = pr_page_count + 1
        ' max_page is only incremented here, never reset, so the caller must clear it before a
        ' print run.
        max_page = max_page + 1          '***** 全ページ
        e.HasMorePages = True
        '
    End Sub
    '
    Private Sub LinkName0_LinkClicked( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles LinkName0.LinkClicked, LinkName1.LinkClicked, LinkName2.LinkClicked

        Dim str1 As String
        Dim p, n As Integer
        '
        p = sender.tag : str1 = lblName(p).Text
        n = load_name(str1)
        If n > 0 Then lblName(p).Text = str1
        '
    End Sub
    '
    '===========================================================================
    '   [フレームチェック]
    '===========================================================================
    Private Sub chkHogo_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles chkHogo1.CheckedChanged

        '
        If frm_act = 0 Then set_ctr(5)
        '
    End Sub
    '
    '   [お話し図１]
    '
    Private Sub cboHogo1_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles cboHogo1.SelectedIndexChanged

        '
        Dim n As Integer
        '
        n = cboHogo1.SelectedIndex
        ' Skipped while frm_act is 1 or when the index is unchanged, so the member list is not
        ' rebuilt needlessly.
        If frm_act = 1 Or n = shape_hogo Then Exit Sub
        shape_hogo = n
        set_memb_list()
        set_ctr(5)
        '
    End Sub

    '   [お話し図４]
    Private Sub cboHogo4_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles cboHogo4.SelectedIndexChanged
        '
        set_ctr(5)
    End Sub
End Class
