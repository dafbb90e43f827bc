' Event handlers for a beam form: menu, toolbar and link clicks route into shared helpers for XML
' import, PDF output, printing, record copy, delete, sort, calculation and writing. The handlers
' share form-level state such as counter, max_count, job_flg, frm_act, stage, span and target_pos.
' frm_act works as a guard: code sets it to 1 while it changes controls itself, so the change
' handlers that check it exit early. Printing is a page loop: callers reset pr_page_count and
' pr_data_count to 1, then PrintPage asks for more pages until beam_r_1800 returns 0. The five
' load-shape slots are picked by each control's Tag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports C1.C1Zip
Imports System.IO
Imports C1.C1Pdf
Partial Public Class frmBeam_r
	Inherits System.Windows.Forms.Form

	Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

		' When t_count is positive, inf_100(10) must return nonzero; a 0 result cancels the import
		' before any dialog opens.
		If t_count > 0 Then
			If inf_100(10) = 0 Then
				Exit Sub
			End If
		End If

		' The dialog reopens in the folder of the last imported file; with no earlier file, the
		' dialog keeps its own default folder.
		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
		End If

		If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

		XmlFileName = OpenFileDialog2.FileName
		' beam_r_2000 fills the dat_* arrays, axis and dat_name and returns the new record count;
		' 0 or less leaves counter and the view unchanged.
		Dim i As Integer = beam_r_2000(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, dat_c0, dat_c1, axis, dat_name)
		If i <= 0 Then Exit Sub

		counter = i

		' Clearing the name and position makes the caption and view start fresh after the import.
		cur_name = ""
		current = 0

		Me.Text = frm_caption()

		' max_count only grows: counter 12 with max_count 8 raises it to 12, while counter 5
		' leaves it at 8.
		If counter > max_count Then max_count = counter
		show_update()


	End Sub

	Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

		' In trial mode, PDF output and printing both stop with err_100(99, 1) before any dialog
		' opens.
		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If

		If PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
		End If

		If SaveFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

		PdfFileName = SaveFileDialog2.FileName
		' PdfFileName must be set before beam_r_pdf runs.
		beam_r_pdf()

	End Sub

	Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

		If bTrial Then
			err_100(99, 1)
			Exit Sub
		End If

		' A new PrinterSettings each time makes the dialog open on default settings, not on the
		' last choice.
		PrintDialog1.PrinterSettings = New Printing.PrinterSettings

		If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

			' Both counters must be 1 so that the first PrintPage call runs pr_init.
			set_pr_index()

			pr_page_count = 1
			pr_data_count = 1
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.DocumentName = cur_name
			PrintDocument1.Print()

		End If

	End Sub

	Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

		' The trial check is reached only through mnuPrint_Click, and only when the preview
		' returns OK.
		Dim frmPreview As New frmPreview()

		set_pr_index()
		pr_page_count = 1
		pr_data_count = 1
		PrintDocument1.DocumentName = cur_name
		frmPreview.PrintPreviewControl1.Document = PrintDocument1
		If frmPreview.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			mnuPrint_Click(sender, e)
		End If
		' ShowDialog does not dispose the form on close, so it is released here.
		frmPreview.Dispose()

	End Sub

	Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

		' job_flg is reset before load_print_data; a value of 1 afterwards prints directly, and
		' any other value goes to preview.
		job_flg = -1
        If load_print_data() > 0 Then

			pr_some_data = 1
			If job_flg = 1 Then
				mnuPrint_Click(sender, e)
			Else
				mnuPreview_Click(sender, e)
			End If

		End If
		' pr_some_data is 1 only during the print or preview call and is cleared on every path.
		pr_some_data = 0

    End Sub
 
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
	End Sub

	Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

		Me.Close()

	End Sub

	Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click

		' do_read is given the current record count; a result of 0 or less skips init_view.
		Dim i As Integer = do_read(counter)
		If i <= 0 Then Exit Sub

		init_view()

	End Sub

	Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click

		job_flg = -1

		' load_title leaves in job_flg the value that do_read then receives.
		If load_title() <= 0 Then Exit Sub

		Dim i As Integer = do_read(job_flg)
		If i <= 0 Then Exit Sub

		init_view()

	End Sub

	Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

		job_flg = -1
		If load_delete() <= 0 Then Exit Sub

		' After load_delete succeeds, job_flg holds the new record count.
		counter = job_flg
		set_stat()

	End Sub

	Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

		job_flg = -1
		If load_sort() <= 0 Then Exit Sub

		set_stat()

	End Sub

	Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click

		show_update()

	End Sub

	Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

		' Selecting tab 2 raises TabStage_SelectedIndexChanged, which validates and calculates.
		TabStage.SelectedIndex = 2

	End Sub

	Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click

		' do_calc(0) must succeed first; the record then goes to slot counter + 1, so with 4
		' records it writes slot 5 and counter becomes 5.
		Dim ret As Integer = do_calc(0)
		If ret = 0 Then Exit Sub

		ret = do_write(counter + 1)
		If ret > 0 Then

			counter = counter + 1
			' With frm_act at 1, handlers that check the guard skip the input clearing below.
			frm_act = 1

			Dim i, j As Integer
			For i = 0 To 10
				txtAxis(i).Text = ""
			Next i

			' Columns 1–4 of grid rows 0–9 are cleared, column 0 is kept, and row 0 column 4 is
			' then set back to "1".
			For j = 0 To 9
				For i = 1 To 4
					DataGridBase(j, i) = ""
				Next i
			Next j
			DataGridBase(0, 4) = "1"

			txtDatf00.Text = ""
			txtDatf01.Text = ""
			txtDatf02.Text = ""
			txtDatf03.Text = ""
			txtTitle.Text = ""

			' The guard makes the tab handler exit here, so stage is set directly afterwards.
			TabStage.SelectedIndex = 0
			init_data()

			frm_act = 0
			stage = 0
			set_ctr(-1)
			update_stat()

			' t_count counts writes made in this session; mnuImpXML checks it before importing.
			t_count = t_count + 1

		End If
		' This also runs when the write fails, which leaves counter unchanged.
		If counter > max_count Then max_count = counter

	End Sub

	Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click

		load_mat2()

	End Sub

	Private Sub mnuDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDefault.Click

		load_default()

	End Sub

	Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

		' An empty help_file makes the help items do nothing.
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If

	End Sub

	Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If

	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

		' Buttons map by position, so reordering them changes which handler runs; unlisted indexes
		' do nothing.
		Select Case ToolBar1.Buttons.IndexOf(e.Button)
			Case 0 : mnuOpen_Click(sender, e)
			Case 1 : mnuSave_Click(sender, e)
			Case 2 : mnuPrint_Click(sender, e)
			Case 3 : mnuPreview_Click(sender, e)
			Case 4 : mnuCopy1_Click(sender, e)
		End Select

	End Sub

	Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

		Select Case ToolBar2.Buttons.IndexOf(e.Button)
			Case 0 : mnuWrite_Click(sender, e)
			Case 1 : mnuUpdate_Click(sender, e)
		End Select

	End Sub

	Private Sub cboCmqNum0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCmqNum0.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged, cboCmqNum2.SelectedIndexChanged, cboCmqNum3.SelectedIndexChanged, cboCmqNum4.SelectedIndexChanged

		If frm_act <> 0 Then Exit Sub

		' Tag holds the slot number 0–4 shared by the combo, radio, picture and label arrays.
		Dim index As Integer = sender.Tag
		Dim num As Integer = cboCmqNum(index).SelectedIndex
		' pic_cmq_index holds the last accepted choice; an unchanged choice needs no redraw.
		If pic_cmq_index(index) = num Then Exit Sub

		' Choosing 0 clears the slot and needs inf_100(11) to be nonzero; otherwise the old choice
		' is restored under the guard so this handler does not run again.
		If num = 0 Then
			If inf_100(11) = 0 Then
				frm_act = 1
				cboCmqNum(index).SelectedIndex = pic_cmq_index(index)
				frm_act = 0
				Exit Sub
			End If
		End If

		frm_act = 1
		' The slot goes back to its first picture option before it is cleared and redrawn.
		radCmqPic(index, 0).Checked = True
		frm_act = 0

		pic_clear(index)
		show_cmq_label(index)
		show_cmq_pic(index)

		set_ctr_cmq()

		' The choice is stored after the redraw; the next change is compared with it.
		pic_cmq_index(index) = num


	End Sub

	Private Sub radPic0_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic0_0.CheckedChanged, radPic0_1.CheckedChanged, radPic2_0.CheckedChanged, radPic3_0.CheckedChanged, radPic4_0.CheckedChanged, radPic1_0.CheckedChanged, radPic2_1.CheckedChanged, radPic3_1.CheckedChanged, radPic4_1.CheckedChanged, radPic1_1.CheckedChanged
		' CheckedChanged fires on both the button that turns on and the one that turns off, so one
		' switch can redraw the slot twice.
		Dim index As Integer = sender.Tag
		pic_clear(index)
		show_cmq_pic(index)
	End Sub

	Private Sub picCmq0_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint

		Dim cmq_id As Integer
		' ret picks the drawing: 0 draws from ImageListCmq at (10,10) with zero-based index cmq_id
		' - 1 (id 3 gives image 2), 1 draws through c_shape_r, and any other value leaves the box
		' blank.
		Dim ret As Integer = get_pic_stat(0, cmq_id)
		If ret = 0 Then
			ImageListCmq.Draw(e.Graphics, 10, 10, cmq_id - 1)
		ElseIf ret = 1 Then
			c_shape_r(e.Graphics, cmq_id, wk_cmq)
		End If

	End Sub

	Private Sub picCmq1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint

		Dim cmq_id As Integer
		' Same drawing rule as slot 0, for slot 1.
		Dim ret As Integer = get_pic_stat(1, cmq_id)
		If ret = 0 Then
			ImageListCmq.Draw(e.Graphics, 10, 10, cmq_id - 1)
		ElseIf ret = 1 Then
			c_shape_r(e.Graphics, cmq_id, wk_cmq)
		End If

	End Sub

	Private Sub picCmq2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint

		Dim cmq_id As Integer
		' Same drawing rule, for slot 2.
		Dim ret As Integer = get_pic_stat(2, cmq_id)
		If ret = 0 Then
			ImageListCmq.Draw(e.Graphics, 10, 10, cmq_id - 1)
		ElseIf ret = 1 Then
			c_shape_r(e.Graphics, cmq_id, wk_cmq)
		End If

	End Sub

	Private Sub picCmq3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq3.Paint

		Dim cmq_id As Integer
		' Same drawing rule, for slot 3.
		Dim ret As Integer = get_pic_stat(3, cmq_id)
		If ret = 0 Then
			ImageListCmq.Draw(e.Graphics, 10, 10, cmq_id - 1)
		ElseIf ret = 1 Then
			c_shape_r(e.Graphics, cmq_id, wk_cmq)
		End If

	End Sub

	Private Sub picCmq4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq4.Paint

		Dim cmq_id As Integer
		' Same drawing rule, for slot 4.
		Dim ret As Integer = get_pic_stat(4, cmq_id)
		If ret = 0 Then
			ImageListCmq.Draw(e.Graphics, 10, 10, cmq_id - 1)
		ElseIf ret = 1 Then
			c_shape_r(e.Graphics, cmq_id, wk_cmq)
		End If

	End Sub

	Private Sub LinkRedraw0_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw0.LinkClicked, LinkRedraw1.LinkClicked, LinkRedraw2.LinkClicked, LinkRedraw3.LinkClicked, LinkRedraw4.LinkClicked
		Dim index As Integer = sender.Tag
		pic_clear(index)
		show_cmq_pic(index)
	End Sub

	Private Sub LinkCmqShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow.LinkClicked

		' A cmq_load of 0 opens the overview form with Show; otherwise the form is made visible
		' and brought forward.
		If cmq_load = 0 Then
			Beam_r.frmOverView.Show()
		Else
			Beam_r.frmOverView.Visible = True
			Beam_r.frmOverView.Activate()
		End If

	End Sub

	Private Sub picCmq0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCmq0.Click, picCmq1.Click, picCmq2.Click, picCmq3.Click, picCmq4.Click

		Dim chk_index As Integer = sender.Tag
		' A negative cmq_sel means no shape is selected, so the click is ignored.
		If cmq_sel < 0 Then Exit Sub

		' The slot must be empty (index 0) before a new shape is placed in it; otherwise an error
		' message is shown.
		If cboCmqNum(chk_index).SelectedIndex <> 0 Then
			err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
			Exit Sub
		End If

		Dim ret As Integer
		' In VB, And binds tighter than Or. Type 0 accepts ret 1–16, and type 1 accepts 17 and up,
		' shifted down by 16: cmq_sel 18 gives ret 19, then combo index 3.
		ret = cmq_sel + 1
		If target_type = 0 And ret > 16 Or _
		target_type = 1 And ret <= 16 Then
			err_200("この荷重形はセットできません", 0)
			Exit Sub
		End If

		If target_type = 1 Then
			ret = ret - 16
		End If
		' Setting SelectedIndex raises the combo handler, which redraws the slot and records the
		' choice.
		cboCmqNum(chk_index).SelectedIndex = ret

	End Sub

	Private Sub cboSpan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSpan.SelectedIndexChanged

		If frm_act <> 0 Then Exit Sub
		' span is the upper bound for positions and for editable grid rows.
		span = cboSpan.SelectedIndex
		set_ctr(-1)

	End Sub

	Private Sub cboStat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStat.SelectedIndexChanged

		If frm_act <> 0 Then Exit Sub
		set_ctr(-1)

	End Sub

	Private Sub cboMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMethod.SelectedIndexChanged

		If frm_act <> 0 Then Exit Sub
		set_ctr(-1)

	End Sub

	Private Sub tbBase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

		Dim cell As DataGridCell = DataGridBase.CurrentCell
		Dim i As Integer = cell.RowNumber
		' Keys are refused on rows past span; with span 2, only rows 0–2 accept input.
		If i > span Then e.Handled = True

	End Sub

	Private Sub TabStage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabStage.SelectedIndexChanged

		' Nothing runs before the form has loaded or while the guard is set.
		If frm_load = 0 Or frm_act = 1 Then Exit Sub

        ' If get_val(-1) returns 0, the previous tab in stage is restored under the guard.
        If get_val(-1) = 0 Then
            frm_act = 1
            TabStage.SelectedIndex = stage
            frm_act = 0
            Exit Sub
        End If

		Dim index As Integer = TabStage.SelectedIndex
		If index > 0 Then

			Select Case index
				Case 2
					' Tab 2 opens only if do_calc(0) succeeds; results are then shown with
					' show_res.
					If do_calc(0) = 0 Then
						frm_act = 1
						TabStage.SelectedIndex = stage
						frm_act = 0
						Exit Sub
					Else
						show_res()
					End If
			End Select

			frm_act = 1
			' Both position groups go back to position 0 under the guard, so the position handler
			' does not run.
			radPos1(0).Checked = True
			radPos2(0).Checked = True
			frm_act = 0
			target_pos = 0

			show_dat(index)
			set_ctr(index)

		End If

		' stage is updated for every accepted tab, including 0, so later rollbacks return here.
		stage = index

	End Sub

	Private Sub radPos10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPos10.CheckedChanged, radPos11.CheckedChanged, radPos12.CheckedChanged, radPos13.CheckedChanged, radPos14.CheckedChanged, radPos15.CheckedChanged, radPos16.CheckedChanged, radPos17.CheckedChanged, radPos18.CheckedChanged, radPos19.CheckedChanged, radPos29.CheckedChanged, radPos28.CheckedChanged, radPos27.CheckedChanged, radPos26.CheckedChanged, radPos25.CheckedChanged, radPos24.CheckedChanged, radPos23.CheckedChanged, radPos22.CheckedChanged, radPos21.CheckedChanged, radPos20.CheckedChanged

		If frm_act = 1 Then Exit Sub
		' Current values are checked before the position changes; on failure target_pos stays as
		' it was.
		If get_val(-1) <= 0 Then Exit Sub
		target_pos = sender.Tag
		show_dat(-1)
		set_ctr(-1)

	End Sub

	Private Sub LinkNextPos1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNextPos1.LinkClicked

		' Stepping stays within 0 to span; setting Checked raises the position handler, which does
		' the switch.
		If target_pos >= span Then Exit Sub
		radPos1(target_pos + 1).Checked = True

	End Sub

	Private Sub LinkBeforePos1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBeforePos1.LinkClicked

		If target_pos <= 0 Then Exit Sub
		radPos1(target_pos - 1).Checked = True

	End Sub

	Private Sub LinkNextPos2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNextPos2.LinkClicked

		If target_pos >= span Then Exit Sub
		radPos2(target_pos + 1).Checked = True

	End Sub

	Private Sub LinkBeforePos2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBeforePos2.LinkClicked

		If target_pos <= 0 Then Exit Sub
		radPos2(target_pos - 1).Checked = True

	End Sub

	Private Sub radDati10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDati11.CheckedChanged, radDati10.CheckedChanged

		If frm_act <> 0 Then Exit Sub
		set_ctr(-1)

	End Sub

	Private Sub LinkCalc0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCalc0.LinkClicked
		' The values are read, then do_calc(1) runs; the display refreshes only when both succeed.
		Dim i As Integer = get_val(-1)
		If i <= 0 Then Exit Sub

		i = do_calc(1)
		If i <= 0 Then Exit Sub

		show_dat(-1)

    End Sub

    Private Sub LinkCalc1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCalc1.LinkClicked

		Dim i As Integer
		Dim j As Integer

		' In each of three groups of six, entries 0–3 and 5 are set to zero (0–3 and 5, 6–9 and
		' 11, 12–15 and 17); entries 4, 10 and 16 keep their values.
		For j = 0 To 2
			For i = 0 To 3
				txtDati(j * 6 + i).Value = 0
			Next i
			txtDati(5 + j * 6).Value = 0
		Next j

		LinkCalc0_LinkClicked(sender, e)

	End Sub

	Private Sub LinkDefault_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDefault.LinkClicked

		mnuDefault_Click(sender, e)

	End Sub

	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

		' A zero counter means no job is running, so the page stays blank.
		If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

		If pr_page_count = 1 Then
			' On the first page only, pr_init is given the page size; if pr_xn or pr_yn is zero,
			' the job ends with no pages.
			pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)

			If pr_xn = 0 Or pr_yn = 0 Then
				pr_page_count = 0
				pr_data_count = 0
				e.HasMorePages = False
				Exit Sub
			End If
		End If

		' beam_r_1800 draws one page and returns 0 when no data is left; max_page grows with each
		' further page and is not reset here.
		pr_data_count = beam_r_1800(e.Graphics)
		If pr_data_count = 0 Then
			pr_page_count = 0
			e.HasMorePages = False
		Else
			pr_page_count = pr_page_count + 1
			max_page = max_page + 1
			e.HasMorePages = True
		End If

	End Sub

	Private Sub LinkName0_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkName1.LinkClicked, LinkName0.LinkClicked, LinkName2.LinkClicked, LinkName3.LinkClicked, LinkName4.LinkClicked

		Dim index As Integer = sender.tag
		Dim cmq_name As String = lblName(index).Text
        ' The label takes the value cmq_name holds after load_name returns a positive result;
        ' otherwise the label stays unchanged.
        If load_name(cmq_name) <= 0 Then Exit Sub

        lblName(index).Text = cmq_name

    End Sub

End Class
