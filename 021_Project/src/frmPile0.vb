' Edits a list of numbered pile records in a working store, one record at a time. Values move
' between the form's controls and the shared arrays datf, dati, resf, title and kei_mat. get_val
' copies controls into the arrays and do_write stores them as record current; do_read loads a
' record, show_dat copies it back into the controls, show_res fills the result labels and set_stat
' updates the counter label and navigation buttons. Navigation, title selection, save and print
' paths run get_val and do_write first, so edits to the shown record are stored before another
' record is loaded or a file is written. While code changes the title combo box it sets frm_act to
' 1, and the combo's change handler ignores those changes.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.IO.Path

Partial Public Class frmPile0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Real-valued inputs. Slots 12 and 13 take the cboFc and txtKaburi values; the other slots are
    ''' reached from the eight text boxes through datf_ind.
    ''' </summary>
    Dim datf() As Single
    ''' <summary>
    ''' Integer inputs. Slots 0-5 come from the six spin boxes, 6 and 7 from the two bar combo
    ''' indexes, and 8 and 9 from the water and hoop check boxes stored as integers.
    ''' </summary>
    Dim dati() As Integer
    ''' <summary>
    ''' Results array. It is passed together with the inputs to every read, write, display and
    ''' export routine.
    ''' </summary>
    Dim resf() As Single
    ''' <summary>
    ''' Passed with every record read and write, and handed to load_mat1 from the bar-material link.
    ''' </summary>
    Dim kei_mat() As Integer
    Dim title As String
    ''' <summary>
    ''' Filled in the Load handler from the individually named controls so that loops can index
    ''' them. lblResf has 16 entries, 0-15, which match the 16 flags filled in show_res.
    ''' </summary>
    Dim lblResf() As Label
    Dim txtDatf() As TextBox
    Dim txtDati() As NumericUpDown
    ''' <summary>
    ''' Last known title text, captured on drop-down and by show_dat and get_val. get_val(1) uses it
    ''' because inside SelectedIndexChanged the combo already shows the newly picked title, not the
    ''' title of the record being saved.
    ''' </summary>
    Dim cur_title As String

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuBefore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents chkHoop As System.Windows.Forms.CheckBox
    Friend WithEvents chkWater As System.Windows.Forms.CheckBox
    Friend WithEvents txtDatf0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDatf0 As System.Windows.Forms.Label
    Friend WithEvents txtDatf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDatf5 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Reads the controls, stores the record and, on success, refreshes the results and raises
    ''' t_count. With method 1 the loop zeroes dati 0, 3, 1 and 4 (ii=0 gives 0 and 3, ii=1 gives 1
    ''' and 4) and leaves slots 2 and 5 untouched. Returns 1 when do_write returns a positive value,
    ''' otherwise 0 with no display change.
    ''' </summary>
    Private Function do_calc(Optional ByVal method As Integer = 0) As Integer

        Dim ii As Integer

        get_val()
        If method = 1 Then
            For ii = 0 To 1
                dati(ii) = 0
                dati(3 + ii) = 0
            Next ii
        End If

        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            do_calc = 1
        Else
            do_calc = 0
        End If

    End Function

    ''' <summary>
    ''' Loads record n into the shared arrays through pile_ref. Every caller treats a positive
    ''' return as success.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer

        do_read = pile_ref(datf, dati, resf, title, kei_mat, n)

    End Function

    ''' <summary>
    ''' Stores the shared arrays as record n through pile_170 with a final argument of 0. Navigation
    ''' and title selection refuse to move to another record unless this returns a positive value.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer

        do_write = pile_170(datf, dati, resf, title, kei_mat, n, 0)

    End Function

    ''' <summary>
    ''' The inverse of show_dat. With nStat 0 the title comes from the combo text and also becomes
    ''' cur_title; any other value reuses cur_title, as the title-selection handler requires.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        Dim ii As Integer

        For ii = 0 To 7
            datf(datf_ind(ii)) = str_to_float(txtDatf(ii).Text)
        Next ii
        datf(12) = str_to_float(cboFc.Text)
        datf(13) = str_to_float(txtKaburi.Text)

        For ii = 0 To 2
            dati(ii) = CInt(txtDati(ii).Value)
            dati(3 + ii) = CInt(txtDati(ii + 3).Value)
        Next ii
        dati(6) = cboBar1.SelectedIndex
        dati(7) = cboBar2.SelectedIndex
        dati(8) = bool_to_int(chkWater.Checked)
        dati(9) = bool_to_int(chkHoop.Checked)

        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' frm_act makes cboTitle_SelectedIndexChanged return at once while the item text is
        ' replaced. The empty Catch discards the failure when current-1 is not a valid item index,
        ' for example -1 when current is 0.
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
    ''' Shows "current / counter" and disables Previous on the first record and Next on the last.
    ''' For example, 1 / 1 disables both, while 3 / 5 keeps both enabled. ToolBar2 buttons 1 and 2
    ''' are Previous and Next, as in ToolBar2_ButtonClick.
    ''' </summary>
    Private Sub set_stat()

        lblCount.Text = CStr(current) & " / " & CStr(counter)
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
    ''' Saves the shown record, then loads record current-1. current is decremented only after both
    ''' the write and the read succeed, so a failure leaves the form on the same record. set_stat
    ''' disables this action when current is 1.
    ''' </summary>
    Private Sub show_before()

        get_val()
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current = current - 1
                set_stat()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of show_before for record current+1. current advances only after a successful write
    ''' and read.
    ''' </summary>
    Private Sub show_next()

        get_val()
        If do_write(current) > 0 Then
            If do_read(current + 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                current = current + 1
                set_stat()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The inverse of get_val, copying the shared arrays into the controls. frm_act stays 1
    ''' throughout so that setting cboTitle.Text does not trigger a record switch.
    ''' </summary>
    Private Sub show_dat()

        Dim ii As Integer

        frm_act = 1

        For ii = 0 To 7
            txtDatf(ii).Text = float_to_str(datf(datf_ind(ii)), 0)
        Next ii
        cboFc.Text = float_to_str(datf(12), 0)
        txtKaburi.Text = float_to_str(datf(13), 0)

        For ii = 0 To 2
            txtDati(ii).Value = dati(ii)
            txtDati(ii + 3).Value = dati(3 + ii)
        Next ii
        cboBar1.SelectedIndex = dati(6)
        cboBar2.SelectedIndex = dati(7)
        chkWater.Checked = int_to_bool(dati(8))
        chkHoop.Checked = int_to_bool(dati(9))
        cboTitle.Text = title
        cur_title = title
        frm_act = 0

    End Sub

    ''' <summary>
    ''' pile_dsp fills m_dsp with 16 display strings and flg with one flag per label. A nonzero flag
    ''' paints that label red, and zero paints it black.
    ''' </summary>
    Private Sub show_res()

        Dim flg(15) As Integer
        Dim ii As Integer

        pile_dsp(datf, dati, resf, flg, 15)

        For ii = 0 To 15
            lblResf(ii).Text = m_dsp(ii)
            If flg(ii) = 0 Then
                lblResf(ii).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(ii).ForeColor = System.Drawing.Color.Red
            End If
        Next ii
        ' Copies dati back into the enabled spin boxes only, so computed values in slots 0-5
        ' replace what the user typed. The expression 3 + (ii - 3) reduces to ii, so box ii shows
        ' dati(ii).
        For ii = 0 To 5
            If txtDati(ii).Enabled = True Then
                If ii <= 2 Then
                    txtDati(ii).Value = dati(ii)
                Else
                    txtDati(ii).Value = dati(3 + (ii - 3))
                End If
            End If
        Next ii
    End Sub

    ''' <summary>
    ''' Rebuilds the title list by reading each record's title from the working file FilWrk, opened
    ''' for binary read as file number 1. Record ii starts at byte (ii-1)*datsize+1; for example,
    ''' record 3 starts at 2*datsize+1. The combo text is saved before Clear and restored
    ''' afterwards, with frm_act set so the rebuild does not switch records.
    ''' </summary>
    Private Sub title_set()

        frm_act = 1

        Dim Title_current As String
        Dim tmp_title As String
        Dim ii As Integer

        Title_current = cboTitle.Text
        cboTitle.Items.Clear()

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For ii = 1 To counter
            title_fil(tmp_title, 1, (ii - 1) * datsize + 1)
            cboTitle.Items.Add(tmp_title)
        Next ii
        FileClose(1)
        cboTitle.Text = Title_current

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Sets the caption, position (30 pixels below cur_top) and dialog directories and filters. It
    ''' then wires the control arrays, blanks the result labels and input boxes, and loads 11 bar
    ''' choices from bar_d_c(0..10) and seven concrete strengths from 18 to 36, with 21 as the
    ''' default.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ii As Integer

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
        OpenFileDialog3.Filter = "杭の地震時応力(*.R07)|*.R07|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        Me.ShowInTaskbar = bTaskBar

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
        For ii = 0 To 15
            lblResf(ii).Text = ""
        Next ii

        txtDatf(0) = txtDatf0
        txtDatf(1) = txtDatf1
        txtDatf(2) = txtDatf2
        txtDatf(3) = txtDatf3
        txtDatf(4) = txtDatf4
        txtDatf(5) = txtDatf5
        txtDatf(6) = txtDatf6
        txtDatf(7) = txtDatf7
        For ii = 0 To 7
            txtDatf(ii).Text = ""
        Next ii
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5

        ToolTip1.SetToolTip(lblDatf0, "直径")
        ToolTip1.SetToolTip(lblDatf1, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf2, "地震時の軸力")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "短期の設計せん断力")

        For ii = 0 To 10
            cboBar1.Items.Add(bar_d_c(ii))
            cboBar2.Items.Add(bar_d_c(ii))
        Next ii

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
    ''' The body runs only while mode is not 1, then sets it. When current is 0 the form opens
    ''' record counter. If that read fails the form closes, which the Closing handler turns into
    ''' hiding.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr()
                show_res()
            Else
                Me.Close()
            End If
        End If
        set_stat()
        title_set()
    End Sub

    ''' <summary>
    ''' Cancels the close and hides instead, so the form instance and its arrays persist. Every
    ''' Me.Close in this form therefore only hides it.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' When calculations are pending (t_count &gt; 0), a zero answer from inf_100(10) aborts.
    ''' Otherwise the record count, position and file names are cleared and the form is hidden.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' After read_data succeeds, this records the path, name and directory, updates the recent-file
    ''' list and both captions, rebuilds the titles and shows the last record.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = GetFileNameWithoutExtension(cur_path)
                cur_dir = GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Pile.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles both save-as menus. The old format is chosen by comparing the sender's text with the
    ''' old-format menu caption. The shown record is stored before the dialog opens, so it stays
    ''' stored even if the dialog is cancelled. pile_old_file(1) and pile_old_file(2) bracket the
    ''' write only for the old format.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        Dim old_sel As Integer

        old_sel = 0
        If sender.text = "旧版の形式で保存(&L)..." Then old_sel = 1
        get_val()
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            If old_sel = 1 Then
                pile_old_file(1)
            End If
            write_data(SaveFileDialog1.FileName, old_sel, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = GetFileNameWithoutExtension(cur_path)
            cur_dir = GetDirectoryName(cur_path)
            put_recent_file()
            If old_sel = 1 Then
                pile_old_file(2)
            End If
            Me.Text = frm_caption()
        End If

    End Sub

    ''' <summary>
    ''' Without a current name this falls through to save-as. For a zip target the data is first
    ''' written to FilTmp and then placed into the existing archive by frmWriteZip.OverwriteZipFile.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If
        get_val()
        do_write(current)

        If QueryZip(cur_path) = False Then
            write_data(cur_path, 0, 2)
        Else
            write_data(FilTmp, 0, 2)
            Dim frmWriteZip As New frmWriteZip
            frmWriteZip.OverwriteZipFile(cur_path, cur_name)
            frmWriteZip.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' frmReadZip extracts to FilTmp, and nStat &gt; 0 signals that extraction succeeded. The
    ''' temporary file is deleted whether or not read_data accepts it, and the dialog form is
    ''' disposed in every case.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim frmReadZip As New frmReadZip
        frmReadZip.OpenZipFile()
        If frmReadZip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = frmReadZip.strZip
                cur_name = GetFileNameWithoutExtension(frmReadZip.strFile)
                cur_dir = GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Pile.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            System.IO.File.Delete(FilTmp)
        End If
        frmReadZip.Dispose()

    End Sub

    ''' <summary>
    ''' Stores the shown record and writes all data to FilTmp before the zip dialog runs. Path and
    ''' name change only when frmWriteZip reports nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        get_val()
        do_write(current)

        write_data(FilTmp, 0, 2)
        Dim frmWriteZip As New frmWriteZip
        frmWriteZip.SaveZipFile()
        If frmWriteZip.nStat > 0 Then
            cur_path = frmWriteZip.strZip
            cur_name = GetFileNameWithoutExtension(frmWriteZip.strFile)
            cur_dir = GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWriteZip.Dispose()

    End Sub

    ''' <summary>
    ''' With no records this reports err_100(12, 0) and stops. Otherwise the export runs only when
    ''' load_exp_xml returns a positive value.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then pile_190(datf, dati, resf, title, kei_mat)
    End Sub

    ''' <summary>
    ''' pile_200 returns the new record count, and 0 or less leaves everything unchanged. cur_name
    ''' is cleared so a later Save goes through save-as instead of overwriting the previous file.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            Dim stat As Integer
            stat = pile_200(datf, dati, resf, title, kei_mat)
            If stat > 0 Then
                counter = stat
                cur_name = ""
                Me.Text = frm_caption()
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the XML import, using pile_300 on the file chosen in OpenFileDialog3 and its
    ''' count as the new record total.
    ''' </summary>
    Private Sub mnuImpR07_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpR07.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        If OpenFileDialog3.ShowDialog() = DialogResult.OK Then
            ImpFileName = OpenFileDialog3.FileName
            Dim stat As Integer
            stat = pile_300(datf, dati, resf, title, kei_mat)
            If stat > 0 Then
                counter = stat
                cur_name = ""
                Me.Text = frm_caption()
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blocked with err_100(99, 1) when bTrial is set. do_calc runs before pile_pdf so that the
    ''' stored record and results match the screen.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial = True Then
            Call err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            do_calc()
            pile_pdf()
        End If

    End Sub

    ''' <summary>
    ''' Blocked in trial mode. Setting pr_page_count and pr_data_count to 1 makes the first
    ''' PrintPage call run pr_init.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        If bTrial = True Then
            Call err_100(99, 1)
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New PrinterSettings()
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            do_calc()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' Recalculates, resets the same page counters as printing and shows the preview dialog. An OK
    ''' result then goes on to the print dialog.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        Dim f As New frmPreview
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        f.PrintPreviewControl1.Document = PrintDocument1
        If f.ShowDialog() = DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        f.Dispose()

    End Sub

    ''' <summary>
    ''' job_flg is set to -1 before load_print_data runs. Afterwards a value of 1 prints directly
    ''' and any other value previews. pr_some_data is 1 only for the duration of that call and is
    ''' reset even when nothing is printed.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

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

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Pile.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    ''' <summary>
    ''' Reloads the current record from the store, discarding on-screen edits that were not written.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If
    End Sub

    ''' <summary>
    ''' Deleting the only record zeroes counter and current and hides the form. Otherwise, after
    ''' inf_100(6) confirms, delete_data removes record current and current is clamped. For example,
    ''' deleting record 5 of 5 leaves counter 4 and current 4.
    ''' </summary>
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click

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
                    If current > counter Then
                        current = counter
                    End If
                    mnuReturn_Click(sender, e)
                    set_stat()
                    title_set()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' job_flg is set to -1 beforehand; on success load_delete leaves the new record count in it,
    ''' and the last record is then shown.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
            End If
        End If

    End Sub

    ''' <summary>
    ''' After a successful sort the last record is shown and the title list is rebuilt to match the
    ''' new order.
    ''' </summary>
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                show_res()
                set_ctr()
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Pile.frmMain.Activate()
    End Sub

    Private Sub mnuCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc0.Click
        do_calc()
    End Sub

    Private Sub mnuCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc1.Click
        do_calc(1)
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    ''' <summary>
    ''' Toolbar buttons 0-3 map to Open, Save, Print and Preview.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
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

    ''' <summary>
    ''' Toolbar buttons 0-2 map to Add, Previous and Next.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                Call mnuAdd_Click(sender, e)
            Case 1
                Call mnuBefore_Click(sender, e)
            Case 2
                Call mnuNext_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Captures the title before the user picks another one. get_val(1) then saves the record being
    ''' left under this title.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = cboTitle.Text
    End Sub

    ''' <summary>
    ''' Marks the wheel event handled so that scrolling cannot switch records, then shows
    ''' err_100(98, 0).
    ''' </summary>
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        Call err_100(98, 0)
    End Sub

    ''' <summary>
    ''' Stores the record being left under cur_title. If that write fails, the selection is restored
    ''' with frm_act set and the form stays put. The selected 0-based index plus 1 is the record
    ''' number, so index 2 loads record 3. current changes only after that read succeeds.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged

        If frm_act = 1 Then Exit Sub
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        Dim tmp_current As Integer
        tmp_current = cboTitle.SelectedIndex + 1
        If do_read(tmp_current) > 0 Then
            current = tmp_current
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        Else
            cboTitle.SelectedIndex = current - 1
        End If

    End Sub

    Private Sub btnCalc0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Call mnuCalc0_Click(sender, e)
    End Sub

    Private Sub btnCalc1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc1.Click
        Call mnuCalc1_Click(sender, e)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Call load_mat1(kei_mat)
    End Sub

    Private Sub LinkShowDetail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowDetail.LinkClicked
        get_val()
        load_pile2(datf, dati, resf, kei_mat)
    End Sub

    ''' <summary>
    ''' When txtDatf7 is empty, it takes txtDatf0's value as its default when txtDatf0 loses focus.
    ''' </summary>
    Private Sub txtDatf0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatf0.LostFocus

        If txtDatf7.Text = "" Then txtDatf7.Text = txtDatf0.Text

    End Sub

    ''' <summary>
    ''' pr_page_count and pr_data_count form a small state machine. On page 1, pr_init measures the
    ''' page, and a zero pr_xn or pr_yn stops printing. pile_180 draws a page and returns the
    ''' remaining-data indicator: zero ends the job, anything else counts a page in pr_page_count
    ''' and max_page and requests another.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        pr_data_count = pile_180(e.Graphics)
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
