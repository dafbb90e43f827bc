' Collects the input controls of a panel-zone check into shared arrays (datf1, datf2, dati1,
' dati2, opt, title), hands them to the panel_* routines for calculation, storage in a numbered
' list, XML, PDF and printing, and writes stored entries back onto the screen. get_val copies
' screen to arrays, show_dat copies arrays to screen, and set_ctr then enables or disables inputs
' to match the chosen options. The flag frm_act is set to 1 while code fills controls so the
' change handlers skip set_ctr and shape updates until filling ends. The entry count counter
' drives set_stat, which enables list-dependent menus and toolbar buttons, and t_count counts
' unsaved writes checked before New, Open and Close.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports C1.C1Zip
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frmPanel
    Inherits System.Windows.Forms.Form

#Region "計算実行時の処理"

    'パネルゾーンの曲げ検定実行時の処理 2002/11/07
    Private Function do_calc() As Integer

        'データの取得
        get_val()

        '曲げせん断検定実行
        If panel_150(datf1, datf2, dati1, dati2, resf, opt, kei_mat) > 0 Then
            '計算結果の表示(2002/11/08)
            show_res()
            Return 1
        Else
            ' When panel_150 returns 0 or less, the four result labels are blanked so results from
            ' an earlier run are not shown beside inputs that failed.
            For i As Integer = 0 To 3
                lblResf(i).Text = ""
            Next
            Return 0
        End If

    End Function

#End Region

#Region "データの呼び出しと書き込み"

    'データ呼び出し 2002/11/07
    Private Function do_read(ByVal n As Integer) As Integer

        ' Loads entry n into the shared arrays; callers treat a result above 0 as success before
        ' calling show_dat.
        Return panel_ref(datf1, datf2, dati1, dati2, resf,
                         opt, title, kei_mat, n)

    End Function

    'データ書き込み 2002/11/08
    Private Function do_write(ByVal n As Integer) As Integer

        ' Stores the current arrays as entry n; mnuWrite passes counter + 1 so the new entry goes
        ' after the last one.
        Return panel_170(datf1, datf2, dati1, dati2, resf,
                        opt, title, kei_mat, n, 0)

    End Function

    'データの取得 2002/11/07
    Private Sub get_val()

        ' Reads every input control into the shared arrays; values in disabled fields are zeroed
        ' afterwards so they cannot reach the calculation.
        Dim i As Integer, j As Integer

        '実数値入力
        For i = 0 To 12
            datf1(i) = str_to_float(txtDatf(i).Text)
        Next
        ' Slots 15 and 16 come from separate text boxes, and slot 14 is filled from the
        ' concrete-strength combo further down.
        datf1(15) = str_to_float(txtDatf115.Text)
        datf1(16) = str_to_float(txtDatf116.Text)

        '鉄筋種別(2004/10/24)
        opt(4) = cboBar2.SelectedIndex

        '補強筋(2004/10/31)
        dati1(0) = txtHoop.Value

        '選択項目
        opt(0) = bool_to_int(chkOpt0.Checked)
        opt(1) = bool_to_int(chkOpt1.Checked)
        opt(2) = bool_to_int(chkOpt2.Checked)
        opt(6) = bool_to_int(chkSbeam.Checked)
        ' With chkSbeam checked, slots 3 and 4 are forced to 0 even if their boxes still hold
        ' text, matching set_ctr which disables those boxes.
        If opt(6) = 1 Then
            datf1(3) = 0
            datf1(4) = 0
        End If
        opt(7) = bool_to_int(chkMu.Checked)    '添加筋の有無(2004/10/31)
        ' Without chkMu the two extra values are zeroed, mirroring set_ctr disabling txtDatf115
        ' and txtDatf116.
        If opt(7) = 0 Then
            datf1(15) = 0
            datf1(16) = 0
        End If
        ' opt(8) is 0 when RadPanel0 is chosen and 1 otherwise; show_dat maps it back the same
        ' way.
        If RadPanel0.Checked Then          '設計法(2020/09/14)
            opt(8) = 0         '応力度設計
        Else
            opt(8) = 1         '終局せん断強度設計
        End If
        ' Slot 12 is zeroed for method 0, since set_ctr only enables txtDatf112 (txtDatf(12)) when
        ' RadPanel1 is checked.
        If opt(8) = 0 Then
            datf1(12) = 0   '耐震壁幅=0
        End If
        ' The combo's text, not its index, is parsed, so a value typed outside the listed
        ' strengths is accepted.
        datf1(14) = str_to_float(cboFc.Text)        'Fc(Ver.5以降)
        opt(5) = bool_to_int(chkCon.Checked)
        opt(3) = cboSteelMat0.SelectedIndex

        '形状
        For i = 0 To 1
            ' dati2(0..1) hold the shape index and dati2(2..3) a member number; if shp_num gave 24
            ' and member index 2 were chosen, 24 + 2 - 1 = 25 is stored, and show_dat recovers 25
            ' - 24 + 1 = 2.
            dati2(i) = cboShape(i).SelectedIndex
            dati2(2 + i) = shp_num(dati2(i)) _
                         + cboMem(i).SelectedIndex _
                         - 1
        Next

        '断面性能値
        For j = 0 To 1
            ' The whole row of five values is cleared first, so for shapes other than 3 and 4 the
            ' row stays all zero.
            For i = 0 To 4
                datf2(j, i) = 0
            Next
            ' Shape 3 takes four user-typed values; shape 4 copies five values from hp_shape,
            ' using the member number just computed in dati2(2 + j).
            If dati2(j) = 3 Then    'ユーザー材料の場合
                For i = 0 To 3
                    datf2(j, i) = str_to_float(txtDatf2(j, i).Text)
                Next
            ElseIf dati2(j) = 4 Then
                '特殊Ｈ形鋼について
                For i = 0 To 4
                    datf2(j, i) = hp_shape(dati2(2 + j), i)
                Next
            End If
        Next

        'タイトル
        title = txtTitle.Text

    End Sub

