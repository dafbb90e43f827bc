' Runs the load-term calculation form, which edits up to five member-load slots and stores them as
' numbered records. Edits move from the form's controls into the shared arrays datf1, datf2,
' dati1, dati2, dat_name and title through get_val, and back to the controls through show_dat. The
' calculation, record read and write, and XML import and export all work on those same arrays. The
' shared counters drive the menus: counter is the number of stored records, t_count counts writes
' not yet saved, and frm_act is held at 1 while controls are filled from code. Files are read and
' written either directly or through the FilTmp temporary file when a zip archive is involved.
Option Strict Off
Option Explicit On
Imports System.IO
Imports C1.C1Pdf
Imports C1.C1Zip
Partial Public Class frmCmq0
    Inherits System.Windows.Forms.Form
#Region "共通変数(frmCmq0)"
#End Region
#Region "フォーム内部変数(frmCmq0)"
#End Region
#Region "共通処理"
    '/*******************************************************
    '' 計算の実行、表示、入力値と結果の退避
    '/*******************************************************
    Private Function do_calc() As Integer
        ' The inputs are gathered first so the calculation sees the current control values rather
        ' than whatever the arrays held from the last record read.
        get_val()
        ' A positive return from cmq0_150 means resf holds valid results; any other value clears
        ' the five result labels so that no stale figures remain on screen.
        If cmq0_150(datf1, datf2, dati1, dati2, resf) > 0 Then
            show_res()
            do_calc = 1
        Else
            For i = 0 To 4
                lblResf(i).Text = ""
            Next i
            do_calc = 0
        End If
    End Function
    '/*******************************************************
    '' データ領域からの読込み(内部配列へ)
    '' ・フォーム上の表示は実施しない。
    '' ・[引]     n   : データ番号
    '' ・[戻]         : 1=正常 / 0=データ無し
    '/*******************************************************
    Private Function do_read(ByVal n As Integer) As Integer
        ' All input arrays, the names and the title are passed together, so one call reloads the
        ' whole working set from record n.
        do_read = cmq0_ref(datf1, datf2, dati1, dati2, resf, dat_name, title, n)
    End Function
    '/*******************************************************
    '' コントロールから内部配列へデータ書込み
    '' (書込みディスク(DB)上にデータ登録)
    '' ・[引]     n   : データ番号
    '' ・[戻]         : 1=正常 / 0=エラー
    '/*******************************************************
    Private Function do_write(ByVal n As Integer) As Integer
        ' Record n is written from the shared arrays exactly as get_val or do_read last left them,
        ' so callers must fill the arrays first.
        do_write = cmq0_170(datf1, datf2, dati1, dati2, resf, dat_name, title, n, 0)
    End Function
