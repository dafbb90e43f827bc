' Event handlers for the beam form's menus, toolbars, combos and check boxes. They share a record
' store addressed by counter (number of records) and current (1-based record shown). Most handlers
' follow the same pattern: change counter or current, load the record with do_read, then redraw
' with show_dat, set_ctr, show_res and set_stat. Printing and preview set pr_page_count and
' pr_data_count to 1 and then start PrintDocument1; its PrintPage handler calls pr_init on the
' first page and beam_180 for each page until beam_180 returns 0. While frm_act is 1, code is
' changing controls, and several handlers return without acting.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam0
	Inherits System.Windows.Forms.Form
	
	'梁 機能コード   :001-100
	

    Private Sub mnuByXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByXml.Click
        '新規データ追加（Xmlより）

        If t_count > 0 Then
            ' When records already exist, an inf_100(10) result of 0 stops the import before any
            ' dialog opens.
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' The dialog opens in the folder of the last XML file; with no previous file it keeps its
        ' own default folder.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' TxtFileName is saved and pointed at FilTmp for the duration of the import, then restored
        ' and the temporary file deleted, whether or not the import succeeded.
        Dim fil As String = TxtFileName
        TxtFileName = FilTmp
        XmlFileName = OpenFileDialog2.FileName

        If XmlToText(0) > 0 Then
            ' A positive beam_300 result becomes the new counter and also current, so the form
            ' moves to the last record.
            Dim nn As Integer = beam_300(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat)
            If nn > 0 Then
                counter = nn
                cur_name = ""
                Text = frm_caption()
                title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If

        TxtFileName = fil
        System.IO.File.Delete(FilTmp)
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        '出力

        If bTrial Then
            ' In trial mode printing is refused through err_100(99, 1) before any dialog appears.
            err_100(99, 1)
            Exit Sub
        End If

        '印刷ダイアログ
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Results are recomputed so the printed pages match the current input.
        do_calc()

        ' Both counters must be nonzero or PrintPage does nothing, and a page count of 1 makes
        ' PrintPage call pr_init on the first page.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim pwin As New frmPreview

        do_calc()

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name
        pwin.PrintPreviewControl1.Document = PrintDocument1

        ' Only OK in the preview continues to mnuPrint_Click, which shows the print dialog and
        ' recomputes again.
        If pwin.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            pwin.Dispose()
            Exit Sub
        End If
        pwin.Dispose()

        mnuPrint_Click(sender, e)
    End Sub
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data; afterwards a value of 1 selects printing,
        ' and any other value selects preview.
        job_flg = -1

        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If

        ' pr_some_data is cleared on every exit, so it is 1 only while this print or preview runs.
        pr_some_data = 0
    End Sub
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        '印刷スタイル設定
        load_prn_style()
    End Sub
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        '入力画面に戻る
        Me.Visible = False
    End Sub
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        '終了
        frmMain.Close()
    End Sub
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        '前のデータを表示
        show_before()
    End Sub
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        '次のデータを表示
        show_next()
    End Sub
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        '表示データをリセット
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
    End Sub
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        '削除

        If counter = 1 Then
            ' With a single record nothing is passed to delete_data; if inf_100(3) returns 1, both
            ' counters drop to 0 and the form closes.
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            ' AndAlso means delete_data runs only after inf_100(6) returns 1.
            If inf_100(6) = 1 AndAlso delete_data(current) > 0 Then
                counter = counter - 1
                ' Keeps current in range: with 5 records and record 5 shown, deletion gives
                ' counter 4 and current 4.
                If current > counter Then
                    current = counter
                End If

                mnuReturn_Click(sender, e)
                set_stat()
                title_set()
            End If
        End If
    End Sub
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1

        If load_delete() <= 0 Then
            Exit Sub
        End If

        ' load_delete returns the remaining record count through job_flg; current is set to it, so
        ' the last record is shown.
        counter = job_flg
        current = counter

        If do_read(current) <= 0 Then
            Exit Sub
        End If

        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        '並び替え
        job_flg = -1

        If load_sort() <= 0 Then
            Exit Sub
        End If

        ' After sorting, the view moves to the last record, and counter is unchanged.
        current = counter

        If do_read(current) <= 0 Then
            Exit Sub
        End If

        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
    End Sub
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        '新規データ追加
        frmMain.Activate()
    End Sub
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        '再計算
        do_calc()
    End Sub
    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        '使用者材料
        load_mat2()
    End Sub
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        'ヘルプ
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        'ヘルプ
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' A button's position selects the action, so reordering ToolBar1 buttons changes which
        ' handler runs.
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
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        '見出しコンボ・プルダウン
        cur_title = cboTitle.Text
    End Sub
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel

        ' Marking the wheel event handled keeps scrolling from changing the title selection;
        ' err_100(98, 0) is called instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)

    End Sub
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        '見出しコンボ
        Dim n As Integer

        ' frm_act = 1 means SelectedIndex was set by code, and the handler must not save or load.
        If frm_act = 1 Then
            Exit Sub
        End If

        ' The shown record is collected with get_val(1) and written before switching. If the write
        ' fails, the selection is set back under frm_act = 1 so this handler does not run again.
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' Combo indexes start at 0 and record numbers at 1: index 2 selects record 3.
        n = cboTitle.SelectedIndex + 1

        If do_read(n) <= 0 Then
            ' This assignment is not guarded by frm_act, so the handler runs again for the current
            ' record, writing and rereading it.
            cboTitle.SelectedIndex = current - 1
            Exit Sub
        End If

        current = n
        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        '再計算
        mnuCalc_Click(sender, e)
    End Sub
    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub
    Private Sub chkHunch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHunch.CheckedChanged
        ' Control layout is refreshed only for user changes, not while frm_act is 1.
        If frm_act = 0 Then set_ctr()
    End Sub
    Private Sub chkTanbu0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTanbu0.CheckedChanged, chkTanbu1.CheckedChanged, chkTanbu2.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub
    Private Sub chkJoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJoint.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub
    Private Sub optQs0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQs0.CheckedChanged, optQs1.CheckedChanged, optQs2.CheckedChanged
        '矩形/H型/BOX型
        If frm_act = 0 Then set_ctr()
    End Sub
    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged, cboShape2.SelectedIndexChanged
        Dim i As Integer
        Dim n As Integer
        Dim m(2) As Integer

        ' Each shape combo's Tag holds its index into cboShape and shape; Option Strict Off lets
        ' the late-bound Tag convert to Integer.
        n = sender.Tag
        i = cboShape(n).SelectedIndex
        ' set_memb_list runs only when the user picks a shape different from the one stored in
        ' shape(n).
        If frm_act = 1 Or shape(n) = i Then Exit Sub

        shape(n) = i
        set_memb_list(n)
        set_ctr()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero counter means the job has finished or was never set up, so nothing is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        If pr_page_count = 1 Then
            ' pr_init uses the page size on the first page; if pr_xn or pr_yn is 0, the job ends
            ' with no pages drawn.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0

                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_180 draws one page. A result of 0 ends the document; any other value asks for
        ' another page and increments both page counters.
        pr_data_count = beam_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
End Class
