' Event handlers for the yoh form. They route menu, toolbar and link clicks, edit the four bar
' rows stored in bar_pla, switch results between the two load cases, repaint picShape and print
' page by page. The shared flag load_flag picks the data: 0 uses res1 and res2, 1 uses res3 and
' res4. Handlers return early while frm_act is nonzero, so code that sets controls can do so
' without firing their events. pic_flag picks which drawing picShape paints.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Zip
Imports C1.C1Pdf
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing


Partial Public Class frmYoh
    Inherits System.Windows.Forms.Form

#Region "メニュー＆ボタン"
    ''' <summary>
    ''' Copies opt(0..11) into the shared svi1 before showing frmYoh1, and copies svi1 back into opt
    ''' only on OK, so Cancel leaves opt unchanged and the file is not written.
    ''' </summary>
    Private Sub mnuBar_Click(sender As Object, e As EventArgs) Handles mnuBar.Click
        Dim i As Integer
        For i = 0 To 11
            svi1(i) = opt(i)
        Next

        cur_left = Me.Left
        cur_top = Me.Top

        Dim fm As New frmYoh1
        If fm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            For i = 0 To 11
                opt(i) = svi1(i)
            Next i

            ' Writes the twelve options as 2-byte Shorts: the first at byte position &H1495 and
            ' the rest straight after it, so they fill 24 bytes in a row.
            FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
            For i = 0 To 11
                ' CShort throws OverflowException if an option lies outside -32768..32767, which
                ' would leave file number 1 open.
                Dim wk As Short = CShort(opt(i))
                If (i = 0) Then
                    FilePut(1, wk, &H1495)
                Else
                    FilePut(1, wk)
                End If
            Next i
            FileClose(1)

        End If
        fm.Dispose()
    End Sub

    Private Sub mnuUserMat_Click(sender As Object, e As EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(sender As Object, e As EventArgs) Handles mnuContents.Click
        ' An empty help_file means there is no help to show, so the click does nothing.
        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents) ' "目次の表示"
    End Sub

    Private Sub mnuSearch_Click(sender As Object, e As EventArgs) Handles mnuSearch.Click
        If help_file = "" Then Exit Sub
        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)  ' "キーワードの検索"
    End Sub

    Private Sub ToolBar1_ButtonClick(sender As Object, e As ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' The action depends on the button's position in the Buttons collection, so reordering the
        ' toolbar changes what each button does; other indices do nothing.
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

    Private Sub ToolBar2_ButtonClick(sender As Object, e As ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select

    End Sub
    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub
#End Region

#Region "Link"
    Private Sub LinkBarMat_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub
    Private Sub LinkBar2_LinkClicked1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkBar2.LinkClicked
        PanelBar.Visible = True
    End Sub

    ''' <summary>
    ''' bar_pla holds four rows: a flag in 0..3, the cboBarKei index in 4..7 and the cboBarPitch
    ''' index in 8..11, so row 2 uses bar_pla(2), bar_pla(6) and bar_pla(10).
    ''' </summary>
    Private Sub LinkBarOK_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked
        Dim i As Integer

        ' Kei index 9 and pitch index 11 are the entries LinkBarClose shows for an unset row; if
        ' any row still has one, nothing is stored and no calculation runs.
        For i = 0 To 3
            If (cboBarKei(i).SelectedIndex = 9 Or cboBarPitch(i).SelectedIndex = 11) Then Exit Sub
        Next i

        For i = 0 To 3
            bar_pla(i) = 1
            bar_pla(4 + i) = cboBarKei(i).SelectedIndex
            bar_pla(8 + i) = cboBarPitch(i).SelectedIndex
        Next i

        mnuCalc_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Hides the panel and reloads the combos from bar_pla, dropping unsaved edits; a row whose
    ''' flag is 0 or less shows the unset entries 9 and 11.
    ''' </summary>
    Private Sub LinkBarClose_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked
        Dim i As Integer
        PanelBar.Visible = False

        For i = 0 To 3
            If (bar_pla(i) <= 0) Then
                cboBarKei(i).SelectedIndex = 9
                cboBarPitch(i).SelectedIndex = 11
            Else
                cboBarKei(i).SelectedIndex = bar_pla(4 + i)
                cboBarPitch(i).SelectedIndex = bar_pla(8 + i)
            End If

        Next i
    End Sub

    ''' <summary>
    ''' Saves bar_pla into svi1 with rows and columns swapped, so row i's flag, kei and pitch become
    ''' svi1(3i), svi1(3i+1) and svi1(3i+2); for i = 1 these come from bar_pla(1), bar_pla(5) and
    ''' bar_pla(9). Rows 1, 3 and 5 of the result set for the current load case go to svf1, svf2 and
    ''' svf3.
    ''' </summary>
    Private Sub LinkBar1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked
        Dim i, j As Integer

        For i = 0 To 3
            For j = 0 To 2
                svi1(3 * i + j) = bar_pla(4 * j + i)
            Next j

            If (load_flag = 0) Then
                svf1(i) = res2(1, i)
                svf2(i) = res2(3, i)
                svf3(i) = res2(5, i)
            Else
                svf1(i) = res4(1, i)
                svf2(i) = res4(3, i)
                svf3(i) = res4(5, i)
            End If
        Next i

        ' A first svf1 value below 0.001 makes this report err_100(31, 0) and stop before
        ' load_case or any bar data changes.
        If (svf1(0) < 0.001F) Then
            err_100(31, 0)
            Exit Sub
        End If
        load_case = load_flag
        set_bar_ft1(bar_ft, 0)
        bar_310(kei_mat)
        ' If load_bar1 returns 0 or less, this exits before the write-back, so bar_pla and the
        ' results stay as they were.
        If (load_bar1() <= 0) Then Exit Sub

        ' Copies svi1 back to bar_pla with the same swap as before, then writes only svf3 back
        ' into result row 5; svf1 and svf2 are not written back.
        For i = 0 To 3
            For j = 0 To 2
                bar_pla(4 * j + i) = svi1(3 * i + j)
            Next j

            If (load_flag = 0) Then
                res2(5, i) = svf3(i)
            Else
                res4(5, i) = svf3(i)
            End If
        Next i

        mnuCalc_Click(sender, e)

    End Sub

    ''' <summary>
    ''' pic_flag 0 draws yoh_draw_exp_a or _b; pic_flag 1 draws the shape from datf, opt and res1
    ''' (load_flag 0) or res3 (load_flag 1). Style index 0 picks the _a drawing and any other index
    ''' picks _b.
    ''' </summary>
    Private Sub picShape_Paint(sender As Object, e As PaintEventArgs) Handles picShape.Paint
        If pic_flag = 0 Then
            If (cboStyle.SelectedIndex = 0) Then
                yoh_draw_exp_a(e.Graphics)
            Else
                yoh_draw_exp_b(e.Graphics)
            End If

        Else
            If (cboStyle.SelectedIndex = 0) Then
                If (load_flag = 0) Then
                    yoh_draw_shape_a(e.Graphics, datf, opt, res1, 0)
                Else
                    yoh_draw_shape_a(e.Graphics, datf, opt, res3, 1)
                End If

            Else
                If (load_flag = 0) Then
                    yoh_draw_shape_b(e.Graphics, datf, opt, res1, 0)

                Else
                    yoh_draw_shape_b(e.Graphics, datf, opt, res3, 1)
                End If

            End If

        End If

    End Sub
#End Region

#Region "その他"
    Private Sub radPic0_CheckedChanged(sender As Object, e As EventArgs) Handles radPic0.CheckedChanged, radPic1.CheckedChanged
        If (frm_act <> 0) Then Exit Sub

        ' Choosing radPic1 runs get_val first, so the shape is drawn from the current input.
        If radPic0.Checked Then
            pic_flag = 0
        Else
            pic_flag = 1
            Call get_val()
        End If

        pic_clear()
        picShape.Refresh()
    End Sub

    Private Sub cboKa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStyle.SelectedIndexChanged, cboKa.SelectedIndexChanged
        If (frm_act <> 0) Then Exit Sub
        set_ctr()
        ' Sets frm_act to 1 while resetting radPic0 and cboResult, so their own handlers return
        ' early; it is set back to 0 afterwards.
        frm_act = 1
        pic_flag = 0
        load_flag = 0
        radPic0.Checked = True
        cboResult.SelectedIndex = 0
        frm_act = 0

        If (pic_flag = 1) Then
            get_val()
        End If

        pic_clear()
        picShape.Refresh()

    End Sub

    Private Sub chkOpt0_CheckedChanged(sender As Object, e As EventArgs) Handles chkOpt0.CheckedChanged, chkOpt1.CheckedChanged, chkOpt3.CheckedChanged, chkOpt2.CheckedChanged
        If (frm_act <> 0) Then Exit Sub

        set_ctr()
    End Sub

    Private Sub cboResult_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboResult.SelectedIndexChanged
        If (frm_act <> 0) Then Exit Sub

        ' Result index 0 is the normal case and 1 is the case that uses res3 and res4.
        load_flag = cboResult.SelectedIndex
        get_val()
        ' A datf(4) below 0.001 after get_val is treated as no input, so nothing is shown.
        If datf(4) < 0.001 Then Exit Sub

        ' Asking for the earthquake case when opt(15) is 0 reports that it was not requested, then
        ' clears the picture and all 31 result labels.
        If (load_flag = 1 And opt(15) = 0) Then
            err_200("地震時の計算は指定されていません", 0)
            pic_clear()

            Dim i As Integer
            For i = 0 To 30
                lblResf(i).Text = ""
            Next i

        Else
            show_res()
            If (pic_flag = 1) Then
                pic_clear()
                picShape.Refresh()
            End If
        End If

    End Sub

    Private Sub txtDatf10_LostFocus(sender As Object, e As EventArgs) Handles txtDatf10.LostFocus
        ' Copies the value into the paired box only when that box is empty, so an entered value is
        ' never overwritten.
        If (txtDatf10.Text <> "" And txtDatf11.Text = "") Then txtDatf11.Text = txtDatf10.Text
    End Sub

    Private Sub txtDatf8_LostFocus(sender As Object, e As EventArgs) Handles txtDatf8.LostFocus
        If (txtDatf8.Text <> "" And txtDatf9.Text = "") Then txtDatf9.Text = txtDatf8.Text
    End Sub
#End Region

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' With either counter at zero, the page comes out blank and HasMorePages stays False,
        ' which ends the job.
        If pr_page_count = 0 Or pr_data_count = 0 Then
        Else

            Dim r As Rectangle
            ' Page size is read only on the first page; if pr_init leaves pr_xn or pr_yn at zero,
            ' both counters are reset and printing stops.
            If pr_page_count = 1 Then
                r = e.PageBounds
                pr_init(e.Graphics, r.Width, e.PageBounds.Height, 1)
                If pr_xn = 0 Or pr_yn = 0 Then
                    pr_page_count = 0
                    pr_data_count = 0
                    e.HasMorePages = False
                    Exit Sub
                End If
            End If
            ' A nonzero return from yoh_180 asks for another page; for example, returns of
            ' nonzero, nonzero and then zero print three pages, and max_page goes up by 2.
            pr_data_count = yoh_180(e.Graphics)
            If pr_data_count = 0 Then
                pr_page_count = 0
                e.HasMorePages = False
            Else
                pr_page_count = pr_page_count + 1
                max_page = max_page + 1
                e.HasMorePages = True
            End If
        End If
    End Sub

End Class
