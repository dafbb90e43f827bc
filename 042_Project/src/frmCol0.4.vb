' Handles the menu, toolbar, combo box, link and print events of a form that shows stored records
' one at a time. The handlers share the state fields current (the one-based record on screen),
' counter (the record count) and frm_act (a flag that suppresses handlers). After changing them,
' each handler calls the refresh routines show_dat, set_ctr, show_res, set_stat and title_set.
' Printing runs page by page through PrintDocument1, driven by pr_page_count and pr_data_count.
Imports System.Drawing.Printing
Imports C1.C1Pdf

Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the current record again, dropping any edits on screen, and refreshes the form only
    ''' when do_read returns a positive value.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        '前の状態に戻します

        If do_read(current) > 0 Then show_dat() : set_ctr() : show_res()

    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        'データを削除します

        If counter = 1 Then
            ' With one record left, deleting it after confirmation sets both counters to zero and
            ' closes the form instead of showing an empty view.
            If inf_100(3) = 1 Then counter = 0 : current = 0 : Me.Close()
        ElseIf inf_100(6) = 1 Then
            If delete_data(current) > 0 Then
                counter = counter - 1
                ' Keeps current within range after a deletion. For example, deleting record 5 of 5
                ' leaves counter at 4, so current becomes 4, while deleting record 2 of 5 leaves
                ' current at 2.
                If current > counter Then current = counter
                ' Reuses the return handler to read and display the record at the adjusted index.
                mnuReturn_Click(sender, e)
                set_stat() : title_set()
            End If
        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        '任意のデータを削除します

        job_flg = -1
        ' job_flg is set to -1 beforehand and read back here as the new record count, so
        ' load_delete must leave that count in job_flg. The view then jumps to the last record.
        If load_delete() > 0 Then
            counter = job_flg : current = counter
            If do_read(current) > 0 Then
                show_dat() : show_res() : set_ctr() : set_stat() : title_set()
            End If
        End If

    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        '任意のデータをキーにしてソートします

        job_flg = -1
        ' After a sort the view moves to the last record.
        If load_sort() > 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat() : show_res() : set_ctr() : set_stat() : title_set()
            End If
        End If

    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        '再度部材データ入力
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc0.Click
        '断面性能テーブル使用
        do_calc(0)
    End Sub

    Private Sub mnuCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc1.Click
        '断面性能計算実行
        do_calc(1)
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        'ユーザーリスト
        load_mat2()
    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        '標準外リスト
        load_mat3()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        'ヘルプコンテンツ
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        'ヘルプインデックス
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    ''' <summary>
    ''' Each button's position in the toolbar selects the action, so reordering the buttons changes
    ''' what they do. Indices with no Case do nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        'ツールバーイベント
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : mnuOpen_Click(sender, e)
            Case 1 : mnuSave_Click(sender, e)
            Case 2 : mnuPrint_Click(sender, e)
            Case 3 : mnuPreview_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        'ツールバーイベント
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : mnuAdd_Click(sender, e)
            Case 1 : mnuBefore_Click(sender, e)
            Case 2 : mnuNext_Click(sender, e)
        End Select
    End Sub

	''' <summary>
	''' Remembers the title that was showing before the list opens.
	''' </summary>
	Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
		cur_title = cboTitle.Text
	End Sub

	''' <summary>
	''' Marking the wheel event handled stops the wheel from changing the selection, which would
	''' otherwise trigger a record switch. err_100(98, 0) is reported instead.
	''' </summary>
	Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
		If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
			DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
		End If
		err_100(98, 0)
	End Sub

	Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		'部材データフレームへの移動
		If frm_act = 1 Then Exit Sub
		get_val(1)
		' If the edited record cannot be written, the selection goes back to current with the
		' handler suppressed, and the user stays on the unsaved record.
		If do_write(current) <= 0 Then
			frm_act = 1
			cboTitle.SelectedIndex = current - 1
			frm_act = 0
			Exit Sub
		End If
		' Combo items are zero-based and records one-based, so item 0 is record 1.
		Dim i As Integer = cboTitle.SelectedIndex + 1
		If do_read(i) > 0 Then
			current = i : show_dat() : set_ctr() : show_res() : set_stat()
		Else
			' This revert is not wrapped in frm_act, so a changed index runs this handler again
			' for the current record.
			cboTitle.SelectedIndex = current - 1
		End If
	End Sub

	Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
		mnuCalc0_Click(sender, e)
	End Sub

	Private Sub btnCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc1.Click
		mnuCalc1_Click(sender, e)
	End Sub

	Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
		'鋼材リストの呼び出し
		load_mat1(kei_mat)
	End Sub

    Private Sub cboBar2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBar2.SelectedIndexChanged
        ' Items after index 10 are allowed only when hi_bar is nonzero. Otherwise error 70 is
        ' shown and the first item is selected.
        If cboBar2.SelectedIndex > 10 And hi_bar = 0 Then err_100(70, 0) : cboBar2.SelectedIndex = 0
    End Sub

	Private Sub LinkShowDetail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowDetail.LinkClicked
		'詳細結果リスト表示
		get_val(0)
		load_col2(datf, dati, resf, ud, kei_mat)
	End Sub

	Private Sub cboShape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
		' set_ctr runs only while frm_act is 0.
		If frm_act = 0 Then set_ctr()
	End Sub

	Private Sub cboXqs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXqs.SelectedIndexChanged, cboYqs.SelectedIndexChanged
		If frm_act = 0 Then set_ctr()
	End Sub

	Private Sub chkHoko0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHoko0.CheckedChanged, chkHoko1.CheckedChanged
		If frm_act = 0 Then set_ctr()
	End Sub

	Private Sub cboQs0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQs0.SelectedIndexChanged, cboQs1.SelectedIndexChanged, cboQs2.SelectedIndexChanged, cboQs3.SelectedIndexChanged
		If frm_act = 0 Then set_ctr()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'ページ印刷時のイベント
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' Only the first page sets up the layout from the page size. A zero pr_xn or pr_yn clears
        ' both counters and ends the job.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then pr_page_count = 0 : pr_data_count = 0 : e.HasMorePages = False : Exit Sub
        End If
        ' col_180's return value replaces pr_data_count. Zero ends printing. Any other value
        ' advances the page to 2 or more, so pr_init is not repeated, and requests another page.
        pr_data_count = col_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0 : e.HasMorePages = False
        Else
            pr_page_count += 1 : max_page += 1 : e.HasMorePages = True
        End If
    End Sub

End Class
