' Collects beam design inputs on a form, runs the calculation through the Beam module, shows the
' results, and manages a numbered set of stored entries and the files that hold them. Screen
' values go into the shared datf, dati and title variables through get_val and come back to the
' screen through show_dat. do_calc, do_read and do_write pass those same arrays, along with resf
' and kei_mat, to Beam routines. set_stat and update_stat enable menus and toolbar buttons from
' the shared entry count counter. t_count grows with each write and, while above zero, makes the
' new, open, import and close paths prompt through inf_100.
Partial Public Class frmYuko
    Inherits System.Windows.Forms.Form

#Region "メニューその他の使用する関数プロシジャ"

    ''' <summary>
    ''' 設計
    ''' </summary>
    Private Function do_calc() As Integer
        '*** 引数 ***********************************************************
        '     戻り値;計算可能なら 1 / 不可能なら 0
        '*** 処理概要 *******************************************************
        
        ' データ取り込み
        get_val()

        '----- 計算実行と計算不可能データの処理 -----
        If Beam.beam_150(datf, dati, resf, kei_mat) > 0 Then
            ' 結果表示
            show_res()
            ' Returns 1 only after show_res has refreshed the result labels. mnuCalc_Click, the
            ' usual caller, ignores the value.
            Return 1
        End If
        
        ' 結果ファイルのクリア
        For j As Integer = 0 To 13
            ' Any beam_150 result of zero or less falls through to here. All 14 result labels are
            ' blanked so figures from an earlier run are not left beside the new inputs.
            lblResf(j).Text = ""
        Next
        ' Returning 0 tells the caller that no result was produced and the result labels are now
        ' empty.
        Return 0
    End Function

    ''' <summary>
    ''' データの読み込み
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        '*** 引数 ***********************************************************
        '     n  :取り出すデータの番号
        '     戻り値;成功したら 1 / 失敗したら 0
        '*** 処理概要 *******************************************************
        
        '----- 計算データの取り込み -----
        Return Beam.beam_ref(datf, dati, resf, kei_mat, title, n)
    End Function

    ''' <summary>
    ''' データの書込み
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        '*** 引数 ***********************************************************
        '     n  :書込み先のデータ番号
        '     戻り値;成功したら 1 / 失敗したら 0
        '*** 処理概要 *******************************************************

        '----- データの保存 -----
        Return Beam.beam_170(datf, dati, resf, kei_mat, title, n, 0)
    End Function

    ''' <summary>
    ''' 画面の値をデータ配列の取り込み
    ''' </summary>
    Private Sub get_val()
        '*** 引数 ***********************************************************
        '     戻り値;なし
        '*** 処理概要 *******************************************************
        
        '----- 数値データの取り込み -----
        For i As Integer = 0 To 9
            ' The Load handler points txtDatf(0..9) at the controls txtDatf10..txtDatf19, so
            ' datf(0..9) are read from those boxes.
            datf(i) = Project.SRC6Mod.str_to_float(txtDatf(i).Text)
        Next
        ' The combo's Text is read rather than its SelectedIndex, so datf(10) holds the strength
        ' number itself, whether it was picked from the 18–36 list or typed.
        datf(10) = Project.SRC6Mod.str_to_float(cboFc.Text)
        ' The bar combos store list positions, not sizes. Each index points into the 11 bar_d_c
        ' names loaded into every bar combo in the Load handler.
        dati(0) = cboBar0.SelectedIndex
        dati(6) = cboBar1.SelectedIndex
        dati(11) = cboBar2.SelectedIndex
        dati(14) = cboBar3.SelectedIndex
        ' Value is converted with CInt, so any fractional value is rounded to an integer before it
        ' is stored in dati(1..5), dati(10) and dati(13).
        dati(1) = CInt(txtDati0.Value)
        dati(2) = CInt(txtDati1.Value)
        dati(3) = CInt(txtDati2.Value)
        dati(4) = CInt(txtDati3.Value)
        dati(5) = CInt(txtDati4.Value)
        dati(10) = CInt(txtDati5.Value)
        dati(13) = CInt(txtDati6.Value)
        dati(16) = cboMesh.SelectedIndex
        ' The check boxes are stored as integers through bool_to_int, and show_dat turns them back
        ' with int_to_bool.
        dati(9) = Project.SRC6Mod.bool_to_int(chkBar1.Checked)
        dati(12) = Project.SRC6Mod.bool_to_int(chkBar2.Checked)
        dati(15) = Project.SRC6Mod.bool_to_int(chkBar3.Checked)

        ' txtDatf(20) is the control txtDatf30. It goes to datf(11), out of step with the box
        ' numbering. set_ctr disables this box when chkQd is checked.
        datf(11) = Project.SRC6Mod.str_to_float(txtDatf(20).Text)

        ' The ten boxes txtDatf(10..19), which are txtDatf20..txtDatf29, fill datf(12..21). For
        ' example, i = 3 reads txtDatf23 into datf(15).
        For i As Integer = 0 To (5 * 2 - 1)
            datf(12 + i) = Project.SRC6Mod.str_to_float(txtDatf(10 + i).Text)
        Next
        ' These flags occupy dati(17) and dati(18). show_dat reads them back from the same slots.
        dati(17) = Project.SRC6Mod.bool_to_int(chkQd.Checked)
        dati(18) = Project.SRC6Mod.bool_to_int(chkSame.Checked)
        '20150409 鋼材材料強度追加　追加1
        dati(19) = Me.cboSteelMat0.SelectedIndex
        ' Both steel material combos store list positions, in dati(19) and dati(20).
        dati(20) = Me.cboSteelMat1.SelectedIndex
        'H形のフランジの溶接区分(項目追加)20181018
        dati(21) = Project.SRC6Mod.bool_to_int(chkFlange.Checked)
        ' When chkSame is set, datf(17..21) are overwritten with copies of datf(12..16), so values
        ' left in the disabled boxes txtDatf25..29 are ignored. For example, datf(14) is copied
        ' into datf(19). This runs after the read loop above, so the copy always wins.
        If dati(18) = 1 Then
            ' Five values are copied, which matches the five second-section fields that set_ctr
            ' disables.
            For i As Integer = 0 To (5 - 1)
                datf(17 + i) = datf(12 + i)
            Next
        End If

        '----- 表題の取り込み -----
        title = txtTitle.Text
    End Sub
    
    ''' <summary>
    ''' 画面のコントロールをデータの内容に合わせて修正
    ''' </summary>
    Private Sub set_ctr()
        '*** 引数 ***********************************************************
        '     戻り値;なし
        '*** 処理概要 *******************************************************

        Dim f As Boolean

        '----- フープ筋 -----
        f = chkBar1.Checked
        ' Each block reads one check box into f and enables that box's labels and inputs to match.
        ' set_ctr is re-run from the check box and cboMesh change handlers and after data is
        ' loaded.
        LabelBar11.Enabled = f
        LabelBar12.Enabled = f
        txtDati5.Enabled = f
        cboBar2.Enabled = f

        '----- スパイラル筋 -----
        f = chkBar2.Checked
        LabelBar21.Enabled = f
        LabelBar22.Enabled = f
        txtDati6.Enabled = f
        cboBar3.Enabled = f

        '----- シヤーコネクター -----
        f = chkBar3.Checked
        LabelBar30.Enabled = f
        cboMesh.Enabled = f
        LabelBar31.Enabled = f
        LabelBar32.Enabled = f
        LabelBar33.Enabled = f
        txtDatf17.Enabled = f
        txtDatf18.Enabled = f
        txtDatf19.Enabled = f
        ' Order matters here. The whole group is enabled first, then LabelBar31 and txtDatf17 are
        ' switched back off unless cboMesh is at index 2. With mesh index 0 they stay disabled
        ' even while chkBar3 is checked.
        If f AndAlso cboMesh.SelectedIndex <> 2 Then
            LabelBar31.Enabled = False
            txtDatf17.Enabled = False
        End If

        '----- スラブ -----
        f = chkQd.Checked
        ' chkQd switches between two input sets. Checked enables the slab controls and disables
        ' LabelQE and txtDatf30; unchecked does the reverse.
        LabelQE.Enabled = Not f
        txtDatf30.Enabled = Not f
        LabelSlab.Enabled = f
        txtDati4.Enabled = f
        cboBar1.Enabled = f
        LabelAlpha.Enabled = f
        txtDatf16.Enabled = f

        ' The logic is inverted here. The second section's five fields are editable only while
        ' chkSame is cleared, which matches get_val copying the first section over them when it is
        ' set.
        f = Not chkSame.Checked
        LabelH2.Enabled = f
        LabelB2.Enabled = f
        LabelTw2.Enabled = f
        LabelTf2.Enabled = f
        LabelR2.Enabled = f
        txtDatf25.Enabled = f
        txtDatf26.Enabled = f
        txtDatf27.Enabled = f
        txtDatf28.Enabled = f
        txtDatf29.Enabled = f
    End Sub

    ''' <summary>
    ''' データ総数よりメニューに動作状況を設定する.
    ''' </summary>
    Private Sub set_stat()
        '*** 引数 ***********************************************************
        '     戻り値;なし
        '*** 処理概要 *******************************************************
        
        Dim f As Boolean

        ' An empty entry set also clears cur_name, so the caption and mnuSave_Click treat the work
        ' as unnamed.
        If Project.SRC6Mod.counter = 0 Then
            Project.SRC6Mod.cur_name = ""
            f = False
        Else
            f = True
        End If

        '*** データエリアのメニュー動作設定 ***
        lblCount.Text = CType(Project.SRC6Mod.counter, String)

        '*** ファイルのメニュー動作設定 ***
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
        mnuNameOld.Enabled = f
        mnuPdf.Enabled = f      '可能に戻す20120113
        
        '*** ツールバーのボタン動作設定 ***
        ToolBar1.Buttons(1).Enabled = f
        ' According to ToolBar1_ButtonClick, buttons 1–4 are save, print, preview and
        ' overwrite-edit. Button 0 (open) is never disabled here.
        ToolBar1.Buttons(2).Enabled = f
        ToolBar1.Buttons(3).Enabled = f
        ToolBar1.Buttons(4).Enabled = f
        ' ToolBar2 button 1 opens the entry list. Button 0 (write) is left enabled so a first
        ' entry can be written while counter is 0.
        ToolBar2.Buttons(1).Enabled = f
        
        '*** フォームのキャプション設定 ***
        Me.Text = Project.SRC6Mod.frm_caption()
    End Sub

    ''' <summary>
    ''' データ配列の内容を画面に表示する.
    ''' </summary>
    Private Sub show_dat()
        '*** 引数 ***********************************************************
        '     戻り値;なし
        '*** 処理概要 *******************************************************

        frm_act = 1

        '----- 数値データの表示 -----
        For i As Integer = 0 To 9
            ' frm_act stays 1 for the whole method while controls are assigned. Assigning Checked
            ' and SelectedIndex can raise change events such as ChkBar1_CheckedChanged. The
            ' mapping mirrors get_val slot for slot.
            txtDatf(i).Text = Project.SRC6Mod.float_to_str(datf(i), 0)
        Next
        cboFc.Text = Project.SRC6Mod.float_to_str(datf(10), 0)
        ' Assigning a stored index outside a combo's item range, other than -1, throws
        ' ArgumentOutOfRangeException. The indices therefore have to match the lists built in the
        ' Load handler.
        cboBar0.SelectedIndex = dati(0)
        cboBar1.SelectedIndex = dati(6)
        cboBar2.SelectedIndex = dati(11)
        cboBar3.SelectedIndex = dati(14)
        ' Values go back through CDec because the controls' Value is Decimal. This undoes the CInt
        ' used in get_val.
        txtDati0.Value = CDec(dati(1))
        txtDati1.Value = CDec(dati(2))
        txtDati2.Value = CDec(dati(3))
        txtDati3.Value = CDec(dati(4))
        txtDati4.Value = CDec(dati(5))
        txtDati5.Value = CDec(dati(10))
        txtDati6.Value = CDec(dati(13))
        cboMesh.SelectedIndex = dati(16)
        chkBar1.Checked = Project.SRC6Mod.int_to_bool(dati(9))
        chkBar2.Checked = Project.SRC6Mod.int_to_bool(dati(12))
        chkBar3.Checked = Project.SRC6Mod.int_to_bool(dati(15))

        ' datf(11) goes back to txtDatf30, which is txtDatf(20), the same mapping get_val uses.
        txtDatf(20).Text = Project.SRC6Mod.float_to_str(datf(11), 0)

        ' Reverse of get_val: datf(12 + i) goes to txtDatf(10 + i), so datf(15) ends up in
        ' txtDatf23.
        For i As Integer = 0 To (5 * 2 - 1)
            txtDatf(10 + i).Text = Project.SRC6Mod.float_to_str(datf(12 + i), 0)
        Next
        chkQd.Checked = Project.SRC6Mod.int_to_bool(dati(17))
        chkSame.Checked = Project.SRC6Mod.int_to_bool(dati(18))
        'H形のフランジの溶接区分(項目追加)20181018
        chkFlange.Checked = Project.SRC6Mod.int_to_bool(dati(21))
        '20150409 ' 鋼材材料強度追加 　追加2
        Me.cboSteelMat0.SelectedIndex = dati(19)
        ' The steel material indices go back into the same two combos they were read from.
        Me.cboSteelMat1.SelectedIndex = dati(20)

        '----- 表題の表示 -----
        txtTitle.Text = title

        ' Callers such as mnuCopy1_Click run set_ctr after this, because show_dat sets values but
        ' does not change which controls are enabled.
        frm_act = 0
    End Sub

    ''' <summary>
    ''' 計算結果を画面に表示する.
    ''' </summary>
    Private Sub show_res()
        '*** 引数 ***********************************************************
        '     戻り値;なし
        '*** 処理概要 *******************************************************
        
        Dim f(13) As Integer

        '----- 結果の処理 -----
        Beam.beam_dsp(datf, dati, resf, f, 13)

        '----- 結果の画面表示 -----
        For j As Integer = 0 To 13
            ' After beam_dsp has been handed the 14-slot array f (Dim f(13)) with 13 as the last
            ' index, each label takes its text from Beam.m_dsp(j).
            lblResf(j).Text = Beam.m_dsp(j)
            ' The flag from beam_dsp picks the colour: a flag of 0 paints the result black, and
            ' any nonzero flag paints it red.
            If f(j) = 0 Then
                lblResf(j).ForeColor = Color.Black
            Else
                lblResf(j).ForeColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' 修正元データ一覧フォームを表示する.
    ''' </summary>
    Private Sub show_update()
        '*** 引数 ***********************************************************
        '     戻り値;なし
        '*** 処理概要 *******************************************************
        
        cur_left = Me.Left
        ' The current position is kept in cur_left and cur_top before the list form appears. The
        ' Load handler positions this form from the same variables.
        cur_top = Me.Top

        ' When load0 is 0, Show() displays the list form. Otherwise the existing instance is made
        ' visible and activated. update_stat hides it again when counter drops to 0.
        If Project.SRC6Mod.load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub
    
    ''' <summary>
    ''' 全てのフォームのメニュー動作を更新する.
    ''' </summary>
    Private Sub update_stat()
        '*** 引数 ***********************************************************
        '     戻り値;なし
        '*** 処理概要 *******************************************************

        Call set_stat()
        ' The list form is hidden when no entries remain, and only when load0 is nonzero.
        If Project.SRC6Mod.counter = 0 And Project.SRC6Mod.load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

