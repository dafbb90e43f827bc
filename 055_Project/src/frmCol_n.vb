''' <summary>
''' Collects the inputs for one column record, runs its structural classification check through
''' Col_n, shows the results, and manages the stored record set with file, archive, XML, PDF and
''' print commands. Input flows one way through get_val, which copies the controls into datf1,
''' datf2, dati and title. Those arrays are then handed to Col_n for calculating (col_n_150),
''' storing (col_n_170) or loading (col_n_ref), and show_dat and show_res copy values back onto the
''' screen. The shape field records which shape set_memb_list and set_ctr work from, so it must be
''' set before either is called. Shared state lives in S6Mod: counter and t_count, the current file
''' name and path, and frm_act, which is set to 1 while code fills the combo boxes so that
''' cboShape_SelectedIndexChanged ignores those changes.
''' </summary>
Public Class frmCol_n
	Inherits System.Windows.Forms.Form
	'柱の構造区分

	Private frmUpdate As New frmCol_n0
	''' <summary>
	''' get_val fills only indexes 0-7 from the txtDatf1 boxes, but the whole array is passed to
	''' every Col_n routine.
	''' </summary>
	Dim datf1(14) As Single '第１実数データ
	''' <summary>
	''' get_val writes indexes 0-4: the four size boxes for shapes 3-5, or five hp_shape columns for
	''' shape 6.
	''' </summary>
	Dim datf2(7) As Single '第２実数データ
	''' <summary>
	''' Filled by Col_n routines; how the values are shown is left to col_n_dsp in show_res.
	''' </summary>
	Dim resf(29) As Single '結果 (実数)
	''' <summary>
	''' Layout used by get_val and show_dat: 0 shape, 1 member index, 2 and 3 the two classification
	''' combos, 4 steel material, 5 cold-formed choice.
	''' </summary>
	Dim dati(14) As Integer '第１整数データ
	''' <summary>
	''' Filled and read only by the Col_n routines; this form never reads it directly.
	''' </summary>
	Dim resi(14) As Integer '結果 整数)
	Dim title As String 'タイトル
	''' <summary>
	''' These control arrays stay empty until frmMain_Load fills them, so every method that indexes
	''' them must run after Load.
	''' </summary>
	Dim txtDatf1(7) As TextBox
	Dim txtDatf2(3) As TextBox
	Dim lblResf(17) As Label
	''' <summary>
	''' Starts at 0, which matches the index 0 that Load gives cboShape, so the first list is built
	''' for the narrow series.
	''' </summary>
	Private shape As Integer '前の形状
	''' <summary>
	''' The head of the size boxes for BH, □ and ○ (shapes 3 to 5).
	''' </summary>
	Private SHAPE_HEAD() As String = {"BH-", "□-", "○-"}
    '**************************************************
    '* 計算実行                                       *
    '**************************************************
    Private Function do_calc() As Integer
        ' Screen values are copied first, so the calculation always uses what is currently
        ' entered.
        get_val()
        ' A result greater than 0 is treated as success, and only then are the result arrays
        ' displayed.
        If Col_n.col_n_150(datf1, datf2, dati, resf, resi) > 0 Then
            show_res()
            do_calc = 1
        Else
            Dim i As Integer
            ' On failure all 18 result labels are blanked, so no result from an earlier
            ' calculation stays on screen.
            For i = 0 To 17
                lblResf(i).Text = ""
            Next
            do_calc = 0
        End If
    End Function
    '**************************************************
    '* データ読込み                                   *
    '**************************************************
    Private Function do_read(ByVal n As Integer) As Integer
        ' Loads record n into the arrays and title; callers follow it with show_dat and set_ctr.
        Return Col_n.col_n_ref(datf1, datf2, dati, resf, resi, title, n)
    End Function
    '**************************************************
    '* データ書込み                                   *
    '**************************************************
    Private Function do_write(ByVal n As Integer) As Integer
        ' mnuWrite passes counter + 1, so each successful write appends a new record after the
        ' last one.
        Return Col_n.col_n_170(datf1, datf2, dati, resf, resi, title, n, 0)
    End Function
    '********************************
    '* 状態設定                     *
    '********************************
    Private Sub set_stat()
        Dim f As Boolean
        ' counter is the number of stored records. At zero, every menu item and button that needs
        ' a record is disabled and the file name is cleared.
        If S6Mod.counter = 0 Then
            S6Mod.cur_name = ""
            f = False
        Else
            f = True
        End If
        lblCount.Text = CStr(S6Mod.counter)
        mnuCopy1.Enabled = f
        mnuCopy2.Enabled = f
        mnuSort.Enabled = f
        mnuUpdate.Enabled = f
        mnuDelete.Enabled = f
        mnuPrint.Enabled = f
        mnuDataPrint.Enabled = f
        mnuPreview.Enabled = f
        mnuName.Enabled = f
        mnuSave.Enabled = f
        mnuSaveZip.Enabled = f
        mnuExpXml.Enabled = f
        mnuPdf.Enabled = f
        ' ToolBar1 buttons 1-4 map to save, print, preview and copy in ToolBar1_ButtonClick;
        ' button 0 (open) is left enabled. ToolBar2 button 1 is update, and button 0 (write) stays
        ' enabled.
        ToolBar1.Buttons(1).Enabled = f
        ToolBar1.Buttons(2).Enabled = f
        ToolBar1.Buttons(3).Enabled = f
        ToolBar1.Buttons(4).Enabled = f
        ToolBar2.Buttons(1).Enabled = f
        ' The caption is rebuilt here because cur_name may have just been cleared.
        Me.Text = S6Mod.frm_caption()
    End Sub
    '********************************
    '* 画面データ取り込み           *
    '********************************
    Private Sub get_val()
        Dim i As Integer
        For i = 0 To 7
            datf1(i) = S6Mod.str_to_float(txtDatf1(i).Text)
        Next
        ' Shape index: 0-2 are the fixed series, 3-5 are BH, □ and ○, and 6 is H-特殊.
        dati(0) = cboShape.SelectedIndex
        ' Index 0 of cboMem is a placeholder, so the first real section (SelectedIndex 1) maps to
        ' shp_num(shape). show_dat reverses this with "- shp_num + 1", so the two formulas must
        ' change together. H-特殊 (6) stores the row of hp_shape, as shape_check reads it.
        If dati(0) = 6 Then
            dati(1) = cboMem.SelectedIndex
        Else
            ' Example: shape 1 with cboMem at index 3 stores shp_num(1) + 2. For shapes 3-5 the
            ' list holds only the blank entry, so index 0 stores shp_num(shape) - 1.
            dati(1) = S6Mod.shp_num(dati(0)) + cboMem.SelectedIndex - 1
        End If
        ' Indexes 2-5 store raw combo positions, so reordering the items in those combos changes
        ' the meaning of stored records.
        dati(2) = cboKubun1.SelectedIndex
        dati(3) = cboKubun2.SelectedIndex
        dati(4) = cboSteelMat.SelectedIndex
        dati(5) = cboReikan.SelectedIndex
        For i = 0 To 4
            datf2(i) = 0.0#
        Next
        ' BH, □ and ○ (3 to 5) take their dimensions from the text boxes. Shape 6 ("H-特殊") takes
        ' five values from the hp_shape table. Every other shape leaves datf2(0..4) at zero.
        If dati(0) >= 3 And dati(0) <= 5 Then '任意形状
            For i = 0 To 3
                ' Only the boxes that set_ctr leaves enabled hold input. For ○, boxes 2 and 3 are
                ' empty.
                datf2(i) = S6Mod.str_to_float(txtDatf2(i).Text)
            Next
        ElseIf dati(0) = 6 Then
            For i = 0 To 4
                ' Row dati(1) of hp_shape is the cboMem index itself, and its five columns are
                ' copied.
                datf2(i) = S6Mod.hp_shape(dati(1), i)
            Next
        End If
        title = txtTitle.Text
    End Sub
    '********************************
    '* 画面制御用                   *
    '********************************
    Private Sub set_ctr()
        Dim n As Integer
        ' This reads the stored shape, not cboShape. BH and □ take four sizes (□: B, D, t and an
        ' optional r) and ○ two (D, t); the other boxes are disabled and emptied.
        If shape = 3 Or shape = 4 Then '任意形状
            n = 4
        ElseIf shape = 5 Then
            n = 2
        Else
            n = 0
        End If
        If shape >= 3 And shape <= 5 Then
            ' For shapes outside 3-5, Label8 keeps whatever text it had before.
            Label8.Text = SHAPE_HEAD(shape - 3)
        End If
        Dim i As Integer
        For i = 0 To 3
            ' Example: shape 5 gives n = 2, so boxes 0 and 1 are enabled and boxes 2 and 3 are
            ' disabled and emptied.
            txtDatf2(i).Enabled = i < n
            If i >= n Then
                txtDatf2(i).Text = ""
            End If
        Next
        ' 冷間成形材 or not is asked for □ alone.
        cboReikan.Enabled = shape = 4
    End Sub
    '********************************
    '* 画面表示                     *
    '********************************
    Private Sub show_dat()
        Dim i As Integer
        ' frm_act = 1 stops the assignment to cboShape from triggering the change handler, which
        ' is why shape is set by hand and set_memb_list is called directly.
        S6Mod.frm_act = 1
        For i = 0 To 7
            txtDatf1(i).Text = S6Mod.float_to_str(datf1(i), 0)
        Next
        cboShape.SelectedIndex = dati(0)
        shape = dati(0)
        set_memb_list()
        ' set_memb_list sets frm_act back to 0 before it returns, so the flag is raised again
        ' before the remaining combos are assigned.
        S6Mod.frm_act = 1
        If dati(0) = 6 Then
            ' Shapes 3-5 keep the blank entry at index 0 that set_memb_list selected.
            cboMem.SelectedIndex = dati(1)
        ElseIf dati(0) < 3 Then
            ' Example: if dati(1) = shp_num(s) + 2, then SelectedIndex becomes 3, which reverses
            ' the get_val formula.
            cboMem.SelectedIndex = dati(1) - S6Mod.shp_num(dati(0)) + 1
        End If
        ' The fixed series and H-特殊 take their sizes from tables, so the boxes are blanked. BH, □
        ' and ○ show their stored sizes.
        If dati(0) < 3 Or dati(0) = 6 Then
            For i = 0 To 3
                txtDatf2(i).Text = ""
            Next
        Else
            For i = 0 To 3
                txtDatf2(i).Text = S6Mod.float_to_str(datf2(i), 0)
            Next
        End If
        cboKubun1.SelectedIndex = dati(2)
        cboKubun2.SelectedIndex = dati(3)
        cboSteelMat.SelectedIndex = dati(4)
        cboReikan.SelectedIndex = dati(5)
        txtTitle.Text = title
        ' Callers still need to run set_ctr so the size boxes match the restored shape.
        S6Mod.frm_act = 0
    End Sub
    '********************************
    '* 結果表示                     *
    '********************************
    Private Sub show_res()
        Dim i As Integer
        ' Holds one flag per displayed entry, 0 to MAX_RESF. lblResf has 18 labels, so MAX_RESF
        ' must not exceed 17.
        Dim ckflg(MAX_RESF) As Integer
        Col_n.col_n_dsp(dati, resf, resi, ckflg, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = Col_n.m_dsp(i)
            ' A nonzero flag from col_n_dsp shows that entry in red.
            If ckflg(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
    End Sub
    '********************************
    '* 部材選択リスト設定           *
    '********************************
    Private Sub set_memb_list()
        Dim i, i0, i1 As Integer
        S6Mod.frm_act = 1 '表示中であることを示す
        ' The list is rebuilt from scratch each time the shape changes.
        cboMem.Items.Clear()
        ' BH, □ and ○ get one blank entry, so that a SelectedIndex of 0 still points at a valid item.
        If shape >= 3 And shape <= 5 Then '任意形状
            cboMem.Items.Add(" ")
            S6Mod.frm_act = 0
            Exit Sub
        Else
            ' Entry 0 is shp_list(0), the placeholder that the "- 1" in get_val accounts for.
            cboMem.Items.Add(S6Mod.shp_list(0))
        End If
        ' Each fixed series reads its own slice of shp_list: 1-23, 24-48 and 49-73. Shape 6 reads
        ' h_pat entries starting at shp_num(6). For example, h_pat = 5 lists shp_num(6) through
        ' shp_num(6)+4.
        Select Case shape
            Case 0 '細幅系列
                i0 = 1
                i1 = 23
            Case 1 '中幅系列
                i0 = 24
                i1 = 48
            Case 2 '広幅系列
                i0 = 49
                i1 = 73
            Case 6
                i0 = S6Mod.shp_num(6)
                i1 = i0 + S6Mod.h_pat - 1
        End Select
        For i = i0 To i1
            cboMem.Items.Add(S6Mod.shp_list(i))
        Next
        ' The placeholder is selected so a freshly built list never has a SelectedIndex of -1.
        cboMem.SelectedIndex = 0
        S6Mod.frm_act = 0
    End Sub
    '********************************
    '* 更新画面 表示                *
    '********************************
    Private Sub show_update()
        ' The main form's position is stored in S6Mod before the update form is shown.
        S6Mod.cur_left = Me.Left
        S6Mod.cur_top = Me.Top
        ' While load0 is 0 the update form is opened with Show; otherwise it is made visible again
        ' and activated.
        If S6Mod.load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub
    '********************************
    '* 更新画面 更新                *
    '********************************
    Private Sub update_stat()
        set_stat()
        ' When no records remain, the update form is hidden, but only if load0 is nonzero.
        If S6Mod.counter = 0 And S6Mod.load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    '====================================================================================================
    '  イベント処理
    '====================================================================================================

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Job identity is set first so the later calls in this handler see it.
        S6Mod.job_id = 18
        S6Mod.mode = 0
        S6Mod.job_name = "柱の構造区分"
        S6Mod.pr_caption = S6Mod.job_name
        Col_n.ext_def()
        set_stat()
        ' Restores the stored position; frmMain_Closed saves it with put_win_pos.
        Me.Left = S6Mod.cur_left
        Me.Top = S6Mod.cur_top
        ' Gives Col_n a reference to this form.
        Col_n.frmMain = Me
        OpenFileDialog1.InitialDirectory = S6Mod.cur_dir
        SaveFileDialog1.InitialDirectory = S6Mod.cur_dir
        OpenFileDialog1.Filter = S6Mod.get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = S6Mod.get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        ' Each designer label is mapped to its array slot here; show_res and the result-clearing
        ' loops index by these slots.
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
        Dim i As Integer
        For i = 0 To 17
            lblResf(i).Text = ""
        Next

        txtDatf1(0) = txtDatf10
        txtDatf1(1) = txtDatf11
        txtDatf1(2) = txtDatf12
        txtDatf1(3) = txtDatf13
        txtDatf1(4) = txtDatf14
        txtDatf1(5) = txtDatf15
        txtDatf1(6) = txtDatf16
        txtDatf1(7) = txtDatf17
        For i = 0 To 7
            txtDatf1(i).Text = ""
        Next
        ' Sets the default klc/lc and klb/lb ratios (col_n_init's). mnuWrite leaves these boxes
        ' alone, so the ratios carry over from one record to the next.
        txtDatf1(1).Text = "1"
        txtDatf1(3).Text = "0.75"
        ' Size boxes 0-3 follow the order used in get_val and set_ctr.
        txtDatf2(0) = txtDatf20
        txtDatf2(1) = txtDatf21
        txtDatf2(2) = txtDatf22
        txtDatf2(3) = txtDatf23
        For i = 0 To 3
            txtDatf2(i).Text = ""
        Next
        ' "H-特殊" is added only when h_pat > 0. It becomes index 6, which is the index get_val and
        ' set_memb_list use for it.
        If S6Mod.h_pat > 0 Then
            cboShape.Items.Add("H-特殊")
        End If
        '************************
        '* ツールチップ設定     *
        '************************
        ToolTip1.SetToolTip(lblDatf0, "節点間長さ")
        ToolTip1.SetToolTip(lblDatf1, "曲げ座屈長さ「klc」の「lc」に対する比")
        ToolTip1.SetToolTip(lblDatf2, "横補剛の区間長さ")
        ToolTip1.SetToolTip(lblDatf3, "横座屈長さ「klb」の「lb」に対する比")

        ' frm_act is raised while the defaults are set, so the handler does not rebuild anything;
        ' shape is still 0, so set_memb_list builds the narrow-series list.
        S6Mod.frm_act = 1
        cboShape.SelectedIndex = 0
        set_memb_list()
        cboKubun1.SelectedIndex = 0
        cboKubun2.SelectedIndex = 0
        cboSteelMat.SelectedIndex = 0
        cboReikan.SelectedIndex = 0
        set_ctr()
        S6Mod.frm_act = 0
        ' When get_command_line returns True, the same shape_check and show_update steps run as
        ' after a successful open.
        If S6Mod.get_command_line() = True Then
            Col_n.shape_check()
            show_update()
        End If
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Each activation refreshes the menu state from counter, so changes made in the update
        ' form show up here.
        S6Mod.mode = 0 '起動モード
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        S6Mod.put_win_pos(Me.Left, Me.Top, 0)
        ' frmUpdate belongs to this form and is disposed with it.
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim ret As Integer
        ' t_count counts writes not yet saved. inf_100(9) returning 0 saves first, -1 cancels the
        ' close, and any other value closes without saving.
        If S6Mod.t_count > 0 Then
            ret = S6Mod.inf_100(9)
            If ret = 0 Then
                mnuSave_Click(sender, e)
            ElseIf ret = -1 Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        If S6Mod.t_count > 0 Then
            ' A return of 0 from the confirmation aborts; otherwise the unsaved count is dropped.
            If S6Mod.inf_100(10) = 0 Then
                Exit Sub
            End If
            S6Mod.t_count = 0
        End If
        ' Only the record counters are reset; the input fields keep their contents.
        S6Mod.counter = 0 '確定ずみデータ数
        S6Mod.current = 0 '現在のデータ番号
        update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If S6Mod.t_count > 0 Then
            If S6Mod.inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = S6Mod.cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' A result greater than 0 means the read succeeded, and only then are the path,
            ' recent-file list and caption updated.
            If S6Mod.read_data(OpenFileDialog1.FileName, 0) > 0 Then
                Col_n.shape_check()
                S6Mod.cur_path = OpenFileDialog1.FileName
                S6Mod.cur_name = IO.Path.GetFileNameWithoutExtension(S6Mod.cur_path)
                S6Mod.cur_dir = IO.Path.GetDirectoryName(S6Mod.cur_path)
                S6Mod.put_recent_file()
                Me.Text = S6Mod.frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click
        SaveFileDialog1.InitialDirectory = S6Mod.cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            S6Mod.write_data(SaveFileDialog1.FileName, 0, 0)
            S6Mod.cur_path = SaveFileDialog1.FileName
            S6Mod.cur_name = IO.Path.GetFileNameWithoutExtension(S6Mod.cur_path)
            S6Mod.cur_dir = IO.Path.GetDirectoryName(S6Mod.cur_path)
            S6Mod.put_recent_file()
            Me.Text = S6Mod.frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' Without a file name, Save follows the Save As path.
        If S6Mod.cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            ' For an archive, the data is written to FilTmp and frmWriteZip puts it back into the
            ' archive under cur_name.
            If S6Mod.QueryZip(S6Mod.cur_path) = False Then
                S6Mod.write_data(S6Mod.cur_path, 0, 0)
            Else '書庫ファイルの更新
                S6Mod.write_data(S6Mod.FilTmp, 0, 0)
                Dim dlgw As New frmWriteZip
                dlgw.OverwriteZipFile(S6Mod.cur_path, S6Mod.cur_name)
                dlgw.Dispose()
            End If
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If S6Mod.t_count > 0 Then
            If S6Mod.inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        Dim dlgr As New frmReadZip
        dlgr.OpenZipFile()
        ' nStat > 0 means an archive was chosen. The data is then read from FilTmp, and that temp
        ' file is deleted whether or not the read succeeded.
        If dlgr.nStat > 0 Then '書庫ファイルが選択された
            If S6Mod.read_data(S6Mod.FilTmp, 0) > 0 Then
                Col_n.shape_check()
                ' cur_path is the archive itself, while cur_name comes from the file inside it.
                S6Mod.cur_path = dlgr.strZip
                S6Mod.cur_name = IO.Path.GetFileNameWithoutExtension(dlgr.strFile)
                S6Mod.cur_dir = IO.Path.GetDirectoryName(S6Mod.cur_path)
                S6Mod.put_recent_file()
                Me.Text = S6Mod.frm_caption()
                show_update()
            End If
            IO.File.Delete(S6Mod.FilTmp)
        End If
        dlgr.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The data goes to FilTmp before the archive dialog opens. If nStat is not > 0, the
        ' current path and name stay as they were.
        S6Mod.write_data(S6Mod.FilTmp, 0, 0)
        Dim dlgw As New frmWriteZip
        dlgw.SaveZipFile()
        If dlgw.nStat > 0 Then
            S6Mod.cur_path = dlgw.strZip
            S6Mod.cur_name = IO.Path.GetFileNameWithoutExtension(dlgw.strFile)
            S6Mod.cur_dir = IO.Path.GetDirectoryName(S6Mod.cur_path)
            S6Mod.put_recent_file()
            Me.Text = S6Mod.frm_caption()
        End If
        dlgw.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no records, err_100 reports it and nothing is exported.
        If S6Mod.counter = 0 Then
            S6Mod.err_100(12, 0)
            Exit Sub
        End If
        ' The export only runs when load_exp_xml returns more than 0.
        If Col_n.load_exp_xml() > 0 Then
            Col_n.col_n_190(datf1, datf2, dati, resf, resi, title)
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' Trial mode blocks PDF output, just as it blocks printing.
        If S6Mod.bTrial Then
            S6Mod.err_100(99, 1)
            Exit Sub
        End If
        If S6Mod.PdfFileName <> "" Then
            ' The dialog starts in the folder of the last PDF written.
            SaveFileDialog2.InitialDirectory = IO.Path.GetDirectoryName(S6Mod.PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            S6Mod.PdfFileName = SaveFileDialog2.FileName
            Col_n.col_n_pdf()
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim n As Integer
        If S6Mod.t_count > 0 Then
            If S6Mod.inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        If XmlMod.XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = IO.Path.GetDirectoryName(XmlMod.XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            ' col_n_200 returns the number of imported records, which replaces counter. cur_name
            ' is cleared, so the next Save asks for a name.
            n = Col_n.col_n_200(datf1, datf2, dati, resf, resi, title)
            If n > 0 Then
                S6Mod.counter = n
                S6Mod.current = 0 '現在のデータ番号
                S6Mod.cur_name = ""
                Me.Text = S6Mod.frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If S6Mod.bTrial Then
            S6Mod.err_100(99, 1)
            Exit Sub
        End If
        Dim ret As Integer
        ' Fresh printer settings are created each time, so earlier choices are not kept.
        PrintDialog1.PrinterSettings = New Drawing.Printing.PrinterSettings
        ret = PrintDialog1.ShowDialog()
        If ret = DialogResult.OK Then
            ' Setting both counters to 1 tells PrintDocument1_PrintPage that a new job is
            ' starting.
            S6Mod.pr_page_count = 1
            S6Mod.pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = S6Mod.cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim dlgp As New frmPreview
        ' The preview control drives the same PrintPage handler, so the counters are reset here as
        ' well.
        S6Mod.pr_page_count = 1
        S6Mod.pr_data_count = 1
        PrintDocument1.DocumentName = S6Mod.cur_name
        dlgp.PrintPreviewControl1.Document = Me.PrintDocument1
        If dlgp.ShowDialog() = DialogResult.OK Then
            '印刷系処理
            mnuPrint_Click(sender, e)
        End If
        dlgp.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is reset before the dialog, and load_print_data sets it: 1 prints, anything else
        ' previews.
        S6Mod.job_flg = -1
        If Col_n.load_print_data() > 0 Then
            S6Mod.pr_some_data = 1
            If S6Mod.job_flg = 1 Then '印刷
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        ' pr_some_data is 1 only while this selected-data print runs.
        S6Mod.pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        Col_n.load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        ' Copies the last stored record (number counter) onto the screen as a template.
        If do_read(S6Mod.counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        S6Mod.job_flg = -1
        ' The chosen record number comes back in job_flg.
        If Col_n.load_title() > 0 Then
            If do_read(S6Mod.job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        S6Mod.job_flg = -1
        If Col_n.load_delete() > 0 Then
            ' load_delete returns the new record count in job_flg.
            S6Mod.counter = S6Mod.job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        S6Mod.job_flg = -1
        If Col_n.load_sort() > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        get_val()
        ' counter is raised only after the write succeeds.
        If do_write(S6Mod.counter + 1) > 0 Then
            S6Mod.counter = S6Mod.counter + 1
            title = ""
            Dim i As Integer
            For i = 0 To 7
                ' Indexes 1 and 3 are the klc/lc and klb/lb ratios, and they are kept on purpose.
                ' The lengths, moments and axial forces are cleared.
                If i <> 1 And i <> 3 Then
                    txtDatf1(i).Text = ""
                End If
            Next
            ' cboMem is reset to the placeholder under frm_act, and the size boxes are cleared.
            S6Mod.frm_act = 1
            cboMem.SelectedIndex = 0
            For i = 0 To 3
                txtDatf2(i).Text = ""
            Next
            S6Mod.frm_act = 0
            For i = 0 To 17
                lblResf(i).Text = ""
            Next
            txtTitle.Text = title
            ' set_ctr enables the size boxes again to match the shape that is kept.
            set_ctr()
            ' Marks one more unsaved change, which Closing, New, Open and the imports check.
            S6Mod.t_count = S6Mod.t_count + 1
            update_stat()
        End If
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        If S6Mod.help_file <> "" Then
            Help.ShowHelp(Me, S6Mod.help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If S6Mod.help_file <> "" Then
            Help.ShowHelp(Me, S6Mod.help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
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

    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(sender, e)
            Case 1
                mnuUpdate_Click(sender, e)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(sender, e)
    End Sub

    Private Sub cboShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboShape.SelectedIndexChanged
        Dim n As Integer = CType(sender.Tag, Integer)
        Dim old, val(2) As Integer
        old = cboShape.SelectedIndex
        ' Skips changes made by code (frm_act = 1) and re-selection of the shape already applied.
        If S6Mod.frm_act = 1 Or shape = old Then
            Exit Sub
        End If
        ' shape is updated before set_memb_list and set_ctr because both read it.
        shape = old
        set_memb_list()
        set_ctr()
    End Sub

	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		'印刷イベント
        If S6Mod.pr_page_count = 0 Or S6Mod.pr_data_count = 0 Then
			Exit Sub
		End If
        If S6Mod.pr_page_count = 1 Then
            ' pr_init runs only on the first page, using the page size. If it leaves pr_xn or
            ' pr_yn at 0, the job ends with nothing printed.
            S6Mod.pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If S6Mod.pr_xn = 0 Or S6Mod.pr_yn = 0 Then
                S6Mod.pr_page_count = 0
                S6Mod.pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' col_n_180 returns the amount of data still to print. Zero ends the job; anything else
        ' asks for another page.
        S6Mod.pr_data_count = Col_n.col_n_180(e.Graphics) '印刷実行
        If S6Mod.pr_data_count = 0 Then
            S6Mod.pr_page_count = 0
            e.HasMorePages = False
        Else
            S6Mod.pr_page_count = S6Mod.pr_page_count + 1
            ' max_page counts each extra page requested.
            S6Mod.max_page = S6Mod.max_page + 1
            e.HasMorePages = True
        End If
	End Sub

End Class
