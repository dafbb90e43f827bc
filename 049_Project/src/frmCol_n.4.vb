' Event handlers for the frmCol_n form forward toolbar and button clicks to menu handlers, rebuild
' controls when the shape or checkboxes change, and print page by page. The shared flag frm_act
' holds back the change handlers while it is set. Printing needs pr_page_count and pr_data_count
' to be nonzero before it starts.
Option Strict Off
Option Explicit On

Partial Public Class frmCol_n
	Inherits System.Windows.Forms.Form

	Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

		' Button 0 calls mnuWrite_Click and button 1 calls mnuUpdate_Click; other buttons do
		' nothing.
		Select Case ToolBar2.Buttons.IndexOf(e.Button)

			Case 0

				mnuWrite_Click(sender, e)

			Case 1

				mnuUpdate_Click(sender, e)

		End Select

	End Sub

	Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click

		mnuCalc_Click(eventSender, eventArgs)

	End Sub

	Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
		Dim buf As Integer
		buf = cboShape.SelectedIndex
		' Because shape holds the last index, choosing the same entry again does not rerun
		' set_memb_list and set_ctr.
		If frm_act = 1 Or shape = buf Then Exit Sub
		shape = buf
		set_memb_list()
		set_ctr()
	End Sub

	Private Sub chkCon_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCon.CheckedChanged
		If frm_act = 0 Then
			set_ctr()
		End If
	End Sub

	Private Sub chkReikan_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkReikan.CheckedChanged
		If frm_act = 0 Then
			set_ctr()
		End If
	End Sub

	Private Sub txtDatf13_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDatf13.LostFocus
		With txtDatf13
			' txtDatf14 is filled only when it is empty, so a value already there is kept.
			If txtDatf14.Text = "" Then
				txtDatf14.Text = .Text
			End If
		End With
	End Sub

	Private Sub LinkShowGraph_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked

		' The graph is loaded only when col_n_150 returns a positive value.
		If col_n_150(datf1, datf2, dati, opt, resf, resi) > 0 Then

			Call load_col_n1(datf1, datf2, dati, resf)

		End If

	End Sub

	Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

		If pr_page_count = 1 Then

			'----- ページ設定 -----

			Call pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height)

			' A zero pr_xn or pr_yn after pr_init clears both counters and ends the job.
			If pr_xn = 0 Or pr_yn = 0 Then

				pr_page_count = 0

				pr_data_count = 0

				eventArgs.HasMorePages = False

				Exit Sub

			End If

		End If

		'----- データの印刷 -----

		pr_data_count = col_n_180(eventArgs.Graphics)

		' When col_n_180 returns zero, printing stops. Otherwise the page count rises, for example
		' from 1 to 2, so pr_init is skipped on later pages.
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
