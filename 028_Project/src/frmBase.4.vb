' Event handlers that mirror one bar selection and one text field into their partners, refresh
' controls when chkXY toggles, and run paged printing through pr_init and base_a_180 using shared
' page and data counters.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class frmBase
	Inherits System.Windows.Forms.Form

	Private Sub cboBar0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBar0.SelectedIndexChanged
		' Syncing happens only while frm_act is 0.
		If frm_act = 0 Then
			If chkXY.Checked = True Then
				cboBar1.SelectedIndex = cboBar0.SelectedIndex
			End If
		End If
	End Sub
	
	Private Sub chkXY_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkXY.CheckedChanged
		If frm_act = 0 Then
			set_ctr()
		End If
	End Sub
	
	Private Sub txtDatf4_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDatf4.LostFocus
		If txtDatf4.Text <> "" And txtDatf5.Text = "" Then
			txtDatf5.Text = txtDatf4.Text
		End If
	End Sub
	
	
	Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		' Both counters must be nonzero; otherwise the page exits with HasMorePages left at its
		' default of False.
		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
		
		' pr_init runs on the first page only; a zero pr_xn or pr_yn resets both counters and
		' stops printing.
		If pr_page_count = 1 Then
			Call pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height, 1)
			
			If pr_xn = 0 Or pr_yn = 0 Then
				pr_page_count = 0
				pr_data_count = 0
				eventArgs.HasMorePages = False
				Exit Sub
			End If
		End If
		
		' A zero result ends the job; otherwise page 1 becomes 2, so pr_init is skipped next time.
		pr_data_count = base_a_180(eventArgs.Graphics)
		
		If pr_data_count = 0 Then
			pr_page_count = 0
			eventArgs.HasMorePages = False
		Else
			pr_page_count = pr_page_count + 1
			max_page = max_page + 1
			eventArgs.HasMorePages = True
		End If
	End Sub
End Class
