' Main form of a column calculation tool that moves input between the form's controls and the
' shared arrays datf, dati, title and resf, and runs the calculation, record storage, file, XML,
' print and PDF routines on those arrays. get_val copies the controls into the arrays before any
' calculation or write, and show_dat copies a loaded record back into the controls. counter holds
' how many records are stored and t_count how many writes have not been saved; set_stat and
' update_stat enable the menus from counter, and the new, open, import and close paths ask for
' confirmation while t_count is positive. Printing runs page by page through the PrintPage
' handler, driven by pr_page_count and pr_data_count.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Public Class frmColGen
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    ''' <summary>
    ''' Reads the controls, then runs col_150 on the arrays. A positive result fills the result
    ''' labels through show_res and returns 1. Otherwise the 17 labels lblResf(0) to lblResf(16) are
    ''' blanked, so no old result stays visible next to new input, and 0 is returned.
    ''' </summary>
    Private Function do_calc() As Integer

        Call get_val()

        If col_150(datf, dati, resf, kei_mat) > 0 Then

            Call show_res()

            do_calc = 1

        Else

            For i As Integer = 0 To 16

                lblResf(i).Text = ""

            Next

            do_calc = 0

        End If

    End Function

    ''' <summary>
    ''' Passes the shared arrays and record number n to col_ref and returns its result unchanged;
    ''' callers treat a value above zero as a record that was loaded into the arrays.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer

        do_read = col_ref(datf, dati, resf, title, kei_mat, n)

    End Function

    ''' <summary>
    ''' Passes the shared arrays and record number n to col_170, with a last argument of 0, and
    ''' returns its result; mnuWrite passes counter + 1, so a new record goes after the last one.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer

        do_write = col_170(datf, dati, resf, title, kei_mat, n, 0)

    End Function

    ''' <summary>
    ''' Must run before col_150 or col_170 so they see the current input. datf(9) is parsed from the
    ''' Fc combo text, so a typed value counts as well as a listed one.
    ''' </summary>
    Private Sub get_val()

        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(8) = str_to_float(txtDatf8.Text)
        datf(9) = str_to_float(cboFc.Text)

        dati(0) = txtDati0.Value
        dati(1) = txtDati1.Value
        dati(2) = txtDati2.Value
        dati(3) = txtDati3.Value
        dati(4) = txtDati4.Value
        dati(5) = cboBar1.SelectedIndex
        dati(6) = cboBar2.SelectedIndex
        dati(7) = CboHinge.SelectedIndex
        ' The three radio buttons become dati(8) = 0, 1 or 2; if neither RadRp0 nor RadRp1 is
        ' checked the value falls through to 2, matching the RadRp2 branch of show_dat.
        If RadRp0.Checked Then
            dati(8) = 0
        ElseIf RadRp1.Checked Then
            dati(8) = 1
        Else
            dati(8) = 2
        End If
        dati(9) = CboK1.SelectedIndex
        dati(10) = bool_to_int(ChkMethod.Checked)
        dati(11) = bool_to_int(ChkShinrai.Checked)

        title = txtTitle.Text

    End Sub

    ''' <summary>
    ''' txtDatf6 and its label are usable only while RadRp2 is checked, which is the dati(8) = 2
    ''' case; run it after any change to the radio buttons.
    ''' </summary>
    Private Sub set_ctr()

        Dim b As Boolean = RadRp2.Checked

        txtDatf6.Enabled = b
        lblDatf6.Enabled = b

    End Sub

    ''' <summary>
    ''' With no stored records the current file name is cleared and the record, print, save and
    ''' export menus are disabled. ToolBar1 buttons 1 to 4 and ToolBar2 button 1 follow the same
    ''' flag, while ToolBar1 button 0 (open) and ToolBar2 button 0 (write) stay enabled. The caption
    ''' is rebuilt after cur_name may have been cleared.
    ''' </summary>
    Private Sub set_stat()

        Dim b As Boolean

        If counter = 0 Then
            cur_name = ""
            b = False
        Else
            b = True
        End If

        lblCount.Text = counter

        mnuCopy1.Enabled = b
        mnuCopy2.Enabled = b
        mnuSort.Enabled = b
        mnuUpdate.Enabled = b
        mnuDelete.Enabled = b

        mnuPrint.Enabled = b
        mnuDataPrint.Enabled = b
        mnuPreview.Enabled = b

        mnuName.Enabled = b
        mnuSave.Enabled = b
        mnuSaveZip.Enabled = b
        mnuExpXml.Enabled = b

        ToolBar1.Buttons(1).Enabled = b
        ToolBar1.Buttons(2).Enabled = b
        ToolBar1.Buttons(3).Enabled = b
        ToolBar1.Buttons(4).Enabled = b

        ToolBar2.Buttons(1).Enabled = b

        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Reverse of get_val: writes the arrays into the controls. frm_act is held at 1 while the
    ''' controls are set and put back to 0 at the end, the same bracket the Load handler puts around
    ''' its defaults.
    ''' </summary>
    Private Sub show_dat()

        frm_act = 1

        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)
        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf7.Text = float_to_str(datf(7), 0)
        txtDatf8.Text = float_to_str(datf(8), 0)

        cboFc.Text = float_to_str(datf(9), 0)

        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        txtDati3.Value = dati(3)
        txtDati4.Value = dati(4)
        cboBar1.SelectedIndex = dati(5)
        cboBar2.SelectedIndex = dati(6)
        CboHinge.SelectedIndex = dati(7)
        ' Any dati(8) other than 0 or 1 checks RadRp2, so out-of-range values from a file still
        ' leave one radio button on.
        If dati(8) = 0 Then
            RadRp0.Checked = True
        ElseIf dati(8) = 1 Then
            RadRp1.Checked = True
        Else
            RadRp2.Checked = True
        End If
        CboK1.SelectedIndex = dati(9)
        ChkMethod.Checked = int_to_bool(dati(10))
        ChkShinrai.Checked = int_to_bool(dati(11))

        txtTitle.Text = title

        frm_act = 0

    End Sub

    ''' <summary>
    ''' col_dsp fills status_res and the display strings read back through m_dsp; a status of 0
    ''' shows the value in black and any other status shows it in red. The loop runs 0 to MAX_RESF,
    ''' so lblResf must hold at least MAX_RESF + 1 labels.
    ''' </summary>
    Private Sub show_res()

        ' Declared with upper bound MAX_RESF, so it has MAX_RESF + 1 elements, one for each label
        ' index in the loop below.
        Dim status_res(MAX_RESF) As Integer

        Call col_dsp(dati, resf, status_res, MAX_RESF)

        For i As Integer = 0 To MAX_RESF

            lblResf(i).Text = m_dsp(i)

            If status_res(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If

        Next

    End Sub

    ''' <summary>
    ''' Saves this form's position in cur_left and cur_top before showing frmUpdate. When load0 is 0
    ''' frmUpdate is opened with Show; otherwise it is made visible and brought to the front.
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
    ''' Refreshes the menus, and hides frmUpdate when the record count has dropped to zero and load0
    ''' is nonzero.
    ''' </summary>
    Private Sub update_stat()

        Call set_stat()

        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If

    End Sub

#Region " フォーム・イベント・プロシージャー "

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fixed job settings for this tool; job_name also becomes the print caption.
        job_id = 21
        mode = 0
        job_name = "柱の変形能力"

        pr_caption = job_name

        Call ext_def()

        ' Runs before the position is restored, so menus and caption match the initial counter.
        Call set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

        ' Registers this instance in ColGen.frmMain so code outside the form can reach it.
        ColGen.frmMain = Me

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

        ' The labels are placed in lblResf here, so show_res and do_calc can index them only after
        ' Load has run.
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
        For i As Integer = 0 To 16

            lblResf(i).Text = ""

        Next

        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせい")

        ToolTip1.SetToolTip(lblDatf3, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf4, "限界時の引張側軸力")
        ToolTip1.SetToolTip(lblDatf5, "限界時の圧縮側軸力")
        ToolTip1.SetToolTip(lblDatf8, "限界時のせん断力")

        ' Indices 0 to 10 of bar_d_c fill both bar lists with 11 entries; cboBar2 gets one more
        ' entry at index 11, so dati(6) can be up to 11 while dati(5) stops at 10.
        For i As Integer = 0 To 10

            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))

        Next

        cboBar2.Items.Add("高強度")

        cboFc.Items.Clear()

        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        ' The Fc list holds only suggestions; get_val reads the combo text, so it is set as text
        ' instead of by index.
        cboFc.Text = "21"

        LabelTauF.Text = "τf" & vbLf & "⊿σ"
        LabelTauB.Text = "τbu" & vbLf & "αt"
        LabelBi.Text = "bi" & vbLf & "kst"
        LabelMu.Text = "μ" & vbLf & "ν"
        LabelRamda.Text = "λ" & vbLf & "tanθ"

        ' Defaults are set inside the frm_act bracket, as in show_dat.
        frm_act = 1

        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = "40"
        txtDatf8.Text = ""

        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0
        CboHinge.SelectedIndex = 0
        CboK1.SelectedIndex = 0
        ' RadRp1 is the default, so the following set_ctr leaves txtDatf6 disabled.
        RadRp1.Checked = True

        Call set_ctr()

        frm_act = 0

        Call get_kei_mat(kei_mat)

        ' If get_command_line returns True the editing window opens at once.
        If get_command_line() Then
            Call show_update()
        End If

    End Sub

    ''' <summary>
    ''' Each time the form gets focus back, for example after frmUpdate or another dialog, mode is
    ''' reset and the menus are refreshed from counter.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        mode = 0

        Call update_stat()

    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' The window position is stored as the form closes, and frmUpdate is disposed with it.
        Call put_win_pos(Me.Left, Me.Top, 0, 0)

        frmUpdate.Dispose()

    End Sub

    ''' <summary>
    ''' Only asks when there are unsaved writes. inf_100(9) = -1 cancels the close; 0 runs the save,
    ''' and if cur_name is still empty afterwards (the name dialog was cancelled) the close is
    ''' cancelled too; any other value closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If t_count > 0 Then

            Select Case inf_100(9)

                Case -1
                    e.Cancel = True
                    Exit Sub
                Case 0
                    Call mnuSave_Click(sender, e)
                    If cur_name = "" Then
                        e.Cancel = True
                    End If
                Case Else
            End Select

        End If

    End Sub

