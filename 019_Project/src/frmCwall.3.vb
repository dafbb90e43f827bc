' Drives an input form for one design case, the results for the last calculation, and a numbered
' set of stored records. Text boxes, combos and check boxes are copied into the shared arrays datf
' (numbers), dati (integers and list indexes) and title by get_val, and copied back by show_dat.
' The cwall_ routines calculate, read, write, import, export and print from those arrays. Shared
' state ties the handlers together: counter is the number of stored records and gates the menus
' through set_stat, t_count counts writes since the last load or new and triggers the discard or
' save prompts, and cur_path, cur_name and cur_dir track the current file.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class frmCwall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 when cwall_150 reports success and the results are shown, otherwise 0 after
    ''' blanking the result labels, so old results never stay next to changed inputs.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim i As Integer

        ' The form must be copied into datf and dati first, because cwall_150 works only on those
        ' arrays.
        Call get_val()

        If cwall_150(datf, dati, resf, kei_mat) > 0 Then
            Call show_res()
            do_calc = 1
            Exit Function
        End If

        ' Clears the 34 labels wired up in Load, indexes 0 to 33.
        For i = 0 To 33
            lblResf(i).Text = ""
        Next i
        do_calc = 0

    End Function

    ''' <summary>
    ''' Loads record n into datf, dati, resf, title and kei_mat; a result of 0 or less is treated as
    ''' failure by every caller here.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = cwall_ref(datf, dati, resf, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' Stores the shared arrays as record n; callers treat a result above 0 as success and only
    ''' then update counter.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = cwall_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' The inverse of show_dat: each control maps to a fixed slot, so any slot moved here must also
    ''' be moved in show_dat.
    ''' </summary>
    Private Sub get_val()
        datf(0) = str_to_float(txtDatf0.Text) 'B
        datf(1) = str_to_float(txtDatf1.Text) 'D
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(8) = str_to_float(txtDatf8.Text)

        datf(9) = str_to_float(txtDatf9.Text)
        datf(10) = str_to_float(txtDatf10.Text)
        datf(11) = str_to_float(txtDatf11.Text)
        datf(12) = str_to_float(txtDatf12.Text)
        datf(13) = str_to_float(cboFc.Text)

        dati(0) = txtDati0.Value
        dati(1) = txtDati1.Value
        ' Combo boxes are stored by SelectedIndex, not by text, so the list order built in Load is
        ' part of the stored data.
        dati(2) = cboBar20.SelectedIndex
        dati(3) = txtDati3.Value

        dati(4) = cboBar21.SelectedIndex
        dati(5) = txtDati5.Value
        dati(6) = bool_to_int(chkDati6.Checked)
        dati(7) = bool_to_int(chkDati7.Checked)
        dati(8) = cboWBar1.SelectedIndex

        dati(9) = txtDati9.Value
        dati(10) = cboWBar2.SelectedIndex
        dati(11) = txtDati11.Value
        dati(12) = bool_to_int(chkDati12.Checked)
        ' When chkDati12 is checked, the second bar choice is forced equal to the first. For
        ' example, with cboWBar1 at index 3 and txtDati9 at 4, dati(10) becomes 3 and dati(11)
        ' becomes 4, whatever the disabled second controls show.
        If dati(12) > 0 Then
            dati(10) = dati(8)
            dati(11) = dati(9)
        End If
        dati(13) = bool_to_int(chkDati13.Checked)
        dati(14) = txtDati14.Value
        dati(15) = txtDati15.Value
        dati(16) = cboBar22.SelectedIndex
        dati(18) = bool_to_int(chkGamma.Checked)

        title = txtTitle.Text

    End Sub

    ''' <summary>
    ''' Enables or disables controls to match the check boxes; it runs after any load into the form
    ''' and on every change of chkDati6, 7, 12 or 13.
    ''' </summary>
    Private Sub set_ctr()
        Dim stat As Boolean
        ' The second bar controls are active only when neither chkDati12 nor chkDati7 is checked,
        ' which matches get_val overwriting them under chkDati12.
        stat = Not chkDati12.Checked
        If stat Then
            If chkDati7.Checked Then stat = False
        End If
        cboWBar2.Enabled = stat
        txtDati11.Enabled = stat
        If chkDati13.Checked Then
            lblWBar1.Text = "1-"
            lblWBar2.Text = "1-"
        Else
            lblWBar1.Text = "2-"
            lblWBar2.Text = "2-"
        End If
        ' When chkDati6 is checked, txtDati1 and its label are disabled; get_val still reads its
        ' value.
        stat = Not chkDati6.Checked
        lblDati1.Enabled = stat
        txtDati1.Enabled = stat

    End Sub

    ''' <summary>
    ''' Refreshes the record count, caption and every menu or toolbar entry that needs at least one
    ''' stored record. With counter = 0 it also clears cur_name, so a later save asks for a file
    ''' name.
    ''' </summary>
    Private Sub set_stat()
        Dim stat As Boolean

        If counter = 0 Then
            cur_name = ""
            stat = False
        Else
            stat = True
        End If

        lblCount.Text = counter
        mnuCopy1.Enabled = stat
        mnuCopy2.Enabled = stat
        mnuSort.Enabled = stat
        mnuUpdate.Enabled = stat
        mnuDelete.Enabled = stat

        mnuPrint.Enabled = stat
        mnuDataPrint.Enabled = stat
        mnuPreview.Enabled = stat

        mnuName.Enabled = stat
        mnuSave.Enabled = stat
        mnuSaveZip.Enabled = stat
        mnuExpXml.Enabled = stat

        mnuNameOld.Enabled = stat
        mnuPdf.Enabled = stat

        ' ToolBar1 button 0 (open) is left alone, so it stays usable with no records; buttons 1 to
        ' 4 map to save, print, preview and copy in ToolBar1_ButtonClick.
        ToolBar1.Buttons(1).Enabled = stat
        ToolBar1.Buttons(2).Enabled = stat
        ToolBar1.Buttons(3).Enabled = stat
        ToolBar1.Buttons(4).Enabled = stat

        ToolBar2.Buttons(1).Enabled = stat

        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Puts the shared arrays back into the controls. frm_act is held at 1 while the controls are
    ''' filled and reset to 0 at the end, the same bracket used in Load.
    ''' </summary>
    Private Sub show_dat()
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)

        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf7.Text = float_to_str(datf(7), 0)
        txtDatf8.Text = float_to_str(datf(8), 0)
        txtDatf9.Text = float_to_str(datf(9), 0)
        txtDatf10.Text = float_to_str(datf(10), 0)
        txtDatf11.Text = float_to_str(datf(11), 0)
        txtDatf12.Text = float_to_str(datf(12), 0)
        cboFc.Text = float_to_str(datf(13), 0)

        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)
        ' SelectedIndex must lie within the lists built in Load: 0 to 32 for cboBar20 and
        ' cboBar22, 0 to 33 for cboBar21, and 0 to 8 for the two cboWBar lists.
        cboBar20.SelectedIndex = dati(2)
        txtDati3.Value = dati(3)
        cboBar21.SelectedIndex = dati(4)
        txtDati5.Value = dati(5)
        chkDati6.Checked = int_to_bool(dati(6))
        chkDati7.Checked = int_to_bool(dati(7))
        cboWBar1.SelectedIndex = dati(8)

        txtDati9.Value = dati(9)
        cboWBar2.SelectedIndex = dati(10)
        txtDati11.Value = dati(11)
        chkDati12.Checked = int_to_bool(dati(12))
        chkDati13.Checked = int_to_bool(dati(13))
        txtDati14.Value = dati(14)
        txtDati15.Value = dati(15)
        cboBar22.SelectedIndex = dati(16)
        chkGamma.Checked = int_to_bool(dati(18))

        txtTitle.Text = title

        frm_act = 0

    End Sub

    ''' <summary>
    ''' cwall_dsp fills one status flag per result slot, and the display text comes from m_dsp; a
    ''' nonzero flag paints that result red, zero paints it black.
    ''' </summary>
    Private Sub show_res()
        Dim stat() As Integer

        ReDim stat(MAX_RESF)
        cwall_dsp(datf, dati, resf, stat, MAX_RESF)

        For Cnt As Integer = 0 To MAX_RESF
            lblResf(Cnt).Text = m_dsp(Cnt)
            If stat(Cnt) = 0 Then
                lblResf(Cnt).ForeColor = Color.Black
            Else
                lblResf(Cnt).ForeColor = Color.Red
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves the form position in cur_left and cur_top, then brings up frmUpdate. While load0 is 0
    ''' it uses Show; otherwise it only makes frmUpdate visible again.
    ''' </summary>
    Private Sub show_update()
        cur_left = Me.Left
        cur_top = Me.Top
        If load0 = 0 Then
            frmUpdate.Show()
            frmUpdate.Activate()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    Private Sub update_stat()
        Call set_stat()

        ' Reduces to counter = 0 And load0 <> 0: frmUpdate is hidden only when it has been loaded
        ' and no records remain.
        If Not (counter <> 0 Or load0 = 0) Then
            frmUpdate.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sets up the job identity, file dialogs, result-label array, combo lists and default inputs,
    ''' then loads kei_mat. When get_command_line returns True, it opens frmUpdate.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, _
                             ByVal e As EventArgs) _
                             Handles MyBase.Load

        job_id = 24
        mode = 0
        job_name = "壁付き柱の設計"
        pr_caption = job_name

        ext_def()
        Call set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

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

        ' lblResf is filled as a control array, so do_calc and show_res can reach the result
        ' labels by index.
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
        lblResf(21) = lblResf21
        lblResf(22) = lblResf22
        lblResf(23) = lblResf23
        lblResf(24) = lblResf24
        lblResf(25) = lblResf25
        lblResf(26) = lblResf26
        lblResf(27) = lblResf27
        lblResf(28) = lblResf28
        lblResf(29) = lblResf29
        lblResf(30) = lblResf30
        lblResf(31) = lblResf31
        lblResf(32) = lblResf32
        lblResf(33) = lblResf33
        For i As Integer = 0 To 33
            lblResf(i).Text = ""
        Next

        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせい")
        ToolTip1.SetToolTip(lblDatf6, "短期の軸力")
        ToolTip1.SetToolTip(lblDatf7, "短期の設計曲げモーメント")
        ToolTip1.SetToolTip(lblDatf8, "短期の設計せん断力")
        ToolTip1.SetToolTip(lblDatf9, "短期の軸力")
        ToolTip1.SetToolTip(lblDatf10, "短期の設計曲げモーメント")
        ToolTip1.SetToolTip(lblDatf11, "短期の設計せん断力")

        PicEx1.Image = ImageListEx.Images(0)

        ' Both cboWBar lists get the same nine entries kei(0) to kei(8), so an index copied from
        ' one to the other, as in get_val, is valid.
        For i As Integer = 0 To 8
            cboWBar1.Items.Add(kei(i))
            cboWBar2.Items.Add(kei(i))
        Next
        ' The 11 bar_d_c entries are added three times, giving 33 items. cboBar21 then gets one
        ' extra item at index 33, which only it can select.
        For i As Integer = 0 To 2
            For j As Integer = 0 To 10
                cboBar20.Items.Add(bar_d_c(j))
                cboBar21.Items.Add(bar_d_c(j))
                cboBar22.Items.Add(bar_d_c(j))
            Next
        Next
        cboBar21.Items.Add("高強度")

        ' The concrete strength list holds 18 to 36 in steps of 3; cboFc.Text is parsed into
        ' datf(13), so a typed value outside the list is also accepted.
        cboFc.Items.Clear()

        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        cboFc.Text = "21"

        frm_act = 1
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""

        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        ' Defaults for a new case: txtDatf12 is 40, bar lists at indexes 4, 1 and 1, and chkDati12
        ' checked so the second bar set follows the first.
        txtDatf12.Text = "40"
        cboWBar1.SelectedIndex = 0
        cboWBar2.SelectedIndex = 0
        cboBar20.SelectedIndex = 4
        cboBar21.SelectedIndex = 1
        cboBar22.SelectedIndex = 1

        chkDati12.Checked = True

        ' Runs once here because the check box was set while frm_act was 1.
        Call set_ctr()

        frm_act = 0

        get_kei_mat(kei_mat)
        If get_command_line() = True Then
            Call show_update()
        End If

    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, _
                                  ByVal e As EventArgs) _
                                  Handles Me.Activated

        ' Resets mode and refreshes the menus each time the form regains focus, for example after
        ' frmUpdate or a dialog changed counter.
        mode = 0
        Call update_stat()

    End Sub

    ''' <summary>
    ''' Saves the window position, then disposes frmUpdate, which is shown and hidden rather than
    ''' closed while this form is open.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles Me.Closed
        Call put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, _
                                ByVal e As CancelEventArgs) _
                                Handles Me.Closing
        Dim i As Integer
        ' With no writes since the last load or new, the form closes without asking.
        If t_count <= 0 Then Exit Sub

        ' An inf_100(9) result of 0 saves first and still cancels if no file name was chosen; -1
        ' cancels the close; any other value closes without saving.
        i = inf_100(9)
        If i = 0 Then
            Call mnuSave_Click(sender, e)
            If cur_name = "" Then e.Cancel = True
        ElseIf i = -1 Then
            e.Cancel = True
        End If

    End Sub
    '
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnuNew.Click
        Dim i As Integer

        ' Unsaved writes need confirmation: an inf_100(10) result of 0 aborts, and otherwise the
        ' pending count is cleared.
        If t_count > 0 Then
            i = inf_100(10)
            If i = 0 Then Exit Sub
            t_count = 0
        End If

        ' Empties the record list in memory; update_stat then disables the record menus and may
        ' hide frmUpdate.
        counter = 0
        current = 0
        Call update_stat()

    End Sub
    '
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnuOpen.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' cur_path, cur_name and cur_dir change only when read_data returns more than 0, so a
            ' failed read keeps the previous file as current.
            If (read_data(OpenFileDialog1.FileName, 0)) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                Call show_update()
            End If
        End If

    End Sub
    '
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnuName.Click, mnuNameOld.Click

        Dim fg As Integer = 0

        ' Both menu items share this handler; fg = 1 only when the sender's caption equals that
        ' exact literal, so renaming the mnuNameOld item would silently fall back to fg = 0.
        If sender.text = "旧版の形式で保存(&L)..." Then fg = 1

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, fg, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If

    End Sub
    '
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnuSave.Click

        ' With no current name the save becomes a save-as. Otherwise a file that QueryZip reports
        ' as an archive is rewritten through FilTmp and frmWriteZip, and any other file is written
        ' directly.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            If Not QueryZip(cur_path) Then
                write_data(cur_path, 0, 2)
            Else
                write_data(FilTmp, 0, 2)

                Dim frmWriteZip As frmWriteZip
                frmWriteZip = New frmWriteZip
                frmWriteZip.OverwriteZipFile(cur_path, cur_name)
                frmWriteZip.Dispose()
            End If

        End If

    End Sub
    '
    Private Sub mnuOpenZip_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frmReadZip As frmReadZip
        frmReadZip = New frmReadZip

        ' frmReadZip extracts to FilTmp; nStat above 0 means a file was produced, and FilTmp is
        ' deleted after the read whether or not the read succeeded.
        frmReadZip.OpenZipFile()
        If (frmReadZip.nStat > 0) Then
            If (read_data(FilTmp, 0)) > 0 Then
                cur_path = frmReadZip.strZip
                ' cur_path keeps the archive path while cur_name comes from the file inside it, so
                ' a later save through QueryZip writes back into the same archive.
                cur_name = Path.GetFileNameWithoutExtension(frmReadZip.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                Call show_update()
            End If
            File.Delete(FilTmp)
        End If

        frmReadZip.Dispose()
    End Sub
    '
    Private Sub mnuSaveZip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSaveZip.Click

        ' The data is written to FilTmp before the archive dialog opens; if nStat is not above 0,
        ' the current file settings stay unchanged.
        write_data(FilTmp, 0, 2)

        Dim frmWriteZip As frmWriteZip
        frmWriteZip = New frmWriteZip

        frmWriteZip.SaveZipFile()
        If frmWriteZip.nStat > 0 Then
            cur_path = frmWriteZip.strZip
            cur_name = Path.GetFileNameWithoutExtension(frmWriteZip.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWriteZip.Dispose()
    End Sub
    '
    Private Sub mnuExpXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExpXml.Click
        ' Export needs at least one stored record; with none, err_100(12, 0) is shown instead.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            cwall_190(datf, dati, resf, title, kei_mat)
        End If

    End Sub
    '
    Private Sub mnuImpXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' cwall_200 returns the number of records imported. A positive result replaces
            ' counter, and cur_name is cleared so the imported set is treated as unnamed until
            ' saved.
            Dim ret As Integer = cwall_200(datf, dati, resf, title, kei_mat)
            If ret > 0 Then
                counter = ret
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                Call show_update()
            End If

        End If

    End Sub
    '
    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPdf.Click

        ' While bTrial is set, PDF output is refused with err_100(99, 1); printing below makes the
        ' same check.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            cwall_pdf()
        End If

    End Sub
    '
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrint.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' Fresh PrinterSettings are used each time, so the dialog does not keep earlier choices.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Both counters must start at 1 before printing; PrintPage treats page 1 as the signal
            ' to call pr_init and stops when either counter is 0.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub
    '
    Private Sub mnuPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPreview.Click
        Dim frmPreview As frmPreview

        frmPreview = New frmPreview

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPreview.PrintPreviewControl1.Document = PrintDocument1
        ' If the preview dialog returns OK, the print path runs, which resets the counters itself
        ' before printing.
        If frmPreview.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        frmPreview.Dispose()

    End Sub
    '
    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataPrint.Click

        Dim fg As Integer

        ' job_flg is preset to -1 and read after load_print_data; a value of 1 sends the output
        ' straight to the printer, and any other value opens the preview.
        job_flg = -1
        fg = load_print_data()
        If fg > 0 Then
            ' pr_some_data stays 1 only while this print or preview runs and is reset to 0
            ' afterwards, even when nothing was selected.
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0

    End Sub
    '
    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrnset.Click
        Call load_prn_style()
    End Sub
    '
    Private Sub mnuEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub
    '
    Private Sub mnuCopy1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCopy1.Click
        ' Loads the last stored record, number counter, into the form so it can be edited as a new
        ' case.
        If do_read(counter) <= 0 Then Exit Sub
        Call show_dat()
        Call set_ctr()
    End Sub
    '
    Private Sub mnuCopy2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCopy2.Click

        job_flg = -1
        ' load_title leaves the chosen record number in job_flg, which do_read then loads.
        If load_title() <= 0 Then Exit Sub
        If do_read(job_flg) <= 0 Then Exit Sub

        Call show_dat()
        Call set_ctr()

    End Sub
    '
    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDelete.Click
        Dim fg As Integer

        job_flg = -1
        fg = load_delete()
        If fg <= 0 Then Exit Sub
        ' After a deletion load_delete leaves the new record count in job_flg, which becomes
        ' counter.
        counter = job_flg
        Call set_stat()

    End Sub
    '
    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSort.Click
        Dim fg As Integer

        job_flg = -1
        fg = load_sort()
        If fg <= 0 Then Exit Sub
        Call set_stat()

    End Sub
    '
    Private Sub mnuUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUpdate.Click
        Call show_update()
    End Sub
    '
    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCalc.Click
        ' The result code is not used here; do_calc already shows or clears the results itself.
        Dim fg As Integer
        fg = do_calc()
    End Sub
    '
    Private Sub mnuWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWrite.Click

        ' Stores the current inputs as record counter + 1. Only on success does counter grow, some
        ' per-case fields and the title get cleared for the next entry, and t_count grow so later
        ' New, Open or Close prompts about unsaved work.
        Call get_val()

        If do_write(counter + 1) > 0 Then

            counter = counter + 1
            title = ""
            txtDatf2.Text = ""
            txtDatf3.Text = ""
            txtDatf10.Text = ""
            txtTitle.Text = title

            t_count = t_count + 1
            Call update_stat()
        End If

    End Sub
    '
    Private Sub mnuUserMat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUserMat.Click
        Call load_mat2()
    End Sub
    '
    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
    '
    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub
    '
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button positions are hard-wired to menu handlers, so reordering toolbar buttons changes
        ' which action runs and which buttons set_stat disables.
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
    '
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuWrite_Click(sender, e)
            Case 1
                Call mnuUpdate_Click(sender, e)
        End Select
    End Sub
    '
    Private Sub btnCalc_Click(ByVal sender As Object, _
                              ByVal e As EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub
    '
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Runs once per page. It stops at once if a print was started without the counters set to
        ' 1.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' Page 1 sets up the layout through pr_init; if pr_xn or pr_yn comes back as 0,
            ' nothing can be laid out and the job ends with no output.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' cwall_180 draws one page and returns 0 when nothing is left. For example, returns of 5,
        ' 2 and then 0 give three pages, with pr_page_count moving 1, 2, 3 and then to 0.
        pr_data_count = cwall_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub
    '
    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        Call load_mat3()
    End Sub
    '
    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub
    '
    Private Sub chkDati13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDati13.CheckedChanged, chkDati7.CheckedChanged, chkDati12.CheckedChanged, chkDati6.CheckedChanged
        ' One handler serves all four check boxes, because set_ctr recomputes every dependent
        ' control at once.
        Call set_ctr()
    End Sub
    '
    Private Sub txtDatf7_LostFocus(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles txtDatf7.LostFocus
        ' Copies the value into the matching second-set field only while that field is empty, so a
        ' value the user entered there is never overwritten.
        If txtDatf10.Text = "" Then txtDatf10.Text = txtDatf7.Text
    End Sub
    '
    Private Sub txtDatf8_LostFocus(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles txtDatf8.LostFocus
        If txtDatf11.Text = "" Then txtDatf11.Text = txtDatf8.Text
    End Sub
    '
    Private Sub LinkShowGraph_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked
        ' The graph is shown only after a successful calculation, so load_cwall1 always gets
        ' results that match the current inputs.
        If do_calc() > 0 Then
            load_cwall1(datf, resf)
        End If
    End Sub

End Class
