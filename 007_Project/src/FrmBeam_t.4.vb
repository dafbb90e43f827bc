' Handles the beam form's menu, toolbar, load-shape and print events, and passes the real work to
' routines such as do_read, do_write, do_calc, beam_t_160 and beam_t_180. Reading, writing and
' deleting keep the shared record index counter in step with the stored data, using job_flg as the
' index chosen by the list dialogs. The four load-shape slots share one set of combo, radio,
' redraw and click handlers, and each handler finds its slot from the control's Tag. The frm_act
' flag stops a selection made in code from re-running these handlers. Printing runs one page per
' PrintPage event, tracked by pr_page_count, pr_data_count and max_page.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class frmBeam_t
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
#End Region

    'データテーブル

    ' 表示データテーブル

    ' 他
#Region "編集"
Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
    ' The screen is refreshed only when do_read returns a positive value: first the data, then the
    ' controls, then the section view.
    If (do_read(counter) > 0) Then
        Call show_dat()
        Call set_ctr(0)
        Call show_section()
    End If
End Sub
Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
    ' job_flg is reset to -1 before load_title runs and is then passed to do_read as the record to
    ' load, so a value left by an earlier command is not read.
    job_flg = -1
    If (load_title() > 0) Then
        If (do_read(job_flg) > 0) Then
            Call show_dat()
            Call set_ctr(0)
            Call show_section()
        End If
    End If
End Sub
Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
    job_flg = -1
    If (load_delete() > 0) Then
        ' After a delete, job_flg holds the index to continue from, and it becomes the current
        ' record counter.
        counter = job_flg                                   ' 削除後のインデックス
        Call set_stat()
    End If
End Sub

Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
    job_flg = -1
    If (load_sort() > 0) Then
        Call set_stat()
    End If
End Sub

Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
    Call show_update()
End Sub
#End Region
#Region "実行"
Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
    Call do_calc()
End Sub

Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
    Call get_val()
    ' The record is written one past counter, and counter moves forward only on success. For
    ' example, with counter 4 the record goes to 5 and counter becomes 5.
    If (do_write(counter + 1) > 0) Then
        counter = counter + 1
        ' After a successful write the input area is emptied for the next record: title, load
        ' fields, member fields, the 15 result labels and the 12 option flags in dati3.
        title = ""                                          ' タイトルクリア
        txtDatf10.Text = ""                                 ' 荷重情報クリア
        txtDatf11.Text = ""
        Dim i As Integer
        For i = 0 To 3
            txtDatf3(i).Text = ""                           ' 部材条件関係クリア
        Next i
        txtDati30.Value = CDec(0)
        For i = 0 To 14                                     ' 付帯表示クリア
            lblResf(i).Text = ""
        Next i
        For i = 0 To 11                                     ' 計算オプションフラグクリア
            dati3(i) = 0
        Next i
        txtTitle.Text = title                               ' Form文字列クリア
        ' The load-shape data is reset before its controls and the main controls are refreshed.
        ' t_count then counts the write and update_stat shows the new state.
        Call init_cmq()
        Call set_ctr_cmq()
        Call set_ctr(0)
        t_count = t_count + 1
        Call update_stat()
    End If
End Sub
#End Region
#Region "JIS編集"
Private Sub mnuJIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJIS.Click
    Call load_jis()
End Sub
#End Region

#Region "ヘルプ"
Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
    ' Help opens only when a help file path is set. With an empty path both help menus do nothing.
    If help_file <> "" Then
        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End If
End Sub

Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
    If help_file <> "" Then
        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End If
End Sub
#End Region

#Region "ToolBar制御"
Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
    ' Each toolbar button runs a menu handler chosen by its position on the bar, so reordering the
    ' buttons changes which command each one runs. Other positions do nothing.
    Select Case ToolBar1.Buttons.IndexOf(e.Button)
        Case 0
            Call mnuOpen_Click(CType(sender, Object), e)
        Case 1
            Call mnuSave_Click(CType(sender, Object), e)
        Case 2
            Call mnuPrint_Click(CType(sender, Object), e)
        Case 3
            Call mnuPreview_Click(CType(sender, Object), e)
        Case 4
            Call mnuCopy1_Click(CType(sender, Object), e)
    End Select
End Sub
Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
    Select Case ToolBar2.Buttons.IndexOf(e.Button)
        Case 0
            Call mnuWrite_Click(CType(sender, Object), e)
        Case 1
            Call mnuUpdate_Click(CType(sender, Object), e)
    End Select
End Sub
Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
    Call mnuCalc_Click(CType(sender, Object), e)
End Sub
#End Region
#Region "荷重形状入力、表示"
Private Sub cboCmqNum0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCmqNum0.SelectedIndexChanged, cboCmqNum3.SelectedIndexChanged, cboCmqNum2.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged
    ' A non-zero frm_act means the selection was set in code, so the event is ignored.
    If (frm_act <> 0) Then Exit Sub
    Dim n As Integer
    n = CInt(sender.Tag)
    Dim ci As Integer
    ci = cboCmqNum(n).SelectedIndex
    If (pic_cmq_index(n) = ci) Then Exit Sub
    ' Index 0 clears the slot, and this is refused while inf_100(11) is zero. The old index is put
    ' back with frm_act raised so that the reset does not run this handler again.
    If ci = 0 AndAlso inf_100(11) = 0 Then
        frm_act = 1
        cboCmqNum(n).SelectedIndex = pic_cmq_index(n)
        frm_act = 0
        Exit Sub
    End If
    ' The slot's first radio button is checked under the guard. pic_cmq_index is updated last, so
    ' the next event compares against the shape now shown.
    frm_act = 1
    radCmqPic(n, 0).Checked = True
    frm_act = 0
    Call pic_clear(n)
    Call show_cmq_label(n)
    Call show_cmq_pic(n)
    Call set_ctr_cmq()
    pic_cmq_index(n) = ci
