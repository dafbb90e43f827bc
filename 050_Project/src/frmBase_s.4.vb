' Handles the form's user events. Toolbar and button clicks are passed on to the matching menu
' handlers. Option and check changes call set_ctr to reset control states. picShape is painted
' either as a stock picture picked by cboShape or, when pic_flag is 1, as a drawing that
' base_s_shape makes from dati. The input handlers do nothing unless frm_act is zero. Printing
' keeps pr_page_count and pr_data_count between PrintPage calls, so a print job must start them
' nonzero with the page count at 1.
Partial Public Class frmBase_s
    Inherits System.Windows.Forms.Form

    '対象レコード取得情報

    '表示方法

    '****************************************************************
    '   クラス：ベース（締付梁）         Class frmBase_s
    '----------------------------------------------------------------
    '   機能：M-Sモジュール
    '****************************************************************

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        ' Help opens at the keyword index only when a help file name is set. An empty name makes
        ' the menu item do nothing.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub


    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        '
        '   機能：ｼｰｹﾝｽの作成及び、印刷、ﾌﾟﾚﾋﾞｭｰ等を行う
        '
        Dim index As Integer = ToolBar1.Buttons.IndexOf(e.Button)
        ' IndexOf gives the clicked button's position, 0 to 4 here. Any other position, including
        ' -1, falls through and does nothing.
        Select Case index
            Case 0 : Call mnuOpen_Click(sender, e)                                             '開く
            Case 1 : Call mnuSave_Click(sender, e)                                         '上書き保存
            Case 2 : Call mnuPrint_Click(sender, e)                                         '印刷
            Case 3 : Call mnuPreview_Click(sender, e)                                     'ﾌﾟﾚﾋﾞｭｰ
            Case 4 : Call mnuCopy1_Click(sender, e)                                         '複写登録
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        '
        '   機能：ﾃﾞｰﾀの入出力を行う
        '
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            ' Button 0 writes the data and button 1 updates it. The actions are the same as the
            ' menu items, so both paths stay identical.
            Case 0 : Call mnuWrite_Click(sender, e)                                             '書込
            Case 1 : Call mnuUpdate_Click(sender, e)                                          '更新
        End Select
    End Sub


    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' The calculate button only forwards to the menu handler, so the calculation logic lives
        ' in one place.
        Call mnuCalc_Click(sender, e)
    End Sub

    Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        '
        '   機能：形状（図面）の表示
        '
        If pic_flag = 0 Then
            ' In picture mode the stock image at cboShape's selected index is drawn. A failed
            ' draw, for example when no shape is selected (index -1), clears the picture box
            ' instead of raising the error.
            Try
                ImageListBase2.Draw(e.Graphics, 0, 0, cboShape.SelectedIndex)
            Catch ex As Exception
                Call pic_clear()
            End Try
        Else
            ' In drawing mode the shape is built from the values in dati. get_val is called before
            ' each refresh so those values are current.
            Call base_s_shape(e.Graphics, dati)
        End If
    End Sub

    Private Sub radPic0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic0.CheckedChanged, radPic1.CheckedChanged
        '
        '   機能：形状（図面） の表示ラジオボタンの設定
        '
        If frm_act <> 0 Then Exit Sub

        ' Both radio buttons share this handler. The one that is checked decides pic_flag, which
        ' picShape_Paint reads to choose picture or drawing.
        If radPic0.Checked = True Then
            pic_flag = 0
        Else
            pic_flag = 1
            Call get_val()
        End If
        Call pic_clear()
        Call get_val()
        ' Refresh raises picShape_Paint straight away, after pic_clear and get_val have run.
        picShape.Refresh()
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        '
        '   機能：形状番号選択時に図面変更
        '
        If frm_act <> 0 Then Exit Sub

        ' Choosing a shape can change which inputs apply, so set_ctr runs first. The box is only
        ' repainted in picture mode, where the stock image depends on the selection.
        Call set_ctr()
        Call pic_clear()
        If pic_flag = 0 Then
            picShape.Refresh()
        End If
    End Sub

    Private Sub cboShape_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboShape.DrawItem
        '
        '   機能：形状（コンボボックス）にイメージリストの内容を追加
        '
        If e.Index < 0 Then Exit Sub
        ' The list is owner-drawn. Index -1 comes when there is no item to draw.
        e.DrawBackground()
        Dim b As Brush
        b = Brushes.Black
        ImageListBase1.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)
        ' Each item shows its ImageListBase1 icon at the top-left corner, with its text 60 pixels
        ' right and 24 down, beside the icon.
        e.Graphics.DrawString(CType(cboShape.Items(e.Index), String), e.Font, b, e.Bounds.X + 60, e.Bounds.Y + 24)
        e.DrawFocusRectangle()
    End Sub

    '##################################################
    '   部材寸法コントロールイベント
    '##################################################
    Private Sub radSvi10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSvi10.CheckedChanged, radSvi11.CheckedChanged, radSvi12.CheckedChanged
        '
        '   機能：材質、ばく転許容水勾配の変更
        '
        If frm_act <> 0 Then Exit Sub

        ' The three radio buttons and the check boxes below only re-run set_ctr, which sets which
        ' controls are enabled for the current choices.
        Call set_ctr()

    End Sub

    Private Sub chkFs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFs.CheckedChanged
        '
        '   機能：仮ボルトのチェックボックス変更でコントロールの状態を設定する
        '
        If frm_act <> 0 Then Exit Sub

        Call set_ctr()

    End Sub

    Private Sub chkHoyu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHoyu.CheckedChanged
        '
        '   機能：補佐材有のチェック変更でコントロールの状態設定
        '
        If frm_act <> 0 Then Exit Sub

        Call set_ctr()

    End Sub

    Private Sub chkBolt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBolt.CheckedChanged
        '
        '   機能：トルシアボルトのチェック変更でコントロールの変更
        '
        If frm_act <> 0 Then Exit Sub

        Call set_ctr()

    End Sub

    Private Sub chkAlpha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlpha.CheckedChanged
        '
        '   機能：ｶﾞｾｯﾄ鋼板のチェック変更でコントロールの変更
        '
        If frm_act <> 0 Then Exit Sub

        Call set_ctr()
    End Sub

    Private Sub chkRib_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRib.CheckedChanged
        '
        '   機能：応力補剛材のチェック変更でコントロールの変更
        '
        If frm_act <> 0 Then Exit Sub

        Call set_ctr()
    End Sub


    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '
        '   機能：印刷処理
        '

        '   印刷処理
        If pr_page_count = 0 Or pr_data_count = 0 Then
            ' When either counter is zero there is nothing to print. HasMorePages keeps its
            ' default of False, so the job ends.
            Exit Sub
        End If

        If pr_page_count = 1 Then                                           '１ページＮＯ
            ' Only the first page sets the print layout from the page size. If the layout gives
            ' zero columns or rows (pr_xn or pr_yn is zero), both counters are reset and printing
            ' stops.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' base_s_180 draws one page and returns the data count still left. For example, if it
        ' returns 5 on page 1, pr_page_count becomes 2 and HasMorePages is True. The next call
        ' then skips pr_init and prints the next page.
        pr_data_count = base_s_180(e.Graphics)
        If pr_data_count = 0 Then                                            'データ数が0なので終了
            pr_page_count = 0
            e.HasMorePages = False
        Else
            '   ページ数の加算
            pr_page_count = pr_page_count + 1
            ' max_page counts the extra pages alongside pr_page_count. It is only ever added to
            ' here and never reset.
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub


End Class
