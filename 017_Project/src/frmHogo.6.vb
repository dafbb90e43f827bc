' Routes the form's toolbar buttons, calculate button and input controls to their menu handlers,
' to load_hogo1 and load_hogo2, or to set_ctr. Most selection and checkbox changes call set_ctr
' only while frm_act is 0, so changes made while frm_act is nonzero do not trigger it. Printing is
' driven page by page through shared counters. pr_page_count and pr_data_count must both be
' nonzero before printing starts. The first page runs pr_init, and each page draws through
' hogo_180, whose returned count decides whether another page follows.
Option Strict Off
Option Explicit On


Partial Public Class frmHogo
    Inherits System.Windows.Forms.Form

#Region "フォーム内共通変数"



#End Region

#Region "ツールバーボタン押された時の処理"
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's position in the toolbar picks the menu handler, so reordering the buttons
        ' changes which command runs; any other position does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                mnuOpen_Click(sender, e)
            Case 1
                mnuSave_Click(sender, e)
            Case 2
                mnuPrint_Click(sender, e)
            Case 3
                mnuPreview_Click(sender, e)
            Case 4
                mnuCopy1_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub
#End Region
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub


#Region "箱形状変更"
    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged     '箱型の状態変更
        Dim idx As Integer              'コンボボックス識別インデックス(cboShape0->0)
        Dim shp As Integer              '箱型状態

        ' Both shape combos share this handler; the Tag gives the index into cboShape and shape.
        idx = CInt(sender.Tag)
        shp = cboShape(idx).SelectedIndex
        ' Exits when frm_act is 1 or the selection matches the stored shape, so re-selecting the
        ' same item rebuilds nothing.
        If frm_act = 1 Or shape(idx) = shp Then Exit Sub
        shape(idx) = shp

        ' The member list for this box is rebuilt before set_ctr runs.
        Call set_memb_list(idx)
        Call set_ctr()
    End Sub

    Private Sub chkShape_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShape.CheckedChanged
        If frm_act = 0 Then Call set_ctr()
    End Sub

    Private Sub chkSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSize.CheckedChanged
        '鋼材をサイズが大きい方から
        If frm_act = 0 Then Call set_ctr()
    End Sub

    Private Sub cboHinge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHinge.SelectedIndexChanged
        '両端固定状態フラグ
        If frm_act = 0 Then Call set_ctr()
    End Sub

#End Region

#Region "データ入力"
    Private Sub LinkDefault_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDefault.LinkClicked
        Call load_hogo1()
    End Sub

    Private Sub cboMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMethod.SelectedIndexChanged
        If frm_act = 0 Then Call set_ctr()
    End Sub

    Private Sub cboHogo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHogo.SelectedIndexChanged
        If frm_act = 0 Then Call set_ctr()
    End Sub

    Private Sub LinkShape_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShape.LinkClicked
        Call get_val()
        ' get_val fills datf1 first; a first value under 0.001 is treated as not entered, and
        ' load_hogo2 is skipped.
        If datf1(0) < 0.001 Then
            Call err_200("スパン長を入力してください", 0)
        Else
            Call load_hogo2(datf1, dati, resf)
        End If
    End Sub
#End Region

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Stops when either counter is zero.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' A zero from pr_init in either pr_xn or pr_yn cancels the whole print.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False : Exit Sub
            End If
        End If

        ' hogo_180 returns the remaining count; for example, a nonzero result after page 1 sets
        ' pr_page_count to 2, so pr_init is skipped on the next page.
        pr_data_count = hogo_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1 : max_page += 1 '全ページ数
            e.HasMorePages = True
        End If
    End Sub


End Class
