' Handles the menus, toolbars, title list, material link, shape and steel-type controls, and
' printing for a form that browses numbered records, with current as the shown record and counter
' as the highest number. Moving to a record follows one pattern: do_read loads it, show_dat,
' set_ctr and show_res refresh the screen, and set_stat and title_set update the status and the
' title. Changing the title selection first saves the shown record with get_val(1) and do_write,
' so edits are stored before another record loads. frm_act is set to 1 around selection changes
' made from code so the change handlers return early.
Partial Public Class frmCol0
	Inherits System.Windows.Forms.Form

	'ＱＳ - 何のためにあるのだろう？

	' オブジェクトを格納する配列
	' 共通する配列

	'コンボボックス選択中の項目

	'****************************************************************
	'　　リストオブジェクト               
	'****************************************************************

	Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click

		'   印刷設定ダイアログの表示処理
		load_prn_style()
	End Sub

	''' <summary>
	''' Hiding keeps the form instance and its fields, unlike the Close used by the erase command.
	''' </summary>
	Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
		' 閉じる

		Me.Visible = False
	End Sub

	Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
		' SRCの終了

		frmMain.Close()

	End Sub

	Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
		Call show_before()
	End Sub

	Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
		Call show_next()
	End Sub

	Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
		' 復帰

		Dim n As Integer
		' Rereads the current record, then redraws inputs, controls and results, but only when the
		' read returns a positive value.
		n = do_read(current)
		If n > 0 Then
			Call show_dat()
			Call set_ctr()

			Call show_res()
		End If
	End Sub

	Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
		' With a single record, confirming through inf_100(3) clears counter and current and
		' closes the form. Otherwise inf_100(6) must return 1 before the current record is
		' deleted.
		If counter = 1 Then
			If inf_100(3) = 1 Then
				counter = 0
				current = 0
				Me.Close()
			End If
		Else
			If inf_100(6) = 1 Then
				If delete_data(current) > 0 Then
					counter = counter - 1

					' current is clamped to the new count. For example, deleting record 5 of 5
					' leaves counter and current at 4, and mnuReturn_Click then reloads that
					' record.
					If current > counter Then current = counter

					Call mnuReturn_Click(sender, e)
					Call set_stat()
					title_set()

				End If
			End If
		End If

	End Sub

	Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

		Dim key As Integer

		' job_flg is set to -1 before load_delete. On success, counter takes the value job_flg
		' holds afterwards, and the view moves to that last record.
		job_flg = -1
		key = load_delete()
		If key > 0 Then
			counter = job_flg
			current = counter
			If do_read(current) > 0 Then
				Call show_dat()
				Call show_res()
				Call set_ctr()
				Call set_stat()
				title_set()

			End If
		End If

	End Sub

	Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
		'  データの整列

		Dim key As Integer

		job_flg = -1
		key = load_sort()
		If key > 0 Then
			' After sorting, the view jumps to the record numbered counter.
			current = counter
			If do_read(current) > 0 Then
				Call show_dat()
				Call show_res()
				Call set_ctr()
				Call set_stat()
				title_set()

			End If
		End If

	End Sub

	Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click

		'   データの入力(1)

		frmMain.Activate()

	End Sub

	Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
		do_calc()
	End Sub

	Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
		load_mat2()
	End Sub

	Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

		'   ＨＥＬＰ目次

		If help_file <> "" Then System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)

	End Sub

	Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

		'   ＨＥＬＰキーワード検索

		If help_file <> "" Then System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)

	End Sub

	'****************************************************************
	'　　ツールバー                 
	'****************************************************************

	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Buttons are matched by position. Only positions 0 to 3 are handled here, so any other
		' index does nothing.
		Select Case ToolBar1.Buttons.IndexOf(e.Button)
			Case 0  '   読込
				mnuOpen_Click(sender, e)

			Case 1  '   保存
				mnuSave_Click(sender, e)

			Case 2  '   印刷
				mnuPrint_Click(sender, e)

			Case 3  '   ページレイアウト
				mnuPreview_Click(sender, e)

		End Select
	End Sub

	Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Select Case ToolBar2.Buttons.IndexOf(e.Button)
			Case 0  '   対象箇所の追加
				mnuAdd_Click(sender, e)

			Case 1  '   前の対象箇所
				mnuBefore_Click(sender, e)

			Case 2  '   次の対象箇所
				mnuNext_Click(sender, e)

		End Select

	End Sub
	'****************************************************************
	'　　見出リストボックス                 
	'****************************************************************
	Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
		' Keeps the text shown before the list opens in cur_title.
		cur_title = cboTitle.Text
	End Sub

	Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
		' Marking the wheel event handled stops the wheel from changing the title selection, and
		' err_100(98, 0) is called instead.
		If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
			DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
		End If
		err_100(98, 0)
	End Sub

	Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged

		Dim i As Integer

		If frm_act = 1 Then Exit Sub
		' The shown record is saved first. If do_write fails, the list returns to the current
		' record with frm_act at 1, so this handler does not run again.
		Call get_val(1)
		If do_write(current) <= 0 Then
			frm_act = 1
			cboTitle.SelectedIndex = current - 1
			frm_act = 0
			Exit Sub
		End If

		' List positions start at 0 and records at 1, so picking index 2 reads record 3. If that
		' read fails, the selection goes back to current - 1.
		i = cboTitle.SelectedIndex + 1
		If do_read(i) > 0 Then
			current = i
			Call show_dat()
			Call set_ctr()

			Call show_res()
			Call set_stat()
		Else

			cboTitle.SelectedIndex = current - 1
		End If
	End Sub

	'*******************************************************************
	'　　検討－計算ボタン
	'*******************************************************************
	Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

		'   データ計算

		mnuCalc_Click(sender, e)
	End Sub

	'*******************************************************************
	'　　材料規定
	'*******************************************************************
	' リスト選択
	Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
		load_mat1(kei_mat)
	End Sub

	Private Sub cboSteelType_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSteelType.DrawItem
		' Index is negative when no item is being drawn.
		If e.Index < 0 Then
			Exit Sub
		End If
		' オーナードロー開始
		e.DrawBackground()
		' 文字色を黒に
		Dim fontBrush As Brush = System.Drawing.Brushes.Black
		' The icon shares the item's index in ImageListSteel, and the text is offset 36 pixels
		' right and 16 down so it clears the icon.
		ImageListSteel.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)
		' アイテムを描画
		e.Graphics.DrawString(cboSteelType.Items(e.Index), e.Font, fontBrush, e.Bounds.X + 36, e.Bounds.Y + 16)
		' フォーカスがあればそれに対する視覚効果を描画
		e.DrawFocusRectangle()

		If frm_act = 0 Then
			'MainFormとの同期がとれていないため、追加モードの時は実行しない
			set_ctr()
		End If

	End Sub

	Private Sub cboShape0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged
		Dim i As Integer
		Dim pos As Integer
		Dim JS(2) As Integer

		' Tag holds 0 or 1 for cboShape0 or cboShape1. Picking the shape already stored in
		' shape(pos) does nothing.
		pos = sender.Tag
		i = cboShape(pos).SelectedIndex
		If frm_act = 1 Or shape(pos) = i Then Exit Sub

		shape(pos) = i
		Call set_memb_list(pos)
		set_ctr()

	End Sub

	Private Sub chkHoko0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHoko0.CheckedChanged, chkHoko1.CheckedChanged, chkShape.CheckedChanged
		If frm_act = 0 Then
			set_ctr()
		End If
	End Sub

	Private Sub cboSteelType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSteelType.SelectedIndexChanged

		If frm_act = 0 Then
			set_ctr()
		End If

	End Sub

	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

		With e
			If pr_page_count = 0 Or pr_data_count = 0 Then
				Exit Sub
			End If

			' On page 1 the layout is computed from the page size. A zero pr_xn or pr_yn stops the
			' job with both counters cleared.
			If pr_page_count = 1 Then
				pr_init(.Graphics, .PageBounds.Width, .PageBounds.Height)
				If pr_xn = 0 Or pr_yn = 0 Then
					pr_page_count = 0
					pr_data_count = 0
					.HasMorePages = False
					Exit Sub
				End If
			End If

			' col_180 draws a page and returns the data left. A return of 0 ends the job; any
			' other value requests another page and increments pr_page_count and max_page.
			pr_data_count = col_180(.Graphics)
			If pr_data_count = 0 Then
				pr_page_count = 0
				.HasMorePages = False
			Else
				pr_page_count = pr_page_count + 1
				max_page = max_page + 1
				.HasMorePages = True
			End If

		End With
	End Sub

End Class
