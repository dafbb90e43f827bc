' Handles the form's user events: help menu items, toolbar buttons routed by position to menu
' handlers, title-combo switching between records, and five parallel load-shape slots told apart
' by the sender's Tag. Each slot combines a number combo, a picture box, radio buttons and link
' labels, and keeps its last accepted combo index in pic_cmq_index. The shared frm_act flag is set
' to 1 around selection changes made from code, so the change handlers that check it exit instead
' of reacting to their own reset. Switching records writes the current record before reading the
' new one. Printing advances page by page through pr_page_count and pr_data_count.
Option Strict Off
Option Explicit On 
Partial Public Class frmCmq00
    Inherits System.Windows.Forms.Form

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' The help menu items do nothing when no help file path is set.
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their position in the toolbar's collection, so reordering them
        ' changes which menu handler runs; an index not listed is ignored.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuOpen_Click(sender, e)
            Case 1
                Call mnuSave_Click(sender, e)
            Case 2
                Call mnuPrint_Click(sender, e)
            Case 3
                Call mnuPreview_Click(sender, e)
        End Select
    End Sub
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuAdd_Click(sender, e)
            Case 1
                Call mnuBefore_Click(sender, e)
            Case 2
                Call mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = cboTitle.Text  '一つ前の名称のレベルチェックに使う
    End Sub
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the combo from changing records on scroll, so a
        ' record switch happens only through an explicit pick; the user is then told through
        ' err_100.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        Call err_100(&H62, 0)
    End Sub
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim ct As Integer
        Dim ret As Integer

        ' A value of 1 means the selection is being set from code, not by the user.
        If frm_act = 1 Then
            Exit Sub
        End If

        ' The record being left is written first; a result of zero or less cancels the switch and
        ' puts the combo back on that record under the frm_act guard.
        Call get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' Records are one-based: picking the item at index 0 reads record 1, and record 3 is shown
        ' at SelectedIndex 2.
        ct = cboTitle.SelectedIndex + 1

        ret = do_read(ct)
        ' current changes only after a successful read; otherwise the combo returns to the record
        ' still loaded.
        If ret > 0 Then
            current = ct
            Call show_dat()
            Call set_ctr()
            call show_res()
            call set_stat()
        Else
            cboTitle.SelectedIndex = current - 1
        End If

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub

    Private Sub cboCmqNum0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCmqNum0.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged,
                                                                                                            cboCmqNum2.SelectedIndexChanged, cboCmqNum3.SelectedIndexChanged, cboCmqNum4.SelectedIndexChanged
        Dim ret As Integer
        Dim tag As Integer
        Dim cn As Integer

        If frm_act = 1 Then
            Exit Sub
        End If

        ' The Tag of whichever of the five combos raised the event is the slot index into
        ' cboCmqNum, pic_cmq_index and radCmqPic.
        tag = sender.Tag
        cn = cboCmqNum(tag).SelectedIndex

        ' An unchanged index needs no work, which also absorbs the event raised when a selection
        ' is put back.
        If pic_cmq_index(tag) = cn Then
            Exit Sub
        End If

        ' Index 0 empties the slot, so the user is asked first; an answer of 0 restores the
        ' previous index and leaves the slot as it was.
        If cn = 0 Then
            ret = inf_100(11)  'msg 新しい荷重形がセットされます。現在の荷重形は削除されますがよろしいですか
            If ret = 0 Then
                frm_act = 1
                cboCmqNum(tag).SelectedIndex = pic_cmq_index(tag)
                frm_act = 0
                Exit Sub
            End If
        End If

        ' The slot's first radio button is set while guarded, so the change happens without
        ' running the frm_act-checking handlers.
        frm_act = 1
        radCmqPic(tag, 0).Checked = True
        frm_act = 0

        Call pic_clear(tag)
        Call show_cmq_label(tag)
        Call show_cmq_pic(tag)
        Call set_ctr()
        ' The accepted index is stored only after the slot has been redrawn and the controls
        ' updated.
        pic_cmq_index(tag) = cn

    End Sub

    Private Sub radDati10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDati10.CheckedChanged, radDati11.CheckedChanged
        If frm_act = 1 Then
            Exit Sub
        End If
        ' CheckedChanged fires on both buttons when the choice moves from one to the other, so
        ' this reinitialises twice per switch.
        init_cmq()
        Call set_ctr()
    End Sub

    Private Sub radPic0_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic0_0.CheckedChanged, radPic0_1.CheckedChanged, radPic1_0.CheckedChanged,
                                                                                                        radPic1_1.CheckedChanged, radPic2_0.CheckedChanged, radPic2_1.CheckedChanged,
                                                                                                        radPic3_0.CheckedChanged, radPic3_1.CheckedChanged, radPic4_0.CheckedChanged,
                                                                                                        radPic4_1.CheckedChanged
        Dim tag As Integer

        ' Both radio buttons of a slot share that slot's Tag, so either one redraws the same
        ' picture box.
        tag = sender.Tag
        Call pic_clear(tag)
        Call show_cmq_pic(tag)

    End Sub

    Private Sub picCmq0_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint
        Dim v1 As Integer
        Dim ret As Integer
        ' With v1 as get_pic_stat leaves it, mode 0 draws image v1 from the one-based list (v1 = 1
        ' draws image 0) at offset 10,10, mode 1 draws a shape through c_shape_r from wk_cmq, and
        ' any other mode leaves the box blank.
        ret = get_pic_stat(0, v1)
        If ret = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, v1 - 1)
        ElseIf ret = 1 Then
            Call c_shape_r(e.Graphics, v1, wk_cmq)
        End If
    End Sub

    Private Sub picCmq1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint
        Dim v1 As Integer
        Dim ret As Integer

        ' Same drawing rule as slot 0, applied to slot 1.
        ret = get_pic_stat(1, v1)
        If ret = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, v1 - 1)
        ElseIf ret = 1 Then
            Call c_shape_r(e.Graphics, v1, wk_cmq)
        End If
    End Sub

    Private Sub picCmq2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint
        Dim v1 As Integer
        Dim ret As Integer
        ret = get_pic_stat(2, v1)
        If ret = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, v1 - 1)
        ElseIf ret = 1 Then
            Call c_shape_r(e.Graphics, v1, wk_cmq)
        End If
    End Sub

    Private Sub picCmq3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq3.Paint
        Dim v1 As Integer
        Dim ret As Integer
        ' Same drawing rule, applied to slot 3.
        ret = get_pic_stat(3, v1)
        If ret = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, v1 - 1)
        ElseIf ret = 1 Then
            Call c_shape_r(e.Graphics, v1, wk_cmq)
        End If
    End Sub

    Private Sub picCmq4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq4.Paint
        Dim v1 As Integer
        Dim ret As Integer
        ret = get_pic_stat(4, v1)
        If ret = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, v1 - 1)
        ElseIf ret = 1 Then
            Call c_shape_r(e.Graphics, v1, wk_cmq)
        End If
    End Sub

    Private Sub LinkRedraw0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw0.LinkClicked, LinkRedraw1.LinkClicked, LinkRedraw2.LinkClicked, LinkRedraw3.LinkClicked, LinkRedraw4.LinkClicked
        Dim tag As Integer

        ' The redraw link clears the slot's picture and draws it again without changing its
        ' selection.
        tag = sender.Tag
        Call pic_clear(tag)
        Call show_cmq_pic(tag)

    End Sub

    Private Sub LinkCmqShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow.LinkClicked
        ' With cmq_load at 0 the overview form is shown; otherwise it is made visible again and
        ' brought to the front.
        If cmq_load = 0 Then
            Cmq0.frmOverView.Show()
        Else
            Cmq0.frmOverView.Visible = True
            Cmq0.frmOverView.Activate()
        End If
    End Sub

    Private Sub picCmq0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCmq0.Click, picCmq1.Click, picCmq2.Click, picCmq3.Click, picCmq4.Click
        Dim tag As Integer
        tag = sender.Tag

        ' A negative cmq_sel means no shape has been picked in the overview, so a click does
        ' nothing.
        If cmq_sel < 0 Then
            Exit Sub
        End If

        ' A slot must be emptied (index 0) before another shape can be placed in it.
        If cboCmqNum(tag).SelectedIndex <> 0 Then   ' 荷重形がセットされている
            Call err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
        Else
            Dim cmq_num As Integer
            ' cmq_sel is zero-based; radDati10 accepts numbers 1 to MAX_CMQ_NORMAL and radDati11
            ' only those above it, renumbered from 1, so cmq_sel = MAX_CMQ_NORMAL + 2 under
            ' radDati11 gives cmq_num MAX_CMQ_NORMAL + 3 and then index 3.
            cmq_num = cmq_sel + 1
            If (radDati10.Checked And cmq_num > MAX_CMQ_NORMAL) Or (radDati11.Checked And cmq_num <= MAX_CMQ_NORMAL) Then
                Call err_200("この荷重形はセットできません", 0)
            Else
                If radDati11.Checked Then
                    cmq_num = cmq_num - MAX_CMQ_NORMAL
                End If
                ' Setting the index raises the combo's SelectedIndexChanged handler, which redraws
                ' the slot and records the index.
                cboCmqNum(tag).SelectedIndex = cmq_num
            End If
        End If

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' When no job is in progress the handler returns without setting HasMorePages, so printing
        ' stops.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        ' The first page sets up the layout from the page size; a zero pr_xn or pr_yn means
        ' nothing fits, so the job is reset and ended.
        If pr_page_count = 1 Then
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' cmq0_180 draws the page, and its result becomes pr_data_count; zero ends the job,
        ' otherwise both page counters advance and another page is requested.
        pr_data_count = cmq0_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    Private Sub LinkName0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkName0.LinkClicked, LinkName1.LinkClicked, LinkName2.LinkClicked, LinkName3.LinkClicked, LinkName4.LinkClicked

        Dim tag As Integer
        Dim tl As String
        tag = sender.Tag

        tl = lblName(tag).Text
        Dim ret As Integer
        ' The label is updated with tl only when load_name returns a positive value.
        ret = load_name(tl)
        If ret > 0 Then
            lblName(tag).Text = tl
        End If

    End Sub

End Class
