' Handles the events of a form that has five matching slots, each with a combo box, a picture box,
' radio buttons and links, and each handler takes the slot number from the sender's Tag. frm_act
' is set to 1 around changes the code makes to controls itself, and the combo and data-mode
' handlers return early while it is set. Changing a slot's combo clears and redraws that slot,
' refreshes the controls with set_ctr and then records the choice in pic_cmq_index. Clicking a
' picture writes cmq_sel into an empty slot's combo, so it goes through that same path. Printing
' keeps its place between pages in pr_page_count and pr_data_count.
Option Strict Off
Option Explicit On
Partial Public Class frmCmq0
	Inherits System.Windows.Forms.Form

	Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub cboCmqNum0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            cboCmqNum4.SelectedIndexChanged, cboCmqNum3.SelectedIndexChanged, _
        cboCmqNum2.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged, _
        cboCmqNum0.SelectedIndexChanged
        ' One handler serves all five combos, and sender.Tag picks which slot and which entries of
        ' the control arrays it uses.
        Dim Index As Integer
		Dim num As Integer
		
		' Returns at once when the change came from the code, such as the rollback below, so a
		' selection is never handled twice.
		If frm_act Then Exit Sub
		
		'Get index of control array
        Index = sender.Tag
		
		num = cboCmqNum(Index).SelectedIndex
		
		'if same index
		If pic_cmq_index(Index) = num Then Exit Sub
		
		'when cmq_com drop down was selected 0
		If num = 0 AndAlso inf_100(11) = 0 Then
			
			frm_act = 1
			cboCmqNum(Index).SelectedIndex = pic_cmq_index(Index)
			frm_act = 0
			
			Exit Sub
		End If
		' The slot's display is reset to its first radio option before it is redrawn.
		frm_act = 1
		radCmqPic(Index, 0).Checked = True
		frm_act = 0
		pic_clear(Index)
		show_cmq_label(Index)
		show_cmq_pic(Index)
		
		set_ctr()
		
		' This is stored last, so pic_cmq_index still holds the previous selection while the label
		' and picture are rebuilt above.
		pic_cmq_index(Index) = num
	End Sub
    Private Sub radDati10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            radDati11.CheckedChanged, radDati10.CheckedChanged
        ' Switching between the two data modes reinitialises everything through init_cmq, unless
        ' the change came from the code.
        If frm_act Then Exit Sub
		
		init_cmq()
		set_ctr()
	End Sub
    Private Sub radPic0_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            radPic0_1.CheckedChanged, radPic0_0.CheckedChanged, radPic4_0.CheckedChanged, _
            radPic4_1.CheckedChanged, radPic3_0.CheckedChanged, radPic3_1.CheckedChanged, _
            radPic2_0.CheckedChanged, radPic2_1.CheckedChanged, _
            radPic1_0.CheckedChanged, radPic1_1.CheckedChanged
        Dim Index As Integer

        ' CheckedChanged fires both for the button that turns off and for the one that turns on,
        ' so one switch redraws the slot twice.
        Index = sender.Tag
        pic_clear(Index)
		
		show_cmq_pic(Index)
    End Sub
    Private Sub picCmq0_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint
        Dim num As Integer
		Dim ans As Integer
		
        ' num picks how to draw: 0 draws image-list entry ans - 1 at (10,10), so ans counts from
        ' 1; 1 draws through c_shape_r; any other value leaves the box blank.
        num = get_pic_stat(0, ans)
        If num = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ans - 1)
        ElseIf num = 1 Then
            c_shape_r(e.Graphics, ans, wk_cmq)
        End If
    End Sub
    Private Sub picCmq1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint
        Dim num As Integer
		Dim ans As Integer
		
        num = get_pic_stat(1, ans)
        If num = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ans - 1)
        ElseIf num = 1 Then
            c_shape_r(e.Graphics, ans, wk_cmq)
        End If
    End Sub
    Private Sub picCmq2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint
        Dim num As Integer
		Dim ans As Integer
        num = get_pic_stat(2, ans)
        If num = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ans - 1)
        ElseIf num = 1 Then
            c_shape_r(e.Graphics, ans, wk_cmq)
        End If
    End Sub
    Private Sub picCmq3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq3.Paint
        Dim num As Integer
		Dim ans As Integer

        num = get_pic_stat(3, ans)
        If num = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ans - 1)
        ElseIf num = 1 Then
            c_shape_r(e.Graphics, ans, wk_cmq)
        End If
    End Sub
    Private Sub picCmq4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq4.Paint
        Dim num As Integer
        Dim ans As Integer

        num = get_pic_stat(4, ans)
        If num = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, ans - 1)
        ElseIf num = 1 Then
            c_shape_r(e.Graphics, ans, wk_cmq)
        End If
    End Sub
    Private Sub LinkRedraw0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw3.LinkClicked, LinkRedraw2.LinkClicked, LinkRedraw1.LinkClicked, LinkRedraw0.LinkClicked, LinkRedraw4.LinkClicked
        Dim Index As Integer

		'Get index of control array...
        Index = sender.Tag
		
        'Redraw picture 
        pic_clear(Index)
		show_cmq_pic(Index)
		
	End Sub
    Private Sub LinkCmqShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow.LinkClicked
        ' When cmq_load is 0 the overview form is shown; otherwise the existing one is made
        ' visible and brought to the front.
        If cmq_load = 0 Then
            frmOverView.Show()
        Else
            frmOverView.Visible = True
            frmOverView.Activate()
        End If
    End Sub
    Private Sub picCmq0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCmq4.Click, picCmq3.Click, picCmq2.Click, picCmq1.Click, picCmq0.Click
        Dim Index As Integer
		Dim num As Integer
		
        'num(index of control array of CmqCom control) = current cmq number + 1
        Index = sender.Tag
        ' Nothing is done when cmq_sel is negative, meaning no item is selected.
        If cmq_sel < 0 Then Exit Sub
        ' Only an empty slot (combo entry 0) can take a new item; otherwise the user is told to
        ' delete the current load shape first.
        If cboCmqNum(Index).SelectedIndex <> 0 Then
            err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
            Exit Sub
        End If
		
		'Get index of selected cmq by pic control array number
		num = cmq_sel + 1
		
		'Get index by mode
		If (radDati10.Checked And num > MAX_CMQ_NORMAL) Or (radDati11.Checked And num <= MAX_CMQ_NORMAL) Then
			
            err_200("この荷重形はセットできません", 0)
			
			Exit Sub
			
		End If
		'If Dati11 mode, get relative index
		If radDati11.Checked = True Then
			' Example: with MAX_CMQ_NORMAL = 10, num 12 becomes 2 in the second mode.
			num = num - MAX_CMQ_NORMAL
		End If
		
		cboCmqNum(Index).SelectedIndex = num
	End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'Use  e.Graphics, e.MarginBounds or e.PageBounds as needed,
        'and set e.HasMorePages to true/false.    


        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' Only the first page sets up the layout from the page size; if pr_xn or pr_yn is zero,
        ' nothing fits and the job ends.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If

        End If
        ' cmq0_180 prints one page and returns the data still left; zero ends the job, and any
        ' other value asks for another page.
        pr_data_count = cmq0_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1 : max_page += 1
            e.HasMorePages = True
        End If

    End Sub
    Private Sub LinkName0_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles _
            LinkName0.LinkClicked, LinkName1.LinkClicked, LinkName2.LinkClicked, _
            LinkName3.LinkClicked, LinkName4.LinkClicked
        Dim num As Integer

        'ラベルの内容をクリックで頂点左下座標読み込み
        num = sender.tag
        Dim t As String = lblName(num).Text
        ' The label text is written back only when load_name returns a positive value.
        If load_name(t) > 0 Then
            lblName(num).Text = t
        End If
    End Sub
End Class
