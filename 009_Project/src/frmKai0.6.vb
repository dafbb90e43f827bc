' Event handlers for the calculation form. A bar panel copies each active row's two combo
' selections into bar_pla and recalculates, or puts the stored selections back into the combos.
' Another handler saves bar and result values, runs load_bar1, restores some of them and
' recalculates. A radio pair chooses what picShape paints, and the print handler draws one page
' per call until kai_180 reports no data left.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports C1.C1Pdf

Partial Public Class frmKai0
	Inherits System.Windows.Forms.Form
	
	Private Sub LinkBarOK_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked
		Dim i As Integer
		i = 0
		' bar_pla holds eight rows: slot i is the in-use flag, 8+i the first combo index and 16+i
		' the second.
		Do
			If refr(dati(2), i) = 1 Then
				bar_pla(i) = 1
				bar_pla(8 + i) = cboBarKei(i).SelectedIndex
				bar_pla(16 + i) = cboBarPitch(i).SelectedIndex
				' Index 9 and index 11 are the values Close gives unused rows. Any active row
				' still set to one of them stops the loop without recalculating, and rows already
				' handled keep their new values.
				If bar_pla(8 + i) = 9 Or bar_pla(16 + i) = 11 Then
					Exit Sub
				End If
			End If
			i = i + 1
		Loop Until i > 7
		mnuCalc_Click(sender, e)
	End Sub
	Private Sub LinkBarClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked
		PanelBar.Visible = False
		Dim i As Integer
		i = 0
		Do
			If refr(dati(2), i) <> 1 Or bar_pla(i) <= 0 Then
				cboBarKei(i).SelectedIndex = 9
				cboBarPitch(i).SelectedIndex = 11
			Else
				cboBarKei(i).SelectedIndex = bar_pla(8 + i)
				cboBarPitch(i).SelectedIndex = bar_pla(16 + i)
			End If
			i = i + 1
		Loop Until i > 7
	End Sub
	Private Sub LinkBar1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked
		If dati(2) = -1 Then
			err_100(31, 0)
			Exit Sub
		End If
		Dim i, j, ii As Integer
		Dim ist, ien As Integer
		' Rows used: 4 to 7 when dati(2) < 2, all eight when it equals 2, and otherwise rows 0, 1,
		' 4 and 5. For example, i = 5 gives 5 \ 2 = 2, so row 5 is kept.
		If dati(2) < 2 Then
			job_flg = 1
			ien = 3
			ist = 4
		ElseIf dati(2) = 2 Then
			job_flg = 2
			ien = 7
			ist = 0
		Else
			job_flg = 3
		End If
		If job_flg <= 2 Then
			For i = 0 To ien
				For j = 0 To 2
					' Each row packs three values into svi1 at 3*i + j, with j = 0, 1 and 2 taking
					' bar_pla slots i, 8+i and 16+i.
					svi1(3 * i + j) = bar_pla(8 * j + i + ist)
				Next j
				svf1(i) = resf(1, i + ist)
				svf2(i) = resf(3, i + ist)
				svf3(i) = resf(4, i + ist)
			Next i
		Else
			ii = 0
			For i = 0 To 7
				If i \ 2 = 0 Or i \ 2 = 2 Then
					For j = 0 To 2
						svi1(3 * ii + j) = bar_pla(8 * j + i)
					Next j
					svf1(ii) = resf(1, i)
					svf2(ii) = resf(3, i)
					svf3(ii) = resf(4, i)
					ii = ii + 1
				End If
			Next i
		End If
		load_case = 0
		set_bar_ft1(bar_ft, 0)
		bar_310(kei_mat)
		' Only when load_bar1 returns a positive value are bar_pla and resf(4, …) restored from
		' the saved copies. svf1 and svf2 are not copied back.
		If load_bar1() > 0 Then
			If dati(2) <= 2 Then
				For i = 0 To ien
					For j = 0 To 2
						bar_pla(8 * j + i + ist) = svi1(3 * i + j)
					Next j
					resf(4, i + ist) = svf3(i)
				Next i
			Else
				ii = 0
				For i = 0 To 7
					If i \ 2 = 0 Or i \ 2 = 2 Then
						For j = 0 To 2
							bar_pla(8 * j + i) = svi1(3 * ii + j)
						Next j
						resf(4, i) = svf3(ii)
						ii = ii + 1
					End If
				Next i
			End If
			mnuCalc_Click(sender, e)
		End If
	End Sub
	
	Private Sub cboOpt10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOpt12.SelectedIndexChanged, cboOpt11.SelectedIndexChanged, cboOpt10.SelectedIndexChanged
		If frm_act = 0 Then set_ctr()
	End Sub

	Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
		If pic_flag = 0 Then
			kai_draw_exp(e.Graphics)
		Else
			kai_draw_shape(e.Graphics, datf, opt1)
		End If
	End Sub

	Private Sub radPic0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic1.CheckedChanged, radPic0.CheckedChanged
		If frm_act = 0 Then
			' The pic_flag value chosen here selects which drawing picShape_Paint performs.
			' get_val(0) runs before the shape view is drawn.
			If radPic0.Checked = True Then
				pic_flag = 0
			Else
				pic_flag = 1
				get_val(0)
			End If
			pic_clear()
			picShape.Refresh()
		End If
	End Sub
	
	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		If pr_page_count = 0 Or pr_data_count = 0 Then
			Exit Sub
		End If
		If pr_page_count = 1 Then
			' The first page sets up the layout, and a zero pr_xn or pr_yn ends the job.
			pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
			If pr_xn = 0 Or pr_yn = 0 Then
				pr_page_count = 0
				pr_data_count = 0
				e.HasMorePages = False
				Exit Sub
			End If
		End If
		' kai_180 returns the remaining data count. A nonzero count requests another page.
		pr_data_count = kai_180(e.Graphics)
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
