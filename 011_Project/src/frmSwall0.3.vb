' Lets the user edit, calculate and move through a set of numbered records kept in the shared
' arrays datf, dati, resf, title and kei_mat, where current (1-based) is the record on screen and
' counter is the number of records. Moving between records always follows the same order: get_val
' copies the controls into the arrays, do_write stores them under current, do_read loads another
' record, show_dat copies the arrays back into the controls, show_res fills the result labels, and
' set_stat updates the position label and the navigation buttons. While code changes cboTitle it
' sets frm_act to 1, so the title handler returns at once and does not save or switch records.
' Menu items and toolbar buttons call the same handlers. Closing the form only hides it.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frmSwall0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the inputs and stores them under current. Only when that store succeeds does it show
    ''' the results, count the calculation in t_count and return 1; otherwise it returns 0.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If do_write(current) > 0 Then
            show_res()
            ' A nonzero t_count makes mnuNew, mnuOpen and mnuImpXML ask through inf_100(10) before
            ' they go on; mnuNew sets it back to 0 after the user agrees.
            t_count = t_count + 1
            Return 1
        Else
            Return 0
        End If
    End Function
    Private Function do_read(ByVal n As Integer) As Integer
        ' Loads record n into the shared arrays. Callers treat a result above 0 as success and
        ' change current or the screen only then, so a failed read leaves the shown record as it
        ' was.
        Return swall_ref(datf, dati, resf, title, kei_mat, n)
    End Function
    '
    '   数値データの書き込み
    '
    Private Function do_write(ByVal n As Integer) As Integer
        ' Stores the arrays as record n. The navigation and title handlers stop the move when this
        ' returns 0 or less, so the edits on screen are not replaced by another record.
        Return swall_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function
    '
    '   入力された値を変数へセット
    '
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        ' Control-to-slot mapping is not sequential: the numeric boxes fill dati 1, 2, 4, 6, 8,
        ' 10, 11 and 13, and the combo indices fill 0, 3, 5, 7, 9 and 12. show_dat uses the exact
        ' reverse mapping, so any change must be made in both places.
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(8) = str_to_float(txtDatf8.Text)
        datf(9) = str_to_float(txtDatf9.Text)
        datf(10) = str_to_float(txtDatf10.Text)
        datf(11) = str_to_float(txtDatf11.Text)
        ' cboFc is read by its Text, not its index, so a value typed into it is accepted as well
        ' as one of the listed choices.
        datf(12) = str_to_float(cboFc.Text)
        dati(1) = CInt(txtDati0.Value)
        dati(2) = CInt(txtDati1.Value)
        dati(4) = CInt(txtDati2.Value)
        dati(6) = CInt(txtDati3.Value)
        dati(8) = CInt(txtDati4.Value)
        dati(10) = CInt(txtDati5.Value)
        dati(11) = CInt(txtDati6.Value)
        dati(13) = CInt(txtDati7.Value)
        ' An empty selection gives SelectedIndex -1, and that value is stored as it is.
        dati(0) = cboBar1.SelectedIndex
        dati(3) = cboBar2(0).SelectedIndex
        dati(5) = cboBar2(1).SelectedIndex
        dati(7) = cboBar2(2).SelectedIndex
        dati(9) = cboBar2(3).SelectedIndex
        dati(12) = cboBar2(4).SelectedIndex
        ' Check boxes are stored as integers through bool_to_int and turned back with int_to_bool
        ' in show_dat.
        dati(15) = bool_to_int(chkGamma.Checked)
        dati(16) = cboMethod.SelectedIndex
        dati(17) = bool_to_int(chkR3.Checked)
        ' Packs two check boxes into one code: 0 for neither, 1 for chkDati0 only, 2 for chkDati1
        ' only, 3 for both. show_dat sets chkDati0 for 1 or 3 and chkDati1 for 2 or 3.
        If chkDati0.Checked And chkDati1.Checked Then
            dati(14) = 3
        ElseIf chkDati0.Checked Then
            dati(14) = 1
        ElseIf chkDati1.Checked Then
            dati(14) = 2
        Else
            dati(14) = 0
        End If
        ' With nStat 0 the title comes from the combo text; any other value reuses cur_title.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        'タイトルの更新
        frm_act = 1
        ' Writes the title into list slot current-1 so the drop-down matches the record (record 3
        ' is item 2). frm_act is 1 around this so the title handler ignores the change. The error
        ' is swallowed when that slot does not exist, for example when current is 0 or the list is
        ' not yet filled.
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0
    End Sub
    Private Sub set_ctr()

    End Sub
    Private Sub set_stat()
        ' Shows the position, for example "3 / 5". Both directions are enabled first, then Before
        ' is disabled on record 1 and Next on record counter, so with a single record both are
        ' off. Toolbar2 buttons 1 and 2 match mnuBefore and mnuNext through ToolBar2_ButtonClick.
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
    Private Sub show_before()
        ' Saves the shown record before reading the previous one. current is lowered only after
        ' the read succeeds; if the save or the read fails, nothing changes. set_stat keeps the
        ' button disabled on record 1.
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

    Private Sub show_next()
        ' Same as show_before in the other direction; set_stat disables Next when current equals
        ' counter.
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
        ' frm_act stays 1 for the whole refill so that setting cboTitle.Text and the other
        ' controls does not make the title handler save or switch records.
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
        txtDatf9.Text = float_to_str(datf(9), 0)
        txtDatf10.Text = float_to_str(datf(10), 0)
        txtDatf11.Text = float_to_str(datf(11), 0)
        cboFc.Text = float_to_str(datf(12), 0)
        txtDati0.Value = dati(1)
        txtDati1.Value = dati(2)
        txtDati2.Value = dati(4)
        txtDati3.Value = dati(6)
        txtDati4.Value = dati(8)
        txtDati5.Value = dati(10)
        txtDati6.Value = dati(11)
        txtDati7.Value = dati(13)
        ' Each stored index must be -1 or lie within the items added in frmUpdate_Load, because
        ' ComboBox rejects any other SelectedIndex.
        cboBar1.SelectedIndex = dati(0)
        cboBar2(0).SelectedIndex = dati(3)
        cboBar2(1).SelectedIndex = dati(5)
        cboBar2(2).SelectedIndex = dati(7)
        cboBar2(3).SelectedIndex = dati(9)
        cboBar2(4).SelectedIndex = dati(12)
        chkGamma.Checked = int_to_bool(dati(15))
        cboMethod.SelectedIndex = dati(16)
        chkR3.Checked = int_to_bool(dati(17))
        ' Both boxes are cleared first so that a code of 0 leaves both unchecked.
        chkDati0.Checked = False
        chkDati1.Checked = False
        If dati(14) = 1 Or dati(14) = 3 Then
            chkDati0.Checked = True
        End If
        If dati(14) = 2 Or dati(14) = 3 Then
            chkDati1.Checked = True
        End If
        cboTitle.Text = title
        ' cur_title keeps the shown record's title; get_val(1) later uses it after the combo text
        ' has already changed to another record.
        cur_title = title
        frm_act = 0
    End Sub

    Private Sub show_res()
        Dim i As Integer
        ' fl has slots 0 to 26, one per result label. swall_dsp fills the flags, each label takes
        ' its text from m_dsp(i), and a nonzero flag turns the label red while 0 leaves it black.
        Dim fl(26) As Integer
        swall_dsp(datf, dati, resf, fl, 26)
        For i = 0 To 26
            lblResf(i).Text = m_dsp(i)
            If fl(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next
    End Sub

    Private Sub title_set()
        Dim i As Integer
        Dim tlt As String
        Dim tmp As String
        frm_act = 1
        ' Rebuilds the title list from the work file FilWrk, reading record i's title at file
        ' position (i-1)*datsize+1. For example, with datsize 100, record 3 is read at position
        ' 201. Clearing the items would also clear the text, so the text is kept in tmp and put
        ' back, with frm_act guarding against the title handler.
        tmp = cboTitle.Text
        cboTitle.Items.Clear()
        ' File number 1 is opened for binary reading and must be closed with FileClose(1) before
        ' that number can be used again.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            title_fil(tlt, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(tlt)
        Next
        FileClose(1)
        cboTitle.Text = tmp
        frm_act = 0
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        load0 = 1
        Me.Text = frm_caption()
        Me.Left = cur_left
        ' The form is placed at cur_left and 30 pixels below cur_top.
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
        '
        '   解析結果の表示値の設定
        '
        lblResf(0) = lblResf0
        ' Gathers the 27 result labels into lblResf so show_res can loop over them; the index
        ' range 0 to 26 must match that loop and the size of fl.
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
        ' Results stay blank until a record is shown or calculated.
        For i = 0 To 26
            lblResf(i).Text = ""
        Next
        '
        '   軸組計算画面のツールチップの設定
        '
        ToolTip1.SetToolTip(lblDatf1, "スパン長")
        ToolTip1.SetToolTip(lblDatf2, "階高")
        ToolTip1.SetToolTip(lblDatf3, "壁の内のり高さ")
        ToolTip1.SetToolTip(lblDatf4, "開口の幅")
        ToolTip1.SetToolTip(lblDatf5, "開口の高さ")
        ToolTip1.SetToolTip(lblDatf6, "左側の柱の幅")
        ToolTip1.SetToolTip(lblDatf7, "左側の柱のせい")
        ToolTip1.SetToolTip(lblDatf8, "右側の柱の幅")
        ToolTip1.SetToolTip(lblDatf9, "右側の柱のせい")
        '
        '       鉛直補強筋配列
        '
        cboBar2(0) = cboBar20
        ' cboBar2 indices 0 to 4 are the combos that get_val and show_dat link to dati slots 3, 5,
        ' 7, 9 and 12.
        cboBar2(1) = cboBar21
        cboBar2(2) = cboBar22
        cboBar2(3) = cboBar23
        cboBar2(4) = cboBar24
        '
        '       鉛直筋本数、水平筋本数の設定
        '
        For i = 0 To 8
            ' cboBar1 gets nine entries, kei(0) to kei(8), and each cboBar2 combo gets ten,
            ' bar_d_c(0) to bar_d_c(9), at indices 0 to 9.
            cboBar1.Items.Add(kei(i))
        Next
        For i = 0 To 4
            For ii As Integer = 0 To 9
                cboBar2(i).Items.Add(bar_d_c(ii))
            Next
        Next
        ' Only cboBar23 and cboBar24 get an eleventh entry at index 10. Their SelectedIndexChanged
        ' handlers reject it while hi_bar is 0.
        cboBar2(3).Items.Add("高強度")
        cboBar2(4).Items.Add("高強度")
        '
        cboFc.Items.Clear()
        ' These are the listed choices; the default text is "21".
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Text = "21"
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
        '
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        ' Only txtDatf11 starts with a value, 1.5; the other inputs start blank.
        txtDatf11.Text = "1.5"
    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' mode acts as a one-time guard: the first activation while mode is not 1 does the setup,
        ' and later activations return at once until mode holds another value.
        If mode = 1 Then
            Exit Sub
        Else
            mode = 1
        End If
        Me.Text = frm_caption()
        ' current 0 means no record is shown, which mnuNew sets, so the last record, number
        ' counter, is loaded. If that read fails, Close is called, and frmUpdate_Closing turns
        ' that into hiding the form.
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

    ' 閉じないことの動作の定義に関してのコード
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close and hiding the form keeps the instance and its state alive. Every
        ' Me.Close() in this class therefore only hides the form.
        e.Cancel = True
        Me.Visible = False
    End Sub

    '   新規のデータを入力する場合
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' inf_100(10) returning 0 cancels. Otherwise counter, current and the file name are
        ' cleared and the form is hidden, so no file is tied to the next set of records.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    '   ファイルから追加でデータの読み込みを行う場合
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' The same confirmation is asked here when there are uncommitted calculations.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        '
        OpenFileDialog1.InitialDirectory = cur_dir
        Dim retval As DialogResult = OpenFileDialog1.ShowDialog()
        If retval = Windows.Forms.DialogResult.OK Then
            '新しいファイルのオープン
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                ' The path, name and folder are stored only after read_data returns above 0, so a
                ' failed read keeps the previous file settings.
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                Call put_recent_file()
                Me.Text = frm_caption()
                ' The main form's caption marks this file as added data and adds the file name.
                frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                ' The list is rebuilt first, and then the last record, number counter, is shown.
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

    '   現在計算書に表示されているデータに名前を付けて保存する場合
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim wk_f As Integer = 0
        ' Both menu items come here and are told apart by the late-bound caption text of sender.
        ' Only the exact old-format caption sets wk_f to 1, so any other caller, toolbar or
        ' mnuSave included, saves in the normal format.
        If sender.text = "旧版の形式で保存(&L)..." Then
            wk_f = 1
        End If
        '
        ' 名前を付けての処理
        '
        get_val()
        ' Screen values are stored into the current record before the file is written, so the file
        ' includes unsaved edits.
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        Dim retval As DialogResult = SaveFileDialog1.ShowDialog()
        If retval = Windows.Forms.DialogResult.OK Then
            'ファイルの書き込む処理
            write_data(SaveFileDialog1.FileName, wk_f, 2)
            ' The path is changed only when the dialog returns OK. After a cancel, cur_name stays
            ' as it was, so mnuSave keeps sending an unnamed set here.
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    '   現在計算書に表示されているデータの上書き保存を行う場合　
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' An empty cur_name means no file has been chosen yet (mnuNew and XML import clear it), so
        ' saving goes through the name-and-save path.
        If cur_name = "" Then
            '最初の場合
            mnuName_Click(sender, e)
        Else
            '上書き保存
            get_val()
            do_write(current)
            write_data(cur_path, 0, 2)
        End If
    End Sub

    '   データのXMLエクスポートを行う場合
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' Export is refused with err_100(12, 0) when there are no records. swall_190 runs only
        ' when load_exp_xml returns above 0.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            swall_190(datf, dati, resf, title, kei_mat)
        End If
    End Sub

    '   汎用ファイルをインポートする場合　に実行
    '   （他ファイルのインポート機能）
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim rts As Integer
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        ' XmlFileName is kept between imports so the dialog opens in the last folder used.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        Dim retval As DialogResult = OpenFileDialog2.ShowDialog()
        If retval = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' A positive result becomes the new record count. cur_name is cleared so the next save
            ' asks for a name.
            rts = swall_200(datf, dati, resf, title, kei_mat)
            If rts > 0 Then
                counter = rts
                cur_name = ""	'現在のファイルのセットの消去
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

    '   印刷の設定および実行に関して
    ' PDFファイルの作成の準備の設定
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode the PDF is refused through err_100(99, 1). Otherwise do_calc runs first so
        ' swall_pdf works from the values now on screen.
        If bTrial = True Then
            err_100(99, 1)
        Else
            If PdfFileName <> "" Then
                SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
            End If
            Dim retval As DialogResult = SaveFileDialog2.ShowDialog()
            If retval = Windows.Forms.DialogResult.OK Then
                PdfFileName = SaveFileDialog2.FileName
                do_calc()
                swall_pdf()
            End If
        End If
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        '
        '   印刷の実行
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If
        ' New PrinterSettings each time makes the dialog start from default settings, not the last
        ' choice.
        PrintDialog1.PrinterSettings = New PrinterSettings()
        Dim retval As DialogResult = PrintDialog1.ShowDialog()
        If retval = Windows.Forms.DialogResult.OK Then
            do_calc()
            ' Setting both counters to 1 prepares PrintDocument1_PrintPage, which does nothing
            ' while either is 0 and sets them to 0 when output ends.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click	'印刷プレビュー処理
        Dim retval As DialogResult
        Dim frmPrev As New frmPreview
        ' プレビュー画面を表示
        do_calc()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPrev.PrintPreviewControl1.Document = PrintDocument1
        retval = frmPrev.ShowDialog()
        ' プレビュー画面で［印刷］ボタンクリック
        If retval = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmPrev.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click	'データをまとめて印刷
        ' job_flg is set to -1 so load_print_data can report the choice: 1 prints directly, any
        ' other value shows the preview. pr_some_data is 1 only during that output and goes back
        ' to 0 even when load_print_data returns 0 or less.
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

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click 'page 設定
        load_prn_style()
    End Sub


    '   画面を閉じる
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Ending the program closes the main form, because closing this form only hides it.
        frmMain.Close()
    End Sub

    '   画面の移動　by ツールバーとメニューは同じ処理
    'mnuBefore
    Private Sub mnuBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub
    'mnuNext
    Private Sub mnuNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub
    Private Sub mnuReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the stored copy of the current record without saving first, so any unsaved edits
        ' on screen are dropped.
        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If
    End Sub

    Private Sub mnuErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' With one record, a yes from inf_100(3) empties the set and hides the form. Otherwise,
        ' after inf_100(6), the current record is deleted and current is limited to the new count.
        ' For example, deleting record 5 of 5 leaves counter 4 and current 4, while deleting
        ' record 2 of 5 keeps current 2, which now holds the next record.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        ElseIf inf_100(6) = 1 Then
            If delete_data(current) > 0 Then
                counter = counter - 1
                If current > counter Then current = counter
                mnuReturn_Click(sender, e)
                set_stat()
                title_set()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        ' load_delete returns the new record count through job_flg, which becomes counter, and the
        ' last record is then shown.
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

    Private Sub mnuSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        ' Sorting keeps counter unchanged and jumps to the last record.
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

    Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        '追加データの入力画面へ
        frmMain.Activate()
    End Sub

    'mnuCalc
    Private Sub mnuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        '計算の実行
        do_calc()
    End Sub
    Private Sub mnuUserMat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    '   ヘルプ表示
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        '目次
        If help_file <> "" Then
            ' Help is shown only when help_file is not empty.
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        '検索
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    '   ツールバー処理
    'ToolBar1
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button positions map to actions: 0 open, 1 save, 2 print, 3 preview. Reordering the
        ' toolbar changes which action each button starts.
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

    'ToolBar2
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)	'前のデータの表示
            Case 2
                mnuNext_Click(sender, e)    '次のデータの表示
        End Select
    End Sub

    '   データの選択をタイトルから行う場合
    '   データのNo.の直接入力は対象外
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Keeps the title shown before the user picks, so the selection handler can store the
        ' current record under its own title.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event handled stops the combo from changing selection, which would
        ' save and switch records. The user is told through err_100(98, 0) instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        ' Changes made by code run with frm_act set to 1 and are ignored here.
        If frm_act = 1 Then Exit Sub
        Dim isel As Integer
        ' By now cboTitle.Text already shows the newly picked title, so the title kept when the
        ' record was shown or at DropDown (cur_title) is used; otherwise the current record would be
        ' saved under the other record's name.
        get_val(1)
        ' If the current record cannot be saved, the selection goes back to its item under the
        ' frm_act guard and the screen stays on the current record.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' List items start at 0 and records at 1, so item 2 selects record 3.
        isel = cboTitle.SelectedIndex + 1
        If do_read(isel) > 0 Then
            current = isel
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        Else
            ' This reset is not guarded by frm_act, so it runs this handler again; that run saves
            ' the current record and reloads it.
            cboTitle.SelectedIndex = current - 1
        End If
    End Sub

    '   「計算」ボタンをクリック
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    '   材料区分でイベントの発生 標準壁倍率リンクをクリック
    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    '   印刷プレビューまたは直接印刷の実行
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Nothing is printed unless both counters were set to 1 beforehand. After output ends they
        ' are 0, so an extra call does nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        ' Printing is set up on the first page only, from the page size. A zero pr_xn or pr_yn
        ' stops the job at once.
        If pr_page_count = 1 Then

            '印刷の初期設定
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)

            '用紙サイズ等が異常な場合
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Return
            End If
        End If

        ' swall_180 draws one page and returns 0 when nothing is left. A nonzero result asks for
        ' another page, and page_count and max_page each go up by one.
        pr_data_count = swall_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True    ' 次ページを続けて印刷する場合は True を指定
        End If

    End Sub

    '   水平筋本数が10本以上の選択できない処理
    'cboBar23_SelectedIndexChanged
    Private Sub cboBar23_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBar23.SelectedIndexChanged
        ' Index 10 is the extra high-strength entry. It is allowed only when hi_bar is nonzero;
        ' otherwise the user is warned and the selection is reset to 0, which runs this handler
        ' again and passes.
        If cboBar23.SelectedIndex > 9 And hi_bar = 0 Then
            err_100(70, 0)
            cboBar23.SelectedIndex = 0
        End If
    End Sub
    'cboBar24_SelectedIndexChanged
    Private Sub cboBar24_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBar24.SelectedIndexChanged
        ' Same rule as cboBar23: index 10 needs a nonzero hi_bar, or the selection goes back to 0.
        If cboBar24.SelectedIndex > 9 And hi_bar = 0 Then
            err_100(70, 0)
            cboBar24.SelectedIndex = 0
        End If
    End Sub

    '   鉛直筋・水平筋の高強度追加の処理
    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        load_mat3()
    End Sub

End Class
