' Runs a window that edits a numbered list of member records (span, bending moment, shear, axial
' force and slab inputs, per its tooltips), showing one record at a time as current in 1..counter.
' The handlers share module-level state such as counter, current, cur_name, cur_path, cur_dir,
' frm_act, canti and shape. Most of them follow one order: get_val and do_write store the screen
' into record current, then the action runs, then do_read loads the chosen record and show_dat,
' set_ctr(0), show_res and show_section repaint it. Setting frm_act to 1 marks control changes
' made by code, so the change handlers return early. Closing only hides the form, and Activated
' reloads the last record when current is 0.
Imports System.Drawing.Printing
Partial Public Class frmBeam_s0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. It sets the caption, position and dialog filters, collects
    ''' the designer controls into indexed arrays so other code can address them by row and column,
    ''' and clears the input and result fields. It then builds the load-case area.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        load0 = 1 'frmBeam_load
        Me.Text = frm_caption()
        Me.Left = cur_left
        ' The form is placed 30 pixels below cur_top, so it sits just under the stored window
        ' position instead of covering it.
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

        Me.ShowInTaskbar = bTaskBar

        ' Each array below maps a subscript to one designer control. For example, txtDatf2(1, 3)
        ' is txtDatf1_3 and lblInp2(2, 0) is lblInp22_0. Code that loops over these arrays depends
        ' on every slot being filled here, before any handler uses it.
        picCmq(0) = picCmq0
        picCmq(1) = picCmq1
        picCmq(2) = picCmq2
        txtDatf2(0, 0) = txtDatf0_0
        txtDatf2(0, 1) = txtDatf0_1
        txtDatf2(0, 2) = txtDatf0_2
        txtDatf2(0, 3) = txtDatf0_3
        txtDatf2(0, 4) = txtDatf0_4
        txtDatf2(1, 0) = txtDatf1_0
        txtDatf2(1, 1) = txtDatf1_1
        txtDatf2(1, 2) = txtDatf1_2
        txtDatf2(1, 3) = txtDatf1_3
        txtDatf2(1, 4) = txtDatf1_4
        txtDatf2(2, 0) = txtDatf2_0
        txtDatf2(2, 1) = txtDatf2_1
        txtDatf2(2, 2) = txtDatf2_2
        txtDatf2(2, 3) = txtDatf2_3
        txtDatf2(2, 4) = txtDatf2_4
        lblInp1(0, 0) = lblInp10_0
        lblInp1(0, 1) = lblInp10_1
        lblInp1(0, 2) = lblInp10_2
        lblInp1(0, 3) = lblInp10_3
        lblInp1(0, 4) = lblInp10_4
        lblInp1(1, 0) = lblInp11_0
        lblInp1(1, 1) = lblInp11_1
        lblInp1(1, 2) = lblInp11_2
        lblInp1(1, 3) = lblInp11_3
        lblInp1(1, 4) = lblInp11_4
        lblInp1(2, 0) = lblInp12_0
        lblInp1(2, 1) = lblInp12_1
        lblInp1(2, 2) = lblInp12_2
        lblInp1(2, 3) = lblInp12_3
        lblInp1(2, 4) = lblInp12_4
        lblInp2(0, 0) = lblInp20_0
        lblInp2(0, 1) = lblInp20_1
        lblInp2(0, 2) = lblInp20_2
        lblInp2(0, 3) = lblInp20_3
        lblInp2(0, 4) = lblInp20_4
        lblInp2(1, 0) = lblInp21_0
        lblInp2(1, 1) = lblInp21_1
        lblInp2(1, 2) = lblInp21_2
        lblInp2(1, 3) = lblInp21_3
        lblInp2(1, 4) = lblInp21_4
        lblInp2(2, 0) = lblInp22_0
        lblInp2(2, 1) = lblInp22_1
        lblInp2(2, 2) = lblInp22_2
        lblInp2(2, 3) = lblInp22_3
        lblInp2(2, 4) = lblInp22_4
        cboCmqNum(0) = cboCmqNum0
        cboCmqNum(1) = cboCmqNum1
        cboCmqNum(2) = cboCmqNum2
        chkDati2(0) = chkDati20
        chkDati2(1) = chkDati21
        chkDati2(2) = chkDati22
        radCmqPic(0, 0) = radPic0_0
        radCmqPic(0, 1) = radPic0_1
        radCmqPic(1, 0) = radPic1_0
        radCmqPic(1, 1) = radPic1_1
        radCmqPic(2, 0) = radPic2_0
        radCmqPic(2, 1) = radPic2_1
        LinkRedraw(0) = LinkRedraw0
        LinkRedraw(1) = LinkRedraw1
        LinkRedraw(2) = LinkRedraw2
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7
        lblResf(8) = lblResf8
        lblResf(9) = lblResf9
        lblResf(10) = lblResf10
        lblResf(11) = lblResf11
        lblResf(12) = lblResf12
        lblResf(13) = lblResf13
        lblResf(14) = lblResf14
        lblResf(15) = lblResf15
        lblResf(16) = lblResf16
        lblResf(17) = lblResf17
        lblResf(18) = lblResf18
        lblResf(19) = lblResf19
        lblResf(20) = lblResf20
        ' The 21 result labels, lblResf(0) to lblResf(20), start empty so that nothing from a
        ' previous layout shows before show_res runs.
        For i = 0 To 20
            lblResf(i).Text = ""
        Next i
        txtDatf3(0) = txtDatf30
        txtDatf3(1) = txtDatf31
        txtDatf3(2) = txtDatf32
        txtDatf3(3) = txtDatf33
        lblName(0) = lblName0
        lblName(1) = lblName1
        lblName(2) = lblName2
        For i = 0 To 2
            lblName(i).Text = "-"
        Next i
        ' cboBolt gets exactly five entries, blt_c(0) to blt_c(4). Its selected index therefore
        ' ranges from 0 to 4.
        For i = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next i

        ' The same extra entry is appended to the end of both shape lists. ShapeIndexToData
        ' converts cboShape's index into a shape code, so the position of this entry affects which
        ' code it produces.
        cboShape.Items.Add("H-特殊")
        cboHogo1.Items.Add("H-特殊")

        ' This text is compared literally in mnuName_Click to decide whether to save the user
        ' shape list. The two strings must stay identical.
        mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."

        For i = 0 To 2
            Dim j As Short
            For j = 0 To 4
                ' Each cell of the 3x5 grid becomes a single-line box 19 pixels high.
                txtDatf2(i, j).Multiline = False
                txtDatf2(i, j).Height = 19
            Next j
        Next i

        Me.ShowInTaskbar = bTaskBar

        ' Tooltip
        ToolTip1.SetToolTip(LabelL, "スパン長")
        ToolTip1.SetToolTip(LabelLb, "圧縮フランジの支点間距離")
        ToolTip1.SetToolTip(LabelTheta, "主軸の傾斜角")
        ToolTip1.SetToolTip(LabelM, "曲げモーメント")
        ToolTip1.SetToolTip(LabelQ, "せん断力")
        ToolTip1.SetToolTip(LabelN, "軸力")
        ToolTip1.SetToolTip(LabelB, "スラブの有効幅")
        ToolTip1.SetToolTip(LabelT, "スラブの厚さ")
        ToolTip1.SetToolTip(LabelTD, "スラブのかさ上げ高さ")
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf12.Text = ""
        txtDatf13.Text = ""
        txtDatf14.Text = ""
        txtDatf15.Text = ""

        txtDatf30.Text = ""
        txtDatf31.Text = ""
        txtDatf32.Text = ""
        txtDatf33.Text = ""
        lblSection.Text = ""
        txtHogo1.Text = ""
        txtHogo2.Text = ""
        txtHogo3.Text = ""
        txtHogo4.Text = ""
        txtHogo5.Text = ""
        txtHogo6.Text = ""

        ' init_cmq runs before set_ctr_cmq, so the load-case controls are enabled or disabled
        ' according to freshly reset data.
        init_cmq()
        set_ctr_cmq()
    End Sub

    ''' <summary>
    ''' Refreshes the form when it is activated. The work is skipped while mode is 1, and mode is
    ''' set to 1 here, so later activations do nothing until mode takes another value.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        If mode = 1 Then Exit Sub

        mode = 1
        Me.Text = frm_caption()

        ' A current of 0 means no record is on screen, as left by mnuNew_Click or mnuErase_Click.
        ' The last record (counter) is loaded. If it cannot be read, the form is closed, and the
        ' Closing handler turns that into hiding.
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr(0)
                show_res()
                show_section()
            Else
                Me.Close()
            End If
        End If

        set_stat()
        title_set()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Cancels every close request and hides the form instead. The form object and its module-level
    ''' state therefore survive, and Activated can show it again.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Cancel As Boolean = eventArgs.Cancel
        Cancel = True
        Me.Visible = False
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        '11/20

        If t_count > 0 Then
            ' When t_count is positive, inf_100(10) asks before the current work is discarded. A
            ' result of 0 aborts. This handler alone also resets t_count after the user agrees.
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        ' Empties the record list and forgets the file. With cur_name cleared, a later Save goes
        ' through the Save As path.
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""

        new_jis = 1
        new_fb = 1

        ' User shapes are read again and the H-shape list is rebuilt, so a new job starts from the
        ' stored shape lists.
        read_user_shape()
        set_hp_shape()

        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim flg As Short

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' A result of 1 or 2 from read_data each calls its own conversion routine before use.
            ' Any positive value is a successful read, and 0 or below leaves the current state
            ' untouched.
            flg = read_data(OpenFileDialog1.FileName, 1)
            Select Case flg
                Case 1
                    beam_s_convert()
                Case 2
                    beam_s_convert1()
            End Select

            If flg > 0 Then
                set_h_list()
                shape_check()

                ' The file's path, bare name and folder are all recorded. The folder becomes the
                ' next initial directory for both file dialogs.
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()

                Me.Text = frm_caption()
                Beam_s.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()

                ' After loading, the last record is shown.
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr(0)
                    show_res()
                    show_section()
                    set_stat()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serves three menu items and tells them apart by the sender's text. The old-format item
    ''' writes with mode 2 and is refused when use_angle() is true. The shape-list item passes the
    ''' value of get_user_shape() as the style.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuSaveMat.Click, mnuNameOld.Click
        Dim mode, style As Short

        mode = 0
        If sender.text = "旧版の形式で保存(&L)..." Then
            mode = 2
            If use_angle() Then Exit Sub
        End If

        ' The screen is stored into record current before the dialog opens, so edits are kept in
        ' memory even if the user cancels the save.
        get_val(0)
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If (SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            style = 0
            If sender.text = "形鋼リストを含めて保存(&T)..." Then style = get_user_shape()
            write_data(SaveFileDialog1.FileName, mode, 2, style)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        '02/08
        Dim flz As frmWriteZip

        ' Without a file name, this falls through to Save As.
        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            get_val(0)
            do_write(current)

            ' A ZIP target is not written in place. The data goes to the temporary file FilTmp,
            ' and frmWriteZip then replaces the archive at cur_path under the entry name cur_name.
            If QueryZip(cur_path) = False Then
                write_data(cur_path, 0, 2, 0)
            Else
                write_data(FilTmp, 0, 2, 0)
                flz = New frmWriteZip
                flz.OverwriteZipFile(cur_path, cur_name)
                flz.Dispose()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads a record file taken from a ZIP archive. read_data reads the temporary file FilTmp once
    ''' frmReadZip reports nStat &gt; 0. FilTmp is deleted afterwards whether or not the read
    ''' succeeded.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        Dim flz As frmReadZip
        Dim flg As Short

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        flz = New frmReadZip
        flz.OpenZipFile()
        If flz.nStat > 0 Then

            flg = read_data(FilTmp, 1)
            Select Case flg
                Case 1
                    beam_s_convert()
                Case 2
                    beam_s_convert1()
            End Select

            If flg > 0 Then
                shape_check()

                ' cur_path keeps the archive path, while cur_name comes from the file name inside
                ' the archive. A later plain Save therefore goes through the ZIP branch of
                ' mnuSave_Click.
                cur_path = flz.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(flz.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Beam_s.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()

                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr(0)
                    show_res()
                    show_section()
                    set_stat()
                End If
            End If

            System.IO.File.Delete(FilTmp)
        End If

        flz.Dispose()

    End Sub

    ''' <summary>
    ''' The current record is stored and the whole list is written to FilTmp before frmWriteZip
    ''' packs it. The path and name change only when the ZIP dialog reports nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        Dim flz As frmWriteZip

        get_val(0)
        do_write(current)

        write_data(FilTmp, 0, 2, 0)

        flz = New frmWriteZip
        flz.SaveZipFile()
        If flz.nStat > 0 Then

            cur_path = flz.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(flz.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()

        End If

        flz.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        ' With no records, export is refused with error 12.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        ' beam_s_190 runs only if the export setup from load_exp_xml returns a positive value.
        If load_exp_xml() > 0 Then
            beam_s_190()
        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim mcount As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' The dialog reopens in the folder of the last XML file used.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)

        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName

            ' beam_s_200 returns the number of imported records, and that number replaces counter.
            ' cur_name is cleared so that the next Save asks for a file name instead of
            ' overwriting the previously opened file.
            mcount = beam_s_200()
            If mcount > 0 Then
                counter = mcount
                cur_name = ""

                Me.Text = frm_caption()
                title_set()

                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr(0)
                    show_res()
                    show_section()
                    set_stat()
                End If
            End If
        End If

    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' PDF output and printing are both blocked when bTrial is set.
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' do_calc runs before beam_s_pdf, so the PDF holds freshly calculated results.
            do_calc()
            beam_s_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings is assigned each time, so the dialog opens with the default
        ' printer settings instead of the previous choice.
        PrintDialog1.PrinterSettings = New PrinterSettings
        '--------------------------
        'プリンタ選択ダイアログボックスで[OK]ボタンをクリックした時
        '--------------------------
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Setting both counters to 1 makes the first PrintPage call run pr_init. Either
            ' counter being 0 makes PrintPage do nothing.
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same page setup as printing. If the preview dialog returns OK, printing runs
    ''' through mnuPrint_Click, which shows the printer dialog and calculates again.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frm As New frmPreview

        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frm.PrintPreviewControl1.Document = PrintDocument1

        If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        frm.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data, and afterwards its value chooses the path:
        ' 1 prints directly, and any other value previews. pr_some_data is 1 only while that call
        ' runs and is always reset to 0 afterwards.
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
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Beam_s.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the stored copy of record current, dropping any screen edits that were not
        ' written back.
        If do_read(current) > 0 Then
            show_dat()
            set_ctr(0)
            show_res()
            show_section()
        End If
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' Deleting the only record asks through inf_100(3), empties the list and closes the form,
        ' which the Closing handler turns into hiding.
        If counter = 1 Then
            'もし部材が１なら
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close() '非表示にするのをやめ,閉じるように変更
            End If

        Else
            If inf_100(6) = 1 Then
                If delete_data(current) > 0 Then
                    counter = counter - 1
                    ' current is clamped after the count drops. For example, deleting record 5 of
                    ' 5 gives counter 4 and current 4, while deleting record 2 of 5 keeps current
                    ' at 2, which now holds the former record 3.
                    If current > counter Then current = counter
                    mnuReturn_Click(sender, e)
                    set_stat()
                    title_set()
                End If
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' load_delete leaves the new record count in job_flg. That count becomes counter, and
            ' the last remaining record is shown.
            counter = job_flg
            current = counter

            If do_read(current) > 0 Then
                show_dat()
                set_ctr(0)
                show_res()
                show_section()
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            ' After sorting, the last record in the new order is shown.
            current = counter

            If do_read(current) > 0 Then
                show_dat()
                set_ctr(0)
                show_res()
                show_section()
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Beam_s.frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuJIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJIS.Click
        load_jis()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' The buttons are handled by position: Open, Save, Print and Preview for ToolBar1, and
        ' Add, Before and Next for ToolBar2. Reordering the buttons changes which action runs.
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
        ' The title text is saved as the list opens, before the user picks another record.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the combo from changing its selection, and so from
        ' switching records by scrolling. err_100(98) is shown instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim i As Short

        ' Ignored while frm_act is 1, which is how the reverts below avoid running this handler
        ' again.
        If frm_act = 1 Then Exit Sub

        '03/17
        get_val(1)
        ' The screen is stored into record current before switching. If do_write fails, the combo
        ' is put back on current without loading anything.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' Combo indices start at 0 and record numbers start at 1. For example, SelectedIndex 2
        ' selects record 3.
        i = cboTitle.SelectedIndex() + 1

        If do_read(i) > 0 Then
            current = i
            show_dat()
            set_ctr(0)
            show_res()
            show_section()
            set_stat()
        Else
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shared by the three load-case combos. Tag gives the slot p (0 to 2), and pic_cmq_index(p)
    ''' remembers the last accepted index, so an unchanged selection returns at once.
    ''' </summary>
    Private Sub cboCmqNum0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCmqNum2.SelectedIndexChanged, cboCmqNum0.SelectedIndexChanged, cboCmqNum1.SelectedIndexChanged
        Dim p As Integer
        Dim index As Integer

        If frm_act = 1 Then Exit Sub

        p = CInt(sender.Tag)
        index = cboCmqNum(p).SelectedIndex

        If pic_cmq_index(p) = index Then Exit Sub

        ' Index 0 removes the load case, which needs confirmation from inf_100(11). If the user
        ' declines, the old index is restored under frm_act so this handler does not run again.
        If index = 0 Then
            If inf_100(11) = 0 Then
                frm_act = 1
                cboCmqNum(p).SelectedIndex = pic_cmq_index(p)
                frm_act = 0
                Exit Sub
            End If
        End If

        '02/01
        frm_act = 1
        ' The slot is switched back to its first picture option, then cleared, relabelled and
        ' redrawn. The accepted index is recorded only after set_ctr_cmq has run.
        radCmqPic(p, 0).Checked = True
        frm_act = 0
        pic_clear(p)
        show_cmq_label(p)
        show_cmq_pic(p)

        set_ctr_cmq()
        pic_cmq_index(p) = index
    End Sub

    ''' <summary>
    ''' Any of the six radio buttons redraws the picture of the slot given by its Tag.
    ''' </summary>
    Private Sub radPic0_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPic2_1.CheckedChanged, radPic1_1.CheckedChanged, radPic0_1.CheckedChanged, radPic2_0.CheckedChanged, radPic1_0.CheckedChanged, radPic0_0.CheckedChanged
        Dim p As Integer

        p = CInt(sender.Tag)
        pic_clear(p)
        show_cmq_pic(p)
    End Sub

    Private Sub picCmq0_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq0.Paint
        Dim stat As Integer
        Dim index As Integer

        ' get_pic_stat picks what slot 0 shows. With stat 0, image index - 1 is drawn from
        ' ImageListCmq at (10, 10), because the list counts from 0 while index counts from 1. With
        ' stat 1, c_shape_r draws from wk_cmq. Any other value leaves the box blank.
        stat = get_pic_stat(0, index)
        If stat = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, index - 1)
        ElseIf stat = 1 Then
            c_shape_r(e.Graphics, index, wk_cmq)
        End If
    End Sub

    Private Sub picCmq1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq1.Paint
        Dim stat As Integer
        Dim index As Integer

        ' Works the same way as picCmq0_Paint, but for slot 1.
        stat = get_pic_stat(1, index)
        If stat = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, index - 1)
        ElseIf stat = 1 Then
            c_shape_r(e.Graphics, index, wk_cmq)
        End If
    End Sub

    Private Sub picCmq2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCmq2.Paint
        Dim stat As Integer
        Dim index As Integer

        ' Works the same way as picCmq0_Paint, but for slot 2.
        stat = get_pic_stat(2, index)
        If stat = 0 Then
            ImageListCmq.Draw(e.Graphics, 10, 10, index - 1)
        ElseIf stat = 1 Then
            c_shape_r(e.Graphics, index, wk_cmq)
        End If
    End Sub

    Private Sub LinkRedraw0_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRedraw2.LinkClicked, LinkRedraw1.LinkClicked, LinkRedraw0.LinkClicked
        Dim p As Integer

        p = CInt(sender.Tag)
        pic_clear(p)
        show_cmq_pic(p)
    End Sub

    Private Sub LinkCmqShow_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmqShow.LinkClicked, LinkCmqShow2.LinkClicked
        '02/27
        If cmq_load = 0 Then
            ' On first use the overview form is shown. Once cmq_load is nonzero, it is made
            ' visible and brought to the front instead.
            Beam_s.frmOverView.Show()
        Else
            Beam_s.frmOverView.Visible = True
            Beam_s.frmOverView.Activate()
        End If
    End Sub

    Private Sub picCmq0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCmq2.Click, picCmq1.Click, picCmq0.Click
        Dim p, index As Integer

        p = CInt(sender.Tag)

        '04/14

        If cmq_sel < 0 Then Exit Sub

        ' A negative cmq_sel means nothing is chosen in the overview. The slot must also be empty
        ' (index 0) before a new load case can be placed in it.
        If cboCmqNum(p).SelectedIndex <> 0 Then
            err_200("現在の荷重形を削除した後に選択した荷重形をセットしてください", 0)
            Exit Sub
        End If

        ' And binds tighter than Or here. The condition rejects cmq_sel + 1 above 16 when canti is
        ' 0, and 16 or below when canti is 1. For example, with canti 1, cmq_sel 18 gives index
        ' 19, which is accepted and becomes 3. Setting SelectedIndex then runs the combo handler
        ' above.
        index = cmq_sel + 1
        If canti = 0 And index > 16 Or _
            canti = 1 And index <= 16 Then
            err_200("この荷重形はセットできません", 0)
            Exit Sub
        End If

        If canti > 0 Then index = index - 16

        cboCmqNum(p).SelectedIndex = index
    End Sub

    Private Sub cboSupport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSupport.SelectedIndexChanged
        '02/04
        If frm_act = 1 Then Exit Sub
        ' canti is the support index divided by 2 with integer division: items 0 and 1 give 0,
        ' items 2 and 3 give 1. The load cases are reset only when that group changes, while
        ' set_ctr(2) runs on every change.
        If cboSupport.SelectedIndex \ 2 <> canti Then
            canti = cboSupport.SelectedIndex \ 2
            init_cmq()
            set_ctr_cmq()
        End If
        set_ctr(2)
    End Sub

    Private Sub chkStress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStress.CheckedChanged
        If frm_act = 1 Then Exit Sub

        set_ctr(3)
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        '03/01
        If frm_act = 0 And Not (ShapeIndexToData(cboShape.SelectedIndex) = shape) Then
            ' A new shape code resets dati3(1) to 0 before set_ctr(1) refreshes the controls.
            ' Selecting an index that maps to the same code does nothing.
            shape = ShapeIndexToData(cboShape.SelectedIndex)
            dati3(1) = 0
            set_ctr(1)
        End If
    End Sub

    Private Sub chkJiju_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJiju.CheckedChanged

        '03/01
        If frm_act = 1 Then Exit Sub

        ' Ignored while frm_act is 1, so only user clicks refresh the controls through set_ctr(4).
        set_ctr(4)
    End Sub

    Private Sub LinkMembShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMembShow.LinkClicked
        Dim flg As Short
        '02/04
        If shape = 3 Or _
           shape >= 8 And shape <= 10 Then
            ' Shape code 3 and codes 8 to 10 are refused here, and their dimensions must be typed
            ' in directly.
            err_200("部材寸法を直接入力して下さい", 0)
            Exit Sub
        End If
        get_val(0)
        ' flg is 1 when dati1(0) + dati1(1) + dati1(2) is positive, and 0 otherwise. It is passed
        ' to beam_s_160 along with the data arrays.
        If dati1(0) + dati1(1) + dati1(2) > 0 Then
            flg = 1
        Else
            flg = 0
        End If

        ' When beam_s_160 returns a positive value, the results and section are shown and the
        ' record is stored with do_write.
        If beam_s_160(flg, datf1, datf3, dati3, opt, resf) > 0 Then
            show_res()
            show_section()
            do_write(current)

        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' A zero counter means the job has ended or pr_init found no layout, so nothing is drawn.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        ' pr_init runs only on the first page. If pr_xn or pr_yn comes back as 0, the page cannot
        ' hold the output, and the job stops without printing.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_s_180 draws one page. A result of 0 ends the job. Any other result advances
        ' pr_page_count and max_page and requests another page, so printing continues until
        ' beam_s_180 returns 0.
        pr_data_count = beam_s_180(e.Graphics)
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
