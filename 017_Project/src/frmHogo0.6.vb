' Form event handlers: toolbar buttons forward to menu handlers, option controls call set_ctr(0)
' on change, and the title combo writes the current record before it reads the chosen one. When
' the shared frm_act flag is 1, handlers return early, so code can set control values without
' triggering them. Printing needs pr_page_count and pr_data_count to be nonzero before it starts.
' Each page is then drawn by hogo_180 until it reports that no data is left.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports C1.C1Zip
Partial Public Class frmHogo0
	Inherits System.Windows.Forms.Form
	
	Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
	End Sub
	
	'[ﾍﾙﾌﾟ]-[目次]
	Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
	End Sub
	
	'[ﾍﾙﾌﾟ]-[目次の参照]
	Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' The zero-based position of the clicked button picks the handler, so reordering the
		' toolbar buttons changes which action runs. Positions past 3 do nothing.
		Select Case ToolBar1.Buttons.IndexOf(e.Button)
			Case 0
				mnuOpen_Click(sender, e)
				'開く
			Case 1
				mnuSave_Click(sender, e)
				'保存
			Case 2
				mnuPrint_Click(sender, e)
				'印刷
			Case 3
				mnuPreview_Click(sender, e)
				'印刷ﾌﾟﾚﾋﾞｭｰ
		End Select
	End Sub
	
	'ツールバー１のボタンが押されたとき
	Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Select Case ToolBar2.Buttons.IndexOf(e.Button)
			Case 0
				mnuAdd_Click(sender, e)
				'追加
			Case 1
				mnuBefore_Click(sender, e)
				'前へ
			Case 2
				mnuNext_Click(sender, e)
				'次へ
		End Select
	End Sub
	
	'ツールバー２のボタンがクリックされたとき
	Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
		cur_title = cboTitle.Text
	End Sub
	
	'2001/05/27
	'コンボボックスがドロップダウンされたとき、
	Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
		' Marking the wheel event handled keeps the wheel from changing the selected title.
		' err_100 is then called with 98.
		If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
			DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
		End If
		err_100(98, 0)
	End Sub
	
	'変更なし
	Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		Dim dst As Integer
		
		If frm_act = 1 Then Exit Sub
		
		'2001/05/27
		Call get_val(1)
		' The current record is written before switching. If do_write returns zero or less, the
		' selection is put back while frm_act is 1, so this handler does not run again for the
		' revert.
		If do_write(current) <= 0 Then
			frm_act = 1
			cboTitle.SelectedIndex = current - 1
			frm_act = 0
			Exit Sub
		End If
		
		' SelectedIndex is zero-based while record numbers are one-based. Selecting index 2 reads
		' record 3, and current 3 maps back to index 2.
		dst = cboTitle.SelectedIndex + 1
		If do_read(dst) > 0 Then
			current = dst
			Call show_dat()
			Call set_ctr(0)
			Call show_res()
			Call set_stat()
		Else
			cboTitle.SelectedIndex = current - 1
		End If
	End Sub
	
	'変更なし
	'変更なし
	
	Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
		mnuCalc_Click(sender, e)
	End Sub
	
	Private Sub cboShape0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged
		Dim n As Integer
		Dim index As Integer
		
		' Both shape combos share this handler. The sender's Tag, read late-bound under Option
		' Strict Off, gives the slot in cboShape and shape.
		n = CInt(sender.Tag)
		index = cboShape(n).SelectedIndex
		' Returning when the stored shape already matches skips rebuilding the member list for an
		' unchanged choice.
		If frm_act = 1 Or shape(n) = index Then Exit Sub
		shape(n) = index
		Call set_memb_list(n)
		Call set_ctr(0)
	End Sub
	
	'形状の変更
	Private Sub chkShape_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShape.CheckedChanged
		If frm_act = 0 Then Call set_ctr(0)
	End Sub
	
	'変更なし
	Private Sub chkSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSize.CheckedChanged
		If frm_act = 0 Then Call set_ctr(0)
	End Sub
	
	'変更なし
	Private Sub cboHinge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHinge.SelectedIndexChanged
		If frm_act = 0 Then Call set_ctr(0)
	End Sub
	
	'CHINT形状の変更
	Private Sub LinkDefault_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDefault.LinkClicked
		Call load_hogo1()
	End Sub
	
	'変更なし
	Private Sub cboMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMethod.SelectedIndexChanged
		If frm_act = 0 Then Call set_ctr(0)
	End Sub
	
	'変更なし
	Private Sub cboHogo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHogo.SelectedIndexChanged
		If frm_act = 0 Then Call set_ctr(0)
	End Sub
	
	'変更なし
	Private Sub LinkShape_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShape.LinkClicked
		Call get_val(0)
		' A span value under 0.001 counts as not entered, and the second form is not opened.
		If datf1(0) < 0.001 Then
			Call err_200("スパン長を入力してください", 0)
			Exit Sub
		End If
		'2001/05/27
		Call load_hogo2(datf1, dati, resf)
	End Sub
	
	Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		If pr_page_count = 0 Or pr_data_count = 0 Then
			Exit Sub
		End If
		
		' Page count 1 marks the first page, so the layout is set up from the page bounds only
		' once. If pr_init leaves pr_xn or pr_yn at zero, both counters are cleared and printing
		' stops.
		If pr_page_count = 1 Then
			Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
			
			If pr_xn = 0 Or pr_yn = 0 Then
				pr_page_count = 0
				pr_data_count = 0
				e.HasMorePages = False
				Exit Sub
			End If
		End If
		
		' If hogo_180 returns 5 on page 1, the page count becomes 2 and another page is requested.
		' A return of 0 clears the page count and ends the job.
		pr_data_count = hogo_180(e.Graphics)
		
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
