' Menu, toolbar, control and print-page handlers for the form. They work through state shared
' across the class: the record count in counter, the current name and position, the file paths
' TxtFileName and XmlFileName, the job_flg value that dialogs write back, and the frm_act flag
' that mutes change handlers while the form is being reset. Loading from text or XML both go
' through col_300 and then refresh the caption and update view. Printing and preview both reset
' pr_page_count and pr_data_count to 1 before PrintDocument1 starts, because
' PrintDocument1_PrintPage drives the pages and leaves both at 0 when it stops.
Option Strict Off
Option Explicit On

Imports System.IO
Partial Public Class frmCol
    Inherits System.Windows.Forms.Form
#Region "フォーム変数"
    '計算データ
    '表示データ

#End Region

#Region "Windows フォーム デザイナで生成されたコード "
#End Region

    Private Sub mnuByText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByText.Click
        Dim a As Integer
        ' Only when records have been written in this session (t_count > 0) is inf_100(10)
        ' consulted, and a 0 result cancels the load before any dialog opens.
        If t_count > 0 Then If inf_100(10) = 0 Then Exit Sub

        With OpenFileDialog3
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                TxtFileName = .FileName
                ' col_300 reads from TxtFileName and returns the number of records loaded. A
                ' result of 0 or less leaves counter and the current position unchanged.
                a = col_300(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                If a > 0 Then
                    ' After a successful load, the position is reset to the start and the name is
                    ' cleared so the caption and update view describe the new data.
                    counter = a
                    cur_name = ""
                    current = 0
                    Me.Text = frm_caption()
                    show_update()
                End If
            End If
        End With
    End Sub
    Private Sub mnuByXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByXml.Click
        Dim txtbak As String
        Dim b As Integer
        If t_count > 0 Then If inf_100(10) = 0 Then Exit Sub

        ' The dialog opens in the folder of the last XML file, if there was one.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        With OpenFileDialog2
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                '現在のテキストを保存
                txtbak = TxtFileName
                'リストボックスの内容をテキストから読み込み
                TxtFileName = FilTmp
                'XMLファイルをテキストファイルに変換
                XmlFileName = .FileName
                ' col_300 always reads from TxtFileName, so TxtFileName is pointed at FilTmp
                ' first. XmlToText(1) must return more than 0 before the list is read.
                If XmlToText(1) > 0 Then
                    'XMLをリストボックスに読み込み
                    b = col_300(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                    ' The same post-load reset as the text path, applied only when col_300 returns
                    ' a count.
                    If b > 0 Then
                        counter = b
                        cur_name = ""
                        current = 0
                        Me.Text = frm_caption()
                        show_update()
                    End If
                End If
                'テキストを復元
                TxtFileName = txtbak
                'テンポラリファイル削除
                File.Delete(FilTmp)
            End If
        End With
    End Sub
    ''' <summary>
    ''' When bTrial is set, err_100(99, 1) is called and nothing prints.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        '印刷設定
        PrintDialog1.PrinterSettings = New Printing.PrinterSettings
        ' A fresh PrinterSettings object is assigned before the dialog is shown, so settings from
        ' an earlier dialog are not carried over.
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            With Me
                ' These must be reset here even after a preview, because the PrintPage handler
                ' leaves both counters at 0 when a job ends.
                pr_page_count = 1 'ページ数カウンタを初期化
                pr_data_count = 1 'データ数カウンタを初期化
                .PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                .PrintDocument1.DocumentName = cur_name 'プレビュー用
                .PrintDocument1.Print()
            End With
        End If
    End Sub
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim wForm As New frmPreview
        pr_page_count = 1 'ページ数カウンタを初期化
        pr_data_count = 1 'データ数カウンタを初期化
        PrintDocument1.DocumentName = cur_name 'プレビュー用
        wForm.PrintPreviewControl1.Document = PrintDocument1
        ' Pressing OK in the preview reruns the print handler, which resets the counters and shows
        ' the print dialog again.
        If wForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then mnuPrint_Click(eventSender, eventArgs)
        wForm.Dispose()
    End Sub
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg = -1 is passed into load_print_data. On return, 1 means print directly and any
        ' other value means preview.
        job_flg = -1 '強制印刷
        If load_print_data() > 0 Then
            pr_some_data = 1 'データリスト印刷フラグセット
            If job_flg = 1 Then
                mnuPrint_Click(eventSender, eventArgs)
            Else
                mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        ' The list-print flag is cleared on every path, so the next print or preview prints the
        ' normal form again.
        pr_some_data = 0 'データリスト印刷フラグクリア
    End Sub
    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub
    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub
    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        ' do_read is given the record counter. Labels and scroll bar are refreshed only if the
        ' read returns a positive value.
        If do_read(counter) > 0 Then
            show_dat() '画面にラベル表示
            set_ctr() 'スクロールバーをセット
        End If
    End Sub
    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1 '強制
        If load_title() > 0 Then
            ' load_title leaves a record number in job_flg, which do_read then reads.
            If do_read(job_flg) > 0 Then
                show_dat() '画面にラベル表示
                set_ctr() 'スクロールバーをセット
            End If
        End If
    End Sub
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1 '強制
        If load_delete() > 0 Then
            ' load_delete leaves the new record count in job_flg, and it becomes counter.
            counter = job_flg
            set_stat()
        End If
    End Sub
    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1 '強制
        If load_sort() > 0 Then set_stat()
    End Sub
    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update() '更新情報を表示
    End Sub
    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub
    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        Dim i As Integer
        get_val() '現在値取得
        ' The record is written at position counter + 1. counter advances only if do_write
        ' succeeds, so a failed write leaves the count and the form contents untouched.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            'クリア
            title = ""
            For i = 0 To 17
                txtDatf(i).Text = ""
            Next i
            ' All 28 result labels are cleared, along with the 18 data text boxes above.
            For i = 0 To 27
                lblResf(i).Text = ""
            Next i
            ' Each pass fills one group of three: i = 0 sets txtDati(0..2) and i = 1 sets
            ' txtDati(3..5), each group becoming 0, 2 and 100.
            For i = 0 To 1
                txtDati(3 * i).Value = 0
                txtDati(3 * i + 1).Value = 2
                txtDati(3 * i + 2).Value = 100
            Next i
            ' frm_act = 1 mutes the SelectedIndexChanged handlers, so resetting the combo boxes
            ' does not call set_ctr once per box. It must go back to 0 afterwards or later edits
            ' stop updating.
            frm_act = 1
            For i = 0 To 5
                cboOpt(i).SelectedIndex = 0
            Next i
            For i = 0 To 6
                txtQs(i).Text = ""
            Next i
            Me.cboSteelType.SelectedIndex = 0
            For i = 0 To 1
                cboMem(i).SelectedIndex = 0
                For j As Integer = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next
            Next
            frm_act = 0
            txtTitle.Text = title
            ' t_count counts records written in this session, and the load handlers check it
            ' before replacing data.
            t_count = t_count + 1
            update_stat()
        End If
    End Sub
    Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
        load_mat2() '材料変更
    End Sub
    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        ' With no help file configured, both help menu items do nothing.
        If help_file = "" Then Exit Sub
        System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub
    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file = "" Then Exit Sub
        System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are dispatched by their position in the toolbar, so reordering buttons changes
        ' which handler runs. Positions past 4 are ignored.
        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuOpen_Click(eventSender, eventArgs)
            Case 1
                mnuSave_Click(eventSender, eventArgs)
            Case 2
                mnuPrint_Click(eventSender, eventArgs)
            Case 3
                mnuPreview_Click(eventSender, eventArgs)
            Case 4
                mnuCopy1_Click(eventSender, eventArgs)
        End Select
    End Sub
    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Only the first two buttons of the second toolbar are handled: position 0 writes and
        ' position 1 shows the update view.
        Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuWrite_Click(eventSender, eventArgs)
            Case 1
                mnuUpdate_Click(eventSender, eventArgs)
        End Select
    End Sub
    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub
    'コンボボックス表示
    Private Sub cboSteelType_DrawItem(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DrawItemEventArgs) Handles cboSteelType.DrawItem
        Dim e As DrawItemEventArgs = eventArgs

        ' A negative Index occurs when there is no item to draw, such as an empty list.
        If e.Index < 0 Then Exit Sub
        Dim b As Brush
        e.DrawBackground()
        b = Brushes.Black
        'ImageListSteelを使用して、アイコンを描く
        Me.ImageListSteel.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)
        ' The text starts 36 pixels right of the item's left edge, past the icon, and 16 pixels
        ' below its top.
        e.Graphics.DrawString(CStr(cboSteelType.Items(e.Index)), e.Font, b, e.Bounds.X + 36, e.Bounds.Y + 16)
        '選択されている場合は、フォーカスを示す四角を描く
        e.DrawFocusRectangle()
        ' set_ctr also runs on each item redraw while frm_act is 0, not only when the selection
        ' changes.
        If frm_act = 0 Then set_ctr() '集計長更新
    End Sub
    Private Sub cboShape0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape1.SelectedIndexChanged, cboShape0.SelectedIndexChanged
        ' Both shape combos share this handler. The control's Tag gives the index (0 or 1) into
        ' cboShape and shape.
        Dim Index As Integer = eventSender.Tag
        Dim SelectedIndex As Integer
        SelectedIndex = cboShape(Index).SelectedIndex
        ' shape caches the last index applied, so reselecting the same shape, or a change made
        ' while frm_act is 1, skips rebuilding the member list.
        If frm_act = 1 Or shape(Index) = SelectedIndex Then Exit Sub
        shape(Index) = SelectedIndex
        set_memb_list(Index)
        set_ctr() '集計長更新
    End Sub
    Private Sub chkShape_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShape.CheckedChanged
        If frm_act = 0 Then set_ctr() '集計長更新
    End Sub

    Private Sub chkHoko0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHoko1.CheckedChanged, chkHoko0.CheckedChanged
        If frm_act = 0 Then set_ctr() '集計長更新
    End Sub

    Private Sub cboSteelType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSteelType.SelectedIndexChanged
        If frm_act = 0 Then set_ctr() '集計長更新
    End Sub

    Private Sub cboOpt0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOpt5.SelectedIndexChanged, cboOpt4.SelectedIndexChanged, cboOpt3.SelectedIndexChanged, cboOpt2.SelectedIndexChanged, cboOpt1.SelectedIndexChanged, cboOpt0.SelectedIndexChanged
        If frm_act = 0 Then set_ctr() '集計長更新
    End Sub

    Private Sub LinkShowGraph_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked
        ' The graph window opens only when do_calc returns a positive value, with opt and resf
        ' passed to load_col1.
        If do_calc() > 0 Then load_col1(opt, resf) 'グラフウィンドウ表示
    End Sub

#Region "印刷"
    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim e As System.Drawing.Printing.PrintPageEventArgs = eventArgs
        ' A zero counter means the job has already finished or was never set up, so the event does
        ' nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            ' Page setup runs only on the first page. If pr_init leaves pr_xn or pr_yn at 0, the
            ' job ends without drawing.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        '１ページに記載(記載した項目数)
        pr_data_count = col_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            ' max_page is incremented once for every page that returned data, and it is not reset
            ' in this handler.
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
#End Region

End Class
