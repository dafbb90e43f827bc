' Drives a single-form slab calculation job ("床の振動"). get_val copies the input controls into the
' datf, dati and title fields. The slab_* routines then compute results into resf, or read,
' append, export and print numbered records. show_dat and show_res copy the arrays back to the
' controls. Shared module state ties the menus together: counter is the number of stored records
' and t_count the writes not yet saved. frm_act suppresses change handlers while code fills the
' controls. Load must run before any other method, because it wires the lblResf and txtDatf
' control arrays that the rest index.
Option Strict Off
Option Explicit On
Imports System.IO
Public Class frmSlabEx

    ''' <summary>
    ''' One update window is created with this form and reused: show_update shows it, update_stat
    ''' hides it when no records remain, and the Closed handler disposes it.
    ''' </summary>
    Dim frmUpdate As New frmSlabEx0
    ''' <summary>
    ''' Indices 0–7 come from the eight text boxes, 8 from cboFc and 9 from cboGamma. After a
    ''' successful write all 15 entries are reset to 0.
    ''' </summary>
    Dim datf(14) As Single
    ''' <summary>
    ''' Indices 0–2 hold combo SelectedIndex values (-1 when nothing is selected); indices 3–5 hold
    ''' checkbox states converted by bool_to_int.
    ''' </summary>
    Dim dati(9) As Integer
    ''' <summary>
    ''' Filled by the slab routines and drawn by picGraph_Paint; mnuWrite_Click zeroes all 15
    ''' entries.
    ''' </summary>
    Dim resf(14) As Double
    Dim title As String
    ''' <summary>
    ''' Both control arrays stay Nothing until frmMain_Load assigns the designer controls to them.
    ''' </summary>
    Dim lblResf(5) As Label
    Dim txtDatf(7) As TextBox

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

#Region " メニュー作成 "

    ''' <summary>
    ''' A positive slab_150 result shows the results and returns 1. Otherwise the six result labels
    ''' are blanked so stale values are not left beside the new input, and 0 is returned.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If slab_150(datf, dati, resf) > 0 Then
            show_res()
            do_calc = 1
            Exit Function
        End If
        For i = 0 To 5
            lblResf(i).Text = ""
        Next
        do_calc = 0
    End Function

    ''' <summary>
    ''' Loads record n into datf, dati, resf and title. Callers redisplay the form only when the
    ''' result is positive.
    ''' </summary>
    Private Function do_read(n As Integer) As Integer
        do_read = slab_ref(datf, dati, resf, title, n)
    End Function

    ''' <summary>
    ''' mnuWrite_Click passes counter + 1, so a new record lands right after the last stored one.
    ''' </summary>
    Private Function do_write(n As Integer) As Integer
        do_write = slab_170(datf, dati, resf, title, n, 0)
    End Function

    ''' <summary>
    ''' Parses the Text of cboFc and cboGamma rather than the selection, so a value typed into the
    ''' combo is used as well as a listed one.
    ''' </summary>
    Private Sub get_val()
        For i = 0 To 7
            datf(i) = str_to_float(txtDatf(i).Text)
        Next i
        datf(8) = str_to_float(cboFc.Text)
        datf(9) = str_to_float(cboGamma.Text)
        dati(0) = cboGuide.SelectedIndex
        dati(1) = cboLevel1.SelectedIndex
        dati(2) = cboLevel2.SelectedIndex
        dati(3) = bool_to_int(chkHoko.Checked)
        dati(4) = bool_to_int(chkTeigen.Checked)
        dati(5) = bool_to_int(chkDirect.Checked)
        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' Guide index 0 enables cboLevel1 and disables cboLevel2; any other index does the reverse.
    ''' With chkDirect checked, boxes 3–5 and chkTeigen are disabled and box 6 is enabled;
    ''' unchecked, that is reversed.
    ''' </summary>
    Private Sub set_ctr()
        Dim b1 As Boolean
        If cboGuide.SelectedIndex = 0 Then
            b1 = True
        Else
            b1 = False
        End If
        cboLevel1.Enabled = b1
        cboLevel2.Enabled = Not b1
        b1 = chkDirect.Checked
        For i = 3 To 5
            txtDatf(i).Enabled = Not b1
        Next
        txtDatf(6).Enabled = b1
        chkTeigen.Enabled = Not b1
    End Sub

    ''' <summary>
    ''' When counter is 0, cur_name is cleared and every record-dependent menu is disabled, as are
    ''' ToolBar1 buttons 1–4 and ToolBar2 button 1. Button 0 of each bar stays usable. The caption
    ''' is rebuilt last so it reflects the cleared name.
    ''' </summary>
    Private Sub set_stat()
        Dim b1 As Boolean
        If counter = 0 Then
            cur_name = ""
            b1 = False
        Else
            b1 = True
        End If
        lblCount.Text = counter
        mnuCopy1.Enabled = b1
        mnuCopy2.Enabled = b1
        mnuSort.Enabled = b1
        mnuUpdate.Enabled = b1
        mnuDelete.Enabled = b1
        mnuPrint.Enabled = b1
        mnuDataPrint.Enabled = b1
        mnuPreview.Enabled = b1
        mnuName.Enabled = b1
        mnuSave.Enabled = b1
        mnuSaveZip.Enabled = b1
        mnuExpXml.Enabled = b1
        mnuNameOld.Enabled = b1
        mnuPdf.Enabled = b1
        ToolBar1.Buttons(1).Enabled = b1
        ToolBar1.Buttons(2).Enabled = b1
        ToolBar1.Buttons(3).Enabled = b1
        ToolBar1.Buttons(4).Enabled = b1
        ToolBar2.Buttons(1).Enabled = b1
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' frm_act = 1 makes the SelectedIndexChanged and CheckedChanged handlers exit early while
    ''' values are loaded. Callers then run set_ctr once after frm_act is back to 0.
    ''' </summary>
    Private Sub show_dat()
        frm_act = 1
        For i = 0 To 7
            txtDatf(i).Text = float_to_str(datf(i), 0)
        Next i
        cboFc.Text = float_to_str(datf(8), 0)
        cboGamma.Text = float_to_str(datf(9), 0)
        cboGuide.SelectedIndex = dati(0)
        cboLevel1.SelectedIndex = dati(1)
        cboLevel2.SelectedIndex = dati(2)
        chkHoko.Checked = int_to_bool(dati(3))
        chkTeigen.Checked = int_to_bool(dati(4))
        chkDirect.Checked = int_to_bool(dati(5))
        txtTitle.Text = title
        frm_act = 0
    End Sub

    ''' <summary>
    ''' slab_dsp fills stat, and each label takes its text from m_dsp; a nonzero stat entry turns
    ''' that label red. Clearing and then refreshing picGraph raises Paint, which redraws from the
    ''' current resf.
    ''' </summary>
    Private Sub show_res()
        Dim stat(5) As Integer
        slab_dsp(datf, dati, resf, stat, 5)
        For i = 0 To 5
            lblResf(i).Text = m_dsp(i)
            If stat(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
        pic_clear()
        picGraph.Refresh()
    End Sub

    ''' <summary>
    ''' Records the position of this form in cur_left and cur_top before showing the update window.
    ''' When load0 is 0 that window is shown for the first time; otherwise it is made visible again
    ''' and activated.
    ''' </summary>
    Private Sub show_update()
        cur_left = Me.Left
        cur_top = Me.Top
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Hides the update window only when no records remain and load0 is nonzero.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If counter = 0 And Not load0 = 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Paints white straight onto the control surface. This is not kept: the next Paint event
    ''' redraws through slab_draw.
    ''' </summary>
    Private Sub pic_clear()
        Dim objGraphics As Graphics = picGraph.CreateGraphics()
        objGraphics.Clear(Color.White)
        objGraphics.Dispose()
    End Sub

#End Region

#Region " イベント処理 "

    ''' <summary>
    ''' job_id and job_name are set first, before ext_def runs and before get_ext_name builds the
    ''' file dialog filters below.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        job_id = JOB_SLAB_EX
        mode = 0
        job_name = "床の振動"
        pr_caption = job_name
        ext_def()

        set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

        ' Publishes this form through the shared frmMain variable.
        frmMain = Me
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        ' These assignments must come before any method that indexes lblResf or txtDatf.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        For i = 0 To 5
            lblResf(i).Text = ""
        Next

        txtDatf(0) = txtDatf10
        txtDatf(1) = txtDatf11
        txtDatf(2) = txtDatf12
        txtDatf(3) = txtDatf13
        txtDatf(4) = txtDatf14
        txtDatf(5) = txtDatf15
        txtDatf(6) = txtDatf16
        txtDatf(7) = txtDatf17
        For i = 0 To 7
            txtDatf(i).Text = ""
        Next

        ' Fills the listed choices and defaults to "21"; get_val reads Text, so other typed values
        ' still pass through.
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        ToolTip1.SetToolTip(LabelLx, "スラブの短辺長さ")
        ToolTip1.SetToolTip(LabelLy, "スラブの長辺長さ")
        ToolTip1.SetToolTip(LabelT, "スラブの厚さ")

        picGraph.Width = 336
        picGraph.Height = 436

        ' The defaults are set under frm_act = 1, so the guarded handlers skip them and set_ctr
        ' applies the enable states once afterwards.
        frm_act = 1
        txtDatf(5).Text = "0.05"
        txtDatf(7).Text = "1"
        cboGuide.SelectedIndex = 0
        cboLevel1.SelectedIndex = 1
        cboLevel2.SelectedIndex = 3
        set_ctr()

        frm_act = 0

        ' When get_command_line reports success, the update window is opened right away.
        If get_command_line() Then
            show_update()
        End If

    End Sub

    ''' <summary>
    ''' Each activation re-runs set_stat, so the menus follow counter changes made while another
    ''' window had focus.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        mode = 0

        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' Nothing prompts unless unsaved writes exist (t_count &gt; 0). If inf_100(9) returns 0, the
    ''' data is saved, and closing is cancelled when cur_name is still empty because the save dialog
    ''' was dismissed. A return of -1 cancels closing; any other value lets the form close without
    ''' saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If t_count <= 0 Then Exit Sub
        Dim n As Integer = inf_100(9)
        If n = 0 Then
            mnuSave_Click(sender, e)
            If cur_name = "" Then e.Cancel = True
        ElseIf n = -1 Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    '-----------
    ' ファイルメニュー
    '-----------

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' If there are unsaved writes, an inf_100(10) result of 0 aborts. Otherwise the unsaved
        ' count and all records are discarded.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' The path, name, directory, recent list and caption change only when read_data returns a
    ''' positive value.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Serves both save menus. Under Option Strict Off, sender.text is resolved at run time and
    ''' compared with the caption of the old-format item, which selects h = 1.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim h As Integer = 0
        If sender.text = "旧版の形式で保存(&L)..." Then h = 1

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, h)
            cur_path = SaveFileDialog1.FileName
            cur_name = IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' In trial mode, PDF output is refused through err_100(99, 1). The dialog opens in the folder
    ''' of the last PDF written.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            slab_pdf()
        End If
    End Sub

    ''' <summary>
    ''' With no name yet, this falls through to Save As. For a zip-based path, the data is written
    ''' to FilTmp first and then put back into the zip; otherwise it is written to cur_path
    ''' directly.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            mnuName_Click(sender, e)
        ElseIf Not QueryZip(cur_path) Then
            write_data(cur_path, 0)
        Else
            write_data(FilTmp, 0)
            Dim frm As New frmWriteZip
            frm.OverwriteZipFile(cur_path, cur_name)
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' After a successful zip open, the data is read from FilTmp. cur_path takes the zip path,
    ''' while cur_name comes from the inner file. FilTmp is deleted whether or not the read
    ''' succeeded.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frm As New frmReadZip
        frm.OpenZipFile()
        If frm.nStat > 0 Then
            If read_data(FilTmp) > 0 Then
                cur_path = frm.strZip
                cur_name = IO.Path.GetFileNameWithoutExtension(frm.strFile)
                cur_dir = IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            IO.File.Delete(FilTmp)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' FilTmp is written before the zip dialog, so the zip form has current data to pack.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        write_data(FilTmp, 0)
        Dim frm As New frmWriteZip
        frm.SaveZipFile()
        If frm.nStat > 0 Then
            cur_path = frm.strZip
            cur_name = IO.Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Export is refused with err_100(12, 0) when no records are stored.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then slab_190(datf, dati, resf, title)
    End Sub

    ''' <summary>
    ''' slab_200 returns the number of records imported, which becomes counter. cur_name is cleared
    ''' so the next save asks for a file name.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            Dim n As Integer = slab_200(datf, dati, resf, title)
            If n > 0 Then
                counter = n
                current = 0
                cur_name = ""
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting both print counters to 1 makes the first PrintPage call run pr_init.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same counters as printing; accepting the preview dialog prints the document for
    ''' real.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frm As New frmPreview()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' load_print_data sets job_flg to 1 for direct printing; any other value shows a preview
    ''' instead. pr_some_data is reset to 0 afterwards on every path.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        '--------------------------------------------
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
        '--------------------------------------------

    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    '-----------
    ' 編集メニュー
    '-----------

    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        ' Loads the last stored record (number counter) into the inputs.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click

        '--------------------------------------------
        job_flg = -1
        ' load_title leaves the chosen record number in job_flg, which is then read.
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
        '--------------------------------------------

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        '--------------------------------------------
        job_flg = -1
        ' load_delete leaves the new record count in job_flg.
        If load_delete() > 0 Then
            counter = job_flg
            set_stat()
        End If
        '--------------------------------------------

    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        '--------------------------------------------
        job_flg = -1
        If load_sort() > 0 Then
            set_stat()
        End If
        '--------------------------------------------

    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    '-----------
    ' 実行メニュー
    '-----------

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        get_val()
        ' On success, title, boxes 0–2 and 6, the result labels and both arrays are cleared. Boxes
        ' 3–5 and 7, the combos and the checkboxes keep their values for the next record. t_count
        ' grows by one so that close, new and open will prompt.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            txtDatf(0).Text = ""
            txtDatf(1).Text = ""
            txtDatf(2).Text = ""
            txtDatf(6).Text = ""
            For i = 0 To 5
                lblResf(i).Text = ""
            Next
            For i = 0 To 14
                datf(i) = 0
            Next
            For i = 0 To 14
                resf(i) = 0
            Next
            txtTitle.Text = title
            t_count = t_count + 1
            update_stat()
            pic_clear()
        End If
    End Sub

    '-----------
    ' ヘルプメニュー
    '-----------

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help opens only when help_file is set.
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    '-----------
    'ツールバー
    '-----------

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button positions map to open, save, print, preview and copy-last, in that order.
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

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Button 0 writes a record and button 1 opens the update window.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

    '----------
    'コマンドボタン
    '----------

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Ignored while code fills the controls (frm_act nonzero).
    ''' </summary>
    Private Sub cboGuide_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGuide.SelectedIndexChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    Private Sub chkDirect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDirect.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        set_ctr()
    End Sub

    ''' <summary>
    ''' Redraws from dati and resf on every paint. After a write, resf is zeroed, so the drawing
    ''' reflects zeros.
    ''' </summary>
    Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        Call slab_draw(e.Graphics(), dati, resf)
    End Sub

    ''' <summary>
    ''' A page is printed only while both counters are nonzero. Page 1 runs pr_init, and a zero
    ''' pr_xn or pr_yn stops printing at once. Each call then sets pr_data_count from slab_180:
    ''' nonzero requests another page, and 0 ends printing. For example, returns of 2, 1 and then 0
    ''' print three pages and add 2 to max_page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        pr_data_count = slab_180(e.Graphics())
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub

#End Region

End Class
