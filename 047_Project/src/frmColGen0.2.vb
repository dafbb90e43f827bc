' ********************************************************
'   バックグラウンドの初期設定
' ********************************************************
Partial Public Class frmColGen0
    Inherits System.Windows.Forms.Form

    ' ********************************************************
    '   計算用プロシージャ
    ' ********************************************************
    '   コマンドボタンのクリック
    '       frmUpdate.btnCalc_Click
    '   メニューの実行コマンド
    '       frmUpdate.mnuCalc_Click
    ' --------------------------------------------------------
    '   機能　　：　計算を実行 & 結果の表示
    '   返り値　：　True (書き込み成功）
    '             　False（書き込み失敗）
    ' --------------------------------------------------------
    Private Function do_calc() As Integer
        ' Reads the screen into the shared arrays with get_val, then writes them as the record
        ' RC6Mod.current. Only when do_write returns more than zero does it refresh the result
        ' labels, raise t_count and return 1; otherwise it returns 0. t_count is the counter that
        ' mnuNew, mnuOpen, mnuOpenZip and mnuImpXML test before calling inf_100(10). The menu, PDF
        ' and print callers all ignore the return value.
        Dim wCur As Integer
        get_val()
        ' The record number is read once, so the write targets the record that was on screen when
        ' the calculation started.
        wCur = RC6Mod.current
        If (do_write(wCur) > 0) Then
            ' show_res runs after do_write has been handed resf, so the labels show resf as it
            ' stands after the write call.
            show_res()
            RC6Mod.t_count = RC6Mod.t_count + 1
            do_calc = 1
        Else
            do_calc = 0
        End If
    End Function
    ' ********************************************************
    '   入力・出力用プロシージャ
    ' ********************************************************
    '   メニューの新規作成
    '       frmUpdate.mnuNew_Click
    '   メニューの開く
    '       frmUpdate.mnuOpen_Click
    '   メニューの上書き保存
    '       frmUpdate.mnuSave_Click
    '   メニューの名前を付けて保存
    '       frmUpdate.mnuName_Click
    '   メニューの閉じる
    '       frmUpdate.frmUpdate_Closing
    '       mnuOpen_Click
    '       mnuSaveZip_Click
    '   メニューの前回に戻る
    '       frmUpdate.mnuReturn_Click
    '   コンボボックスの選択
    '       frmUpdate.cboTitle_SelectedIndexChanged
    ' --------------------------------------------------------
    '   機能　　：　ファイルを読む
    '   返り値　：　読んだデータの数
    '   備考　　：　保守および追加
    '             　追加の時のみ
    ' --------------------------------------------------------
    Private Function do_read(ByVal n As Integer) As Integer
        ' Passes the record number n and the shared arrays datf, dati, resf, title and kei_mat to
        ' col_ref, and returns its count unchanged. These are the same arrays that get_val fills
        ' and show_dat displays. Every caller treats a result above zero as success, and only then
        ' updates the screen or current.
        do_read = col_ref(datf, dati, resf, title, kei_mat, n)
    End Function
    ' --------------------------------------------------------
    '   機能　　：　ファイルに書く
    '   返り値　：　データの数
    '   備考　　：　データ数が0以外の時データを記録
    ' --------------------------------------------------------
    Private Function do_write(ByVal n As Integer) As Integer
        ' Hands the same shared arrays, the record number n and a fixed 0 to col_170. show_before,
        ' show_next, do_calc and cboTitle_SelectedIndexChanged go on only when the result is above
        ' zero. mnuName, mnuSave and mnuSaveZip ignore the result.
        do_write = col_170(datf, dati, resf, title, kei_mat, n, 0)
    End Function
    ' --------------------------------------------------------
    '   機能　　：　画面からデータを収集する
    '   変数　　：　nStat - タイトルの読み出し方法
    '             　　0   - 画面から
    '             　　-1  - ワークから
    ' --------------------------------------------------------
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        ' Copies the input controls into fixed slots: datf(0) to datf(9) as reals and dati(0) to
        ' dati(11) as integers. show_dat writes exactly the same slots back, so any change to an
        ' index here must be made in show_dat as well.
        datf(0) = str_to_float(txtDatf0.Text)       '柱幅
        datf(1) = str_to_float(txtDatf1.Text)       '柱成
        datf(2) = str_to_float(txtDatf2.Text)       '柱長さ
        datf(3) = str_to_float(txtDatf3.Text)       '長期軸力
        datf(4) = str_to_float(txtDatf4.Text)       '終局時引張軸力
        datf(5) = str_to_float(txtDatf5.Text)       '終局時圧縮軸力
        datf(6) = str_to_float(txtDatf6.Text)       '材料強度（有効数字1）
        datf(7) = str_to_float(txtDatf7.Text)       '材料強度（有効数字1）
        datf(8) = str_to_float(txtDatf8.Text)       '終局時最大せん断力
        ' The strength is taken from cboFc.Text rather than SelectedIndex, so a value typed into
        ' the combo is read even if it is not one of the listed 18 to 36 entries.
        datf(9) = str_to_float(cboFc.Text)          '設計基準強度 (18~36)
        dati(0) = CType(txtDati0.Value, Integer)    'コンクリートのかぶり

        dati(1) = CType(txtDati1.Value, Integer)    'MAIN筋段数
        dati(2) = CType(txtDati2.Value, Integer)    'MAIN筋段間隔
        dati(3) = CType(txtDati3.Value, Integer)    'SS筋段数
        dati(4) = CType(txtDati4.Value, Integer)    'SS筋段間隔
        ' SelectedIndex is stored as it is, including -1 when nothing is selected. show_dat later
        ' assigns the value straight back to SelectedIndex.
        dati(5) = cboBar1.SelectedIndex             '主筋(1)の種類
        dati(6) = cboBar2.SelectedIndex             '主筋(2)の種類
        dati(7) = CboHinge.SelectedIndex            '柱のヒンジ位置
        ' The three radio buttons are encoded as 0, 1 or 2. Any state in which neither RadRp0 nor
        ' RadRp1 is checked gives 2. show_dat's else branch decodes the same way.
        If RadRp0.Checked Then
            dati(8) = 0                             '座屈長さの設定(0)
        ElseIf RadRp1.Checked Then
            dati(8) = 1                             '座屈長さの設定(1)
        Else
            dati(8) = 2                             '座屈長さの設定(2)
        End If
        dati(9) = CboK1.SelectedIndex               'K1の材料強度の設定
        ' bool_to_int stores the check boxes as integers, and show_dat turns them back with
        ' int_to_bool.
        dati(10) = bool_to_int(ChkMethod.Checked)   'Mju0 の計算方法
        dati(11) = bool_to_int(ChkShinrai.Checked)  '第2種機構線上応力状態
        ' With the default nStat of 0, the title comes from the combo text and is also remembered
        ' in cur_title. Any other nStat reuses cur_title as it was last set by cboTitle_DropDown,
        ' show_dat or an earlier get_val.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        '+++タイトルコンボボックスの更新
        frm_act = 1
        ' frm_act is 1 around this replacement so that cboTitle_SelectedIndexChanged returns at
        ' once instead of loading a record. Item current-1 is used because records count from 1
        ' and items count from 0. An index outside the item list, for example when current is 0,
        ' raises an exception, which is caught and ignored.
        Try
            cboTitle.Items.Item(RC6Mod.current - 1) = title
        Catch ex As Exception
        End Try
        ' Resetting the flag lets later user picks in the combo be handled again.
        frm_act = 0
    End Sub
    ' ********************************************************
    '   データの表示用プロシージャ
    ' ********************************************************
    '   メニューの開く
    '       frmUpdate.mnuOpen_Click
    '   メニューの上書き保存
    '       frmUpdate.mnuSave_Click
    '   メニューの名前を付けて保存
    '       frmUpdate.mnuName_Click
    '   メニューの前回に戻る
    '       frmUpdate.mnuReturn_Click
    '       mnuOpen_Click
    '       mnuClose_Click
    '   メニューのデータ選択
    '       frmSelect.do_select
    '   メニューの前のデータを表示
    '       frmUpdate.mnuBefore_Click
    '   メニューの次のデータを表示
    '       frmUpdate.mnuNext_Click

    '   メニューのすべてのデータを表示
    '       frmPrint.do_print
    '   メニューのデータを探す
    '       frmSearch.do_search

    '   ボタンの前へ
    '       frmUpdate.ToolBtn2_ButtonClick
    '   ボタンの次へ
    '       frmUpdate.ToolBtn3_ButtonClick
    '   コンボボックスの選択
    '       frmUpdate.cboTitle_SelectedIndexChanged
    ' --------------------------------------------------------
    '   機能　　：　座標値の有効・無効（グレー表示）
    ' --------------------------------------------------------
    Private Sub set_ctr()
        Dim Dis As Boolean

        ' The txtDatf6 box and its label are enabled exactly when RadRp2 is checked. This runs
        ' after every show_dat and on each radio change, so the enabled state always follows the
        ' radio loaded or picked last.
        Dis = RadRp2.Checked
        txtDatf6.Enabled = Dis
        lblDatf6.Enabled = Dis
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　番号とタイトルを表示
    ' --------------------------------------------------------
    Private Sub set_stat()
        ' ラベル
        lblCount.Text = CStr(RC6Mod.current) & " / " & CStr(RC6Mod.counter)
        ' ツールバー
        ToolBar2.Buttons.Item(1).Enabled = True
        ' Both navigation buttons and menu items are first enabled, then the ends are disabled:
        ' previous at record 1, next at record counter. At 3 of 3 only previous stays enabled; at
        ' 1 of 1 both are disabled. Button indices 1 and 2 match the previous and next cases in
        ' ToolBar2_ButtonClick.
        ToolBar2.Buttons.Item(2).Enabled = True
        ' メニュー
        mnuBefore.Enabled = True
        mnuNext.Enabled = True
        If RC6Mod.current = 1 Then
            ToolBar2.Buttons.Item(1).Enabled = False
            mnuBefore.Enabled = False
        End If
        If RC6Mod.current = RC6Mod.counter Then
            ToolBar2.Buttons.Item(2).Enabled = False
            mnuNext.Enabled = False
        End If
        ' キャプション
        Me.Text = frm_caption()
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　前のデータを表示
    ' --------------------------------------------------------
    Private Sub show_before()
        ' Saves the screen to the current record before moving, so edits are kept. Nothing changes
        ' unless both the write and the read of current-1 succeed. current itself must not already
        ' be 1; at record 1, set_stat has disabled the previous button and menu item.
        get_val()
        If (do_write(RC6Mod.current) > 0) Then
            If (do_read(RC6Mod.current - 1) > 0) Then
                show_dat()
                ' set_ctr comes after show_dat so the txtDatf6 enabled state follows the radio
                ' button just loaded.
                set_ctr()
                show_res()
                ' current moves only after the new record is shown, and set_stat follows so the
                ' counter label and the button states use the new position.
                RC6Mod.current = RC6Mod.current - 1
                set_stat()
            End If
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　次のデータを表示
    ' --------------------------------------------------------
    Private Sub show_next()
        ' Mirror of show_before for current+1. At the last record, set_stat has disabled the next
        ' button and menu item, which keeps the read from going past counter.
        get_val()
        If (do_write(RC6Mod.current) > 0) Then
            If do_read(RC6Mod.current + 1) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                RC6Mod.current = RC6Mod.current + 1
                set_stat()
            End If
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　データを表示
    ' --------------------------------------------------------
    Private Sub show_dat()
        ' frm_act is 1 while the controls are filled, so setting cboTitle.Text cannot trigger a
        ' record load through cboTitle_SelectedIndexChanged. Radio changes still run set_ctr,
        ' which does not check frm_act.
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)        '柱幅
        txtDatf1.Text = float_to_str(datf(1), 0)        '柱成
        txtDatf2.Text = float_to_str(datf(2), 0)        '柱長さ
        txtDatf3.Text = float_to_str(datf(3), 0)        '長期軸力
        txtDatf4.Text = float_to_str(datf(4), 0)        '終局時引張軸力
        txtDatf5.Text = float_to_str(datf(5), 0)        '終局時圧縮軸力
        txtDatf6.Text = float_to_str(datf(6), 0)        '設計クライテリウム(7)
        txtDatf7.Text = float_to_str(datf(7), 0)        '設計クライテリウム(8)
        txtDatf8.Text = float_to_str(datf(8), 0)        '終局時せん断力
        cboFc.Text = float_to_str(datf(9), 0)           '設計基準強度

        txtDati0.Value = dati(0)                        'コンクリートのかぶり
        txtDati1.Value = dati(1)                        'MAIN筋段数
        txtDati2.Value = dati(2)                        'MAIN筋段間隔
        txtDati3.Value = dati(3)                        'SS筋段数
        txtDati4.Value = dati(4)                        'SS筋段間隔
        ' dati(5), dati(6), dati(7) and dati(9) must be -1 or within each combo's item count.
        ' cboBar1 has 11 items (0 to 10) and cboBar2 has 12 items (0 to 11).
        cboBar1.SelectedIndex = dati(5)                 '主筋(1)の種類
        cboBar2.SelectedIndex = dati(6)                 '主筋(2)の種類
        CboHinge.SelectedIndex = dati(7)                '柱のヒンジ位置
        ' Any dati(8) other than 0 or 1 checks RadRp2, matching how get_val encodes 2.
        If dati(8) = 0 Then                             '座屈長さの設定(0)
            RadRp0.Checked = True
        Else
            If dati(8) = 1 Then                         '座屈長さの設定(1)
                RadRp1.Checked = True
            Else                                        '座屈長さの設定(2)
                RadRp2.Checked = True
            End If
        End If
        CboK1.SelectedIndex = dati(9)                   'K1の材料強度の設定
        ChkMethod.Checked = int_to_bool(dati(10))       'Mju0 の計算方法
        ChkShinrai.Checked = int_to_bool(dati(11))      '第2種機構線上応力状態
        cboTitle.Text = title
        ' Keeping cur_title in step means a later get_val(1) writes this record's own title, not
        ' the title of a record shown earlier.
        cur_title = title

        frm_act = 0
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　結果を表示
    ' --------------------------------------------------------
    Private Sub show_res()
        ' ary and the loop both run from 0 to MAX_RESF, and col_dsp fills ary from dati and resf.
        ' Each label takes its text from m_dsp and is drawn red where ary is non-zero and black
        ' where it is 0. frmUpdate_Load fills lblResf entries 0 to 16, which the loop indexes.
        Dim ary(MAX_RESF) As Integer
        Dim ii As Integer

        col_dsp(dati, resf, ary, MAX_RESF)
        For ii = 0 To MAX_RESF
            lblResf(ii).Text = m_dsp(ii)
            If ary(ii) = 0 Then
                lblResf(ii).ForeColor = Color.Black
            Else
                lblResf(ii).ForeColor = Color.Red
            End If
        Next ii
    End Sub
    ' ********************************************************
    '   フォームの処理
    ' ********************************************************
    '   機能　　：　コンボボックスのタイトル項目を設定
    ' --------------------------------------------------------
    Private Sub title_set()
        ' Rebuilds the title combo from the work file FilWrk, reading one title per record for
        ' records 1 to counter. frm_act blocks selection events while the list is cleared and
        ' refilled. The text typed before the call is restored afterwards, because Items.Clear
        ' wipes it.
        Dim wTitle As String
        Dim wStr As String
        Dim ii As Integer

        frm_act = 1
        wTitle = cboTitle.Text
        cboTitle.Items.Clear()
        ' The file is opened as number 1 in binary read mode. Binary positions count from 1, hence
        ' the +1 in the offset. For example, with a datsize of 100, record 3 starts at byte
        ' (3-1)*100+1 = 201.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        For ii = 1 To counter
            title_fil(wStr, 1, (ii - 1) * datsize + 1)
            cboTitle.Items.Add(CType(wStr, Object))
        Next ii
        FileClose(1)
        cboTitle.Text = wTitle
        frm_act = 0
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　フォームのロード
    ' --------------------------------------------------------
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets up the form once: caption, position, dialog filters, the result label array,
        ' tooltips and the fixed combo lists.
        load0 = 1
        '+++キャプション設定
        Me.Text = frm_caption()
        '+++フォーム位置設定
        Me.Left = Project.RC6Mod.cur_left
        ' The form is placed at the shared cur_left, and 30 units below the shared cur_top.
        Me.Top = Project.RC6Mod.cur_top + 30
        '+++ファイルダイアログのフィルタ設定
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        ' The data file dialogs take their filter from get_ext_name, while the XML and PDF dialogs
        ' below use fixed filters.
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        '+++タスクバーへのタイトルの表示
        Me.ShowInTaskbar = Project.RC6Mod.bTaskBar
        '+++結果ラベル配列の設定
        lblResf(0) = lblResf0
        ' The array maps index i to the label lblResf i, so show_res can loop over the result
        ' labels by number.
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
        Dim ii As Integer
        ' Clears all 17 result labels so no text shows until a record is read.
        For ii = 0 To 16
            lblResf(ii).Text = ""
        Next
        '+++ツールチップ設定
        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせい")
        ToolTip1.SetToolTip(lblDatf3, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf4, "限界時の引張側軸力")
        ToolTip1.SetToolTip(lblDatf5, "限界時の圧縮側軸力")
        ToolTip1.SetToolTip(lblDatf8, "限界時のせん断力")
        '+++コンボボックスの設定（鉄筋データ）
        For ii = 0 To 10
            cboBar1.Items.Add(CType(bar_d_c(ii), Object))
            cboBar2.Items.Add(CType(bar_d_c(ii), Object))
        Next ii
        cboBar2.Items.Add(CType("高強度", Object))          '特殊（強度で設定)
        '+++コンボボックスの設定 (鉄筋強度）
        cboFc.Items.Clear()
        ' Strengths from 18 to 36 in steps of 3. The combo starts at "21".
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"
        '+++結果表示ラベルの文字設定（多国語対応）
        LabelTauF.Text = "τf" & vbLf & "⊿σ"
        LabelTauB.Text = "τbu" & vbLf & "αt"
        LabelBi.Text = "bi" & vbLf & "kst"
        LabelMu.Text = "μ" & vbLf & "ν"
        LabelRamda.Text = "λ" & vbLf & "tanθ"
        ' The next-record menu text and its Ctrl+F shortcut are set in code here.
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
        '+++結果テキストボックスをクリア
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
    End Sub
    ''' <summary>
    ''' The handler returns at once while mode is 1, so the body runs on the first activation after
    ''' mode has been set to anything else. When current is 0, it jumps to the last record
    ''' (counter). If that read fails, it calls Close, which the Closing handler turns into hiding
    ''' the form.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mode = 1 Then Exit Sub                       '入力状態
        mode = 1
        '+++キャプション設定
        Me.Text = frm_caption()
        If (current = 0) Then
            current = counter
            If (do_read(current) > 0) Then
                show_dat()
                set_ctr()
                show_res()
            Else
                Close()                                 'データなしならウィンドウを閉じる
            End If
        End If
        ' set_stat and title_set run even after Close, so the counter label and the title list are
        ' rebuilt in either case.
        set_stat()
        title_set()
    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is always cancelled and the form is hidden instead, so this path never closes
        ' the form. mnuEnd closes the main form instead.
        e.Cancel = True
        Me.Visible = False
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　新規作成
    ' --------------------------------------------------------
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' データの保存
        If t_count > 0 Then
            ' A result of 0 from inf_100(10) cancels the command. Any other result clears t_count
            ' and continues.
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        ' データがないので読まなくてよい
        counter = 0
        ' With counter and current at 0, the set is empty. Activated treats current 0 as nothing
        ' shown and tries to read record counter.
        current = 0
        ' ファイル名を消す
        cur_name = ""
        ' An empty cur_name sends the next mnuSave_Click to the Save As path.
        cur_path = ""
        Me.Visible = False
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　開く
    ' --------------------------------------------------------
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' Opens a data file and shows its last record. If read_data returns 0 or less, the command
        ' stops before cur_path, cur_name and cur_dir change, so the previous file name stays in
        ' effect.
        Dim wStr As String

        '+++データの保存
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            wStr = OpenFileDialog1.FileName
            If read_data(wStr, 0) <= 0 Then Exit Sub
            cur_path = wStr                             'ファイル名を保存
            cur_name = System.IO.Path.GetFileNameWithoutExtension(wStr)
            cur_dir = System.IO.Path.GetDirectoryName(wStr)
            put_recent_file()                           '履歴管理
            '+++キャプション設定
            Me.Text = frm_caption()
            '+++データの読み出し
            ColGen.frmMain.Text = job_name & "（追加） - " & cur_name
            ' title_set must run after read_data has replaced the work data, because it rebuilds
            ' the combo from the file for the new counter.
            title_set()
            current = counter
            ' Unlike most callers, this test accepts any non-zero result, not just results above
            ' zero.
            If (do_read(current) <> 0) Then
                show_dat()
                set_ctr()
                show_res()
                set_stat()
            End If
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　名前を付けて保存
    ' --------------------------------------------------------
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click
        ' The screen is written into the current record before the file is saved, so unsaved edits
        ' are included. Cancelling the dialog leaves that record write in place but writes no
        ' file.
        Dim wStr As String

        get_val()
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            wStr = SaveFileDialog1.FileName
            write_data(wStr, 0, 0)
            ' ファイル名を保存
            cur_path = wStr
            cur_name = System.IO.Path.GetFileNameWithoutExtension(wStr)
            cur_dir = System.IO.Path.GetDirectoryName(wStr)
            '+++履歴管理
            put_recent_file()
            '+++キャプション設定
            Me.Text = frm_caption()
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　上書き保存
    ' --------------------------------------------------------
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' Without a file name it falls back to Save As. Otherwise it saves the screen into the
        ' current record and writes the data: straight to cur_path when QueryZip returns False, or
        ' to FilTmp when QueryZip returns True. In the FilTmp case, frmWriteZip.OverwriteZipFile
        ' is then given cur_path and cur_name.
        Dim wsfrmWrite As frmWriteZip

        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            get_val()
            do_write(current)
            If Not QueryZip(cur_path) Then
                write_data(cur_path, 0, 0)
            Else
                write_data(FilTmp, 0, 0)
                wsfrmWrite = New frmWriteZip()
                wsfrmWrite.OverwriteZipFile(cur_path, cur_name)
                wsfrmWrite.Dispose()
            End If
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　圧縮ファイルを開く
    ' --------------------------------------------------------
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        ' frmReadZip.OpenZipFile runs first. read_data on FilTmp follows only when nStat is above
        ' zero. cur_path becomes the archive path strZip, while cur_name comes from the inner file
        ' name strFile.
        Dim wfrmRead As frmReadZip
        Dim ii As Integer

        If (t_count > 0) Then
            If (inf_100(10) = 0) Then Exit Sub
        End If
        wfrmRead = New frmReadZip()                 '圧縮ファイルの処理
        wfrmRead.OpenZipFile()
        If (wfrmRead.nStat > 0) Then
            ii = read_data(FilTmp, 0)               '読み込み実行
            If ii > 0 Then
                cur_path = wfrmRead.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(wfrmRead.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()                   '履歴管理
                '+++キャプション設定
                Me.Text = frm_caption()
                '+++データの読み出し
                ColGen.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If (do_read(current) <> 0) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
            ' FilTmp is deleted whenever nStat was above zero, whether or not read_data succeeded.
            System.IO.File.Delete(FilTmp)
        End If
        wfrmRead.Dispose()
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　圧縮ファイルを保存
    ' --------------------------------------------------------
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The data is written to FilTmp before frmWriteZip.SaveZipFile runs. File names and the
        ' caption change only when nStat is above zero.
        Dim wfrmWrite As frmWriteZip

        get_val()
        do_write(current)
        write_data(FilTmp, 0, 0)                    '一度temp01に記録
        wfrmWrite = New frmWriteZip()
        wfrmWrite.SaveZipFile()
        If wfrmWrite.nStat > 0 Then
            cur_path = wfrmWrite.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(wfrmWrite.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()                       '履歴管理
            '+++キャプション設定
            Me.Text = frm_caption()
        End If
        wfrmWrite.Dispose()
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　ＸＭＬファイルに書き出し
    ' --------------------------------------------------------
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' When there are no records, err_100(12, 0) is shown and nothing is exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        ' col_190 runs only when load_exp_xml returns more than zero.
        If (load_exp_xml() <= 0) Then Exit Sub
        col_190(datf, dati, resf, title, kei_mat)
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　ＸＭＬファイルから読み込み
    ' --------------------------------------------------------
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim wInt As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' The dialog opens in the folder of the last XML file used, if there was one.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            ' XmlFileName is stored before col_200 runs, and col_200 receives no file name as an
            ' argument.
            XmlFileName = OpenFileDialog2.FileName
            '+++データの読み出し
            wInt = col_200(datf, dati, resf, title, kei_mat)
            ' col_200's result becomes the record count. cur_name is cleared, so the next save
            ' asks for a name, and the last record is shown.
            If wInt > 0 Then
                counter = wInt
                cur_name = ""
                Me.Text = frm_caption()
                title_set()
                current = counter
                If (do_read(current) <> 0) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If
            End If
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　PDFファイルに書き出し
    ' --------------------------------------------------------
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' When bTrial is set, PDF output is refused with err_100(99, 1).
        If bTrial Then                              'Trial版の時、印刷停止
            err_100(99, 1)
            Exit Sub
        End If
        ' The save dialog reopens in the folder of the last PDF, if there was one.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            ' do_calc writes the screen and refreshes the results before col_pdf runs.
            do_calc()                               '計算実施
            col_pdf()
        End If
    End Sub
    ' ********************************************************
    '   印刷用プロクシージャ
    ' ********************************************************
    '   メニューの印刷
    '       frmUpdate.mnuPrint_Click
    '   メニューのデータ印刷
    '       frmPrint.do_print
    ' --------------------------------------------------------
    '   機能　　：　プリンター出力
    ' --------------------------------------------------------
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' Printing is refused the same way in the trial state.
        If bTrial Then                              'Trial版の時、印刷停止
            err_100(99, 1)
            Exit Sub
        End If

        ' A fresh PrinterSettings object is given to the dialog on every call, so earlier dialog
        ' choices are not carried over.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()

        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Both counters must be 1 before Print: PrintPage exits when either is 0 and runs
            ' pr_init when the page count is 1.
            do_calc()                               '計算実施
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　プレビュー出力
    ' --------------------------------------------------------
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        ' Runs do_calc and resets the same two counters before the preview draws pages through
        ' PrintDocument1_PrintPage. If the preview closes with OK, mnuPrint_Click runs, which
        ' calls do_calc again and resets the counters before printing.
        Dim wPreview As New frmPreview              '印刷画面オブジェクト
        '+++初期設定
        do_calc()                                   '計算実施
        pr_page_count = 1                           '１ページの計算数
        pr_data_count = 1                           '１データの計算数
        '+++プレビューフォームの設定
        PrintDocument1.DocumentName = cur_name
        wPreview.PrintPreviewControl1.Document = PrintDocument1
        If wPreview.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        wPreview.Dispose()
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　データ印刷
    '   備考　　：　選択データを印刷
    ' --------------------------------------------------------
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data. Afterwards, a value of 1 prints and any
        ' other value previews. pr_some_data is 1 during that output and is set back to 0 whatever
        ' load_print_data returned.
        job_flg = -1                                'データの取得を確認
        If load_print_data() > 0 Then
            pr_some_data = 1                        'Printだから選択データは一種類
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        pr_some_data = 0
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　印刷設定
    ' --------------------------------------------------------
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        ' Delegates the print setup to load_prn_style.
        load_prn_style()
    End Sub
    ' ********************************************************
    '   保守入力づよう終了処理 & 追加処理
    ' ********************************************************
    '   メニューの保存処理
    '       frmUpdate.frmUpdate_Closing
    ' --------------------------------------------------------
    '   機能　　：　閉じる
    ' --------------------------------------------------------
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Hides the form the same way the Closing handler does.
        Me.Visible = False
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　すべて閉じる
    ' --------------------------------------------------------
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Closes the main form; nothing else in this class ends the program.
        ColGen.frmMain.Close()
    End Sub
    ' ********************************************************
    '   保守入力用
    ' ********************************************************
    ' --------------------------------------------------------
    '   機能　　：　前のデータを表示
    ' --------------------------------------------------------
    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　次のデータを表示
    ' --------------------------------------------------------
    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　前回に戻る
    ' --------------------------------------------------------
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Rereads the current record into the screen, discarding unsaved edits. current is not
        ' changed, so set_stat is not needed.
        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　消去処理
    '   備考　　：　b99の時、empty ファイルを読む
    ' --------------------------------------------------------
    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        '+++質問モードチェック
        If counter = 1 Then                         'これが最後の一つなら全消去のことか
            ' With one record left, inf_100(3) returning 1 empties the whole set, and Close hides
            ' the form.
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Close()
            End If
        Else
            ' With several records, inf_100(6) returning 1 deletes record current, and the count
            ' drops by one only if delete_data returns more than zero.
            If inf_100(6) = 1 Then
                If delete_data(current) > 0 Then
                    counter = counter - 1           '項数の更新
                    ' For example, deleting record 5 of 5 leaves counter at 4, so current moves to
                    ' 4. Deleting record 2 of 5 keeps current at 2, and mnuReturn_Click then reads
                    ' whatever record 2 now holds.
                    If current > counter Then
                        '最後のデータを表示（カレントは更新されない）
                        current = counter
                    End If
                    ' The record is shown before set_stat and title_set, so the label and the
                    ' title list use the new counter.
                    mnuReturn_Click(sender, e)      '前に戻る
                    set_stat()
                    title_set()
                End If
            End If
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　データの削除・消去
    ' --------------------------------------------------------
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' job_flg is set to -1 before load_delete. On success, job_flg holds the new record count,
        ' which becomes counter, and the last record is shown.
        job_flg = -1
        If load_delete() <= 0 Then Exit Sub

        counter = job_flg
        current = counter
        If do_read(current) > 0 Then
            show_dat()
            show_res()
            set_ctr()
            set_stat()
            title_set()
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　データのソート
    ' --------------------------------------------------------
    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        ' load_sort leaves counter as it is. The last record is reread, and the titles are rebuilt
        ' in their new order.
        job_flg = -1
        If load_sort() <= 0 Then Exit Sub

        current = counter
        If do_read(current) > 0 Then
            show_dat()
            show_res()
            set_ctr()
            set_stat()
            title_set()
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　データの追加
    ' --------------------------------------------------------
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' Switches to the main form.
        ColGen.frmMain.Activate()
    End Sub
    ' ********************************************************
    '   メニューの実行コマンド
    ' ********************************************************
    '   備考　　：　実行コマンドはツール、コントロールボタン
    '             　によっても可能
    '   実行コマンドの機能
    ' --------------------------------------------------------
    '   機能　　：　計算実行
    '   備考　　：　戻り値はメニューのケースによっては使う
    '             　現在は未使用
    ' --------------------------------------------------------
    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        ' The 1 or 0 returned by do_calc is not used here.
        do_calc()
    End Sub
    ' ********************************************************
    '   オプションメニュー
    ' ********************************************************
    '   高強度鉄筋を追加・削除
    '       frmUpdate.mnuHiBar_Click
    ' --------------------------------------------------------
    Private Sub mnuHiBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHiBar.Click
        ' Delegates to load_mat3.
        load_mat3()
    End Sub
    ' ********************************************************
    '   ヘルプメニューの機能
    ' ********************************************************
    ' --------------------------------------------------------
    '   機能　　：　目次を表示
    ' --------------------------------------------------------
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help opens only when help_file is set, either at the table of contents here or at the
        ' keyword index in mnuSearch_Click.
        If help_file = "" Then Exit Sub
        System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　検索
    ' --------------------------------------------------------
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file = "" Then Exit Sub
        System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub
    ' ********************************************************
    '   ツールバーの処理
    '   定数設定
    ' ********************************************************
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim n As Integer

        ' The clicked button's position picks the command: 0 open, 1 save, 2 print and 3 preview.
        ' Any other index does nothing.
        n = ToolBar1.Buttons.IndexOf(e.Button)
        Select Case n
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
    ' ********************************************************
    '   データ編集ツールボタンの機能
    ' ********************************************************
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Dim n As Integer

        ' The positions are 0 add, 1 previous and 2 next. The indices 1 and 2 are the ones
        ' set_stat enables and disables.
        n = ToolBar2.Buttons.IndexOf(e.Button)
        Select Case n
            Case 0
                mnuAdd_Click(sender, e)
            Case 1
                mnuBefore_Click(sender, e)
            Case 2
                mnuNext_Click(sender, e)
        End Select
    End Sub
    ' ********************************************************
    '   コンボボックスの制御
    ' ********************************************************
    '   カーソルの移動
    '       frmUpdate.cboTitle_DropDown
    '       cboTitle_SelectedIndexChanged
    ' --------------------------------------------------------
    '   機能　　：　ドロップダウンカーソルの移動
    ' --------------------------------------------------------
    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Saves the title text before the user picks from the list, so the selection handler can
        ' write it to the record being left.
        cur_title = cboTitle.Text
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　コンボボックスのマウスホイールの抑止
    ' --------------------------------------------------------
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marking the wheel event as handled stops the wheel from changing the selected title.
        ' err_100(98, 0) is then shown.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub
    ' ********************************************************
    '   機能　　：　コンボボックスの選択
    '   （コマンド）
    ' --------------------------------------------------------
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim wNo As Integer

        ' Events caused by code that sets frm_act to 1 (title_set, show_dat, get_val) are ignored
        ' here.
        If frm_act = 1 Then Exit Sub     'プロシージャ実行による影響は無視する
        ' get_val(1) takes the title saved in cur_title, because by now cboTitle.Text
        ' already shows the newly picked item and would be written onto the record being left.
        get_val(1)                       '設計データの取得
        ' If the write fails, the combo is set back to the current record with frm_act at 1, so
        ' that reset does not re-enter this handler.
        If do_write(current) <= 0 Then   'データ無条件書き込み
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' Item indices count from 0, so the record number is the index plus 1.
        wNo = cboTitle.SelectedIndex + 1 '選択番号
        If (do_read(wNo) > 0) Then       'データ読み込み
            current = wNo
            show_dat()
            set_ctr()
            show_res()
            set_stat()
        Else
            ' Unlike the branch above, frm_act stays 0 here, so this assignment re-enters the
            ' handler, which writes and rereads record current.
            cboTitle.SelectedIndex = RC6Mod.current - 1
        End If
    End Sub
    ' --------------------------------------------------------
    '   機能　　：　計算ボタン
    ' --------------------------------------------------------
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' Uses the same path as the calculate menu item.
        mnuCalc_Click(sender, e)
    End Sub
    ' ********************************************************
    '   リンクバーのクリック処理
    ' ********************************************************
    '   戻り値はメニューのケースによっては使う
    '   現在は未使用
    ' --------------------------------------------------------
    '   機能　　：　材料表の表示
    ' --------------------------------------------------------
    Private Sub LinkBarMat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' kei_mat is passed to load_mat1.
        load_mat1(kei_mat)
    End Sub
    ' ********************************************************
    '   ラジオボタン
    ' ********************************************************
    '   機能　　：　座標値の選択ラジオボタン処理
    ' --------------------------------------------------------
    Private Sub RadRp0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadRp2.CheckedChanged, RadRp1.CheckedChanged, RadRp0.CheckedChanged
        ' One handler serves all three radios. CheckedChanged fires for both the button being
        ' cleared and the one being checked, so set_ctr may run twice per switch; each run just
        ' reads RadRp2 again.
        set_ctr()
    End Sub
    ' ********************************************************
    '   印刷
    ' --------------------------------------------------------
    '   機能　　：　印刷実行
    ' --------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '+++印刷終了条件
        If pr_page_count = 0 Or pr_data_count = 0 Then
            ' A zero in either counter means output has ended or been aborted. Returning without
            ' setting HasMorePages, which stays false, ends the job.
            Exit Sub
        End If
        '+++初期設定
        If pr_page_count = 1 Then
            ' pr_init runs only on the first page, with that page's size. When pr_xn or pr_yn is
            ' 0, both counters are zeroed and the job ends with no pages drawn.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height, 0)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        '+++印刷実行
        pr_data_count = col_180(e.Graphics)
        If pr_data_count = 0 Then                   '計算なし（異常終了） 2002.08.02 e.HasMorePages
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1                 '最大ページの計算
            e.HasMorePages = True                   'end のとき Page Count
        End If
    End Sub

End Class
