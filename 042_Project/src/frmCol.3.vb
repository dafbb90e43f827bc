' Drives a column-design input form: on-screen controls are copied into the shared arrays datf
' (numbers) and dati (integers) by get_val, and copied back by show_dat, while set_ctr enables or
' disables inputs according to the chosen direction, shape and shear options. do_calc passes datf,
' dati, resf, ud and kei_mat to col_150, and show_res renders the results into 26 labels. The
' record count counter drives set_stat, which turns the record-dependent menu and toolbar items on
' or off and refreshes the caption. File handling, import, export and printing routines all work
' on the same shared arrays and globals, then update cur_path, cur_name and cur_dir and show the
' summary form frmUpdate.
Imports System.IO

Partial Public Class frmCol
    Inherits System.Windows.Forms.Form

#Region " 計算 "

    ''' <summary>
    ''' Returns 1 and shows results when col_150 reports a positive value; otherwise clears all 26
    ''' result labels and returns 0. get_val always runs first, so the calculation uses what is
    ''' currently on screen.
    ''' </summary>
    Private Function do_calc(Optional ByVal method As Integer = 0) As Integer

        get_val()
        ' In automatic mode dati(0), dati(1), dati(6) and dati(7) are zeroed after get_val;
        ' dati(2) and dati(8) keep the screen values. show_res later copies dati back into the
        ' enabled txtDati boxes, so whatever dati holds after the calculation becomes visible.
        If method = 1 Then                          '自動
            Dim i As Integer
            For i = 0 To 1
                dati(i) = 0
                dati(6 + i) = 0
            Next
        End If

        If col_150(datf, dati, resf, ud, kei_mat) > 0 Then
            show_res()
            do_calc = 1
        Else
            Dim i As Integer
            For i = 0 To 25
                lblResf(i).Text = ""
            Next
            do_calc = 0
        End If

    End Function

#End Region

#Region " サブルーチン "

    ''' <summary>
    ''' Passes the record number n together with the shared arrays and title to col_ref, and returns
    ''' its status unchanged; callers treat a positive result as success.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        '計算書読込み

        do_read = col_ref(datf, dati, resf, ud, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' Passes record number n to col_170 with a trailing 0 and returns its status unchanged.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        '計算データ書込み

        do_write = col_170(datf, dati, resf, ud, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' Runs in the opposite direction to show_dat, and the two index mappings must stay identical
    ''' or values will shift slots when a record is saved and reloaded.
    ''' </summary>
    Private Sub get_val()
        '画面に示された値を変数へセット

        Dim i As Integer
        For i = 0 To 19
            ' datf_ind maps the i-th text box to its slot in datf, so the 20 boxes need not match
            ' consecutive datf positions.
            datf(datf_ind(i)) = str_to_float(txtDatf(i).Text)
        Next
        datf(28) = str_to_float(cboFc.Text)
        datf(29) = str_to_float(txtKaburi.Text)

        ' Mapping of the 12 txtQs boxes: 0–4 go to datf(9)–datf(13), 5–9 go to datf(23)–datf(27),
        ' 10 goes to datf(36) and 11 to datf(37); for example txtQs(7) is stored in datf(25).
        For i = 0 To 11
            If i <= 4 Then
                datf(9 + i) = str_to_float(txtQs(i).Text)
            ElseIf i < 10 Then
                datf(18 + i) = str_to_float(txtQs(i).Text)
            ElseIf i = 10 Then
                datf(36) = str_to_float(txtQs(i).Text)
            ElseIf i = 11 Then
                datf(37) = str_to_float(txtQs(i).Text)
            End If
        Next
        ' txtDati(0)–(2) fill dati(0)–(2) and txtDati(3)–(5) fill dati(6)–(8), one group of three
        ' per direction.
        For i = 0 To 2
            dati(i) = txtDati(i).Value
            dati(6 + i) = txtDati(i + 3).Value
        Next

        dati(12) = cboBar1.SelectedIndex
        dati(13) = cboBar2.SelectedIndex

        dati(15) = cboShape.SelectedIndex

        ' Direction code: only chkHoko0 checked gives 1, only chkHoko1 gives 2, and both or
        ' neither give 0. Because show_dat turns 0 into both boxes checked, a record saved with
        ' neither box checked reloads with both checked.
        Dim f As Integer
        f = bool_to_int(chkHoko0.Checked) + bool_to_int(chkHoko1.Checked)
        If f = 1 Then
            If chkHoko0.Checked Then
                dati(16) = 1
            Else
                dati(16) = 2
            End If
        Else
            dati(16) = 0
        End If
        dati(3) = cboXqs.SelectedIndex
        dati(9) = cboYqs.SelectedIndex
        dati(4) = cboQs0.SelectedIndex
        dati(5) = cboQs1.SelectedIndex
        dati(10) = cboQs2.SelectedIndex
        dati(11) = cboQs3.SelectedIndex
        dati(14) = bool_to_int(chkGamma.Checked)

        dati(19) = bool_to_int(chkSnow.Checked)

        datf(38) = str_to_float(txtXf0.Text)
        datf(39) = str_to_float(txtXf1.Text)
        datf(40) = str_to_float(txtXf2.Text)
        datf(41) = str_to_float(txtXf3.Text)
        datf(42) = str_to_float(txtXf4.Text)
        datf(43) = str_to_float(txtXf5.Text)
        dati(17) = txtXi0.Value
        dati(18) = txtXi1.Value

        title = txtTitle.Text
    End Sub

    ''' <summary>
    ''' Builds enable flags for every input from the shape, direction and shear combo boxes, then
    ''' applies them in one pass. Flags only ever move from True to False inside each stage, so the
    ''' order of the tests decides which rule wins.
    ''' </summary>
    Private Sub set_ctr()
        '可能な入力を制限

        Dim bDatf(19) As Boolean
        Dim bQsType(3) As Boolean
        Dim i As Integer
        For i = 0 To 19
            bDatf(i) = True
        Next

        '丸柱なら円形以外は禁止
        If cboShape.SelectedIndex = 1 Then
            bDatf(0) = False
            bDatf(2) = False
        End If

        '方向による制限
        Dim f As Integer
        f = bool_to_int(chkHoko0.Checked) + bool_to_int(chkHoko1.Checked)
        If f = 1 Then
            If chkHoko0.Checked Then
                f = 1
            Else
                f = 2
            End If
        Else
            f = 0
        End If
        ' Boxes 0–1 are off when f = 2, and boxes 2–3 are on only when f = 2. From box 4 up, even
        ' indexes are off for f = 2 and odd ones for f = 1. Box 14 is also off when cboXqs > 0,
        ' and box 15 when cboYqs > 0. Example: f = 0 with cboXqs = 1 disables box 14 but leaves
        ' box 15 on if cboYqs = 0.
        For i = 0 To 19
            If i <= 1 Then            'XY両方
                If f = 2 Then
                    bDatf(i) = False
                End If
            ElseIf i <= 3 Then        'X方向
                If f <> 2 Then
                    bDatf(i) = False
                End If
            Else                      'Y方向
                If i Mod 2 = 0 And f = 2 Then
                    bDatf(i) = False
                ElseIf i Mod 2 = 1 And f = 1 Then
                    bDatf(i) = False
                ElseIf i = 14 And cboXqs.SelectedIndex > 0 Then
                    bDatf(i) = False
                ElseIf i = 15 And cboYqs.SelectedIndex > 0 Then
                    bDatf(i) = False
                End If
            End If
        Next
        ' With both directions (or neither), boxes 2, 3 and 5 are turned off in addition to the
        ' loop's result.
        If f = 0 Then
            bDatf(2) = False
            bDatf(3) = False
            bDatf(5) = False
        End If

        For i = 0 To 19
            txtDatf(i).Enabled = bDatf(i)
        Next

        ' Boxes 0–2 belong to one direction and 3–5 to the other: f = 2 disables the first group
        ' and f = 1 disables the second. With f = 0 all six are enabled.
        For i = 0 To 5
            If (i <= 2 And f = 2) Or (i >= 3 And f = 1) Then
                txtDati(i).Enabled = False
            Else
                txtDati(i).Enabled = True
            End If
        Next

        Dim bQs(11) As Boolean
        ' Type combos 0–1 follow cboXqs and 2–3 follow cboYqs. They are disabled for the direction
        ' that is switched off, or when the matching position combo is at index 0.
        For i = 0 To 3
            If (f = 1 And i > 1) Or (f = 2 And i <= 1) Then     '方向による
                bQsType(i) = False
            ElseIf (cboXqs.SelectedIndex = 0 And i <= 1) Or (cboYqs.SelectedIndex = 0 And i > 1) Then
                bQsType(i) = False
            Else
                bQsType(i) = True
            End If
        Next

        ' txtQs 0–4 go with one direction and 5–9 with the other. Boxes 0–3 also need cboXqs = 1,
        ' and 5–8 need cboYqs = 1, so 4 and 9 depend only on direction. Example: f = 0, cboXqs =
        ' 1, cboYqs = 2 enables 0–4 and 9 and disables 5–8.
        For i = 0 To 9
            If (f = 1 And i > 4) Or (f = 2 And i <= 4) Then       '方向による
                bQs(i) = False
            ElseIf cboXqs.SelectedIndex <> 1 And i < 4 Then       'せん断位置による
                bQs(i) = False
            ElseIf cboYqs.SelectedIndex <> 1 And i >= 5 And i < 9 Then
                bQs(i) = False
            Else
                bQs(i) = True
            End If
        Next
        '補正位置
        If f <> 2 And cboXqs.SelectedIndex = 2 Then
            bQs(10) = True
        Else
            bQs(10) = False
        End If
        If f <> 1 And cboYqs.SelectedIndex = 2 Then
            bQs(11) = True
        Else
            bQs(11) = False
        End If
        ' An enabled type combo left at index 0 additionally disables its paired value box
        ' (0→txtQs0, 1→txtQs1, 2→txtQs5, 3→txtQs6). A disabled combo leaves its box as already
        ' decided.
        If bQsType(0) = True Then
            If cboQs0.SelectedIndex = 0 Then
                bQs(0) = False
            End If
        End If
        If bQsType(1) = True Then
            If cboQs1.SelectedIndex = 0 Then
                bQs(1) = False
            End If
        End If
        If bQsType(2) = True Then
            If cboQs2.SelectedIndex = 0 Then
                bQs(5) = False
            End If
        End If
        If bQsType(3) = True Then
            If cboQs3.SelectedIndex = 0 Then
                bQs(6) = False
            End If
        End If

        cboQs0.Enabled = bQsType(0)
        cboQs1.Enabled = bQsType(1)
        cboQs2.Enabled = bQsType(2)
        cboQs3.Enabled = bQsType(3)

        For i = 0 To 11
            txtQs(i).Enabled = bQs(i)
        Next
    End Sub

    ''' <summary>
    ''' With no records (counter = 0) the current file name is cleared and every record-dependent
    ''' menu item and toolbar button is disabled; any other count enables them all. lblCount
    ''' receives counter through an implicit conversion to text.
    ''' </summary>
    Private Sub set_stat()
        '状態変更

        Dim flg As Boolean
        If counter = 0 Then
            cur_name = ""  '名前なし
            flg = False
        Else
            flg = True
        End If
        lblCount.Text = counter

        mnuCopy1.Enabled = flg '計算書読込み
        mnuCopy2.Enabled = flg '計算書読込み
        mnuSort.Enabled = flg '整列
        mnuUpdate.Enabled = flg '集計
        mnuDelete.Enabled = flg '削除
        mnuPrint.Enabled = flg '印刷
        mnuDataPrint.Enabled = flg '一括印刷
        mnuPreview.Enabled = flg '印刷プレビュー
        mnuName.Enabled = flg  '名前を付けて保存
        mnuSave.Enabled = flg '上書き保存
        mnuSaveZip.Enabled = flg  'ZIPファイルの作成
        mnuExpXml.Enabled = flg  'XML出力
        mnuNameOld.Enabled = flg
        mnuPdf.Enabled = flg  'PDFファイル作成

        ToolBar1.Buttons(1).Enabled = flg
        ToolBar1.Buttons(2).Enabled = flg
        ToolBar1.Buttons(3).Enabled = flg
        ToolBar1.Buttons(4).Enabled = flg

        ToolBar2.Buttons(1).Enabled = flg

        ' Runs after cur_name may have been cleared, so the caption always matches the new state.
        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Fills the controls from datf, dati and title using the same index mapping as get_val.
    ''' frm_act is 1 for the whole refill and 0 afterwards, so code that reads it can tell these
    ''' programmatic changes from user edits.
    ''' </summary>
    Private Sub show_dat()
        '画面へデータ表示

        Dim i As Integer
        frm_act = 1
        For i = 0 To 19
            txtDatf(i).Text = float_to_str(datf(datf_ind(i)), 0)
        Next
        cboFc.Text = float_to_str(datf(28), 0)
        txtKaburi.Text = float_to_str(datf(29), 0)

        For i = 0 To 11
            If i <= 4 Then
                txtQs(i).Text = float_to_str(datf(9 + i), 0)
            ElseIf i < 10 Then
                txtQs(i).Text = float_to_str(datf(18 + i), 0)
            ElseIf i = 10 Then
                txtQs(i).Text = float_to_str(datf(36), 0)
            ElseIf i = 11 Then
                txtQs(i).Text = float_to_str(datf(37), 0)
            End If
        Next

        For i = 0 To 2
            txtDati(i).Value = dati(i)
            txtDati(i + 3).Value = dati(6 + i)
        Next

        cboBar1.SelectedIndex = dati(12)
        cboBar2.SelectedIndex = dati(13)
        cboShape.SelectedIndex = dati(15)

        ' A dati(16) value outside 0–2 leaves both direction check boxes as they were.
        Select Case dati(16)
            Case 0
                chkHoko0.Checked = True
                chkHoko1.Checked = True
            Case 1
                chkHoko0.Checked = True
                chkHoko1.Checked = False
            Case 2
                chkHoko0.Checked = False
                chkHoko1.Checked = True
        End Select

        cboXqs.SelectedIndex = dati(3)
        cboYqs.SelectedIndex = dati(9)
        cboQs0.SelectedIndex = dati(4)
        cboQs1.SelectedIndex = dati(5)
        cboQs2.SelectedIndex = dati(10)
        cboQs3.SelectedIndex = dati(11)
        chkGamma.Checked = int_to_bool(dati(14))
        chkSnow.Checked = int_to_bool(dati(19))

        txtXf0.Text = float_to_str(datf(38), 0)
        txtXf1.Text = float_to_str(datf(39), 0)
        txtXf2.Text = float_to_str(datf(40), 0)
        txtXf3.Text = float_to_str(datf(41), 0)
        txtXf4.Text = float_to_str(datf(42), 0)
        txtXf5.Text = float_to_str(datf(43), 0)
        txtXi0.Value = dati(17)
        txtXi1.Value = dati(18)

        txtTitle.Text = title

        frm_act = 0
    End Sub

    ''' <summary>
    ''' col_dsp is given ir sized to the 26 labels; afterwards each label takes its text from m_dsp.
    ''' A nonzero ir entry paints the label red, and zero paints it black.
    ''' </summary>
    Private Sub show_res()
        '計算結果表示

        Dim ir(25) As Integer, i As Integer
        col_dsp(datf, dati, resf, ud, ir, 25)
        For i = 0 To 25
            lblResf(i).Text = m_dsp(i)
            If ir(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
        ' Only enabled txtDati boxes are refreshed, using the same split as get_val: boxes 0–2
        ' take dati(0)–(2) and boxes 3–5 take dati(6)–(8).
        For i = 0 To 5
            If txtDati(i).Enabled Then
                If i <= 2 Then
                    txtDati(i).Value = dati(i)
                Else
                    txtDati(i).Value = dati(6 + (i - 3))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The form's current position is stored in cur_left and cur_top before frmUpdate appears. When
    ''' load0 is 0 the summary form is shown for the first time; otherwise the existing instance is
    ''' made visible and brought to the front.
    ''' </summary>
    Private Sub show_update()
        '集計表の表示

        cur_left = Left
        cur_top = Top
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Calls set_stat first, then hides an already loaded summary form once no records remain, so
    ''' the form never shows a stale table.
    ''' </summary>
    Private Sub update_stat()
        '集計表の表示状態に関係するメニュー項目の状態変更

        set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

#End Region

#Region " 初期化 "

    ''' <summary>
    ''' Sets job identity and caption, wires the designer controls into the indexed arrays used
    ''' everywhere else, and loads default inputs. It finishes by reading kei_mat and processing the
    ''' command line.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期設定

        job_id = 3
        mode = 0

        job_name = "柱の設計"
        pr_caption = job_name
        ' ext_def runs before get_ext_name is used for the open and save dialog filters below.
        ext_def()

        set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

        ' Publishes this instance through the global frmMain.
        frmMain = Me

        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        ' Maps the 26 result labels into lblResf, whose indexes match those used by do_calc and
        ' show_res.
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
        lblResf(22) = lblResf22
        lblResf(23) = lblResf23
        lblResf(24) = lblResf24
        lblResf(25) = lblResf25
        Dim i As Integer
        For i = 0 To 25
            lblResf(i).Text = ""
        Next

        txtDatf(0) = txtDatf0
        txtDatf(1) = txtDatf1
        txtDatf(2) = txtDatf2
        txtDatf(3) = txtDatf3
        txtDatf(4) = txtDatf4
        txtDatf(5) = txtDatf5
        txtDatf(6) = txtDatf6
        txtDatf(7) = txtDatf7
        txtDatf(8) = txtDatf8
        txtDatf(9) = txtDatf9
        txtDatf(10) = txtDatf10
        txtDatf(11) = txtDatf11
        txtDatf(12) = txtDatf12
        txtDatf(13) = txtDatf13
        txtDatf(14) = txtDatf14
        txtDatf(15) = txtDatf15
        txtDatf(16) = txtDatf16
        txtDatf(17) = txtDatf17
        txtDatf(18) = txtDatf18
        txtDatf(19) = txtDatf19
        For i = 0 To 19
            txtDatf(i).Text = ""
            txtDatf(i).Height = 19
        Next

        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5

        txtQs(0) = txtQs0
        txtQs(1) = txtQs1
        txtQs(2) = txtQs2
        txtQs(3) = txtQs3
        txtQs(4) = txtQs4
        txtQs(5) = txtQs5
        txtQs(6) = txtQs6
        txtQs(7) = txtQs7
        txtQs(8) = txtQs8
        txtQs(9) = txtQs9
        txtQs(10) = txtQs10
        txtQs(11) = txtQs11
        For i = 0 To 11
            txtQs(i).Text = ""
        Next

        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせいまたは直径")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "短期の設計せん断力")
        ToolTip1.SetToolTip(lblDatf6, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf7, "地震時の軸力")
        ToolTip1.SetToolTip(lblDatf20, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf21, "節点から断面計算位置までの距離")

        ' Both bar combos get the same 11 entries from bar_d_c, and cboBar2 gets one extra, so its
        ' valid indexes run 0–11 while cboBar1's run 0–10.
        For i = 0 To 10
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next
        cboBar2.Items.Add("高強度")

        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0

        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        ' frm_act stays 1 while the defaults are filled in, as in show_dat, and set_ctr runs once
        ' at the end so the enabled states match the defaults: both directions and position index
        ' 2 for each axis.
        frm_act = 1

        txtKaburi.Text = "40"

        cboShape.SelectedIndex = 0
        chkHoko0.Checked = True
        chkHoko1.Checked = True

        cboXqs.SelectedIndex = 2
        cboYqs.SelectedIndex = 2

        cboQs0.SelectedIndex = 0
        cboQs1.SelectedIndex = 0
        cboQs2.SelectedIndex = 0
        cboQs3.SelectedIndex = 0
        ' Default values of 1 go into txtQs3, 4, 8 and 9, and 1.5 into boxes 10 and 11, which are
        ' the only boxes enabled under the default combo settings.
        txtQs3.Text = "1"
        txtQs4.Text = "1"
        txtQs8.Text = "1"
        txtQs9.Text = "1"

        txtQs10.Text = "1.5"
        txtQs11.Text = "1.5"

        txtXf0.Text = ""
        txtXf1.Text = ""
        txtXf2.Text = ""
        txtXf3.Text = ""
        txtXf4.Text = ""
        txtXf5.Text = ""

        set_ctr()

        frm_act = 0

        ' kei_mat is filled before any calculation, read or write can pass it on. When
        ' get_command_line returns True, the summary form opens immediately.
        get_kei_mat(kei_mat)
        If get_command_line() Then
            show_update()
        End If

    End Sub

#End Region

#Region " イベント処理 "

    ''' <summary>
    ''' Resets mode and re-syncs menus and the summary form each time this form becomes active,
    ''' since other forms may have changed counter.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'フォームがアクティブになった時
        mode = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' Saves the window position and disposes the summary form together with this one.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        '終了時処理

        put_win_pos(Left, Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' Only runs when t_count &gt; 0. Answer 0 from inf_100(9) saves first; if that leaves cur_name
    ''' empty because the save-as dialog was cancelled, closing is aborted. Answer -1 aborts, and
    ''' any other answer closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '終了直前の処理

        If t_count > 0 Then
            Select Case inf_100(9)   '保存してから終了しますか?
                Case 0
                    mnuSave_Click(sender, e)
                    If cur_name = "" Then e.Cancel = True
                Case -1
                    e.Cancel = True
            End Select
        End If

    End Sub

    ''' <summary>
    ''' With t_count &gt; 0 the user is asked first; answer 0 abandons the reset. Clearing counter
    ''' and current makes update_stat disable the menus, clear the file name and hide the summary
    ''' form.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        '集計新規

        If t_count > 0 Then     '新規に読込みますか?
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' AndAlso ensures the confirmation prompt appears only when t_count &gt; 0. Path, name and
    ''' folder change only after read_data reports success, so a failed read keeps the previous file
    ''' identity.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        '名前を付けて開く

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then  '計算データ読込み
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()  '最近のファイルメニューに追加
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Serves both save-as menu items. The sender's caption is compared (late-bound) with the
    ''' old-format item's caption to pick ver = 1. In that case col_old_file(1) and col_old_file(2)
    ''' bracket the write and the recent-file update.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        '集計に名前を付けて保存

        Dim ver As Integer
        ver = 0
        If sender.text = "旧版の形式で保存(&L)..." Then
            ver = 1
        End If
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If ver = 1 Then col_old_file(1)
            write_data(SaveFileDialog1.FileName, ver, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()  '最近のファイルメニューに追加
            If ver = 1 Then col_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' A file with no name falls back to save-as. For a file QueryZip reports as a ZIP, the data
    ''' goes to FilTmp first and is then packed into the existing archive under cur_name.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        '上書き保存

        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            If QueryZip(cur_path) Then
                write_data(FilTmp, 0, 2)   'ZIP内XMLファイルに書込み
                Dim ZIP As New frmWriteZip
                ZIP.OverwriteZipFile(cur_path, cur_name)
                ZIP.Dispose()
            Else
                write_data(cur_path, 0, 2)   'XMLファイルに書込み
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the archive opens (nStat &gt; 0), the extracted FilTmp is read and then deleted whether
    ''' or not the read succeeded. The name comes from the inner file ZIP.strFile, while the path
    ''' and folder come from the archive ZIP.strZip.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        '計算データファイルのオープン

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        Dim ZIP As New frmReadZip
        ZIP.OpenZipFile()
        If ZIP.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then              '計算データ読込み
                cur_path = ZIP.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(ZIP.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()  '最近のファイルメニューに追加
                Me.Text = frm_caption()
                show_update()
            End If
            File.Delete(FilTmp)
        End If
        ZIP.Dispose()
    End Sub

    ''' <summary>
    ''' FilTmp is written before the save dialog appears. The file identity is updated only when the
    ''' ZIP component reports nStat &gt; 0.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        '計算データファイルのZIP保存

        write_data(FilTmp, 0, 2)   'ZIP内XMLファイルに書込み
        Dim ZIP As New frmWriteZip
        ZIP.SaveZipFile()
        If ZIP.nStat > 0 Then
            cur_path = ZIP.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(ZIP.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()  '最近のファイルメニューに追加
            Me.Text = frm_caption()
        End If
        ZIP.Dispose()
    End Sub

    ''' <summary>
    ''' Refuses to export when no records exist. col_190 runs only after load_exp_xml returns a
    ''' positive value.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        'XML出力

        If counter = 0 Then
            err_100(12, 0)  'データがありません
            Exit Sub
        End If

        If load_exp_xml() > 0 Then
            col_190(datf, dati, resf, ud, title, kei_mat)
        End If
    End Sub

    ''' <summary>
    ''' Starts the dialog in the folder of the last XML file. A positive count from col_200 becomes
    ''' the new record count and clears cur_name, so the next save prompts for a file name.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        'XMLファイルからインポート

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            Dim cnt As Integer
            cnt = col_200(datf, dati, resf, ud, title, kei_mat)
            If cnt > 0 Then
                counter = cnt
                cur_name = ""  '名前なし
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the XML import, using TxtFileName and col_300 to fill the records.
    ''' </summary>
    Private Sub mnuByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByText.Click
        'テキスト予備ファイルから変換

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        If OpenFileDialog3.ShowDialog() = DialogResult.OK Then
            TxtFileName = OpenFileDialog3.FileName
            Dim cnt As Integer
            cnt = col_300(datf, dati, resf, ud, title, kei_mat)
            If cnt > 0 Then
                counter = cnt
                cur_name = ""  '名前なし
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    ''' <summary>
    ''' TxtFileName points at FilTmp only while XmlToText and col_300 run. Afterwards the previous
    ''' value is restored and FilTmp is deleted, whether or not the conversion succeeded.
    ''' </summary>
    Private Sub mnuByXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByXml.Click
        'XMLファイルから変換

        If t_count > 0 AndAlso inf_100(10) = 0 Then Exit Sub

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            Dim old As String
            old = TxtFileName
            TxtFileName = FilTmp
            XmlFileName = OpenFileDialog2.FileName
            If XmlToText(1) > 0 Then
                Dim cnt As Integer
                cnt = col_300(datf, dati, resf, ud, title, kei_mat)
                If cnt > 0 Then
                    counter = cnt
                    cur_name = ""  '名前なし
                    current = 0
                    Me.Text = frm_caption()
                    show_update()
                End If
            End If
            TxtFileName = old
            File.Delete(FilTmp)
        End If

    End Sub

    ''' <summary>
    ''' Blocked when bTrial is set. The dialog opens in the folder of the previous PDF, and col_pdf
    ''' runs only after PdfFileName is updated.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        'PDFファイルの作成

        If bTrial Then
            err_100(99, 1)   '体験版では制限されています。
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            col_pdf()
        End If

    End Sub

    ''' <summary>
    ''' Blocked when bTrial is set. Fresh PrinterSettings are created for each run, and the page and
    ''' record counters start at 1 before Print.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        '印刷

        If bTrial Then
            err_100(99, 1)   '体験版では制限されています。
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' Resets the same counters as printing before attaching PrintDocument1 to the preview.
    ''' Confirming the preview goes through mnuPrint_Click, so the trial check still applies.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        '印刷プレビュー

        Dim FrmDataPrePrv As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        FrmDataPrePrv.PrintPreviewControl1.Document = PrintDocument1
        If FrmDataPrePrv.ShowDialog() = DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        FrmDataPrePrv.Dispose()

    End Sub

    ''' <summary>
    ''' job_flg is set to -1 before load_print_data. If it is 1 afterwards the job prints directly;
    ''' otherwise it shows the preview. pr_some_data is reset to 0 on every path.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        '一括印刷（選択印刷）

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

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        '印刷スタイル 

        load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        '閉じるイベント
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the record whose number equals counter. show_dat must run before set_ctr, because
    ''' set_ctr reads the combo and check box states that show_dat has just set.
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy1.Click
        '現在のデータを読込み

        If do_read(counter) > 0 Then  '計算書読込み
            show_dat()
            set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' job_flg is set to -1, and whatever load_title leaves in it is then used as the record number
    ''' passed to do_read.
    ''' </summary>
    Private Sub mnuCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy2.Click
        '一覧表から読込み

        job_flg = -1
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a successful deletion the value left in job_flg becomes the new record count, and
    ''' set_stat re-syncs the menus.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        'データの削除

        job_flg = -1
        If load_delete() > 0 Then
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        'データの整列

        job_flg = -1
        If load_sort() > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        '集計表の表示
        show_update()
    End Sub

    ''' <summary>
    ''' Manual mode keeps every txtDati value typed by the user.
    ''' </summary>
    Private Sub mnuCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc0.Click
        '手動計算
        do_calc(0)
    End Sub

    ''' <summary>
    ''' Automatic mode zeroes the first two of each three-entry dati group before calculating.
    ''' </summary>
    Private Sub mnuCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc1.Click
        '自動計算
        do_calc(1)
    End Sub

#End Region

End Class