#End Region

#Region "画面関連の処理"

    '入力項目状態設定 2002/11/06
    Private Sub set_ctr()

        ' Enables each input according to the checkboxes, the stored shapes and the design-method
        ' radio buttons; it only changes Enabled and never clears text.
        Dim i As Integer, j As Integer
        Dim flg As Boolean

        '実入力項目引張鉄筋量,柱端部集中筋の間隔
        For i = 3 To 9
            flg = True
            ' Boxes 3 to 5 depend on chkSbeam, boxes 6 and 8 on chkOpt1, boxes 7 and 9 on chkOpt2;
            ' for example i = 8 with chkOpt1 unchecked gives a disabled box.
            If i < 6 And chkSbeam.Checked Then
                flg = False
            ElseIf (i = 6 Or i = 8) And Not chkOpt1.Checked Then
                flg = False
            ElseIf (i = 7 Or i = 9) And Not chkOpt2.Checked Then
                flg = False
            End If
            txtDatf(i).Enabled = flg
        Next
        '断面性能値入力
        For j = 0 To 1
            ' Uses the stored shape(j) rather than the combo, so shape(j) has to be updated before
            ' this runs; only shape 3 opens the four property boxes, because shape 4 values come
            ' from the table.
            If shape(j) <> 3 Then
                flg = False
            Else
                flg = True
            End If
            For i = 0 To 3
                txtDatf2(j, i).Enabled = flg
            Next
        Next
        'Ver.5より(以下行を追加)
        '耐震壁の幅(応力度設計の場合のみ)
        txtDatf112.Enabled = RadPanel1.Checked

        '添加筋の有無(2004/10/31)
        LabelMm.Enabled = chkMu.Checked
        ' These follow chkMu so the user cannot edit values get_val would zero anyway.
        txtDatf115.Enabled = chkMu.Checked
        txtDatf116.Enabled = chkMu.Checked

    End Sub

    ''' <summary>
    ''' Enables or disables list-dependent commands from counter alone; an empty list also clears
    ''' cur_name so the next save asks for a file name.
    ''' </summary>
    Private Sub set_stat()

        Dim fg As Boolean

        If counter = 0 Then
            cur_name = ""
            fg = False
        Else
            fg = True
        End If

        ' Assigning the integer to Text relies on the implicit conversion allowed by Option Strict
        ' Off.
        lblCount.Text = counter
        mnuCopy1.Enabled = fg
        mnuCopy2.Enabled = fg
        mnuSort.Enabled = fg
        mnuUpdate.Enabled = fg
        mnuDelete.Enabled = fg
        mnuPrint.Enabled = fg
        mnuDataPrint.Enabled = fg
        mnuPreview.Enabled = fg
        mnuName.Enabled = fg
        mnuSave.Enabled = fg    'ファイルフォーマット非互換
        mnuSaveZip.Enabled = fg     'ファイルフォーマット非互換
        mnuExpXml.Enabled = fg
        mnuNameOld.Enabled = fg
        mnuPdf.Enabled = fg
        ' Buttons 1 to 4 of ToolBar1 (save, print, preview, copy) and button 1 of ToolBar2 (list)
        ' follow the list state; set_stat leaves ToolBar1 button 0 (open) and ToolBar2 button 0
        ' (write) untouched.
        ToolBar1.Buttons(1).Enabled = fg
        ToolBar1.Buttons(2).Enabled = fg
        ToolBar1.Buttons(3).Enabled = fg
        ToolBar1.Buttons(4).Enabled = fg
        ToolBar2.Buttons(1).Enabled = fg

        ' The caption is rebuilt after cur_name may have been cleared above.
        Me.Text = frm_caption()

    End Sub

    '寸法等の画面表示 2002/11/06
    Private Sub show_dat()

        Dim i As Integer, j As Integer

        ' Raises frm_act so the Checked and SelectedIndex changes below do not trigger set_ctr or
        ' the shape handler while the form is half filled.
        frm_act = 1

        '実数値入力 
        For i = 0 To 12
            txtDatf(i).Text = float_to_str(datf1(i), 0)
        Next
        txtDatf115.Text = float_to_str(datf1(15), 0)   '添加筋の断面性能値
        txtDatf116.Text = float_to_str(datf1(16), 0)

        '鉄筋種別(2004/10/24)
        cboBar2.SelectedIndex = opt(4)

        '補強筋の有無(2004/10/31)
        txtHoop.Value = dati1(0)

        '選択項目
        chkOpt0.Checked = int_to_bool(opt(0))
        chkOpt1.Checked = int_to_bool(opt(1))
        chkOpt2.Checked = int_to_bool(opt(2))
        chkSbeam.Checked = int_to_bool(opt(6))
        cboFc.Text = float_to_str(datf1(14), 0)     'Fc(Ver.5以降)
        chkCon.Checked = int_to_bool(opt(5))
        cboSteelMat0.SelectedIndex = opt(3)
        chkMu.Checked = int_to_bool(opt(7))     '添加筋の有無(2004/10/31)
        If opt(8) = 0 Then      '設計基準(2020/09/14)
            RadPanel0.Checked = True
        Else
            RadPanel1.Checked = True
        End If

        '形状等
        For j = 0 To 1
            ' A stored shape 4 becomes 3 when the combo has only four items, which happens when no
            ' special-H entry was added at load; the stored dati2 value is changed too.
            If dati2(j) = 4 And cboShape(j).Items.Count = 4 Then
                dati2(j) = 3
            End If
            cboShape(j).SelectedIndex = dati2(j)
            ' shape(j) must be set before set_memb_list, which builds the member list from it.
            shape(j) = dati2(j)
            Call set_memb_list(j)
            ' set_memb_list ends by setting frm_act to 0, so it is raised again before the member
            ' index is selected.
            frm_act = 1
            If dati2(j) <> 3 Then  '形鋼
                ' Reverses the mapping from get_val to pick the member item from the stored
                ' number.
                cboMem(j).SelectedIndex = dati2(2 + j) _
                                        - shp_num(dati2(j)) + 1
                For i = 0 To 3
                    txtDatf2(j, i).Text = ""
                Next
            Else        'ユーザー材料
                For i = 0 To 3
                    txtDatf2(j, i).Text = float_to_str(datf2(j, i), 0)
                Next
            End If
        Next

        '   タイトル
        txtTitle.Text = title

        ' Callers run set_ctr after this, since handlers were suppressed during the fill.
        frm_act = 0

    End Sub

    'ラベル表示(2002/11/08)
    Private Sub show_res()

        ' r receives one flag per result label; panel_dsp is given r and the value 3.
        Dim i As Integer, r() As Integer = New Integer(3) {}

        'データ確定
        Call panel_dsp(opt, resf, r, 3)

        '変換用データ
        For i = 0 To 3
            lblResf(i).Text = m_dsp(i)
            ' A zero flag draws the label black and any nonzero flag draws it red.
            If r(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next

    End Sub

    '断面リストボックス作成
    Private Sub set_memb_list(ByVal n As Integer)
        ' Rebuilds the member combo of side n from shape(n); item 0 is shp_list(0), which is why
        ' get_val subtracts 1 from the selected index.
        Dim i As Integer
        Dim s As Integer
        Dim e As Integer

        frm_act = 1

        cboMem(n).Items.Clear()

        ' Shape 3 gets one blank item and leaves early, resetting frm_act on the way out.
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If

        cboMem(n).Items.Add(shp_list(0))

        ' Shape 0 lists items 1 to 23, shape 1 items 24 to 48, shape 2 items 49 to 73, and shape 4
        ' h_pat items starting at shp_num(6); for any other value s and e stay 0 and the loop adds
        ' shp_list(0) once more.
        If shape(n) = 0 Then
            s = 1
            e = 23
        ElseIf shape(n) = 1 Then
            s = 24
            e = 48
        ElseIf shape(n) = 2 Then
            s = 49
            e = 73
        ElseIf shape(n) = 4 Then
            s = shp_num(6)
            e = s + h_pat - 1
        End If

        For i = s To e
            cboMem(n).Items.Add(shp_list(i))
        Next

        ' The selection is made while frm_act is still 1.
        cboMem(n).SelectedIndex = 0

        frm_act = 0

    End Sub

    '断面更新 2002/11/06
    Private Sub show_update()

        ' Stores this form's position in cur_left and cur_top before showing frmUpdate; load0 = 0
        ' calls Show, otherwise the existing window is made visible and brought forward.
        cur_left = Me.Left
        cur_top = Me.Top
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()	'前面表示(2002/10/20)
        End If

    End Sub

    'ステータス状態変化による動作 2002/11/08
    Private Sub update_stat()

        Call set_stat()
        ' frmUpdate is hidden only when the list is empty and load0 is nonzero.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If

    End Sub

#End Region

#Region "イベントプロシージャ"

    'mnuPdf_Click 処理の追加(2023/03/03)

#Region "Form_Load/Activated/Closed"

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Sets the job identity, wires the control arrays, fills the combos and preset inputs with
        ' frm_act held at 1, then runs set_ctr once, loads kei_mat and handles a command-line
        ' start.
        Dim i As Integer

        job_id = JOB_PANEL_SR
        mode = 0

        '初期化
        job_name = "SRC柱梁接合部の設計"
        pr_caption = job_name
        ext_def()
        Call set_stat()
        Me.Left = cur_left
        Me.Top = cur_top
        ' Stores this form in frmMain.
        frmMain = Me

        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        ' The open and save dialogs share the filter from get_ext_name.
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        '計算結果
        lblResf(0) = lblResf0
        ' lblResf indexes 0 to 3 match the flags r filled in show_res.
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        For i = 0 To 3
            lblResf(i).Text = ""
        Next

        ' txtDatf(i) maps to txtDatf1i; index 12 is txtDatf112, the box enabled only with
        ' RadPanel1.
        txtDatf(0) = txtDatf10
        txtDatf(1) = txtDatf11
        txtDatf(2) = txtDatf12
        txtDatf(3) = txtDatf13
        txtDatf(4) = txtDatf14
        txtDatf(5) = txtDatf15
        txtDatf(6) = txtDatf16
        txtDatf(7) = txtDatf17
        txtDatf(8) = txtDatf18
        txtDatf(9) = txtDatf19
        txtDatf(10) = txtDatf110
        txtDatf(11) = txtDatf111
        txtDatf(12) = txtDatf112   'Ver.5.0にて追加

        For i = 0 To 12
            txtDatf(i).Text = ""
        Next
        ' Row j of txtDatf2 belongs with cboShape(j) and cboMem(j), matching datf2(j, i).
        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27

        For j As Integer = 0 To 1
            For i = 0 To 3
                txtDatf2(j, i).Text = ""
            Next
        Next

        cboShape(0) = cboShape0
        cboShape(1) = cboShape1
        cboMem(0) = cboMem0
        cboMem(1) = cboMem1

        '特殊Ｈコンボボックス表示
        For j As Integer = 0 To 1
            ' When h_pat is above 0 a fifth item is added, giving shape index 4, which
            ' set_memb_list fills from shp_num(6).
            If (h_pat > 0) Then
                cboShape(j).Items.Add("H-特殊")
            End If
        Next

        'コントロール設定
        ToolTip1.SetToolTip(LabelBC, "柱の幅")
        ToolTip1.SetToolTip(LabelDC, "柱のせい")
        ToolTip1.SetToolTip(LabelDtC, "柱のコンクリート縁から引張鉄筋重心まで")
        ToolTip1.SetToolTip(LabelBG, "梁の幅")
        ToolTip1.SetToolTip(LabelDG, "梁のせい")
        ToolTip1.SetToolTip(LabelDtG, "梁のコンクリート縁から引張鉄筋重心まで")
        ToolTip1.SetToolTip(LabelML, "長期の曲げ")
        ToolTip1.SetToolTip(LabelME, "地震時の曲げ")
        ToolTip1.SetToolTip(LabelMm, "限界時の曲げ")

        ' Adds eleven bar entries from bar_d_c; opt(4) stores the selected index.
        For i = 0 To 10
            cboBar2.Items.Add(bar_d_c(i))
        Next i

        'コンクリートの設計基準強度(Ver.5以降)
        cboFc.Items.Clear()
        ' The listed strengths are offered, but the default "21" is set as text, and get_val reads
        ' the text.
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        ' Holds frm_act at 1 so the preset check and radio changes below do not each run set_ctr;
        ' set_ctr runs once at the end.
        frm_act = 1

        '初期テストデータ
        txtDatf115.Text = ""
        txtDatf116.Text = ""
        ' Boxes 2 and 5 are preset to 60; mnuWrite keeps these two when it clears inputs.
        txtDatf(2).Text = "60"
        txtDatf(5).Text = "60"

        chkOpt0.Checked = True
        chkOpt1.Checked = True
        chkOpt2.Checked = True

        For i = 0 To 1
            cboShape(i).SelectedIndex = 0
            Call set_memb_list(i)
            ' Re-raised because set_memb_list resets frm_act to 0.
            frm_act = 1
        Next

        cboBar2.SelectedIndex = 0
        cboSteelMat0.SelectedIndex = 0
        RadPanel0.Checked = True    '(2020/09/14)

        Call set_ctr()
        frm_act = 0

        'ユーザー材料の読み込み
        get_kei_mat(kei_mat)

        'コマンドラインによる起動
        If get_command_line() Then
            ' When get_command_line returns True, the list window is opened right away.
            show_update()
        End If

    End Sub

    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Resets mode and refreshes menus, caption and frmUpdate visibility from counter each time
        ' the form is activated.
        mode = 0
        Call update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed

        ' Saves the window position via put_win_pos, then disposes frmUpdate.
        put_win_pos(Me.Left, Me.Top, 0)

        frmUpdate.Dispose()

    End Sub

#End Region

#Region "終了処理"

    ''' <summary>
    ''' With unsaved writes, inf_100(9) decides: 0 saves and cancels closing if no file name was
    ''' set, -1 cancels, and any other value closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim rc As Integer

        If t_count > 0 Then
            rc = inf_100(9)
            If rc = 0 Then
                '保存
                mnuSave_Click(eventSender, eventArgs)
                ' cur_name stays empty when the save-as dialog was cancelled, so closing is
                ' stopped to keep the data.
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf rc = -1 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

#End Region

#Region "メニュー「ファイル」"

    '新規作成 2002/11/06
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        ' inf_100(10) returning 0 aborts; otherwise unsaved writes are discarded and the list
        ' emptied, and update_stat clears cur_name and disables list commands.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0

        '画面表示
        Call update_stat()


    End Sub

    'ファイルオープン 2002/11/06
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        Dim rc As Integer

        '追加 2005/10/03
        If t_count > 0 Then
            ' Same confirmation as New, but t_count is not reset here.
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Path, name, directory, recent list and caption are updated only when read_data
            ' returns above 0.
            rc = read_data(OpenFileDialog1.FileName)
            If rc > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    '一覧表出力(2005/03/30)
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        ' Serves two menu items; the older-format item is told apart by its caption text, so
        ' changing that text changes which format is written.
        Dim rc, fmt As Integer

        fmt = 0
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            fmt = 1
        End If
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Writes in format fmt, then points cur_path, cur_name and cur_dir at the chosen file.
            write_data(SaveFileDialog1.FileName, fmt)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    'ＰＤＦファイル出力(2023/03/03)
    Private Sub mnuPdf_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuPdf.Click
        'トライアル版のチェック
        If bTrial Then
            ' Trial mode reports err_100(99, 1) and stops.
            Call err_100(99, 1)
            Exit Sub
        End If

        'PDF出力
        If PdfFileName <> "" Then
            ' Reopens the dialog in the folder of the last PDF when one was saved.
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            panel_pdf()
        End If
    End Sub

    '上書き保存 2005/07/06
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Without a file name Save falls back to save-as; otherwise QueryZip chooses between
        ' writing the file directly and writing FilTmp then overwriting the archive with
        ' frmWriteZip.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
        Else
            If Not QueryZip(cur_path) Then
                write_data(cur_path, 0)
            Else
                write_data(FilTmp, 0)
                Dim zipc As frmWriteZip
                zipc = New frmWriteZip
                zipc.OverwriteZipFile(cur_path, cur_name)
                zipc.Dispose()
            End If
        End If

    End Sub

    '一太郎ファイルオープン(2004/11/07)
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        ' frmReadZip runs modally; nStat above 0 means a file was extracted to FilTmp, which is
        ' read and then deleted whether or not read_data succeeds.
        Dim frmOpen As frmReadZip
        Dim rc As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        frmOpen = New frmReadZip
        'モーダルで呼出
        frmOpen.OpenZipFile()
        If frmOpen.nStat > 0 Then
            rc = read_data(FilTmp)
            If rc > 0 Then
                ' cur_path becomes the archive path while cur_name comes from the file name inside
                ' it.
                cur_path = frmOpen.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmOpen.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            File.Delete(FilTmp)
        End If
        frmOpen.Dispose()

    End Sub

    '名前を付けて保存(SRC6形式)2005/07/06
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        ' FilTmp is written first because frmWriteZip packs that file into the chosen archive.
        Dim frm As frmWriteZip
        Dim rc As Integer

        'FilTmpに保存
        write_data(FilTmp, 0)

        frm = New frmWriteZip
        'モーダルで呼出し、終了後破棄
        frm.SaveZipFile()
        If frm.nStat > 0 Then
            cur_path = frm.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frm.Dispose()

    End Sub

    'XMLデータファイルの書き出し 2005/02/01
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click

        ' Export needs at least one entry; otherwise err_100(12, 0) is shown.
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If

        '2005/02/17
        If load_exp_xml() <= 0 Then Exit Sub

        '一覧表データの書き込み(2005/03/30)
        panel_190(datf1, datf2, dati1, dati2, resf,
                        opt, title, kei_mat)

    End Sub

    'XMLデータファイルからの読込み 2005/02/01
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        Dim rc As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' Reuses the folder of the last XML file for the open dialog.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName

            '一覧表データの読込み(2005/03/30)
            rc = panel_200(datf1, datf2, dati1, dati2, resf,
                            opt, title, kei_mat)

            ' panel_200 returns the number of entries read, which becomes counter; cur_name is
            ' cleared so the next Save asks for a new file name.
            If rc > 0 Then
                counter = rc           '一覧表カウンタを読込み件数にセット(2005/04/05)
                current = 0
                cur_name = ""
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    '印刷 2003/02/10
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        ' Trial mode reports err_100(99, 1) and stops.
        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        '印刷実行
        PrintDialog1.PrinterSettings = New Printing.PrinterSettings 'Add 2004/10/07 プロパティ初期値を追加
        ' A new PrinterSettings object is assigned above before the dialog is shown.
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '印刷の処理
            pr_page_count = 1       '現在の印刷ページを初期化
            ' Both counters start at 1: PrintPage stops when either is 0 and initialises the
            ' layout only when pr_page_count is 1.
            pr_data_count = 1       '現在の印刷対象項目を初期化

            '印刷情報該当
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name      '追加 2003/02/10
            ' Print raises PrintPage repeatedly until it sets HasMorePages to False.
            PrintDocument1.Print()
        End If
    End Sub

    'Rev. 1.XX 付加機能(2005/03/31)
    '印刷プレビュー
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        ' The preview uses PrintDocument1 with counters reset so it starts at the first page.
        Dim frmPreview As frmPreview
        frmPreview = New frmPreview()

        'プレビュー画面を表示
        pr_page_count = 1        '現在の印刷ページを初期化
        pr_data_count = 1        '現在の印刷項目を初期化

        'プレビュー表示し、[印刷]であれば印刷する

        '印刷情報該当
        PrintDocument1.DocumentName = cur_name      '追加 2003/02/10

        frmPreview.PrintPreviewControl1.Document = PrintDocument1
        If frmPreview.ShowDialog() = DialogResult.OK Then
            ' Choosing OK in the preview calls mnuPrint_Click, which resets the counters again and
            ' shows the print dialog.
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frmPreview.Dispose()
    End Sub

    '一覧表印刷 2005/05/06
    Private Sub mnuDataPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data; afterwards job_flg = 1 prints directly and
        ' any other value previews.
        job_flg = -1
        If load_print_data() > 0 Then
            '印刷部数が設定された場合
            pr_some_data = 1
            ' pr_some_data is 1 only during this print or preview and is reset to 0 on every path.
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        '内部データにクリアする
        pr_some_data = 0
    End Sub

    '印刷スタイル設定 2003/02/10
    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    '終了 2002/11/06
    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

#End Region

#Region "メニュー「編集」"

    '一覧表コピー 2002/11/06
    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        Dim rc As Integer

        ' Passes counter, the highest entry number, so the last written entry is loaded, then
        ' shown and re-enabled by set_ctr.
        rc = do_read(counter)
        If rc > 0 Then
            Call show_dat()
            Call set_ctr()
        End If

    End Sub

    'タイトルを選択してコピー 2002/11/06
    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        Dim rc As Integer

        ' load_title leaves the chosen entry number in job_flg, which do_read then loads.
        job_flg = -1
        rc = load_title()
        If rc <= 0 Then Exit Sub
        rc = do_read(job_flg)
        If rc > 0 Then
            Call show_dat()
            Call set_ctr()
        End If

    End Sub

    '一覧表削除 2002/11/06
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        Dim rc As Integer

        ' After a successful delete, job_flg holds the new entry count, which replaces counter.
        job_flg = -1
        rc = load_delete()
        If rc <= 0 Then Exit Sub
        counter = job_flg
        Call set_stat()

    End Sub

    '一覧表のソート 2002/11/06
    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        Dim rc As Integer

        ' Sorting leaves counter unchanged, so only set_stat is rerun.
        job_flg = -1
        rc = load_sort()
        If rc <= 0 Then Exit Sub

        Call set_stat()

    End Sub

#End Region

#Region "メニュー「表示」"

    '一覧表 2002/11/06
    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

#End Region

#Region "メニュー「解析」"

    '計算実行 2002/11/06
    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        Dim rc As Integer

        rc = do_calc()

    End Sub

#End Region
    'メニュー「データ」
    '計算結果書き込み  2002/11/06
    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        ' Reads the screen, appends it as entry counter + 1, and on success clears most inputs for
        ' the next entry.
        Dim i As Integer, j As Integer
        Dim rc As Integer

        '生データをカレントに入力
        get_val()

        '新規データを一覧に書き込み
        rc = do_write(counter + 1)

        ' Only a result above 0 advances counter and t_count; on failure the inputs stay as typed.
        If rc > 0 Then
            counter = counter + 1         '一覧表カウンタ増加
            title = ""
            '入力項目をクリア
            For i = 0 To 12
                ' Slots 2 and 5 keep their values, matching the 60 preset at load.
                If i <> 2 And i <> 5 Then       '断面の高さ等入力値は保持する
                    txtDatf(i).Text = ""
                End If
            Next
            For i = 0 To 3
                lblResf(i).Text = ""
            Next
            ' frm_act is raised while member combos are reset to index 0; shapes are left as they
            ' are.
            frm_act = 1
            For j = 0 To 1
                cboMem(j).SelectedIndex = 0
                For i = 0 To 3
                    txtDatf2(j, i).Text = ""
                Next
            Next
            frm_act = 0
            txtTitle.Text = title
            ' t_count counts writes not yet saved, which New, Open and Close check.
            t_count = t_count + 1         '未保存データ件数
            Call update_stat()              'ステータスバー等更新

        End If

    End Sub

    '材料強度設定 2005/06/23
    Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click

        '材料強度の設定をクリック
        load_mat2()

    End Sub

#Region "メニュー「ヘルプ」"

    '目次(2005/06/27)
    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click

        ' Help opens only when help_file is not empty.
        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
        End If

    End Sub

    'キーワード検索(2005/06/27)
    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click

        If help_file <> "" Then
            Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
        End If

    End Sub

#End Region
    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button positions map to menu handlers; indexes 1 to 4 are the ones set_stat enables or
        ' disables.
        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0
                'ファイル選択
                mnuOpen_Click(eventSender, eventArgs)
            Case 1
                'ファイル保存
                mnuSave_Click(eventSender, eventArgs)
            Case 2
                '印刷
                mnuPrint_Click(eventSender, eventArgs)
            Case 3
                '印刷プレビュー
                mnuPreview_Click(eventSender, eventArgs)
            Case 4
                '一覧表コピー
                mnuCopy1_Click(eventSender, eventArgs)
        End Select

    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        ' Button 0 writes the current input and button 1 opens the list window.
        Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
            Case 0
                '計算結果書き込み
                mnuWrite_Click(eventSender, eventArgs)
            Case 1
                '一覧表
                mnuUpdate_Click(eventSender, eventArgs)
        End Select

    End Sub

    '計算実行 2002/11/07
    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click

        ' The button runs the same path as the calculate menu.
        Call mnuCalc_Click(eventSender, eventArgs)

    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        ' Passes kei_mat to load_mat1.
        load_mat1(kei_mat)
    End Sub

    '形状選択(変更) 2002/11/06
    Private Sub cboShape0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboShape0.SelectedIndexChanged, cboShape1.SelectedIndexChanged

        Dim index As Integer
        Dim n As Integer
        Dim k(2) As Integer

        ' The side number comes from the sender's Tag, read late-bound under Option Strict Off, so
        ' cboShape0 and cboShape1 need Tags 0 and 1.
        n = eventSender.Tag
        index = cboShape(n).SelectedIndex

        ' Skipped during programmatic fills and when the index matches shape(n), so rebuilding the
        ' member list happens only on a real user change.
        If frm_act = 1 Or shape(n) = index Then Exit Sub

        ' shape(n) is stored first because set_memb_list and set_ctr both read it.
        shape(n) = index
        Call set_memb_list(n)

        Call set_ctr()

    End Sub

    '計算オプション
    Private Sub chkOpt0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpt0.CheckedChanged, chkOpt1.CheckedChanged, chkOpt2.CheckedChanged
        ' These handlers all refresh enabled states through set_ctr, but only when no programmatic
        ' fill is running.
        If frm_act = 0 Then Call set_ctr()
    End Sub

    Private Sub chkSbeam_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSbeam.CheckedChanged
        If frm_act = 0 Then Call set_ctr()
    End Sub

    Private Sub RadPanel0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadPanel0.CheckedChanged, RadPanel1.CheckedChanged
        If frm_act = 0 Then Call set_ctr()
    End Sub

    Private Sub chkMu_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMu.CheckedChanged
        If frm_act = 0 Then Call set_ctr()
    End Sub

#End Region

#Region "印刷処理"
    ''' <summary>
    ''' Prints one page per call, using pr_page_count and pr_data_count shared with the print and
    ''' preview menus.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal eventSender As Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim e0 As System.Drawing.Graphics

        With eventArgs

            '印刷終了の場合
            If pr_page_count = 0 Or pr_data_count = 0 Then
                ' Either counter at 0 means printing has already ended or been aborted.
                Exit Sub
            End If

            '１枚目なら初期化
            If pr_page_count = 1 Then

                '印刷座標の初期設定
                e0 = .Graphics
                ' The layout is set from the page bounds on the first page only; later pages reuse
                ' it.
                Call pr_init(e0, ((.PageBounds).Width), ((.PageBounds).Height))

                ' pr_init leaving pr_xn or pr_yn at 0 means no printable area, so both counters
                ' are zeroed and no further page is requested.
                If pr_xn = 0 Or pr_yn = 0 Then
                    '印刷領域がなければ中止
                    pr_page_count = 0
                    pr_data_count = 0
                    .HasMorePages = False
                    Exit Sub
                End If
            End If

            '印刷処理
            pr_data_count = panel_180(.Graphics)

            ' panel_180 returns 0 once nothing remains; otherwise the page and max_page counts go
            ' up by one and another page is requested.
            If pr_data_count = 0 Then
                '埋まらなかった場合終了
                pr_page_count = 0       '##対応(2023/02/09)
                .HasMorePages = False
            Else
                '続きがある場合２ページ目以降
                pr_page_count = pr_page_count + 1
                max_page = max_page + 1
                .HasMorePages = True
            End If
        End With
    End Sub

#End Region

End Class