#End Region
#Region "画面制御"
    '/*******************************************************
    '' ボタンとメニューを使用可能にする／使用不可にする
    '/*******************************************************
    Private Sub set_stat()

        ' bZ is True exactly when at least one record is stored, and it switches every
        ' record-dependent menu and toolbar button together.
        Dim bZ As Boolean
        If counter = 0 Then
            ' With no records there is no current file, so the name is cleared; a later save then
            ' falls through to Save As.
            cur_name = ""
            bZ = False
        Else
            bZ = True
        End If
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = bZ
        mnuCopy2.Enabled = bZ
        mnuSort.Enabled = bZ
        mnuUpdate.Enabled = bZ
        mnuDelete.Enabled = bZ
        mnuPrint.Enabled = bZ
        mnuDataPrint.Enabled = bZ
        mnuPreview.Enabled = bZ
        mnuName.Enabled = bZ
        mnuSave.Enabled = bZ
        mnuSaveZip.Enabled = bZ
        mnuExpXml.Enabled = bZ
        mnuNameOld.Enabled = bZ
        mnuPdf.Enabled = bZ
        ' Toolbar button 0 (Open) is left alone, so it stays usable even when there are no
        ' records.
        ToolBar1.Buttons(1).Enabled = bZ
        ToolBar1.Buttons(2).Enabled = bZ
        ToolBar1.Buttons(3).Enabled = bZ
        ToolBar1.Buttons(4).Enabled = bZ
        ToolBar2.Buttons(1).Enabled = bZ
        ' The caption is rebuilt last, after cur_name may have been cleared above.
        Me.Text = frm_caption()
    End Sub
    '/*******************************************************
    '' コントロールから配列へ取込み
    '/*******************************************************
    Private Sub get_val()

        ' dati1(5) records the creation mode: 0 when radDati10 is checked, 1 otherwise; the same
        ' flag later decides the list offset in show_dat.
        If radDati10.Checked = True Then
            dati1(5) = 0
        Else
            dati1(5) = 1
        End If
        dati1(6) = cboM0.SelectedIndex       '部材形状コード
        dati1(7) = cboQ0.SelectedIndex       '材料区分コード
        datf1(0) = str_to_float(txtDatf10.Text)  '計算Ｆ d1(M-Q0)
        datf1(1) = str_to_float(txtDatf11.Text)  '計算Ｆ d1(Ｑ右端)
        ' Every slot is reset first, so a slot whose combo is at index 0 is stored as code 0,
        ' all-zero values and name "-".
        For i = 0 To 4
            dati1(i) = 0
            dati2(i) = 0
            '計算Ｆ d2
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
            dat_name(i) = "-"
        Next i
        For i = 0 To 4
            Dim n = cboCmqNum(i).SelectedIndex
            If n > 0 Then
                If radDati11.Checked = True Then
                    ' In the second mode the combo lists only the upper part of cmq_name, so the
                    ' index is shifted; for example, selection 3 maps to cmq_list(MAX_CMQ_NORMAL +
                    ' 3).
                    n = n + MAX_CMQ_NORMAL
                End If
                dati1(i) = cmq_list(n)          '部材形状コード
                dati2(i) = bool_to_int(chkDati2(i).Checked) '計算Ｉ d2
                '計算Ｆ d2
                For j = 0 To 4
                    ' For shape code 13 the second value is read as an integer count, and any
                    ' result below 0.1 (zero, blank or negative) is forced to 1; every other field
                    ' is read as a float.
                    If dati1(i) = 13 And j = 1 Then
                        datf2(i, j) = str_to_int(txtDatf2(i, j).Text, 0) '横力載荷数
                        If datf2(i, j) < 0.1# Then
                            datf2(i, j) = 1
                        End If
                    Else
                        datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
                    End If
                Next j
                dat_name(i) = lblName(i).Text    '部材名称
            End If
        Next i
        title = txtTitle.Text                    'タイトルＹ
    End Sub
    '/*******************************************************
    '' 診断内容選択に従いコントロールを使用不可にする
    '/*******************************************************
    Private Sub set_ctr()
        ' The M0 and Q0 selectors are enabled only in the first creation mode; bzf is then reused
        ' per slot.
        Dim bzf As Boolean
        bzf = radDati10.Checked
        lblDatw2.Enabled = bzf
        lblDatw3.Enabled = bzf
        cboM0.Enabled = bzf
        cboQ0.Enabled = bzf
        For i = 0 To 4
            ' A slot is enabled only when a shape is chosen; combo index 0 means the slot is
            ' unused.
            If cboCmqNum(i).SelectedIndex = 0 Then
                bzf = False
            Else
                bzf = True
            End If
            For j = 0 To 4
                txtDatf2(i, j).Enabled = bzf
                chkDati2(i).Enabled = bzf
                radCmqPic(i, 0).Enabled = bzf
                radCmqPic(i, 1).Enabled = bzf
                ' Disabled slots lose their text and labels. An enabled slot whose item label is
                ' blank has no load item defined for that position, so its box is disabled and
                ' emptied. This depends on show_cmq_label having filled lblInp1 beforehand.
                If bzf = False Then
                    txtDatf2(i, j).Text = ""
                    lblInp1(i, j).Text = ""
                    lblInp2(i, j).Text = ""
                ElseIf lblInp1(i, j).Text = "" Then
                    txtDatf2(i, j).Enabled = False
                    txtDatf2(i, j).Text = ""
                End If
            Next j
            ' Unused slots are reset to the first picture option and an unchecked flag, so a slot
            ' that is later re-enabled starts from defaults.
            If bzf = False Then
                radCmqPic(i, 0).Checked = True
                chkDati2(i).Checked = False
            End If
        Next i
    End Sub
    '/*******************************************************
    '' 配列からコントロールへデータ表示
    '/*******************************************************
    Private Sub show_dat()
        Dim cn As Integer          '部材番号

        ' The mode radio is set first because init_cmq fills the shape combos from it, and those
        ' combos must contain the right list before their indices are restored.
        frm_act = 1
        '部材作成方法
        If dati1(5) = 0 Then
            radDati10.Checked = True
        Else
            radDati11.Checked = True
        End If
        '部材形状コード
        cboM0.SelectedIndex = dati1(6)
        '材料区分コード
        cboQ0.SelectedIndex = dati1(7)
        txtDatf10.Text = float_to_str(datf1(0), 0)  '計算Ｆ d1(M-Q0)
        txtDatf11.Text = float_to_str(datf1(1), 0)  '計算Ｆ d1(Ｑ右端)

        ' init_cmq clears every slot and resets frm_act to 0, so frm_act is set to 1 again below
        ' before the slots are refilled.
        Call init_cmq()

        ' set_ctr runs here, before the slot labels are filled, so callers such as mnuCopy1 call
        ' set_ctr a second time to apply the per-item enabling.
        Call set_ctr()
        '
        '----- 内部配列から表示ワークへ
        '
        frm_act = 1
        For i = 0 To 4
            If dati1(i) > 0 Then
                ' If a stored code is not found in the list, filling stops at that slot, and the
                ' remaining slots keep the cleared state from init_cmq.
                cn = get_cmq_index(dati1(i))
                If cn < 0 Then
                    Exit For
                End If
                ' This reverses the offset applied in get_val: a list index of MAX_CMQ_NORMAL + 3
                ' in the second mode becomes combo index 3.
                If dati1(5) > 0 Then
                    cn = cn - MAX_CMQ_NORMAL
                End If
                cboCmqNum(i).SelectedIndex = cn
                chkDati2(i).Checked = int_to_bool(dati2(i))
                ' show_cmq_label blanks all five text boxes, so the values are written only after
                ' it runs.
                Call show_cmq_label(i)
                Call show_cmq_pic(i)
                For j = 0 To 4
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
                pic_cmq_index(i) = cn
                lblName(i).Text = dat_name(i)
            End If
        Next i
        txtTitle.Text = title                    'タイトルＹ
        frm_act = 0
    End Sub
    '/*******************************************************
    '' 配列から画面 上に計算結果を表示する
    '/*******************************************************
    Private Sub show_res()
        ' err_code is sized to MAX_RESF to match the bound that cmq0_dsp receives; m_dsp is read
        ' from shared state after the call.
        Dim err_code(MAX_RESF) As Integer

        cmq0_dsp(resf, err_code, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            ' A zero code shows the value in black; any non-zero code marks that result in red.
            If err_code(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i
    End Sub
    '/*******************************************************
    '' データ１件分(更新中ルート)
    '/*******************************************************
    Private Sub show_update()
        ' This form's position is stored in the shared cur_left and cur_top before the update
        ' window is shown.
        cur_left = Me.Left
        cur_top = Me.Top

        ' load0 = 0 means the update window has not been shown yet, so Show creates it; otherwise
        ' the existing instance is made visible and brought to front.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub
    '/*******************************************************
    '' 更新画面を閉じる
    '/*******************************************************
    Private Sub update_stat()
        set_stat()
        ' The update window is hidden only when it is loaded and the record count has dropped to
        ' zero.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub
    '/*******************************************************
    '' 各picBox を白色でクリアする
    '/*******************************************************
    Private Sub pic_clear(ByVal nTarget As Integer)
        Dim g As System.Drawing.Graphics
        ' Drawing through CreateGraphics is not kept by the control, so the white clear lasts only
        ' until the next repaint. The Graphics object is disposed at once to release it.
        g = picCmq(nTarget).CreateGraphics
        g.Clear(Color.White)
        g.Dispose()
    End Sub
    '/*******************************************************
    '' ラベルコントロールに部材荷重項目の表示
    '' [引]
    ''    nTarget   : 対象数式番号
    '/*******************************************************
    Private Sub show_cmq_label(ByVal nTarget As Integer)
        Dim nSel As Integer '部材形状コード 

        ' Combo index 0 is the empty entry, so there is nothing to label for that slot.
        nSel = cboCmqNum(nTarget).SelectedIndex
        If nSel = 0 Then
            Exit Sub
        End If
        If radDati11.Checked = True Then
            nSel = nSel + MAX_CMQ_NORMAL
        End If
        ' load_def(nSel, 0) holds the number of load items for the shape, and load_def(nSel, 1..5)
        ' hold item codes that index dis_inp1 and dis_inp2. With a count of 3, rows 0 to 2 receive
        ' labels and rows 3 and 4 are blanked.
        For i = 1 To 5
            If i <= load_def(nSel, 0) Then
                lblInp1(nTarget, i - 1).Text = dis_inp1(load_def(nSel, i))
                lblInp2(nTarget, i - 1).Text = dis_inp2(load_def(nSel, i))
            Else
                lblInp1(nTarget, i - 1).Text = ""
                lblInp2(nTarget, i - 1).Text = ""
            End If
            ' Every text box of the slot is emptied, because values from the previous shape do not
            ' apply to the new one.
            txtDatf2(nTarget, i - 1).Text = ""
        Next i
    End Sub
    '/*******************************************************
    '' 図形領域に計算対象部材の形状を描く
    '' [引]
    ''    nTarget   : 対象数式番号
    '/*******************************************************
    Private Sub show_cmq_pic(ByVal nTarget As Integer)
        ' The redraw link is shown only when the second picture option is selected, whether or not
        ' a shape is chosen.
        If radCmqPic(nTarget, 0).Checked = True Then
            LinkRedraw(nTarget).Visible = False
        Else
            LinkRedraw(nTarget).Visible = True
        End If

        If cboCmqNum(nTarget).SelectedIndex = 0 Then
            Exit Sub
        End If

        ' Refresh forces an immediate repaint of the chosen box; each target index from 0 to 4
        ' maps to its own picture box, and any other index repaints nothing.
        Select Case nTarget
            Case 0
                picCmq0.Refresh()
            Case 1
                picCmq1.Refresh()
            Case 2
                picCmq2.Refresh()
            Case 3
                picCmq3.Refresh()
            Case 4
                picCmq4.Refresh()
        End Select
    End Sub
    '/*******************************************************
    '' 初期化項目を初期値にセットする
    ''  ・ラベル, テキストボックス, コンボボックス
    '/*******************************************************
    Private Sub init_cmq()

        frm_act = 1
        For i = 0 To 4
            cboCmqNum(i).Items.Clear()
            cboCmqNum(i).Items.Add(cmq_name(0))
            ' Entry 0 of every combo is cmq_name(0). The rest is either entries 1 to
            ' MAX_CMQ_NORMAL or entries MAX_CMQ_NORMAL+1 to MAX_CMQ_TYPE, which is why combo
            ' indices are shifted by MAX_CMQ_NORMAL in the second mode.
            If radDati10.Checked = True Then
                For j = 1 To MAX_CMQ_NORMAL
                    cboCmqNum(i).Items.Add(cmq_name(j))
                Next j
            Else
                For j = MAX_CMQ_NORMAL + 1 To MAX_CMQ_TYPE
                    cboCmqNum(i).Items.Add(cmq_name(j))
                Next j
            End If
            ' Resetting the selection to 0 leaves every slot unused; the picture boxes, index
            ' table and names are cleared to match.
            cboCmqNum(i).SelectedIndex = 0

            LinkRedraw(i).Visible = False
            pic_clear(i)
            pic_cmq_index(i) = 0
            lblName(i).Text = "-"
        Next i
        frm_act = 0
    End Sub
    '/*******************************************************
    '' コンボボックスの状態により picBox の描画内容を得る
    '' ・H19追加
    '' [引]
    ''    nTarget   : 対象数式番号
    ''    nLoad     : 部材選択No(画像のindexとなる)
    '' [戻]  1  : 個別荷重図 (表示時用)
    ''       0  : 断面力図   (表示時用)
    ''      -1  : 描画しない
    '/*******************************************************
    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer
        Dim i As Integer
        Dim btmp As Integer

        ' -1 is the default result, kept whenever no shape is chosen or the load picture has
        ' nothing to draw.
        btmp = -1
        ' nLoad returns to the caller as the list index, including the mode offset, even when the
        ' result is -1.
        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad > 0 Then
            If radDati11.Checked = True Then
                '断面力から選択時としてグラフ定数列を進める
                nLoad = nLoad + MAX_CMQ_NORMAL
            End If
            ' The first picture option always gives 0, the section-force diagram, with no check on
            ' the entered values.
            If radCmqPic(nTarget, 0).Checked = True Then
                btmp = 0
            Else
                'データ0 以外かどうか
                wk_cmq(0) = str_to_float(txtDatf10.Text)       '計算Ｆ d1(M-Q0)
                ' The load diagram needs a positive d1 value above 0.001 and at least one slot
                ' value whose magnitude exceeds 0.001. For example, d1 = 5 with all five slot
                ' values blank returns -1, while d1 = 5 with one value of -2 returns 1.
                ' wk_cmq(0..5) is left filled for later use.
                If wk_cmq(0) > 0.001 Then
                    '個別データが 0 以外があるかどうか
                    Dim ncnt As Integer
                    ncnt = 0
                    For i = 0 To 4
                        wk_cmq(i + 1) = str_to_float(txtDatf2(nTarget, i).Text) '計算Ｆ d2
                        If Math.Abs(wk_cmq(i + 1)) > 0.001 Then
                            ncnt = ncnt + 1
                        End If
                    Next i
                    If ncnt > 0 Then
                        btmp = 1
                    End If
                End If
            End If
        End If
        get_pic_stat = btmp
    End Function
#End Region
#Region "イベント(ロードとクローズ)"
    '/*******************************************************
    ''   |== 起動/初期化 ===|
    ''   フォームロード時に初期設定する項目
    '/*******************************************************
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim argv As String

        ' The job identifiers, mode and name are set before ext_def and set_stat, which run right
        ' after and may rely on them.
        job_id = 15
        mode = 0
        job_name = "荷重項の計算"                                  'ジョブ名
        pr_caption = job_name
        ext_def()
        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top
        ' The shared frmMain reference is pointed at this form instance.
        frmMain = Me
        '
        ' オープンダイアログのコントロール初期設定
        '
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        ' Both file dialogs share the filter from get_ext_name, and filter 1 is chosen by default.
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        '
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"            'H19/02/14追加
        OpenFileDialog2.FilterIndex = 1                                                          'H19/02/14追加

        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1
        '
        '  コントロールアレイ設定
        '----- 個別の picbox
        picCmq(0) = picCmq0
        picCmq(1) = picCmq1
        picCmq(2) = picCmq2
        picCmq(3) = picCmq3
        picCmq(4) = picCmq4
        '----- 個別荷重入力
        txtDatf2(0, 0) = txtDatf0_0  '計算Ｆ d2
        txtDatf2(0, 1) = txtDatf0_1  '計算Ｆ d2
        txtDatf2(0, 2) = txtDatf0_2  '計算Ｆ d2
        txtDatf2(0, 3) = txtDatf0_3  '計算Ｆ d2
        txtDatf2(0, 4) = txtDatf0_4  '計算Ｆ d2
        txtDatf2(1, 0) = txtDatf1_0  '計算Ｆ d2
        txtDatf2(1, 1) = txtDatf1_1  '計算Ｆ d2
        txtDatf2(1, 2) = txtDatf1_2  '計算Ｆ d2
        txtDatf2(1, 3) = txtDatf1_3  '計算Ｆ d2
        txtDatf2(1, 4) = txtDatf1_4  '計算Ｆ d2
        txtDatf2(2, 0) = txtDatf2_0  '計算Ｆ d2
        txtDatf2(2, 1) = txtDatf2_1  '計算Ｆ d2
        txtDatf2(2, 2) = txtDatf2_2  '計算Ｆ d2
        txtDatf2(2, 3) = txtDatf2_3  '計算Ｆ d2
        txtDatf2(2, 4) = txtDatf2_4  '計算Ｆ d2
        txtDatf2(3, 0) = txtDatf3_0  '計算Ｆ d2
        txtDatf2(3, 1) = txtDatf3_1  '計算Ｆ d2
        txtDatf2(3, 2) = txtDatf3_2  '計算Ｆ d2
        txtDatf2(3, 3) = txtDatf3_3  '計算Ｆ d2
        txtDatf2(3, 4) = txtDatf3_4  '計算Ｆ d2
        txtDatf2(4, 0) = txtDatf4_0  '計算Ｆ d2
        txtDatf2(4, 1) = txtDatf4_1  '計算Ｆ d2
        txtDatf2(4, 2) = txtDatf4_2  '計算Ｆ d2
        txtDatf2(4, 3) = txtDatf4_3  '計算Ｆ d2
        txtDatf2(4, 4) = txtDatf4_4  '計算Ｆ d2
        '----- 個別荷重種類表示
        lblInp1(0, 0) = lblInp10_0
        lblInp1(0, 1) = lblInp10_1
        lblInp1(0, 2) = lblInp10_2
        lblInp1(0, 3) = lblInp10_3
        lblInp1(0, 4) = lblInp10_4
        lblInp1(1, 0) = lblInp11_0
        lblInp1(1, 1) = lblInp11_1
        lblInp1(1, 2) = lblInp11_2
        lblInp1(1, 3) = lblInp11_3
        lblInp1(1, 4) = lblInp11_4
        lblInp1(2, 0) = lblInp12_0
        lblInp1(2, 1) = lblInp12_1
        lblInp1(2, 2) = lblInp12_2
        lblInp1(2, 3) = lblInp12_3
        lblInp1(2, 4) = lblInp12_4
        lblInp1(3, 0) = lblInp13_0
        lblInp1(3, 1) = lblInp13_1
        lblInp1(3, 2) = lblInp13_2
        lblInp1(3, 3) = lblInp13_3
        lblInp1(3, 4) = lblInp13_4
        lblInp1(4, 0) = lblInp14_0
        lblInp1(4, 1) = lblInp14_1
        lblInp1(4, 2) = lblInp14_2
        lblInp1(4, 3) = lblInp14_3
        lblInp1(4, 4) = lblInp14_4
        '----- 個別荷重単位表示
        lblInp2(0, 0) = lblInp20_0
        lblInp2(0, 1) = lblInp20_1
        lblInp2(0, 2) = lblInp20_2
        lblInp2(0, 3) = lblInp20_3
        lblInp2(0, 4) = lblInp20_4
        lblInp2(1, 0) = lblInp21_0
        lblInp2(1, 1) = lblInp21_1
        lblInp2(1, 2) = lblInp21_2
        lblInp2(1, 3) = lblInp21_3
        lblInp2(1, 4) = lblInp21_4
        lblInp2(2, 0) = lblInp22_0
        lblInp2(2, 1) = lblInp22_1
        lblInp2(2, 2) = lblInp22_2
        lblInp2(2, 3) = lblInp22_3
        lblInp2(2, 4) = lblInp22_4
        lblInp2(3, 0) = lblInp23_0
        lblInp2(3, 1) = lblInp23_1
        lblInp2(3, 2) = lblInp23_2
        lblInp2(3, 3) = lblInp23_3
        lblInp2(3, 4) = lblInp23_4
        lblInp2(4, 0) = lblInp24_0
        lblInp2(4, 1) = lblInp24_1
        lblInp2(4, 2) = lblInp24_2
        lblInp2(4, 3) = lblInp24_3
        lblInp2(4, 4) = lblInp24_4
        '----- 部材形状コード選択
        cboCmqNum(0) = cboCmqNum0
        cboCmqNum(1) = cboCmqNum1
        cboCmqNum(2) = cboCmqNum2
        cboCmqNum(3) = cboCmqNum3
        cboCmqNum(4) = cboCmqNum4
        '----- 計算 No.i
        chkDati2(0) = chkDati20
        chkDati2(1) = chkDati21
        chkDati2(2) = chkDati22
        chkDati2(3) = chkDati23
        chkDati2(4) = chkDati24
        '----- 各種指定
        'H18追加
        radCmqPic(0, 0) = radPic0_0
        radCmqPic(0, 1) = radPic0_1
        radCmqPic(1, 0) = radPic1_0
        radCmqPic(1, 1) = radPic1_1
        radCmqPic(2, 0) = radPic2_0
        radCmqPic(2, 1) = radPic2_1
        radCmqPic(3, 0) = radPic3_0
        radCmqPic(3, 1) = radPic3_1
        radCmqPic(4, 0) = radPic4_0
        radCmqPic(4, 1) = radPic4_1
        'H18追加
        LinkRedraw(0) = LinkRedraw0
        LinkRedraw(1) = LinkRedraw1
        LinkRedraw(2) = LinkRedraw2
        LinkRedraw(3) = LinkRedraw3
        LinkRedraw(4) = LinkRedraw4
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        For i = 0 To 4
            lblResf(i).Text = ""
        Next i
        ' Every slot value box is forced to a single line with a height of 19.
        For j = 0 To 4
            For i = 0 To 4
                txtDatf2(j, i).Multiline = False
                txtDatf2(j, i).Height = 19
            Next i
        Next j
        lblName(0) = lblName0
        lblName(1) = lblName1
        lblName(2) = lblName2
        lblName(3) = lblName3
        lblName(4) = lblName4
        For i = 0 To 4
            lblName(i).Text = "-"
        Next i
        ' Default values are set with frm_act at 1; init_cmq resets it to 0, and it is reset once
        ' more after set_ctr.
        frm_act = 1
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        radDati10.Checked = True
        cboM0.SelectedIndex = 0
        cboQ0.SelectedIndex = 0
        Call init_cmq()
        Call set_ctr()
        frm_act = 0

        ' 更新ウインドウ起動の有無
        If get_command_line_new(argv) = True Then
            Dim ret As Integer

            ret = read_data(argv, 1)
            If ret = 1 Then
                cmq0_convert()
            End If
            If ret > 0 Then
                show_update()
            End If
        End If

    End Sub
    '/*******************************************************
    '' 状態チェック
    '/*******************************************************
    Private Sub frmMain_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated
        ' Each activation, including a return from another window, resets mode and refreshes the
        ' menus from the current record count.
        mode = 0
        update_stat()
    End Sub
    '/*******************************************************
    '' アプリケーション終了の処理
    '/*******************************************************
    Private Sub frmMain_Closed(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Closed
        'H19/02/15追加
        put_win_pos(Me.Left, Me.Top, cmq_style, 0)
        ' The overview and update windows are disposed here along with the main form, after its
        ' position is saved through put_win_pos.
        frmOverView.Dispose()    'H19/02/15追加
        frmUpdate.Dispose()      'H19/02/15追加
    End Sub
    '/*******************************************************
    '' アプリケーション終了時のチェック
    '/*******************************************************
    Private Sub frmMain_Closing(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' t_count > 0 means records were written since the last new or open. inf_100(9) returns 0
        ' to save first, -1 to cancel closing, and any other value to close without saving.
        If t_count > 0 Then
            Dim ret As Integer
            ret = inf_100(9)    'YN選択
            If ret = 0 Then     '上書き保存へ
                mnuSave_Click(eventSender, eventArgs)
                ' If the save went to Save As and that dialog was cancelled, cur_name is still
                ' empty, so closing is cancelled rather than losing data.
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf ret = -1 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If

    End Sub
#End Region
    '/*******************************************************
    ''   |== ここからが各メニュー処理 ==|
    '/*******************************************************
#Region "イベント(メニュー1)"
    '/*******************************************************
    Private Sub mnuNew_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuNew.Click
        Dim ret As Integer

        ' With unsaved writes, a return of 0 from inf_100(10) aborts; otherwise the pending count
        ' is dropped.
        If t_count > 0 Then
            ret = inf_100(10)
            If ret = 0 Then
                Exit Sub
            End If
            t_count = 0
        End If
        ' Only the counters are reset here. set_stat then disables the record menus and clears
        ' cur_name.
        counter = 0
        current = 0
        '
        '  画面項目の可制御設定
        '
        update_stat()
    End Sub
    '/*******************************************************
    Private Sub mnuOpen_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOpen.Click

        ' The same discard confirmation as New runs before the dialog, so cancelling it leaves the
        ' current data alone.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = cur_dir  'H18追加
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ret As Integer
            ' A result of exactly 1 also runs cmq0_convert. The path, name, directory and
            ' recent-file list change only when some data was read.
            ret = read_data(OpenFileDialog1.FileName, 1)
            If ret = 1 Then
                cmq0_convert()
            End If
            If ret > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If

        End If

    End Sub
    '/*******************************************************
    Private Sub mnuName_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim nver As Integer = 0
        ' The old format is chosen by comparing the sender's caption text, so both menus share
        ' this handler, and changing that caption silently falls back to version 0.
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            nver = 2
        End If

        SaveFileDialog1.InitialDirectory = cur_dir      'H18追加
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Afterwards the current path, name and directory point at the chosen file, and it is
            ' added to the recent list.
            write_data(SaveFileDialog1.FileName, nver, 1)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub
    '/*******************************************************
    Private Sub mnuSave_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSave.Click
        Dim frmWrBac As frmWriteZip = Nothing

        ' With no current name, this becomes Save As through mnuName_Click.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
        Else
            ' When the current path is a zip archive, the data goes to FilTmp first and
            ' frmWriteZip then writes that temporary file into the archive under cur_name.
            If (QueryZip(cur_path) = False) Then
                write_data(cur_path, 0, 1)
            Else
                write_data(FilTmp, 0, 1)
                frmWrBac = New frmWriteZip()
                frmWrBac.OverwriteZipFile(cur_path, cur_name)
                frmWrBac.Dispose()
            End If
        End If
    End Sub
    '/*******************************************************
    Private Sub mnuOpenZip_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        Dim frmRdZip As New frmReadZip()

        frmRdZip.OpenZipFile()
        ' An nStat of zero or below means no file was taken from the archive, so nothing is read
        ' and FilTmp is not touched.
        If frmRdZip.nStat <= 0 Then
        Else
            Dim ret As Integer = read_data(FilTmp, 1)
            If ret = 1 Then
                cmq0_convert()
            End If
            If ret > 0 Then
                ' cur_path keeps the archive path, while cur_name comes from the file inside the
                ' archive. Saving then goes back through the zip branch of mnuSave.
                cur_path = frmRdZip.strZip
                cur_name = Path.GetFileNameWithoutExtension(frmRdZip.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            ' The extracted temporary file is deleted whatever read_data returned.
            File.Delete(FilTmp)
        End If
        frmRdZip.Dispose()
    End Sub
    '/*******************************************************
    Private Sub mnuSaveZip_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSaveZip.Click
        ' FilTmp is written before the zip dialog appears, so it already holds the data even if
        ' the dialog is cancelled. The current path changes only when nStat is positive.
        write_data(FilTmp, 0, 1)
        Dim frmWrBac As New frmWriteZip()

        frmWrBac.SaveZipFile()
        If frmWrBac.nStat <= 0 Then
        Else
            cur_path = frmWrBac.strZip
            cur_name = Path.GetFileNameWithoutExtension(frmWrBac.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frmWrBac.Dispose()
    End Sub
    '/*******************************************************
    Private Sub mnuExpXML_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuExpXml.Click
        'XML出力用

        If counter = 0 Then
            ' Export needs at least one stored record; otherwise error 12 is shown.
            err_100(12, 0)                 'データ無し
            Exit Sub
        End If

        ' cmq0_190 runs only when the export dialog returns a positive value.
        If load_exp_xml() > 0 Then
            cmq0_190(datf1, datf2, dati1, dati2, resf, title)
        End If

    End Sub
    '/*******************************************************
    Private Sub mnuImpXML_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuImpXml.Click
        Dim ret As Integer
        'XML読込み用

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' The dialog reopens in the folder of the last imported XML file, when there is one.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' XmlFileName is assigned before cmq0_200 runs, and cmq0_200 receives no file path as
            ' an argument.
            XmlFileName = OpenFileDialog2.FileName
            ret = cmq0_200(datf1, datf2, dati1, dati2, resf, title)
            If ret > 0 Then
                ' A positive import result becomes the record count. cur_name is cleared, so the
                ' next save asks for a file name instead of overwriting the previous file.
                counter = ret
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub
    '/*******************************************************
    Private Sub mnuPdf_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPdf.Click

        ' In trial mode, PDF output is refused with error 99.
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' The save dialog starts in the folder of the previous PDF file, when there is one, and
        ' cmq0_pdf runs only after a file name is confirmed.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            cmq0_pdf()
        End If

    End Sub
    '/*******************************************************
    Private Sub mnuPrint_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPrint.Click

        ' In trial mode, printing is refused with error 99.
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' New default printer settings are applied on every print, so choices made in an earlier
        ' dialog are not kept.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The page and data counters restart at 1 before each print job, for the shared
            ' PrintDocument1 to use while printing.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub
    '/*******************************************************
    Private Sub mnuPreview_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPreview.Click
        Dim frmPr As frmPreview

        frmPr = New frmPreview()
        ' The counters are reset here as in mnuPrint_Click. Choosing OK in the preview runs
        ' mnuPrint_Click, which shows the print dialog again and resets them once more.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmPr.PrintPreviewControl1.Document = PrintDocument1
        If frmPr.ShowDialog = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frmPr.Dispose()

    End Sub
    '/*******************************************************
    Private Sub mnuDataPrint_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDataPrint.Click

        ' job_flg is set to -1 before the selection dialog runs and then read as its result: 1
        ' prints directly, and any other value goes to preview.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(eventSender, eventArgs)
            Else
                mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        ' pr_some_data is set to 1 only for the print or preview call above, and is reset to 0 on
        ' every exit path.
        pr_some_data = 0
    End Sub
    '/*******************************************************
    Private Sub mnuPrnset_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPrnset.Click
        Call load_prn_style()
    End Sub
    '/*******************************************************
    Private Sub mnuEnd_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub
#End Region
#Region "イベント(メニュー2)"
    '/*******************************************************
    Private Sub mnuCopy1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCopy1.Click
        ' The record numbered counter, which is the last one written, is loaded. set_ctr runs
        ' again after show_dat so that boxes with no load item are disabled.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub
    '/*******************************************************
    Private Sub mnuCopy2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCopy2.Click
        ' job_flg is reset to -1 and, after a positive return from load_title, is used as the
        ' record number to load.
        job_flg = -1
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub
    '/*******************************************************
    Private Sub mnuDelete_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' After a deletion, job_flg carries the new record count, and set_stat updates the
            ' menus from it.
            counter = job_flg
            set_stat()
        End If
    End Sub
    '/*******************************************************
    Private Sub mnuSort_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSort.Click
        ' Sorting leaves the count unchanged; set_stat only refreshes the menus and caption.
        job_flg = -1
        If load_sort() > 0 Then
            set_stat()
        End If
    End Sub
    '/*******************************************************
    Private Sub mnuUpdate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub
    '/*******************************************************
    Private Sub mnuCalc_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCalc.Click
        ' The result of do_calc is ignored here; on failure it has already cleared the result
        ' labels.
        do_calc()
    End Sub
    '/*******************************************************
    Private Sub mnuWrite_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuWrite.Click
        Dim ret As Integer

        ' The controls are copied into the arrays first, and the record is appended at position
        ' counter + 1.
        get_val()
        ret = do_write(counter + 1)
        If ret > 0 Then
            ' Only a successful write raises the count, clears the inputs and results for the next
            ' entry, and adds to t_count so that closing asks to save.
            counter = counter + 1
            title = ""
            txtDatf10.Text = ""
            txtDatf11.Text = ""
            txtTitle.Text = title
            For i = 0 To 4
                lblResf(i).Text = ""
            Next i
            Call init_cmq()
            Call set_ctr()
            '
            ' 画面項目の可制御設定
            '
            t_count = t_count + 1
            update_stat()
        End If
    End Sub
#End Region
#Region "イベント(ヘルプ)"
    '/*******************************************************
    Private Sub mnuContents_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuContents.Click
        ' The help file is opened only when a path is set; an empty help_file does nothing.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If
    End Sub
    '/*******************************************************
    Private Sub mnuSearch_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If
    End Sub
#End Region
#Region "イベント(ToolBar)"
    '/*******************************************************
    Private Sub ToolBar1_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button positions map to menu actions: 0 Open, 1 Save, 2 Print, 3 Preview, 4 Copy.
        ' Buttons 1 to 4 are the ones set_stat disables when there are no records.
        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuOpen_Click(eventSender, eventArgs)
            Case 1
                mnuSave_Click(eventSender, eventArgs)
            Case 2
                mnuPrint_Click(eventSender, eventArgs)
            Case 3
                mnuPreview_Click(eventSender, eventArgs)
            Case 4
                mnuCopy1_Click(eventSender, eventArgs)
        End Select
    End Sub
    '/*******************************************************
    Private Sub ToolBar2_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Button 0 writes a new record, and button 1 opens the update window; set_stat disables
        ' button 1 while no records exist.
        Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuWrite_Click(eventSender, eventArgs)
            Case 1
                mnuUpdate_Click(eventSender, eventArgs)
        End Select
    End Sub
#End Region
End Class