#End Region

#Region "従属フォームメニュークリック処理"

    ''' <summary>
    ''' 「Load」
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' job_id, mode, job_name and pr_caption are shared settings that are set before anything
        ' else in Load. mode is reset again on every activation.
        job_id = JOB_YUKO_SRC
        mode = 0

        job_name = "SRC有孔梁の設計"
        pr_caption = job_name

        '----- 入力データの拡張子を出力データの拡張子から設定する -----
        
        ext_def()

        '----- データ総数によりメニュー動作設定 -----
        Call set_stat()

        '----- フォームの位置を決める -----
        Me.Left = cur_left
        ' These are the same cur_left and cur_top values that show_update writes.
        Me.Top = cur_top
        
        '----- モジュールに Me.Handle を渡す -----
        Beam.frmMain = Me

        '----- データファイル検索の初期フォルダを設定 -----
        OpenFileDialog1.InitialDirectory = cur_dir
        ' Both dialogs start in cur_dir. mnuOpen_Click and mnuName_Click reapply cur_dir each
        ' time, because opening or saving a file moves it.
        SaveFileDialog1.InitialDirectory = cur_dir

        '----- データファイルの指定拡張子を設定 -----
        OpenFileDialog1.Filter = Project.SRC6Mod.get_ext_name
        ' Both data dialogs use the filter string from get_ext_name and preselect its first entry.
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = Project.SRC6Mod.get_ext_name
        SaveFileDialog1.FilterIndex = 1

        '----- XMLファイルと、PDFファイルの指定拡張子を設定 -----
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        ' OpenFileDialog2 serves XML import and SaveFileDialog2 serves PDF output, each with its
        ' own fixed filter.
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        '----- データ番号よりコントロールが出来る -----
        ' 各ラベル名称発生
        lblResf(0) = lblResf0
        ' lblResf(0..13) map one to one onto lblResf0..lblResf13. do_calc, show_res and
        ' mnuWrite_Click loop over the array, so it must be filled here before any of them run.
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

        ' 結果ラベルのクリア
        For i As Integer = 0 To 13
            lblResf(i).Text = ""
        Next

        ' 各テキストボックス名称発生
        txtDatf(0) = txtDatf10
        ' txtDatf indices are offset by 10 from the control names: txtDatf(k) is the control
        ' txtDatf(10 + k), so txtDatf(20) is txtDatf30. set_ctr uses the control names, while
        ' get_val and show_dat use the indices.
        txtDatf(1) = txtDatf11
        txtDatf(2) = txtDatf12
        txtDatf(3) = txtDatf13
        txtDatf(4) = txtDatf14
        txtDatf(5) = txtDatf15
        txtDatf(6) = txtDatf16
        txtDatf(7) = txtDatf17
        txtDatf(8) = txtDatf18
        txtDatf(9) = txtDatf19
        txtDatf(10) = txtDatf20
        txtDatf(11) = txtDatf21
        txtDatf(12) = txtDatf22
        txtDatf(13) = txtDatf23
        txtDatf(14) = txtDatf24
        txtDatf(15) = txtDatf25
        txtDatf(16) = txtDatf26
        txtDatf(17) = txtDatf27
        txtDatf(18) = txtDatf28
        txtDatf(19) = txtDatf29
        txtDatf(20) = txtDatf30

        ' テキストボックスのクリア
        For i As Integer = 0 To 20
            ' All 21 mapped boxes start empty before the defaults below are filled in.
            txtDatf(i).Text = ""
        Next

        '----- 鉄筋の呼び名の表示 -----
        For i As Integer = 0 To 10
            ' The same 11 names bar_d_c(0..10) go into all four bar combos, so the indices stored
            ' in dati(0), dati(6), dati(11) and dati(14) share one meaning.
            cboBar0.Items.Add(bar_d_c(i))
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
            cboBar3.Items.Add(bar_d_c(i))
        Next

        '----- コンクリート強度のリストを作成 -----
        cboFc.Items.Clear()
        ' The list runs from 18 to 36 in steps of 3. The initial text is set to "21" below.
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        '----- コントロールの初期化 -----

        cboFc.Text = "21"
        ' The tooltips name the beam and steel section dimensions. The second-section labels
        ' repeat the first section's wording.
        ToolTip1.SetToolTip(LabelB, "梁の幅")
        ToolTip1.SetToolTip(LabelD, "梁のせい")
        ToolTip1.SetToolTip(LabelQL, "梁の長期せん断力")
        ToolTip1.SetToolTip(LabelH1, "H形鋼のせい")
        ToolTip1.SetToolTip(LabelB1, "H形鋼の幅")
        ToolTip1.SetToolTip(LabelTw1, "H形鋼のウェブ厚")
        ToolTip1.SetToolTip(LabelTf1, "H形鋼のフランジ厚")
        ToolTip1.SetToolTip(LabelR1, "H形鋼のウェブフィレット")
        ToolTip1.SetToolTip(LabelH2, "H形鋼のせい")
        ToolTip1.SetToolTip(LabelB2, "H形鋼の幅")
        ToolTip1.SetToolTip(LabelTw2, "H形鋼のウェブ厚")
        ToolTip1.SetToolTip(LabelTf2, "H形鋼のフランジ厚")
        ToolTip1.SetToolTip(LabelR2, "H形鋼のウェブフィレット")

        ' As in show_dat, frm_act is 1 while the defaults below are assigned. It is reset at the
        ' end of Load.
        frm_act = 1

        ' Defaults go through the index mapping: txtDatf(5), (6) and (9) are txtDatf15, 16 and 19,
        ' which get_val later reads into datf(5), datf(6) and datf(9).
        txtDatf(5).Text = "60"
        txtDatf(6).Text = "1"
        txtDatf(9).Text = "295"
        ' Index 4 selects the fifth bar_d_c name. The other bar combos start at index 0 or 1.
        cboBar0.SelectedIndex = 4
        cboBar1.SelectedIndex = 0
        cboBar2.SelectedIndex = 1
        cboBar3.SelectedIndex = 1
        cboMesh.SelectedIndex = 0
        cboSteelMat0.SelectedIndex = 0
        cboSteelMat1.SelectedIndex = 0       '20150409 鋼材材料強度

        ' set_ctr runs once after the defaults so enabled states match the initial check boxes.
        ' cboMesh index 0 also leaves LabelBar31 and txtDatf17 disabled.
        set_ctr()
        '材料の設定
        get_kei_mat(kei_mat)

        ' When get_command_line returns True, the entry list form is shown immediately.
        If get_command_line() Then
            show_update()
        End If

        ' Controls are set up by this point, so change handlers run normally from here on.
        frm_act = 0
    End Sub

    ''' <summary>
    ''' 「Activate」
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form regains focus, mode is reset and menus are refreshed. This picks up
        ' any change to counter made while another form was active.
        mode = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' 「Closed」
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        '----- フォームの位置を保存 -----
        put_win_pos(Me.Left, Me.Top, 0)
    
        '----- 従属フォームを閉じる -----
        frmUpdate.Dispose()

    End Sub

    ''' <summary>
    ''' 「Closing」
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '----- 保存してないデータがあるかチェック -----
        If t_count > 0 Then
            ' Result of inf_100(9): 0 saves first and cancels the close if cur_name is still empty
            ' afterwards, for example when the Save As dialog was dismissed from mnuName_Click. -1
            ' cancels. Any other value closes without saving.
            Select Case inf_100(9)
                Case 0              '保存する
                    Call mnuSave_Click(sender, e)
                    If cur_name = "" Then e.Cancel = True
                Case -1             '終了処理を中止
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' 新規
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        '----- 保存してないデータがあるかチェック -----
        If t_count > 0 Then
            ' If inf_100(10) returns 0, the method stops. Otherwise pending work is discarded by
            ' zeroing t_count, then counter and current.
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        '----- データ総数のクリア -----
        counter = 0
        ' update_stat then disables the data menus, because counter is 0, and hides the list form
        ' if it was loaded.
        current = 0
        Call update_stat()
    End Sub

    ''' <summary>
    ''' データファイルを開く
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        '----- 保存してないデータがあるかチェック -----
        If t_count > 0 Then
            ' Same prompt as mnuNew_Click, but t_count is not cleared in this method.
            If (inf_100(10) = 0) Then
                Exit Sub
            End If
        End If

        '----- 初期ディレクトリの設定 -----
        OpenFileDialog1.InitialDirectory = cur_dir

        '----- データの読込み -----
        If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso read_data(OpenFileDialog1.FileName()) > 0 Then
            ' AndAlso means read_data runs only after the dialog returns OK. cur_path, cur_name
            ' and cur_dir change only when read_data returns more than 0; a failed read keeps the
            ' previous file identity.
            cur_path = OpenFileDialog1.FileName()
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = Project.SRC6Mod.frm_caption()
            Call show_update()
        End If
    End Sub

    ''' <summary>
    ''' データファイルに保存
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        ' This local mode hides the shared mode field inside this method. It only selects the
        ' format passed to write_data.
        Dim mode As Integer     '旧版の形式で保存するかどうか
        mode = 0

        ' The old-format command is recognised by its caption text through late binding on sender,
        ' so this string must match mnuNameOld's caption exactly, or the current format is
        ' written.
        If sender.text = "旧版の形式で保存(&L)..." Then mode = 1

        '----- 初期ディレクトリの設定 -----

        SaveFileDialog1.InitialDirectory = cur_dir

        '----- データの保存 -----

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            ' Once the dialog returns OK, cur_path, cur_name and cur_dir follow the chosen file.
            ' mnuSave_Click later reuses cur_path.
            write_data(SaveFileDialog1.FileName(), mode)
            cur_path = SaveFileDialog1.FileName()
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = Project.SRC6Mod.frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' Pdfファイルに保存
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' Trial builds stop here with err_100(99, 1). mnuPrint_Click has the same check.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' The dialog reopens in the folder of the last PDF. PdfFileName is set before beam_pdf,
        ' which takes no arguments.
        If Not (PdfFileName = "") Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            beam_pdf()
        End If
    End Sub

    ''' <summary>
    ''' 保存
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        '----- ファイル名を設定していなければデータファイルに保存 -----
        If cur_name = "" Then
            ' With no name yet, saving falls back to Save As. frmMain_Closing checks cur_name
            ' afterwards to detect a cancelled save.
            Call mnuName_Click(sender, e)
        Else
            ' When QueryZip(cur_path) is True, data is written to the temporary FilTmp and
            ' frmWriteZip.OverwriteZipFile puts it into the archive at cur_path under cur_name.
            If QueryZip(cur_path) = False Then
                Call write_data(cur_path, 0)
            Else
                Call write_data(FilTmp, 0)
                Dim wz As New frmWriteZip
                Call wz.OverwriteZipFile(cur_path, cur_name)
                wz.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' ZIPファイルを開く
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        '----- 保存してないデータがあるかチェック -----
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        '----- ZIPファイル一覧より目的のファイルを選択 -----
        Dim rz As New frmReadZip
        ' frmReadZip lets the user pick an archive entry. nStat of 0 or less ends here, and the
        ' form is disposed first.
        Call rz.OpenZipFile()
        If rz.nStat <= 0 Then
            rz.Dispose()
            Exit Sub
        End If

        ' The chosen entry is read from FilTmp. cur_path becomes the archive (strZip), while
        ' cur_name comes from the inner file name strFile, which mnuSave_Click later passes to
        ' OverwriteZipFile.
        If read_data(FilTmp) > 0 Then
            cur_path = rz.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(rz.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = Project.SRC6Mod.frm_caption()
            Call show_update()
        End If
        ' FilTmp is deleted whether or not read_data succeeded.
        IO.File.Delete(FilTmp)
        rz.Dispose()
    End Sub

    ''' <summary>
    ''' ZIPファイルに保存
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        '----- 一時ファイルへの書き込み -----
        Call write_data(FilTmp, 0)

        '----- データファイルをZIPファイルに保存 -----
        Dim wz As New frmWriteZip
        ' FilTmp is written before the dialog opens. Only nStat > 0 moves cur_path and cur_name to
        ' the archive and its entry.
        Call wz.SaveZipFile()
        If wz.nStat > 0 Then
            cur_path = wz.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(wz.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()
            Me.Text = Project.SRC6Mod.frm_caption()
        End If
        wz.Dispose()
    End Sub

    ''' <summary>
    ''' XMLファイルに出力
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' With no entries there is nothing to export, so err_100(12, 0) is shown instead.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        ' beam_190 runs only when load_exp_xml returns more than 0.
        If load_exp_xml() > 0 Then
            Call beam_190()
        End If
    End Sub

    ''' <summary>
    ''' XMLファイルから入力
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim n As Integer        '読込まれたデータの数

        '----- 保存してないデータがあるかチェック -----
        If t_count > 0 Then
            ' Same unsaved-data prompt as the other open paths. It returns early only when
            ' inf_100(10) returns 0.
            If inf_100(10) = 0 Then Exit Sub
        End If

        '----- 設定ファイルより初期設定 -----
        If Not (XmlFileName = "") Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)

        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' beam_200 returns the number of entries read. On success counter takes that count,
            ' current restarts at 0, and cur_name is cleared so the next save asks for a file
            ' name.
            n = beam_200()
            If n > 0 Then
                counter = n
                current = 0
                cur_name = ""
                Me.Text = Project.SRC6Mod.frm_caption()
                Call show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 印刷
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A fresh PrinterSettings is assigned each time, so the dialog opens at default settings.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Both counters start at 1 so PrintDocument1_PrintPage calls pr_init on the first
            ' page. If either counter is 0, PrintPage draws nothing.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name      'ファイル名
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' 印刷プレビュー
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim pr As New frmPreview

        '----- プレビューを表示 -----
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name      'ファイル名
        pr.PrintPreviewControl1.Document = PrintDocument1

        '----- 印刷指示された場合の処理 -----
        If pr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Closing the preview with OK starts a real print through mnuPrint_Click, which resets
            ' the counters again.
            Call mnuPrint_Click(sender, e)
        End If
        pr.Dispose()
    End Sub
    ''' <summary>
    ''' データ出力印刷
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        '----- 印刷データ出力の選択 -----
        job_flg = -1
        ' job_flg is preset to -1 and read after load_print_data: 1 prints directly, and any other
        ' value previews. pr_some_data is 1 only during that print or preview.
        If load_print_data() > 0 Then
            pr_some_data = 1

            '----- 印刷終了なら印刷処理 -----
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If
        End If

        ' Reset on every path out of the method, including when load_print_data returns 0 or less.
        pr_some_data = 0
    End Sub

    ''' <summary>
    ''' 印刷設定
    ''' </summary>
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub


    ''' <summary>
    ''' 終了
    ''' </summary>
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Close raises frmMain_Closing, which asks about unsaved entries.
        Me.Close()
    End Sub

    ''' <summary>
    ''' 上書き修正処理
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        ' Reads entry number counter, the last one written, because mnuWrite_Click writes to
        ' counter + 1 before incrementing. With three entries, entry 3 is loaded.
        If do_read(counter) > 0 Then
            Call show_dat()
            Call set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' その他の修正
    ''' </summary>
    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        ' load_title returns the chosen entry number through job_flg, which is preset to -1 here.
        ' do_read then loads that entry.
        job_flg = -1

        '----- タイトル一覧より目的のデータの選択 -----
        If load_title() <= 0 Then
            Exit Sub
        End If

        If do_read(job_flg) > 0 Then
            Call show_dat()
            Call set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' 削除
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' job_flg is preset to -1 before load_delete, and the value it leaves is used below.
        job_flg = -1

        '----- タイトル一覧より削除するデータの選択 -----
        If load_delete() <= 0 Then
            Exit Sub
        End If

        ' counter is taken from job_flg as load_delete left it, and set_stat then refreshes menus
        ' from it.
        counter = job_flg

        '----- データファイルのアップデート -----
        Call set_stat()
    End Sub

    ''' <summary>
    ''' 並べ替え
    ''' </summary>
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        ' job_flg is preset to -1 as in the other list commands. Only the return value of
        ' load_sort decides whether menus are refreshed.
        job_flg = -1

        '----- タイトル一覧より目的のデータの選択 -----
        If load_sort() <= 0 Then
            Exit Sub
        End If

        '----- データファイルのアップデート -----
        Call set_stat()
    End Sub

    ''' <summary>
    ''' 修正元データ一覧
    ''' </summary>
    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        Call show_update()

    End Sub

    ''' <summary>
    ''' 設計
    ''' </summary>
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        ' The 1 or 0 returned by do_calc is not used here.
        Call do_calc()
    End Sub

    ''' <summary>
    ''' 書込み
    ''' </summary>
    Private Sub mnuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWrite.Click
        '----- 計算データの取り込み -----
        get_val()

        '----- データファイル項目録への書込み -----
        If do_write(counter + 1) <= 0 Then Exit Sub

        '----- 計算データをクリア -----
        counter += 1
        ' counter was incremented just above, only after do_write(counter + 1) succeeded. With
        ' counter = 2, the entry is written as number 3 and counter becomes 3.
        title = ""

        ' Only txtDatf(0..4), the controls txtDatf10..14, are cleared. All other inputs keep their
        ' values for the next entry.
        For i As Integer = 0 To (5 - 1)
            txtDatf(i).Text = ""
        Next

        ' All 14 result labels are cleared, the same as after a failed calculation.
        For i As Integer = 0 To 13
            lblResf(i).Text = ""
        Next

        txtTitle.Text = title
        ' Each write raises t_count. The new, open, XML import and close handlers prompt through
        ' inf_100 while it is above zero.
        t_count += 1

        '----- メニュー動作の更新 -----
        Call update_stat()
    End Sub

    ''' <summary>
    ''' 目次
    ''' </summary>
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' With an empty help_file, both help commands do nothing.
        If help_file <> "" Then
            Help.ShowHelp(Me, Project.SRC6Mod.help_file, HelpNavigator.TableOfContents)
        End If
    End Sub

    ''' <summary>
    ''' トピック検索
    ''' </summary>
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, Project.SRC6Mod.help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub


#End Region

#Region "イベント処理"

    ''' <summary>
    ''' ファイル
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Each clicked button's index selects a menu handler. Reordering the buttons also shifts
        ' the indexes that set_stat enables.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0                              '開く
                Call mnuOpen_Click(sender, e)
            Case 1                              '保存
                Call mnuSave_Click(sender, e)
            Case 2                              '印刷
                Call mnuPrint_Click(sender, e)
            Case 3                              '印刷プレビュー
                Call mnuPreview_Click(sender, e)
            Case 4                              '上書き修正
                Call mnuCopy1_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' 書込み・修正データ一覧
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Index 0 writes the current entry and index 1 opens the entry list, matching set_stat,
        ' which only toggles index 1.
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0                              '書込み
                Call mnuWrite_Click(sender, e)
            Case 1                              '修正データ一覧
                Call mnuUpdate_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' 断面計算ボタン
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' The button and the menu share one path into do_calc.
        Call mnuCalc_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 印刷実行ドキュメント
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Nothing is drawn unless a print or preview has set both counters to 1 first.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        '----- 出力設定 -----
        If pr_page_count = 1 Then
            ' pr_init runs only on the first page. If pr_xn or pr_yn is 0 after it, the job ends
            ' with no more pages.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        '----- データの出力 -----
        pr_data_count = beam_180(e.Graphics)

        '----- 全てのデータを出力した場合の終了処理 -----
        If pr_data_count = 0 Then
            ' beam_180 returns 0 once all data is drawn. A nonzero value requests another page and
            ' advances pr_page_count and max_page.
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count += 1
            max_page += 1
            e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' 鉄筋のチェック
    ''' </summary>
    Private Sub ChkBar1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBar1.CheckedChanged, chkBar3.CheckedChanged, chkBar2.CheckedChanged
        ' One handler serves all three bar check boxes, because set_ctr recomputes every group
        ' anyway.
        Call set_ctr()
    End Sub

    Private Sub cboMesh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMesh.SelectedIndexChanged
        ' The cboMesh index decides whether LabelBar31 and txtDatf17 are enabled, so a change
        ' re-runs set_ctr.
        Call set_ctr()
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' load_mat1 receives kei_mat, the same material array that Load fills through get_kei_mat
        ' and that do_calc passes to beam_150.
        Call Beam.load_mat1(kei_mat)
    End Sub

    Private Sub chkQd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQd.CheckedChanged
        ' chkQd swaps between the slab inputs and txtDatf30, so set_ctr is re-run.
        Call set_ctr()
    End Sub

    Private Sub chkSame_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSame.CheckedChanged
        ' Toggling chkSame enables or disables the second-section fields through set_ctr.
        Call set_ctr()
    End Sub

#End Region

End Class
