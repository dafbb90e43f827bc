' Event handlers for a setup form that copy combo-box and check-box changes into the shared bolt
' and shape arrays and then call set_bolt_standard, set_memb_list or set_ctr(0). While frm_act is
' 1, every selection and check handler returns at once. The print handler runs a multi-page job
' with the shared counters pr_page_count and pr_data_count.
Option Strict Off
Option Explicit On 
Partial Public Class frmSetu0
	Inherits System.Windows.Forms.Form
	
	Private Sub cboBolt0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBolt0.SelectedIndexChanged, cboBolt1.SelectedIndexChanged
        Dim ic As Integer

        ' Tag holds the array index, so one handler serves both combos; late binding works because
        ' Option Strict is Off.
        ic = sender.Tag
        Dim cur As Integer = sender.SelectedIndex
        ' Returning when the stored value already matches skips recomputing for a selection that
        ' did not change.
        If frm_act = 1 Or bolt(ic) = cur Then
            Exit Sub
        End If

        bolt(ic) = cur
        ' set_bolt_standard takes a 1-based index, so the combo tagged 0 passes 1.
        set_bolt_standard(ic + 1)

    End Sub
	Private Sub cboHinge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHinge.SelectedIndexChanged
		If frm_act = 0 Then
			set_ctr(0)
		End If
	End Sub
	
	Private Sub cboShape0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged
        Dim ic As Integer
        Dim cur As Integer
        ic = sender.Tag
        cur = cboShape(ic).SelectedIndex

        If frm_act = 1 Or shape(ic) = cur Then
            Exit Sub
        End If

        shape(ic) = cur
        set_memb_list(ic)
        set_ctr(0)
    End Sub
	
	Private Sub chkShape_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShape.CheckedChanged
		If frm_act = 0 Then
			set_ctr(0)
		End If
	End Sub
	Private Sub chkSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSize.CheckedChanged
		If frm_act = 0 Then
			set_ctr(0)
		End If
	End Sub
	Private Sub LinkDefault_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDefault.LinkClicked
		Setu.load_setu1()
	End Sub
	
	Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		' Both counters must be nonzero before printing starts, or nothing is drawn.
		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
		
		' Page 1 sets up the layout; a zero pr_xn or pr_yn resets both counters and stops the job.
		If pr_page_count = 1 Then
			pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
			If pr_xn = 0 Or pr_yn = 0 Then
				pr_page_count = 0
				pr_data_count = 0
				e.HasMorePages = False
				Exit Sub
			End If
		End If
		
		' setu_180 draws one page and returns the data count; zero ends printing, and any other
		' value, for example 5 after page 1, moves pr_page_count to 2 and requests another page.
		pr_data_count = Setu.setu_180(e.Graphics)
		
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
