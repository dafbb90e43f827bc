' Routes the form's control events to shared handlers and keeps the title combo in step with the
' record held in current. Toolbar clicks are mapped by button position to the menu handlers, so
' reordering buttons changes which action runs. Most selection handlers return at once while the
' form-level flag frm_act is 1. cboTitle_SelectedIndexChanged saves the record being left with
' do_write before loading the chosen one with do_read. Printing advances page by page through
' pr_page_count and pr_data_count, and pr_init runs only on the first page.
Partial Public Class frmBeam_g0
    Inherits System.Windows.Forms.Form

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, _
                    ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                    Handles ToolBar1.ButtonClick
        'e.Buttonが押されたボタン
        'ToolBar1.Buttons.IndexOf(e.Button)でインデックスを取得
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            ' Positions 0 to 3 map to open, save, print and preview; any other position, such as a
            ' separator, does nothing.
            Case 0
                mnuOpen_Click(sender, e)
            Case 1
                mnuSave_Click(sender, e)
            Case 2
                mnuPrint_Click(sender, e)
            Case 3
                mnuPreview_Click(sender, e)
        End Select
    End Sub
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, _
              ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
              Handles ToolBar2.ButtonClick
        'e.Buttonが押されたボタン
        'ToolBar2.Buttons.IndexOf(e.Button)でインデックスを取得
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            ' Positions 0 to 2 map to add, previous and next; other positions are ignored.
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Keeps the title text as it stood when the list was opened.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the combo's default handling, so scrolling does
        ' not step through records; err_100 is then called with 98 and 0.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub


    '出力されたアイテムが選択(変更)されたとき
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        '数値なら数値チェックとボタン設定:文字なら登録、現番号空ならDo_write
        'get_val(1)だけを実行:但し数値データは、数値以外ならエラー処理をして処理中止
        'Do_write(current)実行
        '      レコード読み込み、current番目のレコードとして書き込む
        'current=itemlist.index+1
        'Do_read(item番目を読み込む)
        '       返戻値が1以上（正常にレコードを読めた）なら
        '           データ表示
        '            Call Set_Ctr(0)
        '            show_res:デフォルト値をコントロールへ（既存動作を変更）
        'そうでないなら(データなしなら)カーソルは元の位置へ移動（cboTitle.index=current-1)
        If frm_act = 1 Then Exit Sub
        ' The form's values are gathered first, so that do_write saves what is currently on
        ' screen.
        Call get_val(1)
        ' A result of 0 or less puts the selection back on the current record; frm_act is 1
        ' meanwhile, so the SelectedIndexChanged this raises exits at once instead of saving
        ' again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        Dim id As Integer
        ' The combo index is 0-based and records are 1-based, so selecting the third item gives id
        ' 3.
        id = cboTitle.SelectedIndex + 1
        ' current changes only after a successful read; otherwise the combo returns to the
        ' previous record.
        If do_read(id) > 0 Then
            current = id
            Call show_dat()
            Call Set_Ctr(0)
            Call show_res()
            Call set_stat()
        Else
            cboTitle.SelectedIndex = current - 1
        End If

    End Sub


    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)

    End Sub

    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged, cboShape2.SelectedIndexChanged
        Dim idx As Integer      '添字　0,１，２
        Dim j As Integer        '値
        ' Tag holds 0, 1 or 2, so one handler serves all three shape combos and indexes both
        ' cboShape and shape.
        idx = CInt(sender.Tag)
        j = cboShape(idx).SelectedIndex
        ' Reselecting the stored shape exits, so the member list is rebuilt only on a real change.
        If frm_act = 1 Or shape(idx) = j Then Exit Sub
        shape(idx) = j
        Call set_memb_list(idx)
        Call Set_Ctr(0)


    End Sub

    Private Sub cboInpShape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInpShape.SelectedIndexChanged
        ' Only user changes update the controls; changes made while frm_act is 1 are skipped.
        If frm_act = 0 Then Call Set_Ctr(0)
    End Sub


    Private Sub cboInpSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInpSize.SelectedIndexChanged
        If frm_act = 0 Then Call Set_Ctr(0)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '印刷中のデータがないなら終了
        If pr_page_count = 0 Or pr_data_count = 0 Then Return
        '初期設定（ページインデックス=1)=pr_page_count
        'pr_xn,pr_yn等の初期設定
        If pr_page_count = 1 Then
            ' On the first page pr_init is given the page size; if pr_xn or pr_yn is then 0, both
            ' counters are cleared and the job ends.
            With e.PageBounds
                Call pr_init(e.Graphics, .Width, e.PageBounds.Height)
            End With
            If pr_xn = 0 Or pr_yn = 0 Then          'データ数=0なら終了
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Return
            End If

        End If
        '        pr_data_count=一枚の原紙の印刷出力
        pr_data_count = beam_g_180(e.Graphics)
        '        元の入力データを印刷したデータ数(印刷数)を返す
        '        印刷するものがなければ０を返す
        '        印刷レコードインデックス(current)を変更（印刷した数だけ進める）
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            ' Each page that printed data adds one, so pr_init is not repeated; the first call
            ' that prints nothing resets the count to 0 and ends the job.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1  '表示データのページ数　バグ用
            e.HasMorePages = True
        End If
    End Sub
    Private Sub chkScallop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScallop.CheckedChanged
        ' Same frm_act guard as the shape combos.
        If frm_act = 0 Then Call Set_Ctr(0)
    End Sub


End Class
