' Moves input values between this form's controls and the shared arrays datf1, datf2, dati, opt
' and the title, and hands those arrays to Panel_s routines that calculate, store, reload, export
' and print records. get_val copies the controls into the arrays, show_dat copies them back, and
' set_ctr enables or blanks input boxes from the check boxes and shape combo. set_stat enables
' menus and toolbar buttons from counter. The flag frm_act is raised while code sets controls, so
' the change handlers skip set_ctr. Printing keeps its progress in pr_page_count and pr_data_count
' across PrintPage events.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frmPanel_s
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls, then passes the arrays to Panel_s.panel_s_150. A positive return shows
    ''' the results and gives 1. Any other return clears all eight result labels and gives 0, so
    ''' results from an earlier run are not left beside inputs that failed.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim a As Integer

        Call get_val()
        If Panel_s.panel_s_150(datf1, datf2, dati, opt, resf, resi) > 0 Then
            Call show_res()
            do_calc = 1
            Exit Function
        End If
        For a = 0 To 7
            lblResf(a).Text = ""
        Next
        do_calc = 0
    End Function

    ''' <summary>
    ''' Returns panel_s_ref's result unchanged. Callers treat a positive value as a loaded record
    ''' and then run show_dat followed by set_ctr.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Dim ans As Integer

        ans = Panel_s.panel_s_ref(datf1, datf2, dati, opt, resf, resi, title, n)
        do_read = ans
    End Function

    ''' <summary>
    ''' mnuWrite passes counter + 1 here and only advances counter when the result is positive.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Dim ans As Integer

        ans = Panel_s.panel_s_170(datf1, datf2, dati, opt, resf, resi, title, n, 0)
        do_write = ans
    End Function

    ''' <summary>
    ''' A zero counter disables everything that needs stored records, and any other value enables
    ''' it. In ToolBar1, button 0 (Open) is never touched, while buttons 1 to 4 (Save, Print,
    ''' Preview, Copy) follow the flag. In ToolBar2 only button 1 (Update) follows it, and Write
    ''' stays enabled.
    ''' </summary>
    Private Sub set_stat()
        Dim b_flag As Boolean

        If counter = 0 Then
            ' Clearing cur_name here makes a later mnuSave go through the Save As path in mnuName.
            cur_name = ""
            b_flag = False
        Else
            b_flag = True
        End If
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = b_flag
        mnuCopy2.Enabled = b_flag
        mnuSort.Enabled = b_flag
        mnuUpdate.Enabled = b_flag
        mnuDelete.Enabled = b_flag
        mnuPrint.Enabled = b_flag
        mnuDataPrint.Enabled = b_flag
        mnuPreview.Enabled = b_flag
        mnuName.Enabled = b_flag
        mnuSave.Enabled = b_flag
        mnuSaveZip.Enabled = b_flag
        mnuExpXml.Enabled = b_flag
        mnuPdf.Enabled = b_flag
        ToolBar1.Buttons(1).Enabled = b_flag
        ToolBar1.Buttons(2).Enabled = b_flag
        ToolBar1.Buttons(3).Enabled = b_flag
        ToolBar1.Buttons(4).Enabled = b_flag
        ToolBar2.Buttons(1).Enabled = b_flag
        ' The caption is rebuilt last, after cur_name may have been cleared above.
        Me.Text = frm_caption()
    End Sub

    Private Sub get_val()
        ' 表示項形式から変数への変換
        Dim i As Integer

        ' opt is filled in the order 0, 1, 4, 3, 5; opt(2) is not read from any control here.
        opt(0) = bool_to_int(chkLeft.Checked)
        opt(1) = bool_to_int(chkRight.Checked)
        opt(4) = bool_to_int(chkSameBeam.Checked)
        opt(3) = bool_to_int(chkUp.Checked)
        opt(5) = bool_to_int(chkSameCol.Checked)

        For i = 0 To 3
            datf1(i) = str_to_float(txtDatf1(i).Text)
        Next i
        ' datf2 is laid out in groups of five: 0 to 4 follow chkLeft, 5 to 9 follow chkRight, 10
        ' to 14 are always read, and 15 to 19 follow chkUp. A slot whose group is off keeps the 0
        ' set on the next line.
        For i = 0 To 19
            datf2(i) = 0
            If i <= 4 And opt(0) = 0 Then
                ' Jumping to the label skips the text read, so the zero assigned just above stays.
                GoTo R_800
            End If
            If 5 <= i And i <= 9 And opt(1) = 0 Then
                GoTo R_800
            End If
            If 15 <= i And opt(3) = 0 Then
                GoTo R_800
            End If
            datf2(i) = str_to_float(txtDatf2(i).Text)
R_800:
        Next i
        ' This overrides whatever was read into slots 5 to 9. For example, with chkLeft off and
        ' both chkRight and chkSameBeam on, slots 0 to 4 are 0, so slots 5 to 9 also become 0.
        If opt(1) = 1 And opt(4) = 1 Then
            For i = 0 To 4
                datf2(5 + i) = datf2(i)
            Next i
        End If
        ' This mirrors slots 10 to 14 into 15 to 19 in the same way as the copy above.
        If opt(3) = 1 And opt(5) = 1 Then
            For i = 0 To 4
                datf2(15 + i) = datf2(10 + i)
            Next i
        End If

        ' SelectedIndex is stored as is, so a combo with no selection gives -1. dati(2) holds the
        ' raw shape index, which set_ctr later maps to a label set.
        dati(0) = cboSteelMat0.SelectedIndex
        dati(1) = cboSteelMat1.SelectedIndex
        dati(2) = cboShape.SelectedIndex
        dati(3) = bool_to_int(chkColMy.Checked)

        title = txtTitle.Text
    End Sub

    Private Sub set_ctr()
        ' 表示項入力制御
        Dim i, j As Integer

        Dim bLeft, bRight, bUp As Boolean

        ' Indexes 0 and 1 both give j = 0, index 2 gives 1, and index 3 gives 2.
        j = cboShape.SelectedIndex
        If j < 2 Then
            j = 0
        Else
            j = j - 1                          ' 0:H, 1:BOX, 2:CP
        End If

        bLeft = chkLeft.Checked
        For i = 0 To 4
            txtDatf2(i).Enabled = bLeft
        Next

        bRight = chkRight.Checked
        ' The right-hand boxes are locked when the same-beam box is ticked, because get_val fills
        ' slots 5 to 9 by copying the left-hand values.
        If bRight = True And chkSameBeam.Checked = True Then
            bRight = False
        End If
        For i = 5 To 9
            txtDatf2(i).Enabled = bRight
        Next

        If j = 0 Then
            LabelS11.Text = "H"
            LabelS12.Text = "B"
            LabelS13.Text = "tw"
            LabelS14.Text = "tf"
            LabelS15.Text = "r"
        ElseIf j = 1 Then
            LabelS11.Text = "H"
            LabelS12.Text = "B"
            LabelS13.Text = "t"
            LabelS14.Text = "r"
            LabelS15.Text = "-"
        Else
            LabelS11.Text = "D"
            LabelS12.Text = "t"
            LabelS13.Text = "-"
            LabelS14.Text = "-"
            LabelS15.Text = "-"
        End If
        ' The second row of labels always shows the same dimension names as the first.
        LabelS21.Text = LabelS11.Text
        LabelS22.Text = LabelS12.Text
        LabelS23.Text = LabelS13.Text
        LabelS24.Text = LabelS14.Text
        LabelS25.Text = LabelS15.Text

        ' All of 10 to 19 are turned on first so the rules below only ever switch boxes off.
        ' Without this, a box disabled under an earlier shape would stay disabled after the shape
        ' changes.
        For i = 10 To 19
            txtDatf2(i).Enabled = True
        Next

        bUp = chkUp.Checked
        txtDatf1(2).Enabled = bUp
        txtDatf1(3).Enabled = bUp

        If chkSameCol.Checked = True Or bUp = False Then
            For i = 15 To 19
                txtDatf2(i).Enabled = False
            Next
        End If
        ' For example, with cboShape index 3 (j = 2), only boxes 10 and 11 stay enabled from the
        ' lower group. Boxes 15 and 16 stay enabled too, but only when chkUp is on and chkSameCol
        ' is off.
        If j = 1 Then
            txtDatf2(14).Enabled = False
            txtDatf2(19).Enabled = False
        ElseIf j = 2 Then
            For i = 0 To 2
                txtDatf2(12 + i).Enabled = False
                txtDatf2(17 + i).Enabled = False
            Next
        End If

        ' Every disabled box is blanked. Because callers run show_dat before set_ctr, values
        ' loaded into boxes that are switched off are not shown.
        For i = 0 To 19
            If txtDatf2(i).Enabled = False Then
                txtDatf2(i).Text = ""
            End If
        Next

        ' This loop runs last: chkColMy decides all four txtDatf1 boxes, and the upper column's
        ' two (2 and 3) stay off without chkUp.
        For i = 0 To 3
            txtDatf1(i).Enabled = chkColMy.Checked And (i < 2 Or bUp)
        Next

    End Sub

    ''' <summary>
    ''' Raising frm_act stops the change handlers while the boxes are set. Suppose chkLeft were
    ''' restored while chkRight still held its old unchecked state: set_ctr would run and blank
    ''' txtDatf2(5) to (9) before chkRight is restored, losing the loaded text.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer

        frm_act = 1

        For i = 0 To 3
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next i
        For i = 0 To 19
            txtDatf2(i).Text = float_to_str(datf2(i), 0)
        Next i

        chkLeft.Checked = int_to_bool(opt(0))
        chkRight.Checked = int_to_bool(opt(1))
        chkSameBeam.Checked = int_to_bool(opt(4))
        chkUp.Checked = int_to_bool(opt(3))
        chkSameCol.Checked = int_to_bool(opt(5))
        chkColMy.Checked = int_to_bool(dati(3))

        ' A value other than -1 that is outside the combo's item range makes SelectedIndex throw.
        cboSteelMat0.SelectedIndex = dati(0)
        cboSteelMat1.SelectedIndex = dati(1)
        cboShape.SelectedIndex = dati(2)

        txtTitle.Text = title

        frm_act = 0

    End Sub

    ''' <summary>
    ''' n has eight slots (0 to 7) and is filled by panel_s_dsp together with Panel_s.m_dsp. A
    ''' nonzero flag shows the matching result in red.
    ''' </summary>
    Private Sub show_res()
        Dim i As Integer
        Dim n(7) As Integer

        Call Panel_s.panel_s_dsp(resf, resi, n, 7)
        For i = 0 To 7
            lblResf(i).Text = Panel_s.m_dsp(i)
            If n(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i
    End Sub

    Private Sub show_update()
        ' The form's position is stored in cur_left and cur_top before frmUpdate is shown.
        cur_left = Me.Left
        cur_top = Me.Top

        ' When load0 is 0, Show is called; otherwise the existing frmUpdate is made visible and
        ' brought to the front.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    Private Sub update_stat()
        Call set_stat()
        ' frmUpdate is hidden once no records remain, but only when load0 is nonzero.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        job_id = 19
        mode = 0

        job_name = "柱梁接合部の設計"
        pr_caption = job_name

        Call Panel_s.ext_def()
        ' set_stat can run this early because it touches only menus and toolbars, not the control
        ' arrays filled below.
        set_stat()

        Me.Left = cur_left
        Me.Top = cur_top
        Panel_s.frmMain = Me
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

        Dim i As Integer
        ' The lblResf, txtDatf1 and txtDatf2 arrays are filled from the designer controls here.
        ' Every later index into them depends on this mapping, so they must be filled before
        ' set_ctr, get_val or show_dat runs.
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7
        For i = 0 To 7
            lblResf(i).Text = ""
        Next i

        txtDatf1(0) = txtDatf10
        txtDatf1(1) = txtDatf11
        txtDatf1(2) = txtDatf12
        txtDatf1(3) = txtDatf13
        For i = 0 To 3
            txtDatf1(i).Text = ""
        Next i
        txtDatf2(0) = txtDatf20
        txtDatf2(1) = txtDatf21
        txtDatf2(2) = txtDatf22
        txtDatf2(3) = txtDatf23
        txtDatf2(4) = txtDatf24
        txtDatf2(5) = txtDatf25
        txtDatf2(6) = txtDatf26
        txtDatf2(7) = txtDatf27
        txtDatf2(8) = txtDatf28
        txtDatf2(9) = txtDatf29
        txtDatf2(10) = txtDatf210
        txtDatf2(11) = txtDatf211
        txtDatf2(12) = txtDatf212
        txtDatf2(13) = txtDatf213
        txtDatf2(14) = txtDatf214
        txtDatf2(15) = txtDatf215
        txtDatf2(16) = txtDatf216
        txtDatf2(17) = txtDatf217
        txtDatf2(18) = txtDatf218
        txtDatf2(19) = txtDatf219
        For i = 0 To 19
            txtDatf2(i).Text = ""
        Next i

        ToolTip1.SetToolTip(LabelHH, "H形鋼のせい")
        ToolTip1.SetToolTip(LabelHB, "H形鋼の幅")
        ToolTip1.SetToolTip(LabelHTw, "H形鋼のウェブ厚")
        ToolTip1.SetToolTip(LabelHTf, "H形鋼のフランジ厚")
        ToolTip1.SetToolTip(LabelHR, "H形鋼のウェブフィレットの半径")
        ToolTip1.SetToolTip(LabelNL1, "長期軸力")
        ToolTip1.SetToolTip(LabelNE1, "限界時の軸力")
        ToolTip1.SetToolTip(LabelNL2, "長期軸力")
        ToolTip1.SetToolTip(LabelNE2, "限界時の軸力")

        ' opt(3) is later overwritten by get_val from chkUp. opt(2) is set only here.
        opt(2) = 1
        opt(3) = 1

        ' While frm_act is 1, the default settings below do not start set_ctr once per control.
        ' The single explicit set_ctr call then applies them all; the default shape index 2 gives
        ' j = 1.
        frm_act = 1
        chkLeft.Checked = True
        chkRight.Checked = True
        chkUp.Checked = True
        cboShape.SelectedIndex = 2
        cboSteelMat0.SelectedIndex = 0
        cboSteelMat1.SelectedIndex = 0
        Call set_ctr()
        frm_act = 0

        ' When get_command_line returns True, the update window opens at start-up.
        If get_command_line() = True Then
            Call show_update()
        End If
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time this form gains focus, the menu and toolbar state is refreshed from counter.
        mode = 0
        Call update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The position is saved before frmUpdate is disposed.
        Call put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ans As Integer

        ' A prompt appears only after mnuWrite has raised t_count.
        If t_count <= 0 Then Exit Sub

        ans = inf_100(9)
        ' A reply of 0 saves first. If cur_name is still empty afterwards (the Save As dialog was
        ' dismissed), the close is cancelled. A reply of -1 cancels outright, and any other reply
        ' closes without saving.
        If ans = 0 Then
            Call mnuSave_Click(sender, e)
            If cur_name = "" Then e.Cancel = True
        ElseIf ans = -1 Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' With unsaved writes, a reply of 0 from inf_100(10) aborts. Otherwise t_count is reset
        ' and the records are dropped.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        ' Setting counter to 0 makes set_stat clear cur_name and disable the record menus.
        counter = 0
        current = 0

        Call update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim ret As DialogResult
        Dim ans As Integer

        ' This uses the same unsaved-writes prompt as mnuNew.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        ret = OpenFileDialog1.ShowDialog()
        If ret = DialogResult.OK Then
            ans = read_data(OpenFileDialog1.FileName, 0)
            ' The path, name, directory, recent-file list and caption change only when read_data
            ' returns a positive value.
            If ans > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Call show_update()
            End If
        End If
    End Sub

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click
        Dim ret As DialogResult

        SaveFileDialog1.InitialDirectory = cur_dir
        ret = SaveFileDialog1.ShowDialog()
        If ret = DialogResult.OK Then
            Call write_data(SaveFileDialog1.FileName, 0, 0)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' A file that has never been named goes through Save As.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            ' For a zip target, the data is first written to FilTmp, and frmWriteZip then puts it
            ' into the existing archive at cur_path.
            If QueryZip(cur_path) = False Then
                Call write_data(cur_path, 0, 0)
            Else
                Call write_data(FilTmp, 0, 0)
                Dim frmWriteZip As New frmWriteZip
                frmWriteZip.OverwriteZipFile(cur_path, cur_name)
                frmWriteZip.Dispose()
            End If
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        Dim ans As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frmReadZip As New frmReadZip
        Call frmReadZip.OpenZipFile()
        ' FilTmp is read only when frmReadZip reports a positive nStat. It is deleted afterwards
        ' whether or not read_data succeeded. The directory comes from the zip path, while the
        ' name comes from strFile.
        If frmReadZip.nStat > 0 Then
            ans = read_data(FilTmp, 0)
            If ans > 0 Then
                cur_path = frmReadZip.strZip
                cur_name = Path.GetFileNameWithoutExtension(frmReadZip.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Call show_update()
            End If
            File.Delete(FilTmp)
        End If
        frmReadZip.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The data is written to FilTmp before the zip dialog opens. Path state changes only if
        ' nStat is positive.
        Call write_data(FilTmp, 0, 0)
        Dim frmWriteZip As New frmWriteZip
        Call frmWriteZip.SaveZipFile()
        If frmWriteZip.nStat > 0 Then
            cur_path = frmWriteZip.strZip
            cur_name = Path.GetFileNameWithoutExtension(frmWriteZip.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWriteZip.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' Exporting with no stored records reports err_100(12, 0) instead.
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If

        If Panel_s.load_exp_xml() > 0 Then
            Call Panel_s.panel_s_190(datf1, datf2, dati, opt, resf, resi, title)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim ret As DialogResult
        Dim n As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' The folder of the last XML file is reused as the dialog's start directory.
        If Not XmlFileName = "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        ret = OpenFileDialog2.ShowDialog()
        If ret = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            n = Panel_s.panel_s_200(datf1, datf2, dati, opt, resf, resi, title)
            ' The returned count becomes counter. cur_name is cleared so that the next save asks
            ' for a file name.
            If n > 0 Then
                counter = n
                current = 0
                cur_name = ""
                Me.Text = frm_caption()
                Call show_update()
            End If
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        Dim ret As DialogResult

        ' In trial mode, PDF output is refused with err_100(99, 1).
        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' The dialog starts in the folder of the previous PDF.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        ret = SaveFileDialog2.ShowDialog()
        If ret = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            Panel_s.panel_s_pdf()
        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Dim ret As DialogResult

        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' Fresh PrinterSettings are created each time, so earlier dialog choices are not carried
        ' over.
        PrintDialog1.PrinterSettings = New PrinterSettings
        ret = PrintDialog1.ShowDialog
        If ret = DialogResult.OK Then
            ' Both counters are set to 1 so that the first PrintPage event runs pr_init.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frmPreview As New frmPreview

        ' The counters are reset here for the preview's own page run. Accepting the preview calls
        ' mnuPrint, which resets them again for the real print.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPreview.PrintPreviewControl1.Document = PrintDocument1
        If frmPreview.ShowDialog() = DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        frmPreview.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        Dim ans As Integer

        ' load_print_data sets job_flg: 1 sends the output to the printer, and any other value
        ' opens the preview. pr_some_data is 1 only during that call and is always reset to 0
        ' afterwards.
        job_flg = -1
        ans = Panel_s.load_print_data()
        If ans > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        Call Panel_s.load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        Dim ans As Integer

        ' Passing counter reloads the most recently written record.
        ans = do_read(counter)
        If ans > 0 Then
            Call show_dat()
            Call set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        Dim ans, n As Integer

        ' load_title leaves the chosen record number in job_flg, which is then passed to do_read.
        job_flg = -1
        ans = Panel_s.load_title()
        If ans > 0 Then
            n = do_read(job_flg)
            If n > 0 Then
                Call show_dat()
                Call set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim ans As Integer

        ' After a positive load_delete, job_flg holds the new record count and is copied into
        ' counter.
        job_flg = -1
        ans = Panel_s.load_delete()
        If ans > 0 Then
            counter = job_flg
            Call set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        Dim ans As Integer

        job_flg = -1
        ans = Panel_s.load_sort()
        If ans > 0 Then
            Call set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        Call show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        Dim ans As Integer

        ans = do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        Dim ans, i As Integer

        ' The record is written one past the last, as counter + 1. On success the inputs, results
        ' and title are cleared and set_ctr runs again. t_count is raised so that Closing, New,
        ' Open and the other open commands prompt about unsaved writes.
        Call get_val()
        ans = do_write(counter + 1)
        If ans > 0 Then
            counter = counter + 1
            title = ""
            For i = 0 To 3
                txtDatf1(i).Text = ""
            Next i
            For i = 0 To 19
                txtDatf2(i).Text = ""
            Next i
            For i = 0 To 7
                lblResf(i).Text = ""
            Next i
            txtTitle.Text = title
            Call set_ctr()
            t_count = t_count + 1
            Call update_stat()
        End If
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help is shown only when help_file is set.
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The index of the clicked button chooses the matching menu handler; indexes without a
        ' case do nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuOpen_Click(sender, e)
            Case 1
                Call mnuSave_Click(sender, e)
            Case 2
                Call mnuPrint_Click(sender, e)
            Case 3
                Call mnuPreview_Click(sender, e)
            Case 4
                Call mnuCopy1_Click(sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuWrite_Click(sender, e)
            Case 1
                Call mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub

    Private Sub chkLeft_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLeft.CheckedChanged
        ' Each handler below returns early while frm_act is set, so changes made by code do not
        ' reach set_ctr.
        If frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub

    Private Sub chkRight_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRight.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub

    Private Sub chkSameBeam_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSameBeam.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub

    Private Sub chkSameCol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSameCol.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub

    Private Sub chkUp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUp.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape.SelectedIndexChanged
        If frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub

    Private Sub chkColMy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkColMy.CheckedChanged
        If frm_act <> 0 Then Exit Sub
        Call set_ctr()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' After a run ends, both counters stay 0, so further events do nothing until a print or
        ' preview sets them back to 1.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        If pr_page_count = 1 Then
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init leaves pr_xn or pr_yn at 0, the job ends without drawing.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' Printing continues while panel_s_180 returns nonzero. For example, with returns of 5
        ' then 0, page 1 calls pr_init and asks for more, and page 2 ends the job, so two pages
        ' are produced and max_page rises by 1.
        pr_data_count = Panel_s.panel_s_180(e.Graphics)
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
