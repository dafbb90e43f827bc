''' <summary>
''' Edits a list of numbered beam records one at a time. get_val copies the text boxes, combos and
''' check box into the datf and dati arrays, and show_dat copies them back. do_write and do_read
''' move those arrays and the title to and from record current through beam_170 and beam_ref.
''' Navigation and title selection first write the shown record, then read the target, then call
''' show_dat, set_ctr and show_res, and only after that change current and call set_stat. Whenever
''' code changes cboTitle it raises the shared frm_act flag, so the SelectedIndexChanged handler
''' ignores that change. Closing only hides the form, so its arrays and position are kept.
''' </summary>
Public Class frmBeamCr0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form reads and writes only datf(0..5), datf(7) and dati(0..6). The other slots are
    ''' passed on as they are.
    ''' </summary>
    Dim datf(Dn) As Single
    Dim dati(Sn) As Integer
    Dim resf(Rn) As Double
    Dim title As String
    ''' <summary>
    ''' Control arrays are filled in Load: lblResf gets eight labels (0 to 7), txtDatf six boxes (0
    ''' to 5) and txtDati four boxes (0 to 3). The loops over MAX_RESF, MAX_DATF and MAX_DATI index
    ''' these arrays.
    ''' </summary>
    Dim lblResf(MAX_RESF) As Label
    Dim txtDatf(MAX_DATF) As TextBox
    Dim txtDati(MAX_DATI) As TextBox

    ''' <summary>
    ''' Takes the on-screen values, stores them as record current and shows the results. It returns
    ''' 0 and skips the display if the write reports 0 or less, and returns 1 otherwise. A
    ''' successful run raises t_count, which makes New, Open, Open Zip and XML import ask
    ''' inf_100(10) before discarding data.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val() : If do_write(current) <= 0 Then Return 0
        show_res() : t_count += 1

        Return 1
    End Function
    ''' <summary>
    ''' Reads record n into the form's arrays and title through beam_ref and returns its status.
    ''' Callers treat 0 or less as failure and then leave the display and current as they were.
    ''' </summary>
    Private Function do_read(n As Integer) As Integer
        Dim ret As Integer
        ret = beam_ref(datf, dati, resf, title, n)
        Return ret
    End Function
    ''' <summary>
    ''' Writes the form's arrays and title as record n through beam_170, passing 0 as the last
    ''' argument. Callers that check the result stop when it is 0 or less.
    ''' </summary>
    Private Function do_write(n As Integer) As Integer
        Dim ret As Integer
        ret = beam_170(datf, dati, resf, title, n, 0)
        Return ret
    End Function
    ''' <summary>
    ''' nStat picks where the title comes from. 0 takes the combo text, and any other value keeps
    ''' cur_title.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim ctr As Integer
        For ctr = 0 To MAX_DATF
            datf(ctr) = str_to_float(txtDatf(ctr).Text)
        Next
        datf(7) = str_to_float(cboFc.Text)
        ' The combo index is what gets stored, so the order of bar_d_c items is part of the saved
        ' data.
        dati(0) = cboBar0.SelectedIndex
        dati(1) = cboBar1.SelectedIndex
        ' Text box ctr goes to dati(ctr + 2), because slots 0 and 1 hold the bar combos. For
        ' example, txtDati(3) is stored in dati(5), and slot 6 is left for the tension flag.
        For ctr = 0 To MAX_DATI
            dati(ctr + 2) = str_to_int(txtDati(ctr).Text)
        Next
        dati(6) = bool_to_int(chkTension.Checked)
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            ' The title is taken from cur_title, the shown record's title. By the time the
            ' selection changes, the box already shows the newly chosen record's title, and that
            ' title must not be written over the record being left.
            title = cur_title
        End If
        ' frm_act is raised while the list item is replaced, so the resulting selection event is
        ' ignored. If current - 1 is outside the item list, the assignment throws and the empty
        ' Catch drops the error, leaving only the arrays and title updated.
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub
    Private Sub set_ctr()
    End Sub
    ''' <summary>
    ''' Shows the position as "current / counter", e.g. "3 / 5". It enables Previous (ToolBar2
    ''' button 1 and mnuBefore) and Next (button 2 and mnuNext), then disables Previous at record 1
    ''' and Next at the last record. With counter = 1 both stay off.
    ''' </summary>
    Private Sub set_stat()
        Dim ebfd_stat, enxt_stat As Integer

        lblCount.Text = current & " / " & counter
        ToolBar2.Buttons(1).Enabled = True
        ToolBar2.Buttons(2).Enabled = True
        mnuBefore.Enabled = True
        mnuNext.Enabled = True
        If current = 1 Then
            ToolBar2.Buttons(1).Enabled = False
            mnuBefore.Enabled = False
        End If
        If current = counter Then
            ToolBar2.Buttons(2).Enabled = False
            mnuNext.Enabled = False
        End If
        Me.Text = frm_caption()
    End Sub
    ''' <summary>
    ''' Neither navigation routine checks bounds itself; they rely on set_stat disabling the buttons
    ''' at the ends. The shown record is saved before the neighbour is read. current moves only
    ''' after both steps succeed, so a failure leaves the form on the same record.
    ''' </summary>
    Private Sub show_before()
        get_val() : If do_write(current) <= 0 Then Return
        If do_read(current - 1) <= 0 Then Return
        show_dat() : set_ctr() : show_res()

        current = current - 1 : set_stat()
    End Sub
    Private Sub show_next()
        get_val() : If do_write(current) <= 0 Then Return
        If do_read(current + 1) <= 0 Then Return
        show_dat() : set_ctr() : show_res()

        current = current + 1 : set_stat()
    End Sub
    ''' <summary>
    ''' Writes the arrays back into the controls. frm_act stays 1 for the whole routine, so setting
    ''' cboTitle.Text does not start a save and load through SelectedIndexChanged. cur_title is
    ''' reset so that a later get_val(1) writes this record's own title.
    ''' </summary>
    Private Sub show_dat()
        Dim ctr As Integer

        frm_act = 1

        For ctr = 0 To MAX_DATF
            txtDatf(ctr).Text = float_to_str(datf(ctr), 0)
        Next
        cboFc.Text = float_to_str(datf(7), 0)
        cboBar0.SelectedIndex = dati(0)
        cboBar1.SelectedIndex = dati(1)
        For ctr = 0 To MAX_DATI
            txtDati(ctr).Text = CStr(dati(ctr + 2))
        Next
        chkTension.Checked = int_to_bool(dati(6))
        cboTitle.Text = title
        cur_title = title
        frm_act = 0

    End Sub
    ''' <summary>
    ''' beam_dsp is given the arrays, a stat array of eight flags and pm = 7. The loop then reads
    ''' m_dsp and stat for each label.
    ''' </summary>
    Private Sub show_res()
        Dim stat(7) As Integer
        Dim pm As Integer
        pm = 7
        beam_dsp(datf, dati, resf, stat, pm)
        ' The loop runs 0 To pm inclusive, so eight labels are filled. Each lblResf index matches
        ' the m_dsp and stat index. A nonzero stat shows the value in red.
        For n As Integer = 0 To pm
            lblResf(n).Text = m_dsp(n)
            If stat(n) = 0 Then
                lblResf(n).ForeColor = Color.Black
            Else
                lblResf(n).ForeColor = Color.Red
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the title list from the work file FilWrk, opened read-only in binary mode as file
    ''' number 1. Record n's title is read at byte position (n - 1) * datsize + 1. For example, with
    ''' datsize 100, record 3 starts at 201. Items.Clear wipes the edit text, so the text is saved
    ''' first and put back after the list is rebuilt.
    ''' </summary>
    Private Sub title_set()
        Dim i, n, cur_no As Integer
        Dim tmp As String
        Dim cur_text As String

        frm_act = 1
        cur_text = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
        For n = 1 To counter
            title_fil(tmp, 1, (n - 1) * datsize + 1)
            cboTitle.Items.Add(tmp)
        Next
        FileClose(1)
        cboTitle.Text = cur_text
        frm_act = 0
    End Sub
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j, k As Integer

        '-----------------------
        '   初期処理
        '-----------------------
        load0 = 1
        Me.Text = frm_caption()
        Me.Left = cur_left
        Me.Top = cur_top + 30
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

        ShowInTaskbar = bTaskBar

        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7
        ' 初期値
        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next

        txtDatf(0) = txtDatf10
        txtDatf(1) = txtDatf11
        txtDatf(2) = txtDatf12
        txtDatf(3) = txtDatf13
        txtDatf(4) = txtDatf14
        txtDatf(5) = txtDatf15
        For i = 0 To MAX_DATF
            txtDatf(i).Text = ""
        Next
        txtDati(0) = txtDati2
        txtDati(1) = txtDati3
        txtDati(2) = txtDati4
        txtDati(3) = txtDati5
        For i = 0 To MAX_DATI
            txtDati(i).Text = ""
        Next
        ' Both bar combos get the same eleven entries, bar_d_c(0) to bar_d_c(10). get_val stores
        ' the SelectedIndex, so dati(0) and dati(1) stay within 0 to 10 when something is
        ' selected.
        For i = 0 To 10
            cboBar0.Items.Add(bar_d_c(i))
            cboBar1.Items.Add(bar_d_c(i))
        Next
        ' The strength combo offers seven preset values and starts at "21". It is read through its
        ' Text, so get_val also accepts a typed value.
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub
    ''' <summary>
    ''' mode is set to 1 here and stops any further run while it stays 1. When current is 0, as
    ''' after New or on first display, the form jumps to the last record. If that read fails, the
    ''' form closes, which the Closing handler turns into a hide.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' 再アクティブ化
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()

        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat() : set_ctr() : show_res()
            Else
                Me.Close()
            End If
        End If
        set_stat() : title_set()
    End Sub
    ''' <summary>
    ''' The close is cancelled and the form hidden, so Me.Close calls elsewhere keep the instance
    ''' and its data.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Visible = False : Exit Sub
    End Sub

    '-----------------------------------------------------------------------------------------------
    '   メニューファイル
    '-----------------------------------------------------------------------------------------------
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' A confirmation is asked only when something has been calculated since the last clear.
        ' Refusing leaves everything unchanged.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub   ' ？１０データクリアー
            t_count = 0
        End If
        counter = 0 : current = 0
        cur_name = "" : cur_path = ""

        Me.Visible = False : Exit Sub
    End Sub
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' The nested single-line If asks for confirmation only when t_count > 0. If read_data
        ' fails, the path, name and display stay as they were. After a successful read the form
        ' shows the last record, counter.
        If t_count > 0 Then If inf_100(10) = 0 Then Exit Sub   ' ？１０データクリアー
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If read_data(OpenFileDialog1.FileName) <= 0 Then Exit Sub
        cur_path = OpenFileDialog1.FileName
        cur_name = GetFileNameWithoutExtension(cur_path)
        cur_dir = GetDirectoryName(cur_path)
        put_recent_file()

        Me.Text = frm_caption()
        frmMain.Text = job_name & "（追加） - " & cur_name

        title_set()
        current = counter : If do_read(current) = 0 Then Exit Sub
        show_dat() : set_ctr() : show_res()
        set_stat()
    End Sub
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNameOld.Click, mnuName.Click
        Dim old_flg As Integer

        old_flg = 0
        ' Both Save As menus share this handler. Only the old-format item's caption sets old_flg
        ' to 1 for write_data. The shown record is written before the dialog opens, so it is
        ' stored even if the user cancels.
        If sender.text = "旧版の形式で保存(&L)..." Then old_flg = 1
        get_val() : do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        write_data(SaveFileDialog1.FileName, old_flg)
        cur_path = SaveFileDialog1.FileName
        cur_name = GetFileNameWithoutExtension(cur_path)
        cur_dir = GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        Exit Sub
    End Sub
    Private Sub mnuPdf_Click(sender As Object, e As EventArgs) Handles mnuPdf.Click
        ' In trial mode the command stops with message 99. The dialog opens in the folder of the
        ' last PDF when there is one. do_calc refreshes the record and results before beam_pdf
        ' runs.
        If bTrial Then err_100(99, 1) : Exit Sub

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
        Else
            Exit Sub
        End If
        '		計算＆編集
        do_calc() : beam_pdf()
    End Sub
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' With no file name yet, Save turns into Save As. For a zip archive, the data goes to
        ' FilTmp first, and frmWriteZip then replaces the archive entry named cur_name.
        If cur_name = "" Then mnuName_Click(sender, e) : Exit Sub

        get_val() : do_write(current)
        If Not QueryZip(cur_path) Then
            write_data(cur_path, 0)
        Else
            write_data(FilTmp, 0)  ' 書庫上書き保存
            Dim w As New frmWriteZip
            w.OverwriteZipFile(cur_path, cur_name)
            w.Dispose()
        End If
    End Sub
    Private Sub mnuOpenZip_Click(sender As Object, e As EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then If inf_100(10) = 0 Then Exit Sub    ' ？１０データクリアー
        Dim r As New frmReadZip
        r.OpenZipFile()
        ' File names and the display change only when the archive dialog reports success and
        ' FilTmp reads correctly. The temporary file is deleted in both cases once the dialog has
        ' succeeded.
        If r.nStat > 0 Then
            If read_data(FilTmp) > 0 Then
                cur_path = r.strZip
                cur_name = GetFileNameWithoutExtension(r.strFile)
                cur_dir = GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()

                frmMain.Text = job_name & "（追加） - " & cur_name

                title_set()
                current = counter
                If do_read(current) <> 0 Then
                    show_dat() : set_ctr() : show_res()
                    set_stat()
                End If
            End If
            File.Delete(FilTmp)
        End If
        r.Dispose() : Exit Sub
    End Sub
    Private Sub mnuSaveZip_Click(sender As Object, e As EventArgs) Handles mnuSaveZip.Click
        ' The shown record is written and all data goes to FilTmp before the archive dialog. File
        ' names change only if frmWriteZip reports nStat > 0.
        get_val() : do_write(current)
        write_data(FilTmp, 0)  '' 新規書庫作成
        Dim w As New frmWriteZip
        w.SaveZipFile()
        If w.nStat > 0 Then
            cur_path = w.strZip
            cur_name = GetFileNameWithoutExtension(w.strFile)
            cur_dir = GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        w.Dispose()
    End Sub
    Private Sub mnuExpXML_Click(sender As Object, e As EventArgs) Handles mnuExpXml.Click

        ' With no records the export stops with message 12. Otherwise load_exp_xml must return a
        ' positive value before beam_190 runs.
        If counter = 0 Then err_100(12, 0) : Exit Sub   '印刷データがありません                >12<

        If load_exp_xml() <= 0 Then Exit Sub

        beam_190(datf, dati, resf, title)
    End Sub
    Private Sub mnuImpXML_Click(sender As Object, e As EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then If inf_100(10) = 0 Then Exit Sub    ' ？１０データクリアー
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
        Else
            Exit Sub
        End If

        Dim nCou As Integer
        ' beam_200 returns the number of records imported, and 0 or less leaves everything
        ' unchanged. cur_name is cleared, so the next Save goes to Save As rather than overwriting
        ' the file that was open.
        nCou = beam_200(datf, dati, resf, title)
        If nCou > 0 Then
            counter = nCou
            cur_name = ""  '' 新規データ
            Me.Text = frm_caption()
            title_set()
            current = counter : If do_read(current) = 0 Then Exit Sub
            show_dat() : set_ctr() : show_res()
            set_stat()
        End If
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then err_100(99, 1) : Exit Sub

        ' The print counters are set to 1 so that the first PrintPage event calls pr_init. The
        ' form recalculates before printing so that the printout matches the shown record.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()
    End Sub
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        Dim dlg As New frmPreview
        ' Preview recalculates and resets the counters itself. Choosing OK in the preview runs
        ' mnuPrint_Click, which opens the printer dialog and recalculates once more.
        do_calc() : pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        dlg.PrintPreviewControl1.Document = PrintDocument1
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        dlg.Dispose()
    End Sub
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg is set to -1 before the dialog. A value of 1 afterwards means print, and
        ' anything else means preview. pr_some_data is 1 only during that output and is reset even
        ' when the dialog returns 0 or less.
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
        load_prn_style() : Exit Sub
    End Sub
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False : Exit Sub
    End Sub
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        frmMain.Close()
    End Sub
    '-----------------------------------------------------------------------------------------------
    '   メニュー編集
    '-----------------------------------------------------------------------------------------------
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before() : Exit Sub
    End Sub
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next() : Exit Sub
    End Sub
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Throws away unsaved edits by reading record current again.
        If do_read(current) <= 0 Then Exit Sub
        show_dat() : set_ctr() : show_res()
        Exit Sub
    End Sub
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click

        ' For the last remaining record, confirmation 3 empties the list and hides the form.
        ' Otherwise confirmation 6 and a successful delete_data are needed. current is then
        ' clamped: with counter 5 and current 5, deleting gives counter 4 and current 4.
        If counter = 1 Then
            If inf_100(3) = 1 Then counter = 0 : current = 0 : Me.Close()
            Exit Sub
        End If
        If inf_100(6) <> 1 Then Exit Sub
        If delete_data(current) <= 0 Then Exit Sub

        counter = counter - 1
        If current > counter Then current = counter
        mnuReturn_Click(sender, e) : set_stat() : title_set()
        Exit Sub
    End Sub
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' After load_delete, job_flg carries the new record count. The form then shows the last
        ' record.
        job_flg = -1
        If load_delete() <= 0 Then Exit Sub
        counter = job_flg
        current = counter : If do_read(current) <= 0 Then Exit Sub
        show_dat() : show_res() : set_ctr() : set_stat() : title_set()
        Exit Sub
    End Sub
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        ' After a sort the form shows the last record, so record numbers match the new order.
        job_flg = -1
        If load_sort() <= 0 Then Exit Sub
        current = counter : If do_read(current) <= 0 Then Exit Sub
        show_dat() : show_res() : set_ctr() : set_stat() : title_set()
        Exit Sub
    End Sub
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
    End Sub
    '-----------------------------------------------------------------------------------------------
    '   メニュー実行
    '-----------------------------------------------------------------------------------------------
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc() : Exit Sub
    End Sub
    '-----------------------------------------------------------------------------------------------
    '   メニューヘルプ
    '-----------------------------------------------------------------------------------------------
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' Help opens only when help_file is set.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
        Exit Sub
    End Sub
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
        Exit Sub
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The position of the clicked button chooses the command: 0 Open, 1 Save, 2 Print, 3
        ' Preview.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : mnuOpen_Click(sender, e)
            Case 1 : mnuSave_Click(sender, e)
            Case 2 : mnuPrint_Click(sender, e)
            Case 3 : mnuPreview_Click(sender, e)
        End Select
        Exit Sub
    End Sub
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Button indexes 1 and 2 here are the same ones that set_stat enables and disables.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : mnuAdd_Click(sender, e)
            Case 1 : mnuBefore_Click(sender, e)
            Case 2 : mnuNext_Click(sender, e)
        End Select
        Exit Sub
    End Sub
    ''' <summary>
    ''' Title of the record being shown. get_val(1) writes it back so that a newly chosen title does
    ''' not overwrite the record being left.
    ''' </summary>
    Dim cur_title As String
    Private Sub cboTitle_DropDown(sender As Object, e As EventArgs) Handles cboTitle.DropDown
        ' Records the text before the list opens, so the title typed for the current record is
        ' kept as cur_title.
        cur_title = cboTitle.Text
    End Sub

    ''' <summary>
    ''' Setting Handled stops the wheel from changing the selection, since each change saves and
    ''' loads a record. Message 98 is shown instead.
    ''' </summary>
    Private Sub cboTitle_MouseWheel(sender As Object, e As MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0) : Exit Sub
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim tno As Integer

        If frm_act = 1 Then Exit Sub                        ' フォーム連動中
        ' Saves the record being left before loading the chosen one. get_val(1) takes the title
        ' kept in cur_title, not the newly selected text.
        get_val(1)
        ' If the save fails, the selection goes back to the record being left, under frm_act so
        ' the handler does not run again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' Records are numbered from 1 and list items from 0, so item 0 is record 1.
        tno = cboTitle.SelectedIndex + 1
        If do_read(tno) > 0 Then                            ' 次データ
            current = tno                                   '   読込み正常
            show_dat() : set_ctr() : show_res()             '   データを表示
            set_stat()                                      '   ステータス
        Else                                                ' 次データ
            cboTitle.SelectedIndex = current - 1            '   読込み失敗
        End If
        Exit Sub
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Each page event prints one page. When both counters are 1, pr_init sets up the layout from
    ''' the page size. If pr_xn or pr_yn is 0 afterwards, printing stops with no output.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        If (pr_page_count = 0 Or pr_data_count = 0) Then
            Exit Sub
        End If

        If (pr_page_count = 1) Then

            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)

            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If

        End If

        ' beam_180 returns what is left to print. 0 means every record has been output.
        pr_data_count = beam_180(e.Graphics)

        If pr_data_count = 0 Then               ' 全データ打ち出し
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            ' max_page counts every extra page requested and is not reset here.
            max_page = max_page + 1
            e.HasMorePages = True
        End If

        Exit Sub
    End Sub
End Class