End Sub
Private Sub radPic0_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic0_0.CheckedChanged, radPic0_1.CheckedChanged, radPic1_1.CheckedChanged, radPic1_0.CheckedChanged, radPic2_1.CheckedChanged, radPic2_0.CheckedChanged, radPic3_1.CheckedChanged, radPic3_0.CheckedChanged
    Dim n As Integer
    n = CInt(sender.Tag)
    Call pic_clear(n)
    Call show_cmq_pic(n)
End Sub
Private Sub picCmq0_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint
    Dim ci As Integer
    ' get_pic_stat returns a drawing mode and fills ci. Mode 0 draws image list entry ci - 1 at
    ' (10,10), so ci 3 draws image 2. Mode 1 draws the shape from wk_cmq. Any other mode leaves
    ' the box blank.
    Select Case get_pic_stat(0, ci)
        Case 0
            ImageListCmq.Draw(e.Graphics, 10, 10, ci - 1)
        Case 1
            Call c_shape_r(e.Graphics, ci, wk_cmq)
    End Select
End Sub
Private Sub picCmq1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint
    Dim ci As Integer
    Select Case get_pic_stat(1, ci)
        Case 0
            ImageListCmq.Draw(e.Graphics, 10, 10, ci - 1)
        Case 1
            Call c_shape_r(e.Graphics, ci, wk_cmq)
    End Select
End Sub
Private Sub picCmq2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint
    Dim ci As Integer
    Select Case get_pic_stat(2, ci)
        Case 0
            ImageListCmq.Draw(e.Graphics, 10, 10, ci - 1)
        Case 1
            Call c_shape_r(e.Graphics, ci, wk_cmq)
    End Select
End Sub
Private Sub picCmq3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq3.Paint
    Dim ci As Integer
    Select Case get_pic_stat(3, ci)
        Case 0
            ImageListCmq.Draw(e.Graphics, 10, 10, ci - 1)
        Case 1
            Call c_shape_r(e.Graphics, ci, wk_cmq)
    End Select
End Sub
Private Sub LinkRedraw0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw0.LinkClicked, LinkRedraw3.LinkClicked, LinkRedraw2.LinkClicked, LinkRedraw1.LinkClicked
    Dim n As Integer
    n = CInt(sender.Tag)
    Call pic_clear(n)
    Call show_cmq_pic(n)
End Sub
'一覧表示ボタン
Private Sub LinkCmqShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow.LinkClicked, LinkCmqShow2.LinkClicked
    ' A cmq_load of 0 means the overview form has not been opened yet. Otherwise the existing form
    ' is shown again and brought to the front.
    If cmq_load = 0 Then
        Beam_t.frmOverView.Show()                   'フォームをロード
    Else
        Beam_t.frmOverView.Visible = True           'フォームを表示
        Beam_t.frmOverView.Activate()               'アクティブにする
    End If
End Sub
Private Sub picCmq0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCmq0.Click, picCmq1.Click, picCmq2.Click, picCmq3.Click

    Dim k As Integer
    k = CInt(sender.Tag)

    ' A negative cmq_sel means nothing has been picked in the overview, so the click is ignored.
    If cmq_sel < 0 Then Exit Sub
    ' A shape can only be placed in an empty slot (index 0).
    If cboCmqNum(k).SelectedIndex <> 0 Then
        Call err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
        Exit Sub
    End If
    Dim ci As Integer
    ' Combo entries are one higher than cmq_sel, so cmq_sel 0 selects entry 1. Setting the index
    ' raises the combo's change handler, which redraws the slot.
    ci = CInt(cmq_sel + 1)
    cboCmqNum(k).SelectedIndex = ci
End Sub
#End Region

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        ' A new shape resets option flag dati3(1) and refreshes the controls in mode 1.
        If frm_act = 0 And cboShape.SelectedIndex <> shape Then
            shape = cboShape.SelectedIndex      ' 形状更新
            dati3(1) = 0
            Call set_ctr(1)
        End If
    End Sub
#Region "計算実行"
    Private Sub LinkMembShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMembShow.LinkClicked
        ' Shapes 3, 8 and 9 cannot be sized here, so the user is told to enter the member
        ' dimensions directly.
        If shape = 3 Or shape = 8 Or shape = 9 Then
            Call err_200("部材寸法を直接入力して下さい", 0)
            Exit Sub
        End If
        Call get_val()
        ' A result of zero or less from beam_t_160 stops before the results or the section are
        ' shown.
        If beam_t_160(datf1, datf3, dati3, opt, resf) <= 0 Then Exit Sub
        Call show_res()
        Call show_section()
    End Sub
#End Region
#Region "印刷"
    '印刷
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' If either counter is zero, no print job is running.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' 前回のページ数が1の時、出力エリア数を計算する
        If pr_page_count = 1 Then
            ' On the first page, pr_init works out the print areas from the page bounds. If none
            ' fit across or down, the job ends with both counters cleared.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' beam_t_180 prints one page and returns the data left to print. Zero ends the job.
        ' Otherwise the page counters go up and another page is requested.
        pr_data_count = beam_t_180(e.Graphics)                  ' 印刷
        If pr_data_count = 0 Then                               ' 印刷データの終わり
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
#End Region
End Class
