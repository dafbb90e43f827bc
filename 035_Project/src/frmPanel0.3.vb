' Event handlers that refresh the form through set_ctr when the shape, option, beam or panel
' selections change, and that print the panel page by page. A shape change also rebuilds the
' member list for its index first. Printing shares the counters pr_page_count and pr_data_count
' with the code that starts the job.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class frmPanel0
    Inherits System.Windows.Forms.Form

    '形状が変わる時に共通データブロックの中身も変える必要がある
    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged
        Dim newShape As Integer
        Dim Index As Integer
        ' Tag tells which of the two shape combos raised the event.
        Index = sender.Tag
        newShape = cboShape(Index).SelectedIndex
        ' Re-selecting the stored shape, or any change while frm_act is 1, does nothing.
        If frm_act = 1 Or shape(Index) = newShape Then Exit Sub

        shape(Index) = newShape
        set_memb_list(Index)
        set_ctr()
    End Sub
    Private Sub chkOpt0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOpt0.CheckedChanged, chkOpt1.CheckedChanged, chkOpt2.CheckedChanged
        ' Changes are ignored while frm_act is nonzero.
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub
    Private Sub chkSbeam_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSbeam.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub
    Private Sub RadPanel0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadPanel0.CheckedChanged, RadPanel1.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub
    Private Sub chkMu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMu.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero in either counter means no print job is active.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If setup leaves pr_xn or pr_yn at zero, both counters are reset and nothing prints.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        '行の内容を印刷します。
        pr_data_count = Panel.panel_180(e.Graphics)
        ' A zero count from panel_180 ends the job.
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            Exit Sub
        End If

        '印刷したページ数を加算します。
        pr_page_count = pr_page_count + 1
        max_page = max_page + 1
        e.HasMorePages = True         'まだ印刷する行がある

    End Sub
End Class
