' Event handlers for the beam form: input changes refresh the controls through set_ctr, the
' calculate button reuses the menu handler, and printing draws pages through beam_g_180. The
' shared flag frm_act gates the refresh handlers, while pr_page_count and pr_data_count carry
' print state between PrintPage calls.
Imports System.Drawing.Printing

Partial Public Class frmBeam_g
    Inherits System.Windows.Forms.Form

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged, cboShape2.SelectedIndexChanged
        ' Tag holds the index into cboShape and shape, so one handler serves all three combos.
        Dim index As Integer = CInt(sender.Tag)
        Dim k As Integer = cboShape(index).SelectedIndex()

        ' Nothing is rebuilt while frm_act is 1 or when the selection equals the stored shape.
        If frm_act = 1 Or shape(index) = k Then Exit Sub

        shape(index) = k
        set_memb_list(index)
        set_ctr()
    End Sub

    Private Sub cboInpShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInpShape.SelectedIndexChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub cboInpSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInpSize.SelectedIndexChanged
        If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Both counters must be set nonzero before printing starts.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub


        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init leaves pr_xn or pr_yn at zero, the job ends with no page drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' A zero count from beam_g_180 ends the job; any other value requests another page.
        pr_data_count = beam_g_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    Private Sub chkScallop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScallop.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

End Class
