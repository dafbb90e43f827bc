' Holds the form's menu, toolbar, drawing and printing event handlers around a record list
' addressed by the shared counter (record count) and current (shown record). Toolbar buttons and
' the calculate button reuse the menu handlers. After delete, sort and erase the record is
' reloaded, then the display-refresh helpers run. Option and shape handlers do nothing while
' frm_act is non-zero, and otherwise recompute through set_ctr. Printing is paged through
' pr_page_count and pr_data_count, which must be set before printing starts and are reset to zero
' when the job ends.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports C1.C1Pdf
Imports C1.C1Zip
Partial Public Class frmBase_s0
	Inherits System.Windows.Forms.Form

	Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
		' With only one record left nothing is deleted; the form closes only when inf_100(3) is 1,
		' and otherwise the click is ignored.
		If counter = 1 Then
			If inf_100(3) = 1 Then
				counter = 0
				current = 0
				'当初条件をクリアしてメイン画面へ
				Me.Close()
			End If
			Exit Sub
		End If
		If inf_100(6) = 1 Then
			' A positive result from delete_data counts as success; counter and current change
			' only then.
			If delete_data(current) > 0 Then
				counter = counter - 1
				' Keeps current in range when the last record was removed, e.g. counter 5 and
				' current 5 become counter 4 and current 4.
				If current > counter Then
					current = counter
				End If
				mnuReturn_Click(eventSender, eventArgs)
				set_stat()
				title_set()
			End If
		End If
	End Sub
	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		' load_delete leaves its result in job_flg, which becomes the new record count, so it is
		' preset to -1 first.
		job_flg = -1
		If load_delete() > 0 Then
			counter = job_flg
			' Shows the last record of the reduced list.
			current = counter
			If do_read(current) > 0 Then
				show_dat()
				show_res()
				set_ctr()
				set_stat()
				title_set()
				update_draw()
			End If
		End If
	End Sub
	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		job_flg = -1
		If load_sort() > 0 Then
			' counter is not changed by sorting; the view moves to the last record.
			current = counter
			If do_read(current) > 0 Then
				show_dat()
				show_res()
				set_ctr()
				set_stat()
				title_set()
				update_draw()
			End If
		End If
	End Sub
	Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
		frmMain.Activate()
	End Sub
	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		Call do_calc()
	End Sub
	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		If help_file = "" Then Exit Sub
		Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
	End Sub
	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		If help_file = "" Then Exit Sub
		Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
	End Sub


	Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		Dim Button As System.Windows.Forms.ToolBarButton = eventArgs.Button
		With ToolBar1.Buttons
			' The button position in ToolBar1 selects the menu action, so reordering the buttons
			' changes what each one does.
			Select Case .IndexOf(Button)
				Case 0
					mnuOpen_Click(eventSender, eventArgs)
				Case 1
					mnuSave_Click(eventSender, eventArgs)
				Case 2
					mnuPrint_Click(eventSender, eventArgs)
				Case 3
					mnuPreview_Click(eventSender, eventArgs)
			End Select
		End With
	End Sub
	Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Dim Button As System.Windows.Forms.ToolBarButton = eventArgs.Button
		With ToolBar2.Buttons
			Select Case .IndexOf(Button)
				Case 0
					mnuAdd_Click(eventSender, eventArgs)
				Case 1
					mnuBefore_Click(eventSender, eventArgs)
				Case 2
					mnuNext_Click(eventSender, eventArgs)
			End Select
		End With
	End Sub
	Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
		mnuCalc_Click(eventSender, eventArgs)
	End Sub
	Private Sub picShape_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
		If pic_flag = 0 Then
			Try
				' If the combo's selected index has no matching image, the throw is caught and the
				' picture is cleared.
				ImageListBase2.Draw(eventArgs.Graphics, 0, 0, cboShape.SelectedIndex)
			Catch ex As Exception
				Call pic_clear()
			End Try
		Else
			' pic_flag 1 draws the shape from the current data in dati instead of a stock image.
			base_s_shape(eventArgs.Graphics, dati)
		End If
	End Sub
	''' <summary>
	''' Both radio buttons share this handler, so one switch raises it twice: once for the button
	''' that unchecks and once for the one that checks.
	''' </summary>
	Private Sub radPic0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radPic1.CheckedChanged, radPic0.CheckedChanged
		If frm_act <> 0 Then
			Exit Sub
		End If
		If radPic0.Checked Then
			pic_flag = 0
		Else
			pic_flag = 1
			Call get_val(0)
		End If
		Call pic_clear()
		Call get_val(0)
		picShape.Refresh()
	End Sub

	Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
		If frm_act <> 0 Then
			Exit Sub
		End If
		Call set_ctr()
		Call pic_clear()
		If pic_flag = 0 Then
			picShape.Refresh()
		End If
	End Sub
	Private Sub cboShape_DrawItem(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DrawItemEventArgs) Handles cboShape.DrawItem
		With eventArgs
			' An index below zero has no item to draw.
			If .Index < 0 Then Exit Sub
			.DrawBackground()
			Dim brushText As Brush = Brushes.Black
			ImageListBase1.Draw(.Graphics, .Bounds.X, .Bounds.Y, .Index)
			' The label is drawn at an offset of 60 across and 24 down from the item's corner, to
			' the right of its image.
			.Graphics.DrawString(Me.cboShape.Items(.Index), .Font, brushText, CType(.Bounds.X + 60, Single), CType(.Bounds.Y + 24, Single))
			.DrawFocusRectangle()
		End With
	End Sub

	Private Sub radSvi10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radSvi12.CheckedChanged, radSvi11.CheckedChanged, radSvi10.CheckedChanged
		If frm_act = 0 Then Call set_ctr()
	End Sub
	Private Sub chkFs_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFs.CheckedChanged
		If frm_act = 0 Then Call set_ctr()
	End Sub
	Private Sub chkHoyu_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHoyu.CheckedChanged
		If frm_act = 0 Then Call set_ctr()
	End Sub
	Private Sub chkBolt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBolt.CheckedChanged
		If frm_act = 0 Then Call set_ctr()
	End Sub
	Private Sub chkAlpha_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAlpha.CheckedChanged
		If frm_act = 0 Then Call set_ctr()
	End Sub
	Private Sub chkRib_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRib.CheckedChanged
		If frm_act = 0 Then Call set_ctr()
	End Sub

	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		' Zero in either counter means no print job is pending, so the event does nothing.
		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
		If pr_page_count = 1 Then
			' The layout is set up from the page size on the first page only.
			pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
			' If pr_init yields zero in either direction, the print job stops and both counters
			' are reset.
			If pr_xn = 0 Or pr_yn = 0 Then
				pr_page_count = 0
				pr_data_count = 0
				e.HasMorePages = False
				Exit Sub
			End If
		End If
		' base_s_180 draws one page and returns how much data is left; zero ends the job.
		pr_data_count = base_s_180(e.Graphics)
		If pr_data_count = 0 Then
			pr_page_count = 0
			e.HasMorePages = False
		Else
			pr_page_count += 1
			max_page += 1
			e.HasMorePages = True
		End If
	End Sub
End Class
