' Handles the rebar-entry panel, the calculate button, option and display changes, and
' page-by-page printing for this form. The rebar panel and the loader share bar_pla, which holds
' three blocks of eight slots: a used flag at 0-7, the diameter combo index at 8-15 and the pitch
' combo index at 16-23. Which of the eight slots apply is decided by refr(dati(2), slot).
' Accepting the panel, loading rebar data and the calculate button all end in mnuCalc_Click.
' Printing is driven by the shared counters pr_page_count and pr_data_count.
Option Strict On
Option Explicit On

Partial Public Class frmKai
    Inherits System.Windows.Forms.Form

#Region "グローバル変数"
#End Region

#Region "配筋入力"
    Private Sub LinkBarOK_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked
        Dim ii As Integer

        ' For each slot enabled for the current selection, the panel's diameter and pitch are
        ' copied into bar_pla. Diameter index 9 and pitch index 11 are the values LinkBarClose
        ' puts in unused slots. If an enabled slot still holds either of them, the handler returns
        ' without calculating, but slots already copied keep their new values.
        For ii = 0 To 7
            If refr(dati(2), ii) = 1 Then
                bar_pla(ii) = 1
                bar_pla(8 + ii) = cboBarKei(ii).SelectedIndex
                bar_pla(16 + ii) = cboBarPitch(ii).SelectedIndex
                If bar_pla(8 + ii) = 9 Or bar_pla(16 + ii) = 11 Then
                    Exit Sub
                End If
            End If
        Next ii
        '
        '**依存度を算出する処理
        mnuCalc_Click(sender, e)
    End Sub
    Private Sub LinkBarClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked
        Dim ii As Integer
        '
        PanelBar.Visible = False
        ' Reloads the combos from bar_pla, so edits made since the last accept are discarded. A
        ' slot that is disabled or has a flag of 0 or less is reset to diameter 9 and pitch 11.
        For ii = 0 To 7
            If refr(dati(2), ii) <> 1 Or bar_pla(ii) <= 0 Then
                cboBarKei(ii).SelectedIndex = 9
                cboBarPitch(ii).SelectedIndex = 11
            Else
                cboBarKei(ii).SelectedIndex = bar_pla(8 + ii)
                cboBarPitch(ii).SelectedIndex = bar_pla(16 + ii)
            End If
        Next ii
    End Sub
    '
    Private Sub LinkBar1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked
        Dim i As Integer
        Dim j As Integer
        Dim ct As Integer
        Dim ii As Integer
        Dim jj As Integer
        '
        If dati(2) = -1 Then                    'データ画面で管を選んでいない時はErr処理をする
            Call err_100(31, 0)                 'エラーｺｰﾄﾞ出力
            Exit Sub
        Else
            ' Sets which slots keep their current rebar. For dati(2) of 0 or 1, i=3 and j=4 give
            ' slots 4-7. For 2, i=7 and j=0 give slots 0-7. Above 2, slots whose index divided by
            ' 2 is 0 or 2 are used, so 0, 1, 4 and 5.
            If dati(2) < 2 Then
                job_flg = 1
                i = 3
                j = 4
            ElseIf dati(2) = 2 Then
                job_flg = 2
                i = 7
                j = 0
            Else
                job_flg = 3
            End If
        End If
        '
        If job_flg <= 2 Then        '複数配筋の移し処理
            For ii = 0 To i
                For jj = 0 To 2         '鉄筋径の移し
                    ' svi1 packs three values per kept slot: flag, diameter and pitch. For
                    ' example, ii=1 and j=4 read bar_pla(5), bar_pla(13) and bar_pla(21) into
                    ' svi1(3) to svi1(5).
                    svi1(3 * ii + jj) = bar_pla(8 * jj + ii + j)
                Next jj
                svf1(ii) = resf(1, ii + j)          '鉄筋末端からの配筋位置(mm)
                svf2(ii) = resf(3, ii + j)          '格子鉄筋１ｍ当り枚数(枚)
                svf3(ii) = resf(4, ii + j)          '鉄筋重量(kN)
            Next ii
        Else                            '１段配筋の移し処理
            ct = 0
            For ii = 0 To 7
                ' ct numbers only the matching slots, so slot 5 (5\2=2) is stored as the fourth
                ' entry, ct=3.
                If ii \ 2 = 0 Or ii \ 2 = 2 Then        'Stirrup又はTie筋
                    For jj = 0 To 2         '鉄筋径の移し
                        svi1(3 * ct + jj) = bar_pla(8 * jj + ii)
                    Next jj
                    svf1(ct) = resf(1, ii)          '鉄筋末端からの配筋位置(mm)
                    svf2(ct) = resf(3, ii)          '格子鉄筋１ｍ当り枚数(枚)
                    svf3(ct) = resf(4, ii)          '鉄筋重量(kN)
                    ct = ct + 1
                End If
            Next ii
        End If

        ' Clears the load-area and weight states before reading, so the next calculation redoes
        ' them.
        load_case = 0                       '負担面積・分布状態の再計算要求（0=要）
        Call set_bar_ft1(bar_ft, 0)         '重量計算要求（0=要）
        Call bar_310(kei_mat)               '初期化処理
        '
        If load_bar1() > 0 Then             '配筋データを読込む
            If dati(2) <= 2 Then
                For ii = 0 To i
                    For jj = 0 To 2         '鉄筋径の移し
                        bar_pla(8 * jj + ii + j) = svi1(3 * ii + jj)
                    Next jj
                    resf(4, ii + j) = svf3(ii)                       '鉄筋重量(kN)
                Next ii
            Else
                ct = 0
                For ii = 0 To 7
                    If ii \ 2 = 0 Or ii \ 2 = 2 Then        'Stirrup又はTie筋
                        For jj = 0 To 2         '鉄筋径の移し
                            bar_pla(8 * jj + ii) = svi1(3 * ct + jj)
                        Next jj
                        resf(4, ii) = svf3(ct)                       '鉄筋重量(kN)
                        ct = ct + 1
                    End If
                Next ii
            End If

            Call mnuCalc_Click(sender, e)
        End If
    End Sub