#End Region

#Region " メニュー・イベント・プロシージャー "

    ''' <summary>
    ''' With unsaved writes, a 0 from the inf_100(10) prompt keeps the data; otherwise the unsaved
    ''' count and the records are dropped and the menus disabled.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        If t_count > 0 Then

            If inf_100(10) = 0 Then
                Exit Sub
            End If

            t_count = 0

        End If

        counter = 0
        current = 0

        Call update_stat()

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then

            If inf_100(10) = 0 Then
                Exit Sub
            End If

        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        ' File paths and the recent list change only when read_data returns a positive value, so a
        ' failed read keeps the previous name.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            If (read_data(OpenFileDialog1.FileName, 0) > 0) Then

                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)

                Call put_recent_file()

                Me.Text = frm_caption()

                Call show_update()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Save As: writes first, then takes the chosen path as the current file.
    ''' </summary>
    Private Sub mnuName_Click(sender As Object, e As EventArgs) Handles mnuName.Click

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Call write_data(SaveFileDialog1.FileName, 0, 0)

            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)

            Call put_recent_file()

            Me.Text = frm_caption()

        End If

    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click

        ' Without a current name this becomes Save As. If QueryZip reports cur_path as an archive,
        ' the data is written to FilTmp and frmWriteZip puts it back into that archive under
        ' cur_name.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            If QueryZip(cur_path) Then
                Call write_data(FilTmp, 0, 0)
                Dim frmWriteZip As New frmWriteZip
                frmWriteZip.OverwriteZipFile(cur_path, cur_name)
                frmWriteZip.Dispose()
            Else
                Call write_data(cur_path, 0, 0)
            End If
        End If

    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then

            If inf_100(10) = 0 Then
                Exit Sub
            End If

        End If

        ' frmReadZip extracts the chosen entry to FilTmp; nStat > 0 means that worked. cur_path
        ' becomes the archive, but cur_name comes from the entry's file name. FilTmp is deleted
        ' after every extraction, whether or not read_data succeeded.
        Dim frmReadZip As New frmReadZip
        frmReadZip.OpenZipFile()

        If frmReadZip.nStat > 0 Then

            If read_data(FilTmp, 0) > 0 Then

                cur_path = frmReadZip.strZip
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

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        ' The data goes to FilTmp before the archive dialog opens, because frmWriteZip packs that
        ' temporary file.
        Call write_data(FilTmp, 0, 0)

        Dim frmWriteZip As New frmWriteZip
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

    Private Sub mnuExpXML_Click(sender As Object, e As EventArgs) Handles mnuExpXml.Click

        ' Export needs at least one stored record; with none, error 12 is reported and nothing is
        ' written.
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() > 0 Then

            Call col_190(datf, dati, resf, title, kei_mat)

        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then

            If inf_100(10) = 0 Then
                Exit Sub
            End If

        End If

        ' The open dialog starts in the folder of the last XML file used in this session.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            XmlFileName = OpenFileDialog2.FileName

            ' col_200 returns the number of records imported; on a positive count that becomes
            ' counter and cur_name is cleared, so the next save asks for a name instead of
            ' overwriting the earlier file.
            Dim counter1 As Integer = col_200(datf, dati, resf, title, kei_mat)

            If counter1 > 0 Then

                counter = counter1

                cur_name = ""
                current = 0

                Me.Text = frm_caption()

                Call show_update()

            End If

        End If

    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        ' Blocked when bTrial is set, with error 99.
        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' As for XML, the last PDF folder is reused, and col_pdf reads the target from
        ' PdfFileName.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            PdfFileName = SaveFileDialog2.FileName

            Call col_pdf()

        End If

    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click

        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings each time makes the dialog open with the default printer, not the
        ' last choice.
        PrintDialog1.PrinterSettings = New PrinterSettings

        If PrintDialog1.ShowDialog() = DialogResult.OK Then

            ' Both counters set to 1 make PrintPage start with pr_init on the first page.
            pr_page_count = 1
            pr_data_count = 1

            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

            PrintDocument1.DocumentName = cur_name

            PrintDocument1.Print()

        End If

    End Sub

    ''' <summary>
    ''' The preview renders through the same PrintPage handler, so the counters are reset first; OK
    ''' in the preview prints through mnuPrint_Click, which resets them again.
    ''' </summary>
    Private Sub mnuPreview_Click(sender As Object, e As EventArgs) Handles mnuPreview.Click

        Dim frmPreview As New frmPreview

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

        ' job_flg = -1 is set before the dialog; load_print_data leaves 1 to print directly and
        ' any other value to preview. pr_some_data is 1 only during that print or preview and is
        ' always put back to 0.
        job_flg = -1

        If load_print_data() > 0 Then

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

        load_prn_style()

    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Loads the last stored record, number counter, into the controls; set_ctr follows so txtDatf6
    ''' matches the loaded radio choice.
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click

        If do_read(counter) > 0 Then
            Call show_dat()
            Call set_ctr()
        End If

    End Sub

    ''' <summary>
    ''' load_title leaves the chosen record number in job_flg, which is then loaded like mnuCopy1.
    ''' </summary>
    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click

        job_flg = -1

        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                Call show_dat()
                Call set_ctr()
            End If
        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        job_flg = -1

        ' After a delete, job_flg holds the new record count.
        If load_delete() > 0 Then
            counter = job_flg
            Call set_stat()
        End If

    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        job_flg = -1

        If load_sort() > 0 Then
            Call set_stat()
        End If

    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click

        Call show_update()

    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

        Call do_calc()

    End Sub

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click

        ' Appends the input as record counter + 1. On success the title and txtDatf0 to txtDatf6
        ' are cleared for the next entry, while txtDatf7, txtDatf8, Fc and the selectors keep
        ' their values; t_count grows so closing or opening asks first.
        Call get_val()

        If do_write(counter + 1) > 0 Then

            counter += 1

            title = ""
            txtDatf0.Text = ""
            txtDatf1.Text = ""
            txtDatf2.Text = ""
            txtDatf3.Text = ""
            txtDatf4.Text = ""
            txtDatf5.Text = ""
            txtDatf6.Text = ""
            txtTitle.Text = title

            t_count += 1

            Call update_stat()

        End If

    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click

        load_mat3()

    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' Help opens only when help_file is not empty.
        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If

    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

        If help_file <> "" Then
            Call Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If

    End Sub

