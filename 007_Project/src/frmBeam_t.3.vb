' Moves beam design inputs between the form's controls and the shared arrays datf1, datf2, datf3,
' dati1, dati2, dati3, opt and the string title, runs beam_t_150 on those arrays, and shows the
' outcome in fifteen result labels and a section caption. get_val fills the arrays from the
' controls and show_dat does the reverse, so the two must use the same array slots for each
' control. set_ctr and set_ctr_cmq enable or clear input boxes according to the chosen shape and
' the four load rows. The Load handler binds the indexed control arrays before any other routine
' touches them, and the menu handlers open, save, zip, print and exchange XML or PDF, updating
' cur_path, cur_name and cur_dir only when the operation reports success.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmBeam_t
	Inherits System.Windows.Forms.Form
	'********************************************************************************
	'   耐風設計用の梁の解析＆設計プログラム
	'********************************************************************************

    '-----  計算処理  -----------------------------------------------------
    Private Function do_calc() As Integer

        '-----  入力データの転送  ---------------------
        get_val()

        '-----  設計計算  -----------------------------
        If beam_t_150(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf) > 0 Then
            '-----  結果出力  ---------
            show_res()
            '-----  断面表示  ---------
            show_section()
            ' 1 is returned only when beam_t_150 gives a positive result; in every other case the
            ' result labels are blanked and 0 is returned.
            Return 1
        End If
        ' Blanking all fifteen labels keeps results from an earlier successful run from standing
        ' next to inputs that just failed.
        For i As Integer = 0 To 14
            lblResf(i).Text = ""
        Next
        Return 0

    End Function

    '-----  データ読み込み  -----------------------------------------------
    Private Function do_read(ByVal n As Integer) As Integer

        ' Hands the same shared arrays and title used by do_calc and do_write to beam_t_ref,
        ' passing n through unchanged and returning its value as is.
        Return beam_t_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n)

    End Function

    '-----  データ書き込み  -----------------------------------------------
    Private Function do_write(ByVal n As Integer) As Integer

        ' Same arrays as do_read, with an extra trailing 0 argument to beam_t_170.
        Return beam_t_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n, 0)

    End Function

    '-----  処理状況の表示切替え  -----------------------------------------
    Private Sub set_stat()

        Dim bGo As Boolean

        ' A zero counter means no data entries exist, so the current file name is dropped and
        ' every data-dependent command is disabled.
        If counter = 0 Then
            cur_name = ""
            bGo = False
        Else
            bGo = True
        End If
        lblCount.Text = CStr(counter)

        ' One flag drives all these menu items and toolbar buttons so they always switch on and
        ' off together; toolbar buttons at index 0 are not touched and keep their state.
        mnuCopy1.Enabled = bGo
        mnuCopy2.Enabled = bGo
        mnuSort.Enabled = bGo
        mnuUpdate.Enabled = bGo
        mnuDelete.Enabled = bGo
        mnuPrint.Enabled = bGo
        mnuDataPrint.Enabled = bGo
        mnuPreview.Enabled = bGo
        mnuName.Enabled = bGo
        mnuSave.Enabled = bGo
        mnuSaveZip.Enabled = bGo
        mnuExpXml.Enabled = bGo
        mnuNameOld.Enabled = bGo
        mnuPdf.Enabled = bGo

        ToolBar1.Buttons(1).Enabled = bGo
        ToolBar1.Buttons(2).Enabled = bGo
        ToolBar1.Buttons(3).Enabled = bGo
        ToolBar1.Buttons(4).Enabled = bGo
        ToolBar2.Buttons(1).Enabled = bGo

        ' The caption is rebuilt here because cur_name may just have been cleared.
        Me.Text = frm_caption()

    End Sub

    '-----  入力データの読み取り  -----------------------------------------
    Private Sub get_val()

        Dim c_num As Integer

        '-----  設計条件  ---------------------------------
        datf1(0) = str_to_float(txtDatf10.Text)
        ' datf1(0) comes from txtDatf10, the same box get_pic_stat reads as the span.
        datf1(1) = str_to_float(txtDatf11.Text)
        dati3(8) = cboLoad1.SelectedIndex
        dati3(9) = cboLoad2.SelectedIndex

        dati3(3) = cboJiju.SelectedIndex

        '-----  断面種類  ----------------------------
        dati3(0) = cboShape.SelectedIndex

        '-----  負担幅  -------------------------------
        dati3(2) = CInt(txtDati30.Value)

        '-----  ボルト  -------------------------------
        opt(4) = cboBolt.SelectedIndex

        '-----  長方形の寸法  ---------------
        If dati3(0) = 8 Or dati3(0) = 9 Or dati3(0) = 3 Then
            ' Section dimensions are read only for shapes 3, 8 and 9, the ones set_ctr enables
            ' boxes for; for table shapes datf3 keeps whatever it held. For shape 9 all four boxes
            ' are still read even though two are disabled.
            For i As Integer = 0 To 3
                datf3(i) = str_to_float(txtDatf3(i).Text)
            Next
        End If

        '-----  設計項目  ----------------------------------
        dati3(10) = cboM0.SelectedIndex
        dati3(11) = cboSup.SelectedIndex
        dati3(7) = bool_to_int(chkZakutsu.Checked)

        '-----  使用材料  ---------------------------
        opt(0) = cboSteelMat.SelectedIndex
        opt(1) = cboBoltMat.SelectedIndex
        opt(2) = cboHTB.SelectedIndex
        opt(3) = cboMasatsu.SelectedIndex

        '-----  係数表より取得  ------------------
        datf1(2) = str_to_float(txtSvf10.Text)

        '-----  領域クリア  -------------------
        For i As Integer = 0 To 3
            ' Clearing every row first means a load row whose combo is set back to 0 contributes
            ' zeros instead of values left from the previous read.
            dati1(i) = 0
            dati2(i) = 0
            For j As Integer = 0 To 4
                datf2(i, j) = 0
            Next
        Next

        '-----  荷重&外力  --------------------------
        For i As Integer = 0 To 3
            ' Index 0 of each load combo means no load; cmq_list turns a combo index into the
            ' load-type code that is stored in dati1.
            c_num = cboCmqNum(i).SelectedIndex
            If c_num > 0 Then
                dati1(i) = cmq_list(c_num)
                dati2(i) = bool_to_int(chkDati2(i).Checked)
                For j As Integer = 0 To 4
                    ' For load type 13 the second value is read with str_to_int instead of as a
                    ' float, and any result below 0.1 is forced to 1; for example a blank or "0"
                    ' becomes 1, while "3" stays 3.
                    If dati1(i) = 13 And j = 1 Then
                        datf2(i, j) = str_to_int(txtDatf2(i, j).Text, 0)
                        If datf2(i, j) < 0.1 Then datf2(i, j) = 1
                    Else
                        datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
                    End If
                Next
            End If
        Next

        ' Reading the title last means every value above is already in the arrays when title is
        ' set.
        title = txtTitle.Text

    End Sub

    '-----  コントロール設定（断面形状）  ----------------------------------
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

        Dim shp As Integer

        ' The selected shape index decides which dimension boxes can be typed into and how
        ' lblSection is worded.
        shp = cboShape.SelectedIndex

        Select Case shp

            ' Shapes 3 and 8 use all four dimension boxes and differ only in the caption naming
            ' them.
            Case 3, 8

                '-----  H形鋼(溶接組み立て)、箱形(溶接組み立て)  ----
                For i As Integer = 0 To 3
                    txtDatf3(i).Enabled = True
                Next
                If shp = 3 Then
                    lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
                Else
                    lblSection.Text = "せい x 幅 x 板厚 x ｒ"
                End If
                LinkMembShow.Enabled = False

            ' Shape 9 takes only two dimensions, so boxes 2 and 3 are disabled.
            Case 9 '-----  鋼管  ----------------------
                For i As Integer = 0 To 1
                    txtDatf3(i).Enabled = True
                Next
                For i As Integer = 2 To 3
                    txtDatf3(i).Enabled = False
                Next
                lblSection.Text = "直径 x 板厚"
                LinkMembShow.Enabled = False

            ' Any other shape is chosen from the member table, so the boxes are disabled and the
            ' member list link is enabled; the prompt is shown only while dati3(1) is 0, the same
            ' case in which show_section leaves lblSection alone.
            Case Else
                '-----  形鋼テーブルより選択  -----------------
                For i As Integer = 0 To 3
                    txtDatf3(i).Enabled = False
                Next
                If dati3(1) = 0 Then
                    lblSection.Text = "（部材一覧から選択してください）"
                End If
                LinkMembShow.Enabled = True

        End Select

        ' A nonzero nStat refreshes only the shape controls and leaves the load rows as they are.
        If nStat <> 0 Then Exit Sub

        set_ctr_cmq()

    End Sub

    '-----  データの表示  -------------------------------------------------
    Private Sub show_dat()

        '-----  入力画面表示  -----------------------
        frm_act = 1

        ' Mirrors get_val slot by slot, writing the arrays back into the controls.
        txtDatf10.Text = float_to_str(datf1(0), 0)
        txtDatf11.Text = float_to_str(datf1(1), 0)
        cboLoad1.SelectedIndex = dati3(8)
        cboLoad2.SelectedIndex = dati3(9)

        cboJiju.SelectedIndex = dati3(3)

        cboShape.SelectedIndex = dati3(0)
        ' The module-level shape is kept equal to dati3(0) whenever data is shown.
        shape = dati3(0)

        txtDati30.Value = CDec(dati3(2))

        cboBolt.SelectedIndex = opt(4)

        '-----  長方形の寸法  -----------------
        If dati3(0) = 8 Or dati3(0) = 9 Or dati3(0) = 3 Then
            ' Only shapes 3, 8 and 9 show stored dimensions; for other shapes the boxes are
            ' blanked because the section is described by lblSection instead.
            For i As Integer = 0 To 3
                txtDatf3(i).Text = float_to_str(datf3(i), 0)
            Next
        Else
            For i As Integer = 0 To 3
                txtDatf3(i).Text = ""
            Next
        End If

        '-----  設計項目  ------------------------------------
        cboM0.SelectedIndex = dati3(10)
        cboSup.SelectedIndex = dati3(11)
        chkZakutsu.Checked = int_to_bool(dati3(7))

        '-----  使用材料  ------------------------------------
        cboSteelMat.SelectedIndex = opt(0)
        cboBoltMat.SelectedIndex = opt(1)
        cboHTB.SelectedIndex = opt(2)
        cboMasatsu.SelectedIndex = opt(3)

        '-----  係数表より取得  ------------------------------
        txtSvf10.Text = float_to_str(datf1(2), 0)

        '-----  荷重係数  ------------------------------------
        init_cmq()
        ' init_cmq resets all four load rows to index 0 and set_ctr_cmq then disables and clears
        ' them, so the loop below starts from empty rows.
        set_ctr_cmq()

        ' init_cmq sets frm_act back to 0 when it ends, so it is raised to 1 again before the load
        ' combos are selected in code.
        frm_act = 1

        For i As Integer = 0 To 3
            If dati1(i) > 0 Then
                ' get_cmq_index maps a stored load-type code back to its combo index; a negative
                ' result stops the loop, so that row and every row after it stay empty.
                Dim idx As Integer = get_cmq_index(dati1(i))
                If idx < 0 Then Exit For
                cboCmqNum(i).SelectedIndex = idx
                chkDati2(i).Checked = int_to_bool(dati2(i))
                ' show_cmq_label blanks the row's five text boxes, so the stored values are
                ' written only after it runs.
                show_cmq_label(i)
                show_cmq_pic(i)
                For j As Integer = 0 To 4
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next
                ' pic_cmq_index keeps the combo index shown for the row, the same value init_cmq
                ' resets to 0.
                pic_cmq_index(i) = idx
            End If
        Next

        txtTitle.Text = title

        frm_act = 0

    End Sub

    '-----  コントロール設定（荷重係数）  ----------------------------------
    Private Sub set_ctr_cmq()

        Dim bGo As Boolean

        ' Each load row is switched on or off by its own combo, with index 0 meaning no load.
        For i As Integer = 0 To 3
            If cboCmqNum(i).SelectedIndex = 0 Then
                bGo = False
            Else
                bGo = True
            End If
            For j As Integer = 0 To 4
                txtDatf2(i, j).Enabled = bGo
                chkDati2(i).Enabled = bGo
                radCmqPic(i, 0).Enabled = bGo
                radCmqPic(i, 1).Enabled = bGo
                If Not bGo Then
                    txtDatf2(i, j).Text = ""
                    lblInp1(i, j).Text = ""
                    lblInp2(i, j).Text = ""
                ElseIf lblInp1(i, j).Text = "" Then
                    txtDatf2(i, j).Enabled = False
                    txtDatf2(i, j).Text = ""
                End If
            Next
            ' An inactive row is returned to its first picture option and its checkbox cleared,
            ' matching the state init_cmq leaves.
            If Not bGo Then
                radCmqPic(i, 0).Checked = True
                chkDati2(i).Checked = False
            End If
        Next

    End Sub

    '-----  結果の表示  ---------------------------------------------------
    Private Sub show_res()

        ' One flag per result label, sized MAX_RESF + 1 to match the loop below.
        Dim re_flg(MAX_RESF) As Integer

        ' After beam_t_dsp each label shows m_dsp(i), drawn in red when its flag from re_flg is
        ' nonzero and in black when it is zero.
        beam_t_dsp(datf1, dati3, resf, re_flg, MAX_RESF)

        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If re_flg(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next

    End Sub

    '-----  断面表示  -----------------------------------------------------
    Private Sub show_section()

        '-----  負担幅  ------------
        txtDati30.Value = CDec(dati3(2))

        '-----  箱形(溶接組み立て)  --------------
        If dati3(0) = 3 Or dati3(0) = 8 Or dati3(0) = 9 Then Exit Sub

        ' A caption is built only when dati3(1) is positive; otherwise lblSection keeps what
        ' set_ctr put there.
        If dati3(1) > 0 Then

            Dim st As String

            ' Shapes 4 to 7 get their own prefix and every other shape reaching this point is
            ' captioned as H.
            Select Case dati3(0)
                Case 4
                    st = "[ - "
                Case 5
                    st = "C - "
                Case 6
                    st = "2[ - "
                Case 7
                    st = "2C - "
                Case Else
                    st = "H - "
            End Select

            Dim i, n As Integer
            ' Shape 10 reads its dimensions from datf3(0) onward, all other table shapes from
            ' datf3(4) onward.
            If dati3(0) = 10 Then
                n = 0
            Else
                n = 4
            End If

            st &= float_to_str(datf3(n), 0)

            ' Up to three more dimensions are appended, stopping at the first one below 0.001; if
            ' datf3(n + 2) is 0, the caption ends after two dimensions even when datf3(n + 3)
            ' holds a value.
            For i = 1 To 3
                If datf3(n + i) < 0.001 Then Exit For
                st &= " x " & float_to_str(datf3(n + i), 0)
            Next
            lblSection.Text = st

        End If

    End Sub

    '-----  更新画面の表示  -----------------------------------------------
    Private Sub show_update()

        ' The main form's position is stored in cur_left and cur_top before the update form
        ' appears.
        cur_left = Me.Left
        cur_top = Me.Top

        ' While load0 is 0 the update form is shown with Show; afterwards it is made visible and
        ' activated instead.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If

    End Sub

    '-----  運転状態の設定  ------------------------------------------------
    Private Sub update_stat()

        set_stat()
        ' Once all data is gone the update form is hidden, but only if it has already been loaded.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If

    End Sub

    '-----  図のクリア  --------------------------------------------------
    Private Sub pic_clear(ByVal nTarget As Integer)
        ' Drawing through CreateGraphics is not kept by the control, so a later repaint of the
        ' picture box can draw over the cleared area.
        Dim g As Graphics = picCmq(nTarget).CreateGraphics

        g.Clear(Color.White)
        g.Dispose()
    End Sub


    '-----  荷重のラベル表示  ----------------------------------
    Private Sub show_cmq_label(ByVal nTarget As Integer)

        Dim nAns As Integer = cboCmqNum(nTarget).SelectedIndex
        ' Row with no load selected: labels and values are left untouched.
        If nAns = 0 Then Exit Sub

        Dim i As Integer
        For i = 1 To 5

            ' load_def(nAns, 0) holds how many inputs the load type has, and load_def(nAns, 1..5)
            ' pick caption texts from dis_inp1 and dis_inp2; slots past the count get empty
            ' captions, which set_ctr_cmq later uses to disable those boxes. Note nAns is the
            ' combo index, not the code from cmq_list.
            If i <= load_def(nAns, 0) Then
                lblInp1(nTarget, i - 1).Text = dis_inp1(load_def(nAns, i))
                lblInp2(nTarget, i - 1).Text = dis_inp2(load_def(nAns, i))
            Else
                lblInp1(nTarget, i - 1).Text = ""
                lblInp2(nTarget, i - 1).Text = ""
            End If
            ' Every value box in the row is blanked, so callers that want to keep values must
            ' write them after this call.
            txtDatf2(nTarget, i - 1).Text = ""

        Next

    End Sub

    '-----  図面の表示  ---------------------------------------------------
    Private Sub show_cmq_pic(ByVal nTarget As Integer)

        ' The redraw link is offered only when the second picture option is selected.
        If radCmqPic(nTarget, 0).Checked = True Then

            LinkRedraw(nTarget).Visible = False

        Else

            LinkRedraw(nTarget).Visible = True

        End If

        If cboCmqNum(nTarget).SelectedIndex = 0 Then Exit Sub

        ' Refresh forces a repaint of the row's picture box; an nTarget outside 0 to 3 repaints
        ' nothing.
        Select Case nTarget

            Case 0
                picCmq0.Refresh()

            Case 1
                picCmq1.Refresh()

            Case 2
                picCmq2.Refresh()

            Case 3
                picCmq3.Refresh()

        End Select

    End Sub

    '-----  コンボボックスの初期化  ----------------------------
    Private Sub init_cmq()

        Dim i, j As Integer

        ' frm_act is 1 while the combos are refilled and reset, and 0 again when this routine
        ' ends.
        frm_act = 1
        For i = 0 To 3
            cboCmqNum(i).Items.Clear()
            ' Entry 0 is the no-load choice that set_ctr_cmq and get_val test for, followed by
            ' sixteen load types from cmq_name(1) to cmq_name(16).
            cboCmqNum(i).Items.Add(cmq_name(0))
            For j = 1 To 16
                cboCmqNum(i).Items.Add(cmq_name(j))
            Next
            cboCmqNum(i).SelectedIndex = 0
            LinkRedraw(i).Visible = False
            pic_clear(i)
            pic_cmq_index(i) = 0
        Next
        frm_act = 0

    End Sub

    '-----  図面から数値を取得できるか？  ----------------------
    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer

        ' The default -1 is returned when no load is selected, the span is not above 0.001, or all
        ' five values are near zero.
        get_pic_stat = -1

        ' nLoad receives the combo index even when -1 is returned.
        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad <= 0 Then Exit Function

        ' The first picture option gives 0 without reading any values.
        If radCmqPic(nTarget, 0).Checked = True Then
            Return 0
        End If

        '-----  数値のセット  ----------------------
        wk_cmq(0) = str_to_float(txtDatf10.Text)   'span
        ' wk_cmq(0) holds the span and wk_cmq(1..5) the row's five values; for example a span of
        ' 6000 with all five boxes blank leaves nFlg at 0 and the result -1.
        If wk_cmq(0) <= 0.001F Then Exit Function

        Dim nFlg As Integer = 0
        For j As Integer = 0 To 4
            wk_cmq(j + 1) = str_to_float(txtDatf2(nTarget, j).Text)
            If Math.Abs(wk_cmq(j + 1)) > 0.001 Then nFlg += 1
        Next
        If nFlg > 0 Then
            Return 1
        End If

    End Function

    '-----  フォームのロード  ----------------------------------------------
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' job_id, mode and job_name are set first because the calls below and frm_caption may
        ' depend on them.
        job_id = 3 : mode = 0
        job_name = "耐風梁の設計"
        pr_caption = job_name

        ext_def() '拡張データの定義

        set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

        '-----  出力用変数の定義  --------------------------------
        frmMain = Me

        '-----  OpenFile処理  -----------------------------------
        OpenFileDialog1.InitialDirectory = cur_dir
        SaveFileDialog1.InitialDirectory = cur_dir
        ' Both file dialogs use the same filter from get_ext_name, so files saved can be reopened
        ' with the default filter.
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1

        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        '-----  初期変数のセット  ------------------------------------
        picCmq(0) = picCmq0
        picCmq(1) = picCmq1
        picCmq(2) = picCmq2
        picCmq(3) = picCmq3

        '-----  入力コントロールの初期化  ----------------------------
        txtDatf2(0, 0) = txtDatf0_0
        txtDatf2(0, 1) = txtDatf0_1
        txtDatf2(0, 2) = txtDatf0_2
        txtDatf2(0, 3) = txtDatf0_3
        txtDatf2(0, 4) = txtDatf0_4
        txtDatf2(1, 0) = txtDatf1_0
        txtDatf2(1, 1) = txtDatf1_1
        txtDatf2(1, 2) = txtDatf1_2
        txtDatf2(1, 3) = txtDatf1_3
        txtDatf2(1, 4) = txtDatf1_4
        txtDatf2(2, 0) = txtDatf2_0
        txtDatf2(2, 1) = txtDatf2_1
        txtDatf2(2, 2) = txtDatf2_2
        txtDatf2(2, 3) = txtDatf2_3
        txtDatf2(2, 4) = txtDatf2_4
        txtDatf2(3, 0) = txtDatf3_0
        txtDatf2(3, 1) = txtDatf3_1
        txtDatf2(3, 2) = txtDatf3_2
        txtDatf2(3, 3) = txtDatf3_3
        txtDatf2(3, 4) = txtDatf3_4

        '-----  ラベル表示コントロールの初期化  ----------------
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

        cboCmqNum(0) = cboCmqNum0
        cboCmqNum(1) = cboCmqNum1
        cboCmqNum(2) = cboCmqNum2
        cboCmqNum(3) = cboCmqNum3

        chkDati2(0) = chkDati20
        chkDati2(1) = chkDati21
        chkDati2(2) = chkDati22
        chkDati2(3) = chkDati23

        radCmqPic(0, 0) = radPic0_0
        radCmqPic(0, 1) = radPic0_1
        radCmqPic(1, 0) = radPic1_0
        radCmqPic(1, 1) = radPic1_1
        radCmqPic(2, 0) = radPic2_0
        radCmqPic(2, 1) = radPic2_1
        radCmqPic(3, 0) = radPic3_0
        radCmqPic(3, 1) = radPic3_1

        LinkRedraw(0) = LinkRedraw0
        LinkRedraw(1) = LinkRedraw1
        LinkRedraw(2) = LinkRedraw2
        LinkRedraw(3) = LinkRedraw3

        '-----  結果コントロールの初期化  ----------------------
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

        ' Result labels start blank, as do_calc leaves them after a failed run.
        For i As Integer = 0 To 14
            lblResf(i).Text = ""
        Next

        '-----  入力コントロールの初期化  ----------------
        txtDatf3(0) = txtDatf30
        txtDatf3(1) = txtDatf31
        txtDatf3(2) = txtDatf32
        txtDatf3(3) = txtDatf33

        ' Five bolt entries are added, so the default selection of index 2 below is valid.
        For i As Integer = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next

        ' The load value boxes are forced to single-line with a fixed height of 19.
        For i As Integer = 0 To 3
            For j As Integer = 0 To 4
                txtDatf2(i, j).Multiline = False
                txtDatf2(i, j).Height = 19
            Next
        Next

        ' An extra shape choice is appended after the items already in the combo.
        cboShape.Items.Add("H-特殊")

        ' mnuName_Click compares the sender's Text with this exact string to decide whether to
        ' save the member list, so the two must stay identical.
        mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."

        ToolTip1.SetToolTip(LabelL, "スパン長")
        ToolTip1.SetToolTip(LabelLb, "圧縮フランジの支点間距離")

        '-----  処理画面の初期化  -------------------------------
        frm_act = 1

        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf30.Text = ""
        txtDatf31.Text = ""
        txtDatf32.Text = ""
        txtDatf33.Text = ""

        cboSup.SelectedIndex = 0
        cboJiju.SelectedIndex = 2
        cboLoad1.SelectedIndex = 1
        cboLoad2.SelectedIndex = 0
        cboShape.SelectedIndex = 0
        cboBolt.SelectedIndex = 2
        cboM0.SelectedIndex = 0
        lblSection.Text = ""

        cboSteelMat.SelectedIndex = 0
        cboBoltMat.SelectedIndex = 0
        cboHTB.SelectedIndex = 1
        cboMasatsu.SelectedIndex = 0

        txtSvf10.Text = "2"

        init_cmq()
        set_ctr_cmq()

        ' set_ctr(0) applies the shape rules for the default shape and, because nStat is 0, runs
        ' set_ctr_cmq again.
        set_ctr(0)

        frm_act = 0

        ' When get_command_line returns True, the shapes are checked and the update form is shown
        ' straight away.
        If get_command_line() Then
            '-----  梁定数のチェック  -----------------
            shape_check()
            show_update()
        End If

    End Sub

    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Each activation resets mode and re-applies the enabled state of the commands.
        mode = 0
        update_stat()
    End Sub

	Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        ' The window position is stored with cmq_style before the helper forms are disposed.
        put_win_pos(Me.Left, Me.Top, cmq_style)
		frmOverView.Dispose()

        frmUpdate.Dispose()
	End Sub

	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' Only a positive t_count leads to the inf_100(9) prompt; a result of 0 saves and keeps
		' the form open if cur_name is still empty, meaning no file name was chosen, -1 cancels,
		' and any other value closes without saving.
		If t_count > 0 Then
			Dim p_ans As Integer = inf_100(9)
			If p_ans = 0 Then
				mnuSave_Click(eventSender, eventArgs)
				If cur_name = "" Then eventArgs.Cancel = True
			ElseIf p_ans = -1 Then
                eventArgs.Cancel = True
				Exit Sub
			End If
		End If
	End Sub

	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		' With a positive t_count, an inf_100(10) result of 0 abandons the new-data request;
		' otherwise t_count is reset.
		If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
			t_count = 0
		End If

		' Clearing counter and current makes update_stat disable the data commands and hide the
		' update form.
		counter = 0
		current = 0
		update_stat()

        new_jis = 1 : new_fb = 1
        read_user_shape()
        set_hp_shape()
	End Sub

	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

		OpenFileDialog1.InitialDirectory = cur_dir
		If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			' The file path, name and folder are updated only when read_data reports success, so a
			' failed open leaves the previous file current.
			If (read_data(OpenFileDialog1.FileName, 0)) > 0 Then
				'-----  梁定数のチェック  -----------------
                shape_check()

                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                put_recent_file()

                Me.Text = frm_caption()

                show_update()

			End If
		End If

	End Sub

	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveMat.Click, mnuName.Click, mnuNameOld.Click
		Dim old_fmt As Integer
		old_fmt = 0
		' One handler serves three menu items, told apart by the sender's Text, which is read
		' late-bound and so needs Option Strict Off; renaming any of these menu captions changes
		' which branch runs.
		If eventSender.Text = "旧版の形式で保存(&L)..." Then
			old_fmt = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim list_fl As Integer = 0

            If eventSender.Text = "形鋼リストを含めて保存(&T)..." Then
                ' Only the member-list item asks get_user_shape for the flag passed to write_data.
                list_fl = get_user_shape()
            End If

            write_data(SaveFileDialog1.FileName, old_fmt, 0, list_fl)

            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            put_recent_file()
            Me.Text = frm_caption()

        End If

    End Sub

    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Without a current file name, saving falls through to the save-as path.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
            Exit Sub
        End If

        ' A plain file is written in place; for a zip, the data goes to FilTmp first and
        ' frmWriteZip then overwrites the zip at cur_path under cur_name.
        If QueryZip(cur_path) = False Then
            '<<インターフェイスファイルへの書き込み(通常のインターフェイスファイル)>>
            write_data(cur_path, 0, 0, 0)
            Exit Sub
        End If

        '-----  Zipファイルに書き込む場合  -----------------------
        write_data(FilTmp, 0, 0, 0)

        Dim WriteZipFrm As New frmWriteZip
        WriteZipFrm.OverwriteZipFile(cur_path, cur_name)
        WriteZipFrm.Dispose()

    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim nStat As Integer
        Dim ReadZipFrm As New frmReadZip
        ReadZipFrm.OpenZipFile()

        ' nStat from frmReadZip must be positive before FilTmp is read.
        nStat = ReadZipFrm.nStat

        If nStat > 0 Then
            If (read_data(FilTmp, 0)) > 0 Then
                '-----  梁定数のチェック  -----------------
                shape_check()

                cur_path = ReadZipFrm.strZip
                ' cur_path points at the zip archive while cur_name is taken from the file inside
                ' it.
                cur_name = System.IO.Path.GetFileNameWithoutExtension(ReadZipFrm.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                put_recent_file()

                Me.Text = frm_caption()

                show_update()
            End If
            ' FilTmp is deleted whenever the zip was opened, even if read_data failed.
            File.Delete(FilTmp)
        End If

        ReadZipFrm.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        ' FilTmp is written before the zip dialog, so it is written even when the save is
        ' cancelled.
        write_data(FilTmp, 0, 0, 0)

        Dim nStat As Integer
        Dim WriteZipFrm As New frmWriteZip
        WriteZipFrm.SaveZipFile()
        nStat = WriteZipFrm.nStat

        If nStat > 0 Then
            '<<ファイル名のセット>>
            cur_path = WriteZipFrm.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(WriteZipFrm.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            put_recent_file()
            Me.Text = frm_caption()
        End If
        WriteZipFrm.Dispose()

    End Sub

    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click

        ' Export needs at least one data entry; otherwise err_100(12, 0) is called and nothing is
        ' exported.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        Dim nStat As Integer = load_exp_xml()

        If nStat > 0 Then
            beam_t_190()
        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' The open dialog starts in the folder of the last XML file used.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            Dim n As Integer = beam_t_200()
            If n > 0 Then
                ' beam_t_200 returns how many entries were imported; cur_name is cleared so the
                ' next plain save asks for a file name.
                counter = n
                current = 0
                cur_name = ""
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        ' In trial mode PDF output is blocked through err_100(99, 1).
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            beam_t_pdf()
        End If

    End Sub

	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		If bTrial = True Then
			err_100(99, 1)
			Exit Sub
		End If

		' A fresh PrinterSettings object makes the dialog start from the default printer settings
		' each time.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings

		If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			' Both page counters are reset to 1 before every print job.
			pr_page_count = 1 : pr_data_count = 1
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.DocumentName = cur_name
			PrintDocument1.Print()

		End If
	End Sub

	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		Dim PrViewForm As New frmPreview
        pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
		PrViewForm.PrintPreviewControl1.Document = PrintDocument1

		' Accepting the preview goes on to mnuPrint_Click, which applies the trial check that
		' preview itself does not.
		If PrViewForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			mnuPrint_Click(eventSender, eventArgs)
		End If
		PrViewForm.Dispose()

	End Sub

	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

		'-----  データの印字処理を行う  ----------------------------  
		job_flg = -1
		If load_print_data() > 0 Then
			pr_some_data = 1
			If job_flg = 1 Then
				mnuPrint_Click(eventSender, eventArgs)
			Else
				mnuPreview_Click(eventSender, eventArgs)
			End If
		End If
		' pr_some_data is 1 only while the chosen print or preview runs and is reset to 0 on every
		' path.
		pr_some_data = 0

	End Sub

    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click

        load_prn_style()

    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click

        ' Closing the form goes through the Closing handler, which may offer to save or cancel.
        Me.Close()

    End Sub

End Class
