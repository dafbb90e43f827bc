' Edits a numbered list of records kept in a work file, one record at a time. get_val copies the
' controls into datf1, datf2, dati and title. do_write stores them as record current, and do_read
' loads another record into the same arrays. show_dat, set_ctr and show_res then push the arrays
' back to the controls. Moving to the previous, next or a picked record first writes the shown one
' and moves only if that write succeeds. The shared values current, counter, t_count, cur_name and
' cur_path tie the steps together, and frm_act = 1 makes the cboTitle and cboShape change handlers
' return while code is setting those controls. Menus and two toolbars route open, save, ZIP, XML,
' PDF, printing and record management through these same steps, and closing the form only hides
' it.
Partial Public Class frmCol_n0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' get_val fills datf1(0..7), datf2(0..4) and dati(0..5). The whole arrays go to the record
    ''' read, write, display and export routines.
    ''' </summary>
    Private datf1(14) As Single : Private datf2(7) As Single
    ''' <summary>
    ''' The result arrays are passed to col_n_ref, col_n_170 and col_n_dsp; because arrays are
    ''' references, those routines can fill resf and resi in place.
    ''' </summary>
    Private resf(29) As Single
    Private dati(14) As Integer : Private resi(14) As Integer
    ''' <summary>
    ''' get_val(0) takes this from the cboTitle text, and get_val with any other value takes it from
    ''' cur_title.
    ''' </summary>
    Private title As String

    ''' <summary>
    ''' These are wired to the designer labels in Load. show_res indexes them up to MAX_RESF, so
    ''' MAX_RESF must be at most 17.
    ''' </summary>
    Private lblResf(17) As Label
    ''' <summary>
    ''' Both arrays stay Nothing until Load assigns the designer boxes, so get_val, show_dat and
    ''' set_ctr must not run before Load.
    ''' </summary>
    Private txtDatf1(7) As TextBox : Private txtDatf2(3) As TextBox
    ''' <summary>
    ''' The shape index last handled, read by set_ctr and set_memb_list;
    ''' cboShape_SelectedIndexChanged compares against it to ignore a reselection of the same shape.
    ''' </summary>
    Private shape As Integer
    ''' <summary>
    ''' The head of the size boxes for BH, □ and ○ (shapes 3 to 5).
    ''' </summary>
    Private SHAPE_HEAD() As String = {"BH-", "□-", "○-"}

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

    ''' <summary>
    ''' Returns 1 and increments t_count only when the write succeeds. New, Open, Open ZIP and XML
    ''' import ask inf_100(10) first whenever t_count is above 0.
    ''' </summary>
    Private Function do_calc() As Integer

        get_val()
        ' show_res reads resf and resi, which go to col_n_170 through do_write, so results are
        ' shown only after the write.
        If do_write(current) > 0 Then
            show_res()
            t_count += 1
            do_calc = 1
        Else
            do_calc = 0
        End If

    End Function

    ''' <summary>
    ''' Loads record n into the form arrays and title. Most callers refresh the controls only when
    ''' the result is above 0.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer

        do_read = col_n_ref(datf1, datf2, dati, resf, resi, title, n)

    End Function

    Private Function do_write(ByVal n As Integer) As Integer

        ' Stores the arrays and title as record n. Navigation and title switching stop when this
        ' returns 0 or less.
        do_write = col_n_170(datf1, datf2, dati, resf, resi, title, n, 0)

    End Function

    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        Dim i As Integer

        For i = 0 To 7
            ' Each of the eight boxes goes through str_to_float, whatever shape is chosen.
            datf1(i) = str_to_float(txtDatf1(i).Text)
        Next

        dati(0) = cboShape.SelectedIndex
        ' H-特殊 (6) stores the row of hp_shape, as shape_check reads it.
        If dati(0) = 6 Then
            dati(1) = cboMem.SelectedIndex
        Else
            ' For shapes 0 to 2, cboMem index k gives shp_num(shape) + k - 1, so index 1, the
            ' first entry after shp_list(0), gives shp_num(shape). show_dat undoes this with
            ' dati(1) - shp_num + 1.
            dati(1) = shp_num(dati(0)) + cboMem.SelectedIndex - 1
        End If

        dati(2) = cboKubun1.SelectedIndex
        dati(3) = cboKubun2.SelectedIndex
        dati(4) = cboSteelMat.SelectedIndex
        dati(5) = cboReikan.SelectedIndex

        ' Clearing first keeps values from a previously shown record out of datf2 for shapes 0 to
        ' 2, which fill none of it.
        For i = 0 To 4
            datf2(i) = 0
        Next

        ' BH, □ and ○ (3 to 5) take the typed dimensions. Shape 6 exists only when h_pat > 0 and
        ' takes five values from hp_shape. For BH, □ and ○, datf2(4) stays 0.
        If dati(0) >= 3 And dati(0) <= 5 Then
            For i = 0 To 3
                datf2(i) = str_to_float(txtDatf2(i).Text)
            Next
        ElseIf dati(0) = 6 Then
            For i = 0 To 4
                datf2(i) = hp_shape(dati(1), i)
            Next
        End If

        ' nStat 0 also refreshes cur_title, so a later get_val(1) reuses this title.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' With frm_act = 1, changing the list item does not run cboTitle_SelectedIndexChanged. Any
        ' exception from the update, such as current - 1 lying outside the list, is ignored.
        frm_act = 1
        Try
            ' Keeps the drop-down list entry for this record in step with its edited title.
            cboTitle.Items(current - 1) = title
        Catch ex As System.Exception
        End Try
        frm_act = 0

    End Sub

    ''' <summary>
    ''' BH and □ use four typed dimensions (□: B, D, t and an optional r), ○ two (D, t). The other
    ''' boxes are disabled and emptied; 冷間成形材 or not is asked for □ alone.
    ''' </summary>
    Private Sub set_ctr()

        ' n is the number of enabled size boxes. For example, shape 5 gives n = 2: boxes 0 and 1
        ' stay enabled, while 2 and 3 are disabled and emptied. Shapes 0 to 2 and 6 give n = 0.
        Dim i As Integer : Dim n As Integer

        If shape = 3 Or shape = 4 Then
            n = 4
        ElseIf shape = 5 Then
            n = 2
        Else
            n = 0
        End If
        ' SHAPE_HEAD is indexed by shape - 3, so Label8 is left unchanged for shapes outside 3 to
        ' 5.
        If shape >= 3 And shape <= 5 Then Label8.Text = SHAPE_HEAD(shape - 3)

        For i = 0 To 3
            txtDatf2(i).Enabled = i < n
            If i >= n Then txtDatf2(i).Text = ""
        Next
        cboReikan.Enabled = shape = 4

    End Sub

    Private Sub set_stat()

        ' Shows, for example, "3 / 5" for the third of five records.
        lblCount.Text = current & " / " & counter

        ' Both are enabled first and then disabled at the ends. With counter = 1, both previous
        ' and next end up disabled.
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
    ''' The shown record is saved before moving, so edits are kept. Because the previous button and
    ''' menu are disabled at current = 1, current - 1 stays at least 1.
    ''' </summary>
    Private Sub show_before()

        get_val()
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then
                show_dat()
                ' show_dat sets shape, which set_ctr reads, so show_dat must come first.
                set_ctr()
                show_res()
                ' current changes only after the read succeeded, and set_stat then uses the new
                ' value.
                current = current - 1
                set_stat()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of show_before. set_stat disables next at current = counter, which keeps current + 1
    ''' within the record count.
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

    Private Sub show_dat()

        Dim i As Integer

        ' frm_act is set three times because set_memb_list resets it to 0 when it ends.
        frm_act = 1

        For i = 0 To 7
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next

        ' The cboShape change event fires here but returns on frm_act, so shape is assigned
        ' directly.
        cboShape.SelectedIndex = dati(0) : shape = dati(0)

        ' Rebuilds cboMem for the new shape, so it must follow the shape assignment.
        Call set_memb_list()

        frm_act = 1

        If dati(0) = 6 Then
            cboMem.SelectedIndex = dati(1)
        ElseIf dati(0) < 3 Then
            ' Inverse of the mapping in get_val: shp_num(shape) + 2 selects index 3.
            cboMem.SelectedIndex = dati(1) - shp_num(dati(0)) + 1
        End If
        ' The typed sizes are shown only for shapes 3 to 5. For shape 6, datf2 comes from hp_shape
        ' and the boxes stay empty.
        If dati(0) < 3 Or dati(0) = 6 Then
            For i = 0 To 3
                txtDatf2(i).Text = ""
            Next
        Else
            For i = 0 To 3
                txtDatf2(i).Text = float_to_str(datf2(i), 0)
            Next
        End If

        cboKubun1.SelectedIndex = dati(2)
        cboKubun2.SelectedIndex = dati(3)
        cboSteelMat.SelectedIndex = dati(4)
        cboReikan.SelectedIndex = dati(5)

        ' cur_title becomes the title just shown, which get_val(1) reuses when the record is left
        ' through the drop-down.
        frm_act = 1
        cboTitle.Text = title
        cur_title = title

        frm_act = 0

    End Sub

    ''' <summary>
    ''' col_n_dsp fills m_dsp and one status per label. Any nonzero status shows that value in red.
    ''' </summary>
    Private Sub show_res()

        ' Holds one status per result label, indices 0 to MAX_RESF.
        Dim nStat(MAX_RESF) As Integer
        Dim i As Integer

        Call col_n_dsp(dati, resf, resi, nStat, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If nStat(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next

    End Sub

    ''' <summary>
    ''' Entry 0 is always shp_list(0). BH, □ and ○ get a single blank entry. Shape 6 lists h_pat entries
    ''' starting at shp_num(6). Any other shape leaves i1 and i2 at 0, so the loop adds shp_list(0)
    ''' once more.
    ''' </summary>
    Private Sub set_memb_list()

        ' frm_act is 1 during the rebuild and returns to 0 on both exits.
        Dim i As Integer, i1 As Integer, i2 As Integer

        frm_act = 1

        cboMem.Items.Clear()
        ' In a single-line If, every statement after Then belongs to it, so Add, frm_act = 0 and
        ' Exit Sub run together only for shapes 3 to 5.
        If shape >= 3 And shape <= 5 Then cboMem.Items.Add(" ") : frm_act = 0 : Exit Sub
        cboMem.Items.Add(shp_list(0))

        Select Case shape
            Case 0
                ' Shape 0 adds entries 1 to 23, shape 1 adds 24 to 48 and shape 2 adds 49 to 73.
                ' Because entry 0 comes first, cboMem index k shows shp_list(i1 + k - 1).
                i1 = 1 : i2 = 23
            Case 1
                i1 = 24 : i2 = 48
            Case 2
                i1 = 49 : i2 = 73
            Case 6
                ' For example, h_pat = 3 lists shp_num(6) to shp_num(6) + 2.
                i1 = shp_num(6) : i2 = i1 + h_pat - 1
        End Select

        For i = i1 To i2
            cboMem.Items.Add(shp_list(i))
        Next
        ' Selects the shp_list(0) entry; show_dat overrides this selection afterwards.
        cboMem.SelectedIndex = 0

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the title list from the work file FilWrk. Each record is datsize bytes long, and
    ''' binary positions are 1-based, so with a datsize of 100, record 3 starts at byte 201. File
    ''' number 1 must not be open elsewhere while this runs.
    ''' </summary>
    Private Sub title_set()

        frm_act = 1

        ' This local cur_title hides the field, so the field keeps its value.
        Dim s_buf As String : Dim i As Integer, cur_title As String

        cur_title = cboTitle.Text : cboTitle.Items.Clear()

        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        For i = 1 To counter
            title_fil(s_buf, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(s_buf)
        Next

        FileClose(1)

        ' Puts back the text saved before the list was cleared.
        cboTitle.Text = cur_title
        frm_act = 0

    End Sub

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        load0 = 1

        Me.Text = frm_caption()
        Me.Left = cur_left : Me.Top = cur_top + 30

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

        ' The arrays let show_res and get_val index the labels and boxes by number.
        lblResf(0) = lblResf0 : lblResf(1) = lblResf1 : lblResf(2) = lblResf2
        lblResf(3) = lblResf3 : lblResf(4) = lblResf4 : lblResf(5) = lblResf5
        lblResf(6) = lblResf6 : lblResf(7) = lblResf7 : lblResf(8) = lblResf8
        lblResf(9) = lblResf9 : lblResf(10) = lblResf10 : lblResf(11) = lblResf11
        lblResf(12) = lblResf12 : lblResf(13) = lblResf13 : lblResf(14) = lblResf14
        lblResf(15) = lblResf15 : lblResf(16) = lblResf16 : lblResf(17) = lblResf17

        For i = 0 To 17
            lblResf(i).Text = ""
        Next

        txtDatf1(0) = txtDatf10 : txtDatf1(1) = txtDatf11 : txtDatf1(2) = txtDatf12
        txtDatf1(3) = txtDatf13 : txtDatf1(4) = txtDatf14 : txtDatf1(5) = txtDatf15
        txtDatf1(6) = txtDatf16 : txtDatf1(7) = txtDatf17

        For i = 0 To 7
            txtDatf1(i).Text = ""
        Next

        ' Defaults for the klc/lc and klb/lb ratio boxes.
        txtDatf1(1).Text = "1"
        txtDatf1(3).Text = "0.75"

        txtDatf2(0) = txtDatf20 : txtDatf2(1) = txtDatf21 : txtDatf2(2) = txtDatf22
        txtDatf2(3) = txtDatf23

        For i = 0 To 3
            txtDatf2(i).Text = ""
        Next

        ' Index 6 of cboShape exists only when h_pat > 0.
        If h_pat > 0 Then cboShape.Items.Add("H-特殊")

        ' Tooltips for the first four input labels: node length, klc/lc ratio, lateral bracing
        ' span and klb/lb ratio.
        ToolTip1.SetToolTip(lblDatf0, "節点間長さ")
        ToolTip1.SetToolTip(lblDatf1, "曲げ座屈長さ「klc」の「lc」に対する比")
        ToolTip1.SetToolTip(lblDatf2, "横補剛の区間長さ")
        ToolTip1.SetToolTip(lblDatf3, "横座屈長さ「klb」の「lb」に対する比")

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' The body runs only on an activation that finds mode different from 1, and it then sets
        ' mode to 1.
        If mode = 1 Then Exit Sub

        mode = 1 : Me.Text = frm_caption()

        ' current = 0 means no record is shown yet, so the last record is loaded. A failed read
        ' closes the form, which the Closing handler turns into hiding.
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

        Call set_stat()
        Call title_set()

    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Cancelling and hiding keeps this instance and its arrays alive, so Me.Close elsewhere
        ' also ends up hiding the form.
        e.Cancel = True
        Me.Visible = False

    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        '新規作成
        If t_count > 0 Then
            ' inf_100(10) = 0 cancels the new document; otherwise t_count is cleared before the
            ' counts and names are reset.
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0 : current = 0 : cur_name = "" : cur_path = "" : Me.Visible = False

    End Sub

    ''' <summary>
    ''' AndAlso asks inf_100(10) only when t_count is above 0. read_data loads the file, and the
    ''' last record is then shown after title_set fills the list. do_read is used as a Boolean here,
    ''' so any nonzero result counts as success.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        '開く(オープン)
        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                shape_check()
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file() : Me.Text = frm_caption() : Col_n.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set() : current = counter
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
    ''' The shown record is written to the work storage before the dialog, so the saved file holds
    ''' the on-screen edits; the write happens even if the dialog is cancelled.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click

        '名前をつけて保存
        get_val() : do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, 0, 0)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file() : Me.Text = frm_caption()
        End If

    End Sub

    ''' <summary>
    ''' With no name yet, saving goes through Save As. For a ZIP path, the data is written to FilTmp
    ''' and frmWriteZip overwrites the archive.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        '上書き保存
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            get_val() : do_write(current)
            If QueryZip(cur_path) = False Then
                write_data(cur_path, 0, 0)
            Else
                Call write_data(FilTmp, 0, 0)
                Dim fm As New frmWriteZip
                fm.OverwriteZipFile(cur_path, cur_name)
                fm.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' frmReadZip signals success through nStat above 0, after which FilTmp is read. cur_path
    ''' becomes the archive, while cur_name comes from the inner file. FilTmp is deleted whether or
    ''' not read_data succeeded.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        '開く(ZIPファイル)
        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub
        Dim fm As New frmReadZip
        fm.OpenZipFile()
        If fm.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                shape_check()
                cur_path = fm.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(fm.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file() : Me.Text = frm_caption() : Col_n.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set() : current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            IO.File.Delete(FilTmp)
        End If
        fm.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        ' FilTmp is written before frmWriteZip opens, so the archive receives the current data.
        get_val() : do_write(current)
        Call write_data(FilTmp, 0, 0)

        Dim fm As New frmWriteZip
        fm.SaveZipFile()
        If fm.nStat > 0 Then
            cur_path = fm.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(fm.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file() : Me.Text = frm_caption()
        End If
        fm.Dispose()

    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        'PDF
        If bTrial = True Then err_100(99, 1) : Exit Sub
        ' The dialog opens in the folder of the last PDF written.
        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        If SaveFileDialog2.ShowDialog = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' do_calc saves and recalculates the shown record before the PDF is made; its result
            ' is not checked.
            Call do_calc()
            col_n_pdf()
        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        '印刷
        If bTrial = True Then err_100(99, 1) : Exit Sub
        ' New PrinterSettings are created each time, so the dialog starts from the defaults.
        PrintDialog1.PrinterSettings = New Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            Call do_calc()
            ' pr_page_count = 1 tells PrintPage to run pr_init on the first page.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        'XML
        If counter = 0 Then err_100(12, 0) : Exit Sub
        ' Export runs only when load_exp_xml returns above 0.
        If load_exp_xml() > 0 Then Call col_n_190(datf1, datf2, dati, resf, resi, title)

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        'XML読込み
        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' col_n_200 returns the number of records read, and counter takes that value. cur_name
            ' is cleared, so the next save asks for a name.
            Dim i As Integer = col_n_200(datf1, datf2, dati, resf, resi, title)
            If i > 0 Then
                counter = i : cur_name = "" : Me.Text = frm_caption() : title_set() : current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If

        End If

    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        '印刷プレビュー
        Dim fm As New frmPreview
        ' do_calc runs and the page counters are reset before the shared PrintDocument1 is
        ' previewed. Choosing OK prints through mnuPrint_Click, which repeats both steps.
        Call do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        fm.PrintPreviewControl1.Document = PrintDocument1

        If fm.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        fm.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        'データを選択して印刷
        job_flg = -1
        ' job_flg starts at -1; after load_print_data, a value of 1 means print and anything else
        ' means preview. pr_some_data is reset to 0 on every path.
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then Call mnuPrint_Click(sender, e) Else Call mnuPreview_Click(sender, e)
        End If
        pr_some_data = 0

    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click

        '印刷書式設定
        Call load_prn_style()

    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click

        Me.Visible = False

    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

        Col_n.frmMain.Close()

    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click

        Call show_before()

    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click

        Call show_next()

    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click

        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If

    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click

        ' Erasing the only record asks inf_100(3), empties the list and hides the form. Otherwise,
        ' AndAlso runs delete_data only after inf_100(6) returns 1.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        ElseIf inf_100(6) = 1 AndAlso delete_data(current) > 0 Then
            ' Deleting the last record moves back by one: counter 5 with current 5 becomes counter
            ' 4 with current 4. A middle current keeps its number.
            counter = counter - 1 : If current > counter Then current = counter
            mnuReturn_Click(sender, e)
            Call set_stat() : Call title_set()
        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        '選択削除
        job_flg = -1
        ' load_delete reports the remaining record count through job_flg, and the last of those
        ' records is shown.
        If load_delete() > 0 Then
            counter = job_flg : current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                set_stat()
                title_set()
            End If
        End If

    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        'データの並べ替え
        job_flg = -1
        ' Sorting keeps counter and shows the last record.
        If load_sort() > 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat() : set_ctr() : show_res() : set_stat() : title_set()
            End If
        End If

    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click

        Col_n.frmMain.Activate()

    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click

        Call do_calc()

    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' 目次を表示
        If Not (help_file = "") Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If

    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click

        ' 検索機能を表示
        If Not (help_file = "") Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        'ツールバー
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : Call mnuOpen_Click(sender, e)     ' 開く(オープン)
            Case 1 : Call mnuSave_Click(sender, e)     '上書き保存
            Case 2 : Call mnuPrint_Click(sender, e)    '印刷
            Case 3 : Call mnuPreview_Click(sender, e)  '印刷プレビュー
        End Select

    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick

        'ツールバー
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0 : Call mnuAdd_Click(sender, e)      'データの追加
            Case 1 : Call mnuBefore_Click(sender, e)   '前のデータ
            Case 2 : Call mnuNext_Click(sender, e)     '次のデータ
        End Select

    End Sub

    Private cur_title As String

    ''' <summary>
    ''' Keeps the title from before the drop-down, so get_val(1) saves the record being left under
    ''' that title rather than the text the selection puts in the box.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown

        cur_title = cboTitle.Text

    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel

        ' Marking the wheel event handled keeps the wheel from changing the record; err_100(98)
        ' then shows a message.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        Call err_100(98, 0)

    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged

        Dim i As Integer

        ' Returns while code is setting the list itself.
        If frm_act = 1 Then Exit Sub

        ' Writes the record being left under the title it had when shown or saved, or before the
        ' drop-down opened, then loads the picked record.
        get_val(1)
        ' When the write fails, the selection goes back to current under frm_act, so this handler
        ' does not run again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        ' SelectedIndex is 0-based and records are 1-based: index 2 picks record 3.
        i = cboTitle.SelectedIndex + 1
        If do_read(i) > 0 Then
            current = i
            show_dat() : set_ctr() : show_res() : set_stat()
        Else
            ' frm_act stays 0 here, so restoring the selection runs this handler once more for
            ' record current.
            cboTitle.SelectedIndex = current - 1
        End If

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        Call mnuCalc_Click(sender, e)

    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged

        Dim n As Integer = CType(sender.Tag, Integer) : Dim cur(2) As Integer : Dim i As Integer

        i = cboShape.SelectedIndex

        ' Repeated or code-made selections do nothing. Otherwise the member list is rebuilt and
        ' the size boxes are reset for the new shape.
        If frm_act = 1 Or shape = i Then Exit Sub
        shape = i

        Call set_memb_list()
        Call set_ctr()

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' With either counter at 0 nothing is drawn, and HasMorePages keeps its default of False.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then

            ' The layout is set from the page size on the first page only. If pr_xn or pr_yn comes
            ' out 0, printing stops.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0 : pr_data_count = 0 : e.HasMorePages = False : Exit Sub
            End If

        End If

        ' col_n_180 returns 0 when no data remains for another page.
        pr_data_count = col_n_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0 : e.HasMorePages = False
        Else
            ' Each page with data left asks for another page and adds to max_page.
            pr_page_count += 1 : max_page += 1 : e.HasMorePages = True
        End If

    End Sub

End Class
