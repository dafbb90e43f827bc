' Event handlers for a beam-data form that keep a 1-based record pointer (current) within a record
' count (counter) in step with the screen. Switching, deleting or sorting records goes through
' do_write, do_read and delete_data, then the display is refreshed with show_dat, set_ctr(0),
' show_res, set_stat and title_set. The shared flag frm_act is set to 1 while code changes combo
' selections, so the change handlers ignore those changes. Printing is driven page by page through
' the pr_ counters.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmBeam_n0
	Inherits System.Windows.Forms.Form
	
#Region "Windows フォーム デザイナで生成されたコード "
#End Region 
	
	'編集中タイトル
	
	Private Sub mnuErase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuErase.Click
		
		' When only one record is left, nothing is deleted; after inf_100(3) returns 1 the
		' pointers are reset to 0 and the form closes.
		If counter = 1 Then
			If inf_100(3) = 1 Then
				counter = 0
				current = 0
				Close()
			End If
		Else
			If inf_100(6) = 1 Then   ' 削除の確認
                If delete_data(current) > 0 Then   ' 削除
                    counter = counter - 1
                    ' The pointer is clamped to the new last record: deleting record 5 of 5 leaves
                    ' counter 4 and current 4.
                    If current > counter Then
                        current = counter
                    End If
                    mnuReturn_Click(eventSender, eventArgs)
                    set_stat()
                    title_set()
                End If
            End If
		End If
		
	End Sub
	
	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		' job_flg is preset to -1 because counter is then taken from whatever job_flg holds after
		' load_delete returns.
		job_flg = -1

        If load_delete() > 0 Then
            counter = job_flg
            ' After a successful delete job, the last record is read and the whole display is
            ' rebuilt.
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr(0)
                show_res()
                set_stat()
                title_set()
            End If
        End If
    End Sub
	
	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		job_flg = -1
		
        If load_sort() > 0 Then
            ' Unlike mnuDelete, counter is kept, and the pointer moves to the last record before
            ' it is re-read.
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr(0)
                show_res()
                set_stat()
                title_set()
            End If
        End If
		
	End Sub
	
	Private Sub mnuAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
	End Sub
	
	
	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub
	
	Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
		Call load_jis()
	End Sub
	
	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
	End Sub
	
	
	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		If help_file <> "" Then
			Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
	End Sub
	
	
	Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		Dim Button As System.Windows.Forms.ToolBarButton
		Button = eventArgs.Button
		
		' The button's position in the toolbar picks the menu handler; a button not found gives -1
		' and nothing runs.
		Select Case ToolBar1.Buttons.IndexOf(Button)
			Case 0
				Call mnuOpen_Click(eventSender, eventArgs)
			Case 1
				Call mnuSave_Click(eventSender, eventArgs)
			Case 2
				Call mnuPrint_Click(eventSender, eventArgs)
			Case 3
				Call mnuPreview_Click(eventSender, eventArgs)
		End Select
		
	End Sub


	Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		
		Dim Button As System.Windows.Forms.ToolBarButton
		Button = eventArgs.Button
		
		Select Case ToolBar2.Buttons.IndexOf(Button)
			Case 0
				Call mnuAdd_Click(eventSender, eventArgs)
			Case 1
				Call mnuBefore_Click(eventSender, eventArgs)
			Case 2
				Call mnuNext_Click(eventSender, eventArgs)
		End Select
	End Sub
	
	Private Sub cboTitle_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.DropDown
		
		' Keeps the title text from before the list opens.
		cur_title = cboTitle.Text
		
	End Sub
	
	Private Sub cboTitle_MouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
		
		' Marking the wheel event handled keeps scrolling from changing the selected title;
		' err_100(98, 0) is then called.
		If TypeOf eventArgs Is System.Windows.Forms.HandledMouseEventArgs Then
			DirectCast(eventArgs, System.Windows.Forms.HandledMouseEventArgs).Handled = True
		End If
		Call err_100(98, 0)
		
	End Sub
	
	
	Private Sub cboTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		Dim ans, tmp As Integer
		
		If frm_act = 1 Then
			Exit Sub
		End If
		
		' The edited values of the shown record are stored back before switching. If do_write
		' fails, the old selection is restored with frm_act set, so this handler does not run
		' again.
		Call get_val(1) 'データ取得(タイトルは取得しない)
		
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
		
		'表示
		tmp = cboTitle.SelectedIndex + 1
        ans = do_read(tmp)
		If ans > 0 Then
			current = tmp
			Call show_dat()
			Call set_ctr(0)
			Call show_res()
			Call set_stat()
		Else
			' On a failed read, current is unchanged and the list goes back to its entry.
			cboTitle.SelectedIndex = current - 1
		End If
		
	End Sub
	
	Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
		
        Call mnuCalc_Click(eventSender, eventArgs)
	End Sub
	
	Private Sub cboShape0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape2.SelectedIndexChanged, cboShape1.SelectedIndexChanged, cboShape0.SelectedIndexChanged
		
		
		Dim Index As Integer
		Dim idx As Integer
		Dim shape0(2) As Integer
        ' The Tag of the raised combo gives its slot 0 to 2 in cboShape and shape; with Option
        ' Strict Off it is converted to Integer implicitly.
        Index = eventSender.Tag
		
		idx = cboShape(Index).SelectedIndex
        ' Skipped while code is changing selections, or when the stored shape already matches.
        If frm_act = 1 Or shape(Index) = idx Then
            Exit Sub
        End If


        ' Choice 4 is copied to all three combos under frm_act, so their own change events do not
        ' cascade.
        If idx = 4 Then
            '下
            frm_act = 1
            For ii As Integer = 0 To 2
                shape(ii) = idx
                cboShape(ii).SelectedIndex = idx
                Call set_memb_list(ii)
            Next
            frm_act = 0
        Else
            shape(Index) = idx
            Call set_memb_list(Index)
        End If
		Call set_ctr(0)

	End Sub
	
	
	Private Sub cboInpShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInpShape.SelectedIndexChanged
		
		' Ignored while code is setting controls; otherwise the controls are refreshed with
		' set_ctr(0).
		If frm_act <> 0 Then
			Exit Sub
		End If
		
		Call set_ctr(0)
		
	End Sub
	
	Private Sub cboInpSize_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInpSize.SelectedIndexChanged
		
		If frm_act <> 0 Then
			Exit Sub
		End If
		
		Call set_ctr(0)
		
	End Sub
	
	Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Either counter at 0 means no print job is active, so nothing is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        If pr_page_count = 1 Then
            ' Page size is set up only on the first page; a zero pr_xn or pr_yn ends the job at
            ' once.
            pr_init(eventArgs.Graphics, eventArgs.PageBounds.Width, eventArgs.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                eventArgs.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_n_180 draws this page and returns the data still left. If it returns nonzero twice
        ' and then 0, three pages print, and pr_page_count goes 1, 2, 3 and then back to 0.
        pr_data_count = beam_n_180(eventArgs.Graphics)
        'イベントハンドラで実際の印刷処理を行う
        '２ページ目以降の印刷があるかを設定する
        If pr_data_count = 0 Then
            pr_page_count = 0
            eventArgs.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            eventArgs.HasMorePages = True
        End If
    End Sub
	
	Private Sub chkScallop_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkScallop.CheckedChanged
		
		' Same guard as the combo handlers: only a user change refreshes the controls.
		If frm_act <> 0 Then
			Exit Sub
		End If
		
        set_ctr(0)
	End Sub
End Class
