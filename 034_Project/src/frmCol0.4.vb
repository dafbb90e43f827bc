' Handles the menu, toolbar and control events of this part of frmCol0: importing records from XML
' or text, printing and previewing, moving between records, erasing, deleting and sorting them,
' and reacting to input changes. Each import loads records through col_200 or col_300 and then
' shows the last one through do_read followed by show_dat, set_ctr, show_res and set_stat. The
' shared flag frm_act marks changes that the code makes to the controls itself; while it is 1 most
' change handlers return at once. Printing sets pr_page_count and pr_data_count to 1 before
' PrintDocument1 raises PrintPage, which then draws pages until col_180 returns zero.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf
Partial Public Class frmCol0
	Inherits System.Windows.Forms.Form
	
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim data_count As Integer
        ' When t_count is positive, inf_100(10) is called first, and a zero result cancels the
        ' import before any dialog opens.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        ' The dialog starts in the folder of the last XML file; this is skipped until a file name
        ' has been kept, since GetDirectoryName needs a path.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName

            ' col_200 returns the number of records it loaded; a result of zero or less leaves
            ' counter, current and the caption as they were.
            data_count = col_200(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)

            If data_count > 0 Then
                ' counter and current both take the loaded count, so the last record is shown; for
                ' example 5 records gives current 5. cur_name is cleared before frm_caption builds
                ' the caption.
                counter = data_count
                cur_name = ""
                Me.Text = frm_caption()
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
    End Sub
	
    Private Sub mnuByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByText.Click
        Dim data_count As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        If OpenFileDialog3.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtFileName = OpenFileDialog3.FileName
            ' Same flow as the XML import, but col_300 reads the file named by TxtFileName.
            data_count = col_300(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)

            If data_count > 0 Then
                counter = data_count
                cur_name = ""
                Me.Text = frm_caption()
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
    End Sub

    Private Sub mnuByXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByXml.Click

        Dim data_count As Integer
        Dim s As String

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The user's text file name is kept in s while TxtFileName points at FilTmp, so
            ' XmlToText(1) and col_300 go through that temporary file.
            s = TxtFileName
            TxtFileName = FilTmp
            XmlFileName = OpenFileDialog2.FileName
            ' Only a positive result from XmlToText(1) leads to loading.
            If XmlToText(1) > 0 Then
                data_count = col_300(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
                If data_count > 0 Then
                    counter = data_count
                    cur_name = ""
                    Me.Text = frm_caption()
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
            ' This runs after both success and failure of the conversion, so TxtFileName names the
            ' user's file again and FilTmp is removed.
            TxtFileName = s
            System.IO.File.Delete(FilTmp)
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' When bTrial is set, err_100(99, 1) is called and no printer dialog is shown.
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings object is given to the dialog each time, so it starts from the
        ' default settings rather than the previous choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' do_calc runs before printing. The two counters are set to 1 because PrintPage draws
            ' nothing while either is zero and sets up the layout when pr_page_count is 1.
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim fpr As New frmPreview

        ' Preview uses the same PrintDocument1 and the same counter reset. An OK result from the
        ' preview form hands over to mnuPrint_Click, which resets the counters again and asks for
        ' a printer.
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        fpr.PrintPreviewControl1.Document = PrintDocument1
        If fpr.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        fpr.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data. Afterwards a value of 1 chooses direct
        ' printing and any other value chooses preview. pr_some_data stays 1 only while that print
        ' or preview runs and is reset to 0 whatever load_print_data returned.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' The form is hidden, not closed.
        Me.Visible = False
    End Sub
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Ending closes frmMain rather than this form.
        frmMain.Close()
    End Sub
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Shows record current again from do_read; unlike the import paths this does not call
        ' set_stat.
        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If
    End Sub
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' With a single record, inf_100(3) returning 1 zeroes counter and current and closes the
        ' form. With more records, inf_100(6) returning 1 asks delete_data to remove record
        ' current.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            If inf_100(6) = 1 Then
                If delete_data(current) > 0 Then
                    counter = counter - 1
                    ' current is kept within range: with 4 records and current 4, deleting leaves
                    ' counter 3 and current 3, while deleting record 2 of 4 keeps current at 2.
                    If current > counter Then
                        current = counter
                    End If
                    mnuReturn_Click(sender, e)
                    set_stat()
                    Call title_set()
                End If
            End If
        End If
    End Sub
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' load_delete leaves the remaining record count in job_flg, so counter and current
            ' take that value and the last record is shown.
            counter = job_flg
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                Call title_set()
            End If
        End If
    End Sub
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            ' Sorting leaves counter unchanged and moves current to the last record.
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                Call title_set()
            End If
        End If
    End Sub
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    '---------------------------------------------------------------
    'ToolBar1のボタンが押された時に実行されるプロシージャ
    '---------------------------------------------------------------
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Buttons are dispatched by position: indexes 0 to 3 run open, save, print and preview,
        ' and any other index does nothing. Reordering the toolbar buttons therefore changes which
        ' handler runs.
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

    '---------------------------------------------------------------
    'ToolBar2のボタンが押された時に実行されるプロシージャ
    '---------------------------------------------------------------
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        ' Indexes 0 to 2 run add, previous and next; other buttons do nothing.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuAdd_Click(sender, e)
            Case 1
                Call mnuBefore_Click(sender, e)
            Case 2
                Call mnuNext_Click(sender, e)
        End Select
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' cur_title keeps the text that was shown when the list opened.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the wheel from changing the selection, which would
        ' otherwise raise SelectedIndexChanged and switch records; err_100(98, 0) is called
        ' instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim num As Integer

        ' frm_act is 1 when the code itself sets SelectedIndex, as on the lines below, so that no
        ' record switch happens.
        If frm_act = 1 Then
            Exit Sub
        End If
        ' get_val(1) and do_write(current) store the shown record before switching. If the write
        ' fails, the selection goes back to current under the frm_act guard.
        Call get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' SelectedIndex is zero-based and record numbers start at 1, so index 2 selects record 3.
        num = cboTitle.SelectedIndex + 1
        If do_read(num) > 0 Then
            current = num
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        Else
            ' If the read fails, the selection goes back to current; this is set without raising
            ' frm_act.
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Call load_mat1(kei_mat)
    End Sub
    Private Sub cboSteelType_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboSteelType.DrawItem
        Dim setumei As String
        Dim myBrush As Brush

        ' An Index of -1 means there is no item to draw.
        If e.Index < 0 Then
            Exit Sub
        End If
        e.DrawBackground()
        myBrush = System.Drawing.Brushes.Black
        ' Image and item share one index, so ImageListSteel must keep the same order as the items.
        ' The text is drawn 36 pixels right of and 16 pixels below the item's top-left corner,
        ' beside the image.
        ImageListSteel.Draw(e.Graphics, e.Bounds.X, e.Bounds.Y, e.Index)
        setumei = cboSteelType.Items(e.Index)
        e.Graphics.DrawString(setumei, e.Font, myBrush, e.Bounds.X + 36, e.Bounds.Y + 16)
        e.DrawFocusRectangle()
        ' set_ctr runs on every item redraw while frm_act is 0.
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
	
    Private Sub cboShape0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape1.SelectedIndexChanged, cboShape0.SelectedIndexChanged
        Dim ty, i As Integer
        Dim memb(2) As Integer
		
		' Both shape combos share this handler; the sender's Tag gives the index ty into cboShape
		' and shape.
		ty = CInt(sender.Tag)
		i = cboShape(ty).SelectedIndex
		' Nothing changes when the code is setting controls or when the index equals the stored
		' shape. Otherwise the new index is stored before set_memb_list rebuilds the list for ty.
		If frm_act = 1 Or shape(ty) = i Then
			Exit Sub
		End If
		shape(ty) = i
		Call set_memb_list(ty)
		Call set_ctr()
	End Sub
	
    Private Sub chkShape_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShape.CheckedChanged
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub
	
    Private Sub chkHoko0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHoko0.CheckedChanged, chkHoko1.CheckedChanged
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub

    Private Sub cboSteelType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSteelType.SelectedIndexChanged
        If frm_act = 0 Then
            Call set_ctr()
        End If
    End Sub
	
    ''' <summary>
    ''' All six option combos share this handler.
    ''' </summary>
    Private Sub cboOpt0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOpt5.SelectedIndexChanged, cboOpt4.SelectedIndexChanged, cboOpt3.SelectedIndexChanged, cboOpt2.SelectedIndexChanged, cboOpt1.SelectedIndexChanged, cboOpt0.SelectedIndexChanged
        If frm_act = 0 Then
            set_ctr()
        End If
    End Sub
	
    Private Sub LinkShowGraph_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked
        ' The graph form opens only when do_calc returns a positive value.
        If do_calc() > 0 Then
            load_col1(opt, resf)
        End If
    End Sub
	
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' If a print job starts without the counters set to 1, nothing is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If
        ' On the first page pr_init gets the page size; if pr_xn or pr_yn is then zero, both
        ' counters are zeroed and the job ends with a blank page.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' col_180 draws one page and returns zero when no data remains. For example, results 1, 1,
        ' 0 give three pages: pr_page_count goes from 1 to 2 to 3 and is then set to 0, while
        ' max_page grows by 2.
        pr_data_count = col_180(e.Graphics)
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