#End Region

#Region " ツールバー・イベント・プロシージャー "

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Button index maps to a menu handler: 0 open, 1 save, 2 print, 3 preview, 4 copy last
        ' record; set_stat enables indices 1 to 4 only when records exist.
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
            Case Else

        End Select

    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        ' Index 0 writes the current input and index 1 opens the editing window.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)

            Case 0
                Call mnuWrite_Click(sender, e)
            Case 1
                Call mnuUpdate_Click(sender, e)
            Case Else

        End Select

    End Sub

#End Region

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        Call mnuCalc_Click(sender, e)

    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked

        Call load_mat1(kei_mat)

    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons, so txtDatf6 follows every change.
    ''' </summary>
    Private Sub RadRp0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadRp2.CheckedChanged, RadRp1.CheckedChanged, RadRp0.CheckedChanged

        Call set_ctr()

    End Sub

    ''' <summary>
    ''' Called once per page. A zero in either counter stops at once. On page 1 only, pr_init sets
    ''' up the layout from the page size, and a zero pr_xn or pr_yn ends the job with nothing
    ''' printed. col_180 then draws and returns how much data is left: 0 ends the document, any
    ''' other value moves to the next page. For example, if col_180 returns nonzero on page 1,
    ''' pr_page_count becomes 2 and the next call skips pr_init.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        If pr_page_count = 1 Then

            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)

            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If

        End If

        pr_data_count = col_180(e.Graphics)

        If pr_data_count = 0 Then

            pr_page_count = 0

            e.HasMorePages = False

        Else

            pr_page_count += 1

            max_page = max_page + 1

            e.HasMorePages = True

        End If

    End Sub

End Class
