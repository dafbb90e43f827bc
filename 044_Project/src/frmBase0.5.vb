' Routes toolbar and button clicks on the form to its menu handlers, keeps the shape picture in
' step with the pile type and the view radio buttons, and pages out printed output. Most selection
' and check handlers return at once while RC6Mod.frm_act is nonzero, so setting controls from code
' does not retrigger set_ctr or redraws. pic_flag is shared state: the view radio buttons set it,
' and the Paint handler reads it to choose between the pile section drawing and the side view
' drawn from datf. Printing runs across repeated PrintPage calls, with pr_page_count and
' pr_data_count carrying progress from one page to the next.
Partial Public Class frmBase0
    Inherits System.Windows.Forms.Form

    '//ツールバーでの処理
    '****************************************************************************
    '機能：ツールバーイベント
    '作成：048
    '****************************************************************************
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Dispatch goes by the clicked button's position in the Buttons collection, not by its tag
        ' or text, so reordering the toolbar buttons changes which menu action runs; any index
        ' above 3 does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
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
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Uses the same position-based dispatch: indexes 0 to 2 map to mnuAdd, mnuBefore and
        ' mnuNext, and other indexes are ignored.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub
    '//ボタンのクリック
    '****************************************************************************
    '機能：ボタンのクリック
    '作成：048
    '****************************************************************************
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub
    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Call Base.load_mat1(kei_mat)
    End Sub
    '//断面図の描画
    '****************************************************************************
    '機能：断面図の描画
    '作成：048
    '****************************************************************************
    Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        If pic_flag = 0 Then '杭断面の表示
            ' Both drawings take the style that Base.get_base_style returns for the current
            ' cboPile index, so the picture follows the pile type selection.
            Call Base.base_c_draw_exp(e.Graphics, Base.get_base_style(cboPile.SelectedIndex))
        Else        '地盤側面図
            Call Base.base_c_draw_shape(e.Graphics, datf, Base.get_base_style(cboPile.SelectedIndex))
        End If
    End Sub
    '//ラジオボタンの選択
    '****************************************************************************
    '機能：ラジオボタンの選択
    '作成：048
    '****************************************************************************
    Private Sub radPic0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPic1.CheckedChanged, radPic0.CheckedChanged
        ' One handler serves both radio buttons, so a switch runs it twice (for the button that
        ' unchecks and the one that checks), and both runs set the same pic_flag value.
        If RC6Mod.frm_act <> 0 Then Exit Sub
        If radPic0.Checked = True Then      '杭断面
            pic_flag = 0
        Else        '地盤側面図
            pic_flag = 1
            ' get_val(0) runs only when switching to the side view, before the refresh that paints
            ' that view from datf.
            Call get_val(0)
        End If
        Call pic_clear()    'リサイズ等でも再描画される
        ' Refresh forces an immediate Paint, where pic_flag picks which drawing is made.
        picShape.Refresh()
    End Sub

    '//控え柱かどうかのチェックの選択
    '*******************************************************************************
    'サブルーチン：データ入力画面(040)控え柱チェックの選択
    '機能：動作時イベント
    '引数：sebder:EventArgs
    '復帰値：なし
    '*******************************************************************************
    Private Sub chkHenshin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHenshin.CheckedChanged
        If RC6Mod.frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub


    '(1)杭X方向配筋状況変更にともなう処理
    '********************************************************************************
    'サブルーチン：データ入力画面(040)※杭のX方向主筋選択リスト
    '機能：選択項目が変更されたときの処理
    '変更：001 杭のX方向の主筋を選択(本数、径)
    '変更：020 杭のX方向配筋を選択すると、杭のY方向配筋も変更する
    '着手：2001.05.25 補強
    'ver6 変更は無しですが、他にあわせて追加_20080311
    '*******************************************************************************
    Private Sub cboBar0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBar0.SelectedIndexChanged
        If RC6Mod.frm_act <> 0 Then Exit Sub
        '画面の初期設定時は処理を行わない　

        'ｙの自動設定　OK バーの種類が同じかどうか
        If chkXY.Checked <> False Then
            ' With chkXY checked, the Y bar list copies the X selection by index, which relies on
            ' both lists holding the same items in the same order.
            cboBar1.SelectedIndex = cboBar0.SelectedIndex
        End If
    End Sub

    '(18)杭のX方向配筋自動設定の選択
    '********************************************************************************
    'サブルーチン：データ入力画面(040)※杭のX方向配筋自動設定チェックの選択
    '機能：自動設定の選択状況より、杭のX方向主筋リスト設定を行う
    '変更：020 杭配筋自動設定時に、上下のチェックを外すと断面図がちらつく
    '変更：043 杭配筋自動設定時のY方向主筋数のセット位置をイベント最初に移動
    'ROUND発生の可能性は無し
    'Ver1.1 H14/9/30 補強
    'ver6 変更は無しですが、他にあわせて追加_20080311
    '*******************************************************************************
    '2005.08.13 cahnged
    Private Sub chkXY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkXY.CheckedChanged
        If RC6Mod.frm_act <> 0 Then Exit Sub

        Call set_ctr()

    End Sub

    Private Sub txtDatf9_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDatf9.LostFocus
        'X方向の被り厚入力後に、フォーカスが抜けると、X方向の回転方向、及びY方向の値に同じ値をセット
        If txtDatf9.Text <> "" And txtDatf10.Text = "" Then
            txtDatf10.Text = txtDatf9.Text
        End If
    End Sub

    Private Sub cboPile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPile.SelectedIndexChanged
        If RC6Mod.frm_act <> 0 Then Exit Sub
        Call set_ctr()
        Call pic_clear()
        ' The section view depends on the pile type, so it is repainted at once; the side view
        ' waits for its next Paint.
        If pic_flag = 0 Then picShape.Refresh()
    End Sub

    Private Sub cboPile_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboPile.DrawItem
        ' An index of -1 arrives when there is no item to draw, and Items.Item would fail on it.
        If e.Index < 0 Then Return

        e.DrawBackground()
        Dim br As Brush = Brushes.Black

        ' The image at position e.Index is drawn, so the ImageListPile order must match the
        ' cboPile items; the text is offset 40 pixels right and 8 down to sit beside the image.
        Me.ImageListPile.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)
        e.Graphics.DrawString(CType(cboPile.Items.Item(e.Index), String), e.Font, br, e.Bounds.X + 40, e.Bounds.Y + 8)
        e.DrawFocusRectangle()

    End Sub
    '//印刷
    '****************************************************************************
    '機能：印刷
    '作成：048
    '****************************************************************************
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Nothing prints unless both counters were set to nonzero values before printing started.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then                               '1頁目の初期化
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 1)
            ' If pr_init leaves pr_xn or pr_yn at zero, both counters are reset and the job ends
            ' after this empty page.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False : Exit Sub
            End If
        End If

        ' The return value of base_c_180 becomes pr_data_count; zero ends the job, and any other
        ' value asks for another page.
        pr_data_count = Base.base_c_180(e.Graphics)         '180°印刷

        If pr_data_count = 0 Then                           '終了
            pr_page_count = 0
            e.HasMorePages = False
        Else                                                'データ有り
            ' Moving pr_page_count past 1 keeps the next call from running pr_init again; max_page
            ' grows by one for each page after the first.
            pr_page_count += 1 : max_page += 1
            e.HasMorePages = True
        End If
    End Sub
End Class
