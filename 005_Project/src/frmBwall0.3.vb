' A Windows Forms editor that steps through numbered records held in the shared arrays datf, dati,
' resf, title and kei_mat. To edit, get_val copies the controls into those arrays and do_write
' stores them under record number current. To show a record, do_read loads it into the arrays,
' then show_dat, set_ctr, show_res and set_stat refresh the controls, so the handlers write the
' shown record before moving to another. current is 1-based and runs from 1 to counter. frm_act is
' set to 1 while code changes the title combo, so cboTitle_SelectedIndexChanged ignores those
' changes. Printing and preview reset pr_page_count and pr_data_count to 1, which
' PrintDocument1_PrintPage then counts down.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Drawing.Printing
Partial Public Class frmBwall0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the controls into the arrays and writes them to record current. Only when bwall_170
    ''' returns above 0 does it refresh the result labels, add one to t_count and return 1;
    ''' otherwise it returns 0 and the labels keep their old text.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If do_write(current) > 0 Then
            Call show_res()
            ' t_count above 0 makes mnuNew_Click, mnuOpen_Click, mnuOpenZip_Click and
            ' mnuImpXML_Click call inf_100(10) first and return early when it gives 0; only
            ' mnuNew_Click sets it back to 0.
            t_count = t_count + 1
            do_calc = 1
        Else
            do_calc = 0
        End If
    End Function

    ''' <summary>
    ''' Loads record n into the shared arrays through bwall_ref. Most callers refresh the controls
    ''' only when the result is above 0, so the display is left alone on failure.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = bwall_ref( _
            datf, dati, resf, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' Writes the arrays as record n, using the same 1-based numbering as current; the final
    ''' argument is always 0 from this form.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = bwall_170( _
            datf, dati, resf, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' Copies each control into a fixed array slot, the reverse of show_dat. Slots not listed here,
    ''' such as datf(5), dati(8), dati(9) and dati(12), keep whatever the arrays already hold,
    ''' usually the values from the last do_read.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(8) = str_to_float(txtDatf8.Text)
        datf(9) = str_to_float(txtDatf9.Text)
        datf(10) = str_to_float(txtDatf10.Text)
        ' datf(11) is read from the combo's text rather than its selection, so a typed value is
        ' accepted as well as one of the listed items.
        datf(11) = str_to_float(cboFc.Text)
        datf(12) = str_to_float(txtDatf12.Text)

        ' CInt rounds a fractional value to the nearest integer, with halves going to the even
        ' number, so 2.5 is stored as 2 and 3.5 as 4.
        dati(0) = CInt(txtDati0.Value)
        dati(1) = CInt(txtDati1.Value)
        dati(2) = CInt(txtDati2.Value)
        dati(3) = CInt(txtDati3.Value)
        ' SelectedIndex is -1 when nothing is selected, and that -1 is stored as it stands.
        dati(4) = cboBar20.SelectedIndex
        dati(5) = CInt(txtDati5.Value)
        dati(6) = cboBar21.SelectedIndex
        dati(7) = CInt(txtDati7.Value)
        dati(10) = cboWBar2.SelectedIndex
        dati(11) = CInt(txtDati11.Value)
        dati(13) = bool_to_int(chkDati13.Checked)
        dati(14) = CInt(txtDati14.Value)
        dati(15) = CInt(txtDati15.Value)
        dati(16) = cboBar22.SelectedIndex
        dati(17) = bool_to_int(chkDati17.Checked)
        dati(18) = bool_to_int(chkGamma.Checked)

        ' With the default nStat of 0, the title is taken from the combo text and remembered in
        ' cur_title. A nonzero nStat reuses cur_title, because the combo text may already show a
        ' different record's title.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' frm_act = 1 keeps the item replacement from running the selection handler. The empty
        ' Catch swallows the error raised when current - 1 is outside the item list, for example
        ' when current is 0 or the list has not been filled by title_set yet.
        frm_act = 1
        Try
            cboTitle.Items.Item( _
                current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0
    End Sub

    ''' <summary>
    ''' Ticking chkDati12 disables cboWBar2 and txtDati11, and chkDati13 selects the label prefix.
    ''' It is called after show_dat and from chkDati13_CheckedChanged, so the controls always match
    ''' the loaded flags.
    ''' </summary>
    Private Sub set_ctr()
        Dim b As Boolean
        b = Not chkDati12.Checked
        cboWBar2.Enabled = b
        txtDati11.Enabled = b
        If chkDati13.Checked Then
            lblWBar2.Text = "1-"
        Else
            lblWBar2.Text = "2-"
        End If
    End Sub

    ''' <summary>
    ''' Shows the position as "current / counter", for example "3 / 5". It enables both navigation
    ''' controls and then disables Previous at record 1 and Next at record counter, so with counter
    ''' = 1 both are off. Buttons 1 and 2 are Previous and Next, as ToolBar2_ButtonClick maps them.
    ''' </summary>
    Private Sub set_stat()
        lblCount.Text = _
            current & " / " & counter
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
    ''' Saves the shown record first, and moves nothing if that write fails. current is decreased
    ''' only after do_read(current - 1) succeeds, so a failed read leaves the form on the same
    ''' record. Staying above record 1 depends on set_stat disabling the controls there.
    ''' </summary>
    Private Sub show_before()
        get_val()
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
                current = current - 1
                Call set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same order as show_before but forward. The upper bound counter is kept only by set_stat
    ''' disabling Next on the last record.
    ''' </summary>
    Private Sub show_next()
        get_val()
        If do_write(current) > 0 Then
            If do_read(current + 1) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
                current = current + 1
                Call set_stat()
            End If
        End If
    End Sub

    ''' <summary>
    ''' frm_act = 1 stops the cboTitle text assignment from running the selection handler. cur_title
    ''' is set to the loaded title so that a later get_val(1) writes that title back to this record.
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
        cboFc.Text = float_to_str(datf(11), 0)
        txtDatf12.Text = float_to_str(datf(12), 0)

        txtDati0.Value = dati(0)
        txtDati1.Value = dati(1)
        txtDati2.Value = dati(2)
        txtDati3.Value = dati(3)
        ' SelectedIndex must be -1 or a valid item index, or an ArgumentOutOfRangeException is
        ' raised. That means 0 to 32 for cboBar20 and cboBar22, 0 to 33 for cboBar21, and 0 to 8
        ' for cboWBar2, given the items added in frmUpdate_Load.
        cboBar20.SelectedIndex = dati(4)
        txtDati5.Value = dati(5)
        cboBar21.SelectedIndex = dati(6)
        txtDati7.Value = dati(7)
        cboWBar2.SelectedIndex = dati(10)
        txtDati11.Value = dati(11)
        chkDati13.Checked = int_to_bool(dati(13))
        txtDati14.Value = dati(14)
        txtDati15.Value = dati(15)
        cboBar22.SelectedIndex = dati(16)
        chkDati17.Checked = int_to_bool(dati(17))
        chkGamma.Checked = int_to_bool(dati(18))

        cboTitle.Text = title
        cur_title = title
        frm_act = 0
    End Sub

    ''' <summary>
    ''' b has MAX_RESF + 1 elements, because a VB array bound is inclusive. bwall_dsp fills it with
    ''' one flag per result; label i shows m_dsp(i) in red when its flag is nonzero and in black
    ''' otherwise. Only entries 0 to 21 of lblResf are set in frmUpdate_Load, so the loop needs
    ''' MAX_RESF to be no more than 21.
    ''' </summary>
    Private Sub show_res()
        Dim b(MAX_RESF) As Integer
        Dim i As Integer
        Bwall.bwall_dsp( _
            datf, dati, resf, b, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If b(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Rebuilds the title list from the work file by reading one title per record at byte position
    ''' (i - 1) * datsize + 1. With a datsize of 200, for example, record 3 is read at position 401.
    ''' The typed combo text is saved first and put back afterwards, because Items.Clear would
    ''' otherwise lose it.
    ''' </summary>
    Private Sub title_set()
        frm_act = 1
        Dim str, str2 As String
        Dim i As Integer
        str2 = Me.cboTitle.Text
        cboTitle.Items.Clear()
        ' File number 1 must not be open elsewhere while this runs, since FileOpen raises an error
        ' for a number already in use.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            Call title_fil(str, 1, CInt((((i - 1) * datsize) + 1)))
            cboTitle.Items.Add(str)
        Next i
        FileClose(1)
        cboTitle.Text = str2
        frm_act = 0
    End Sub

    ''' <summary>
    ''' Runs once when the form is created: it sets up the dialogs, binds lblResf to the labels,
    ''' fills the lists and clears the inputs. load0 = 1 records that this has happened.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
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
        OpenFileDialog2.Filter = _
            "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = _
            "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        ShowInTaskbar = bTaskBar

        ' show_res addresses the result labels only by these indices, so each index must stay
        ' bound to its matching label.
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

        For i = 0 To 21
            lblResf(i).Text = ""
        Next i
        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf6, "曲げモーメント")
        ToolTip1.SetToolTip(lblDatf7, "せん断力")
        PicEx1.Image = ImageListEx.Images(0)

        Dim i1, i2 As Integer
        ' Nine entries, kei(0) to kei(8), so dati(10) must stay in the range 0 to 8 when shown in
        ' cboWBar2.
        For i1 = 0 To 8
            cboWBar1.Items.Add(kei(i1))
            cboWBar2.Items.Add(kei(i1))
        Next i1
        ' Three passes over bar_d_c(0) to bar_d_c(10) give each bar list 33 items, so indices 0,
        ' 11 and 22 show the same text. cboBar21 then gets one extra item at index 33.
        For i1 = 0 To 2
            For i2 = 0 To 10
                cboBar20.Items.Add(bar_d_c(i2))
                cboBar21.Items.Add(bar_d_c(i2))
                cboBar22.Items.Add(bar_d_c(i2))
            Next i2
        Next i1
        cboBar21.Items.Add("高強度")
        ' These are only suggestions. get_val reads cboFc.Text, so "21" is the value used until
        ' the user or show_dat changes it.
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
        mnuNext.Shortcut = System.Windows.Forms.Shortcut.CtrlF

        ' These defaults hold only until a record is loaded, at which point show_dat overwrites
        ' every one of them.
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = "1"
        txtDatf12.Text = "40"
    End Sub

    ''' <summary>
    ''' mode acts as a one-time guard: the first activation sets it to 1 and later activations
    ''' return at once. When current is 0, the last record (counter) is loaded. If that read fails,
    ''' the form is closed, which the Closing handler turns into hiding; set_stat and title_set
    ''' still run afterwards.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mode = 1 Then Exit Sub
        mode = 1
        Me.Text = frm_caption()
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
            Else
                Me.Close()
            End If
        End If
        Call set_stat()
        Call title_set()
    End Sub

    ''' <summary>
    ''' The close is cancelled and the form only hidden, so the same instance and its fields are
    ''' reused the next time it is shown.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Resets the record count and position to 0 and clears the file name, then hides the form.
    ''' When calculations have been done since the last reset, it goes ahead only if inf_100(10)
    ''' returns nonzero.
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
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' read_data returning above 0 counts as success. The form then jumps to the last record
    ''' (current = counter) and rebuilds the title list before reading.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim b As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            b = read_data(OpenFileDialog1.FileName, 0)
            If b > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                ' Here any nonzero result from do_read counts as true under Option Strict Off,
                ' whereas most other callers require a result above 0.
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serves two menu items, and which one was clicked is told apart by its exact caption text, so
    ''' changing that caption changes which format write_data receives. The shown record is written
    ''' before the dialog opens so that the saved file includes the current edits.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim n_bak As Integer
        n_bak = 0
        If sender.text = "旧版の形式で保存(&L)..." Then
            n_bak = 1
        End If
        Call get_val()
        Call do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            Call write_data(SaveFileDialog1.FileName, n_bak, 2)

            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' With no current name, this behaves as Save As. For an archive path, as judged by QueryZip,
    ''' the data is first written to FilTmp and then given to frmWriteZip to replace the file at
    ''' cur_path.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim frmDlg As frmWriteZip
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            Call get_val()
            Call do_write(current)

            If Not QueryZip(cur_path) Then
                Call write_data(cur_path, 0, 2)
            Else
                Call write_data(FilTmp, 0, 2)
                frmDlg = New frmWriteZip
                Call frmDlg.OverwriteZipFile(cur_path, cur_name)
                frmDlg.Dispose()
            End If

        End If

    End Sub

    ''' <summary>
    ''' After the dialog reports nStat &gt; 0, the data is read from FilTmp. cur_name is taken from
    ''' the inner file name and cur_dir from the archive's path. FilTmp is deleted whether or not
    ''' read_data succeeded.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        Dim frmDlg As frmReadZip
        Dim b As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        frmDlg = New frmReadZip
        Call frmDlg.OpenZipFile()

        If frmDlg.nStat > 0 Then
            b = read_data(FilTmp, 0)
            If b > 0 Then
                cur_path = frmDlg.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmDlg.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
            System.IO.File.Delete(FilTmp)
        End If

        frmDlg.Dispose()

    End Sub

    ''' <summary>
    ''' The shown record is written and the whole set is saved to FilTmp before frmWriteZip runs.
    ''' The path and names change only when the dialog reports nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        Dim frmDlg As frmWriteZip

        Call get_val()
        Call do_write(current)
        Call write_data(FilTmp, 0, 2)

        frmDlg = New frmWriteZip
        Call frmDlg.SaveZipFile()
        If frmDlg.nStat > 0 Then
            cur_path = frmDlg.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmDlg.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If

        frmDlg.Dispose()

    End Sub

    ''' <summary>
    ''' With no records (counter = 0), err_100(12, 0) is shown and nothing is exported. bwall_190
    ''' runs only when load_exp_xml returns above 0.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            bwall_190(datf, dati, resf, title, kei_mat)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim b As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' XmlFileName is kept between calls, so the dialog opens in the folder of the last XML
        ' file chosen.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = _
                    System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' bwall_200 returns the number of imported records, which becomes counter. cur_name is
            ' cleared so that a later Save goes through Save As.
            b = bwall_200(datf, dati, resf, title, kei_mat)
            If b > 0 Then
                counter = b
                cur_name = ""
                Me.Text = frm_caption()
                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blocked when bTrial is set. do_calc runs before bwall_pdf so the output matches the
    ''' controls, but its 0 or 1 result is not checked.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        If bTrial = True Then
            Call err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = _
                    System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName

            Call do_calc()
            Call bwall_pdf()

        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial = True Then
            Call err_100(99, 1)
            Exit Sub
        End If
        ' A fresh PrinterSettings each time means printer choices from an earlier dialog are not
        ' carried over.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then

            Call do_calc()
            ' Both counters must be 1 when printing starts: PrintDocument1_PrintPage does nothing
            ' when either is 0 and calls pr_init only when pr_page_count is 1.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' The preview control drives the same PrintPage handler, so the counters are reset first.
    ''' Choosing OK calls mnuPrint_Click, which calculates again and resets the counters before
    ''' printing.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim frmDlg As frmPreview
        frmDlg = New frmPreview

        Call do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmDlg.PrintPreviewControl1.Document = PrintDocument1
        If frmDlg.ShowDialog() = DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        frmDlg.Dispose()

    End Sub

    ''' <summary>
    ''' job_flg is set to -1 before load_print_data and read afterwards: 1 prints directly and any
    ''' other value previews. pr_some_data is 1 only while that runs and is set back to 0 on every
    ''' path.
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

    Private Sub mnuPrnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        Call load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    ''' <summary>
    ''' Reloads the stored copy of record current without calling get_val or do_write, so unsaved
    ''' edits in the controls are dropped. set_stat is not needed because current does not change.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        If do_read(current) > 0 Then
            Call show_dat()
            Call set_ctr()
            Call show_res()
        End If
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        Dim r As Integer
        ' The last remaining record is not deleted from the file. counter and current become 0 and
        ' the form is hidden.
        If counter = 1 Then
            r = inf_100(3)
            If r = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
            Exit Sub
        Else
            ' After a deletion, current is pulled back only when it passed the new count. For
            ' example, counter 5 with current 5 becomes 4 and 4, while current 2 stays 2.
            r = inf_100(6)
            If r = 1 Then
                If delete_data(current) > 0 Then
                    counter = counter - 1
                    If current > counter Then
                        current = counter
                    End If
                    Call mnuReturn_Click(sender, e)
                    Call set_stat()
                    Call title_set()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' load_delete hands the new record count back through job_flg, which is first set to -1. The
    ''' form then shows the last remaining record.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            current = counter
            If do_read(current) > 0 Then
                Call show_dat()
                Call show_res()
                Call set_ctr()
                Call set_stat()
                Call title_set()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sorting keeps counter unchanged. The form reloads and shows the last record, since the old
    ''' position no longer points to the same data.
    ''' </summary>
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            current = counter
            If do_read(current) > 0 Then
                Call show_dat()
                Call show_res()
                Call set_ctr()
                Call set_stat()
                Call title_set()
            End If
        End If
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        Call do_calc()
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    ''' <summary>
    ''' The Select Case relies on the button order set in the designer: 0 Open, 1 Save, 2 Print, 3
    ''' Preview. Reordering the buttons changes which action each one runs.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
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

    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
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
    ''' Records the title shown before the list opens. cboTitle_SelectedIndexChanged then writes
    ''' that title, not the one being picked, to the record it is leaving.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = Me.cboTitle.Text
    End Sub

    ''' <summary>
    ''' Marking the event handled stops the wheel from stepping through titles, each step of which
    ''' would save one record and load another. err_100(98, 0) is shown instead.
    ''' </summary>
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        Call err_100(98, 0)
    End Sub

    ''' <summary>
    ''' Runs when the user picks another title. Edits are saved to the record still shown before the
    ''' picked record is loaded. The title comes from cur_title, kept as shown or at DropDown, because by
    ''' now the combo text already shows the picked title. Writing that into the current record
    ''' would rename it.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        ' Changes made by code set frm_act to 1 and are ignored here.
        If frm_act = 1 Then
            Exit Sub
        End If
        Dim n As Integer

        get_val(1)
        ' If the shown record cannot be saved, the selection goes back to that record (list index
        ' current - 1) under frm_act, and nothing is loaded.
        If do_write(current) <= 0 Then
            frm_act = 1
            Me.cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' List indices start at 0 and record numbers at 1, so index 2 means record 3.
        n = Me.cboTitle.SelectedIndex + 1

        If Me.do_read(n) > 0 Then
            current = n
            Call Me.show_dat()
            Call Me.set_ctr()
            Call Me.show_res()
            Call Me.set_stat()
        Else
            ' frm_act stays 0 here, so this assignment raises the event again. The handler then
            ' re-runs, writes record current and reads it back.
            Me.cboTitle.SelectedIndex = current - 1
        End If

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call mnuCalc_Click(sender, e)
    End Sub

    Private Sub chkDati13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDati13.CheckedChanged
        Call set_ctr()
    End Sub

    ''' <summary>
    ''' When either counter is 0, the event draws nothing. On the first page, pr_init receives the
    ''' page size, and a zero pr_xn or pr_yn stops the job. For example, if bwall_180 returns
    ''' nonzero twice and then 0, there are three calls: pr_page_count goes 1, 2, 3 and then 0, and
    ''' max_page rises by 2.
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

        pr_data_count = bwall_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            Exit Sub
        Else
            ' A nonzero return from bwall_180 asks for another page, so this handler runs again
            ' and calls bwall_180 once more.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub

    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuHiBar.Click
        load_mat3()
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        Call load_mat1(kei_mat)
    End Sub

End Class