#End Region

#Region "計算ボタン"
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)


    End Sub
#End Region

#Region "オプション10"
    Private Sub cboOpt10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOpt10.SelectedIndexChanged, cboOpt11.SelectedIndexChanged, cboOpt12.SelectedIndexChanged
        ' Redraws only while frm_act is 0.
        If frm_act = 0 Then                         '作業領域の表示処理
            Call set_ctr()
        End If
    End Sub
#End Region

#Region "外力表示ボタン操作時の処理"
    Private Sub radPic0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPic0.CheckedChanged, radPic1.CheckedChanged
        If frm_act = 0 Then                         '作業領域の表示処理
            ' pic_flag picks the drawing used by picShape_Paint: 0 for kai_draw_exp, 1 for
            ' kai_draw_shape, which first re-reads the values through get_val. Refresh then raises
            ' Paint.
            If radPic0.Checked = True Then
                pic_flag = 0
            Else
                pic_flag = 1
                Call get_val()                      'データ読込
            End If
            Call pic_clear()
            picShape.Refresh()
        End If
    End Sub
    '
    Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        Dim g As Graphics

        If pic_flag = 0 Then
            g = e.Graphics              '建て込み図
            Call kai_draw_exp(g)
        Else
            g = e.Graphics              '建て込み図
            Call kai_draw_shape(g, datf, opt1) '建て込み図
        End If
    End Sub
#End Region

#Region "印刷処理"
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero page count means no print job is active.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        '
        If pr_page_count = 1 Then
            ' The layout is set up from the page bounds on the first page only. When it gives no
            ' printable area, printing stops with no pages.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)          '印刷環境情報セット
            If pr_xn = 0 Or pr_yn = 0 Then                      '印刷可能領域なしの時
                pr_page_count = 0                               '印刷を終了する
                pr_data_count = 0                               '印刷を終了する
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        '
        '１頁印刷
        pr_data_count = kai_180(e.Graphics)
        '
        '次のブロックがあるかのチェック
        If pr_data_count = 0 Then                           '印刷する行列データなし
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
