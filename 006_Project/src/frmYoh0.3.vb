' Edits a set of numbered calculation records and shows one record at a time. get_val copies the
' controls into the shared datf, opt and title buffers. do_write passes those buffers and a record
' number to Yoh.yoh_170, and do_read fills them back through Yoh.yoh_ref so that show_dat, set_ctr
' and show_res can display them. RC6Mod.current (1-based) and RC6Mod.counter track the position;
' the previous, next and title-list moves save the shown record first and change current only
' after the new read succeeds. While frm_act is 1, cboTitle_SelectedIndexChanged ignores changes
' made by code. The menu handlers open, save, zip, import and export XML, and make PDFs and
' printouts, mostly calling get_val and do_write first so that on-screen edits are included.
Imports C1.C1Pdf

Partial Public Class frmYoh0
    Inherits System.Windows.Forms.Form

#Region " 計算結果の出力処理 "

    ''' <summary>
    ''' Saves the screen into the current record and reports 1 when do_write succeeds; it then
    ''' redraws the results, adds one to t_count (the count the New, Open and import handlers check
    ''' before asking for confirmation) and repaints. It returns 0 without touching the display when
    ''' the write fails.
    ''' </summary>
    Private Function do_calc() As Integer

        'データのget処理
        get_val(0)

        '計算結果が出た場合の後処理
        If do_write(RC6Mod.current) > 0 Then

            ' The results are shown from res1 to res4 as they stand after do_write.
            show_res()
            RC6Mod.t_count = RC6Mod.t_count + 1
            update_draw()

            do_calc = 1
            Exit Function

        End If

        do_calc = 0

    End Function

#End Region

#Region " 計算実行関数 "

    ''' <summary>
    ''' Passes the shared buffers and record number n to Yoh.yoh_170 with a last argument of 0.
    ''' Every caller treats a result greater than 0 as success.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer

        do_write = Yoh.yoh_170(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, n, 0)

    End Function

    ''' <summary>
    ''' Fills the shared buffers for record n through Yoh.yoh_ref. Callers use the buffers only when
    ''' the result is greater than 0, except mnuOpen, mnuOpenZip and mnuImpXML, which test the raw
    ''' result as a Boolean.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer

        do_read = Yoh.yoh_ref(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, n)

    End Function
#End Region

    ''' <summary>
    ''' Copies the form into datf, opt and title for do_write. From 19 on, the datf index runs ahead
    ''' of the text box number: datf(19) and datf(20) come from cboFc and cboGamma, so txtDatf19
    ''' goes to datf(21). show_dat must keep the same mapping. With nStat 1 the title is cur_title,
    ''' kept as shown or at DropDown, because during SelectedIndexChanged the combo text already shows the
    ''' newly picked case.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        '2004-1-14
        '追加

        datf(0) = RC6Mod.str_to_float(txtDatf0.Text)
        ' Each text box goes through RC6Mod.str_to_float, so blank fields of disabled inputs
        ' (cleared by set_ctr) are converted like any other text.
        datf(1) = RC6Mod.str_to_float(txtDatf1.Text)
        datf(2) = RC6Mod.str_to_float(txtDatf2.Text)
        datf(3) = RC6Mod.str_to_float(txtDatf3.Text)
        datf(4) = RC6Mod.str_to_float(txtDatf4.Text)
        datf(5) = RC6Mod.str_to_float(txtDatf5.Text)
        datf(6) = RC6Mod.str_to_float(txtDatf6.Text)
        datf(7) = RC6Mod.str_to_float(txtDatf7.Text)
        datf(8) = RC6Mod.str_to_float(txtDatf8.Text)
        datf(9) = RC6Mod.str_to_float(txtDatf9.Text)
        datf(10) = RC6Mod.str_to_float(txtDatf10.Text)
        datf(11) = RC6Mod.str_to_float(txtDatf11.Text)
        datf(12) = RC6Mod.str_to_float(txtDatf12.Text)
        datf(13) = RC6Mod.str_to_float(txtDatf13.Text)
        datf(14) = RC6Mod.str_to_float(txtDatf14.Text)
        datf(15) = RC6Mod.str_to_float(txtDatf15.Text)
        datf(16) = RC6Mod.str_to_float(txtDatf16.Text)
        datf(17) = RC6Mod.str_to_float(txtDatf17.Text)
        datf(18) = RC6Mod.str_to_float(txtDatf18.Text)
        datf(19) = RC6Mod.str_to_float(cboFc.Text)
        datf(20) = RC6Mod.str_to_float(cboGamma.Text)
        datf(21) = RC6Mod.str_to_float(txtDatf19.Text)
        datf(22) = RC6Mod.str_to_float(txtDatf20.Text)
        datf(23) = RC6Mod.str_to_float(txtDatf21.Text)
        datf(24) = RC6Mod.str_to_float(txtDatf22.Text)
        datf(25) = RC6Mod.str_to_float(txtDatf23.Text)
        datf(26) = RC6Mod.str_to_float(txtDatf24.Text)
        datf(27) = RC6Mod.str_to_float(txtDatf25.Text)
        datf(28) = RC6Mod.str_to_float(txtDatf26.Text)

        ' The opt slots do not follow control order: cboKa goes to 12, chkOpt2 to 13, cboStyle to
        ' 14, and chkOpt0, chkOpt1, chkOpt3 and chkOpt4 to 15 to 18. show_dat reads the same slots
        ' back.
        opt(14) = cboStyle.SelectedIndex
        opt(12) = cboKa.SelectedIndex
        opt(15) = RC6Mod.bool_to_int(chkOpt0.Checked)
        opt(16) = RC6Mod.bool_to_int(chkOpt1.Checked)
        opt(13) = RC6Mod.bool_to_int(chkOpt2.Checked)
        opt(17) = RC6Mod.bool_to_int(chkOpt3.Checked)
        opt(18) = RC6Mod.bool_to_int(chkOpt4.Checked)

        '注意：frm_act=1にする
        If nStat = 0 Then
            '追加・編集
            title = cboTitle.Text
            ' Recording the typed title here lets a later get_val(1) call reuse it.
            cur_title = title
        Else
            'データ移動
            title = cur_title
        End If

        ' frm_act stays 1 while the list item is replaced, so the handler for cboTitle ignores the
        ' change. When current is 0, the index is -1 and the catch leaves the list as it was.
        frm_act = 1
        Try
            cboTitle.Items(RC6Mod.current - 1) = title
        Catch e As Exception
        End Try
        frm_act = 0


    End Sub

    ''' <summary>
    ''' Enables or disables inputs from cboKa, cboStyle and the option check boxes, and blanks some
    ''' disabled text boxes. Callers run it after show_dat, because show_dat only sets the values.
    ''' </summary>
    Private Sub set_ctr()

        Dim flag As Boolean

        '2004-1-14
        If cboKa.SelectedIndex = 0 Then
            ' Only cboKa index 0 takes txtDatf0; every other index enables txtDatf17 and chkOpt0
            ' instead, and txtDatf0 is then emptied.
            flag = True
        Else
            flag = False
        End If
        lblDatf0.Enabled = flag
        txtDatf0.Enabled = flag
        lblDatf17.Enabled = Not flag    '擁壁施工法の場合
        txtDatf17.Enabled = Not flag
        chkOpt0.Enabled = Not flag
        txtDatf19.Enabled = Not flag
        If flag = False Then
            txtDatf0.Text = ""
        End If
        '擁壁施工法のクラウン幅T1は別入力
        'T1入力可不可処理を修正
        If cboKa.SelectedIndex = 3 Then
            ' Crown width T1 (txtDatf25) is enabled only for cboKa index 3.
            flag = True
        Else
            flag = False
        End If
        lblDatf25.Enabled = flag
        txtDatf25.Enabled = flag
        '----------------------------------------------------------------
        'テーパー部入力可不可の処理
        If cboStyle.SelectedIndex = 0 Then
            ' cboStyle index 0 enables the taper inputs, the two bar links and chkOpt2. For any
            ' other index, fields 6, 7, 10, 11 and 14 are emptied, while 12 and 13 keep their
            ' text.
            flag = True
        Else
            flag = False
        End If
        lblDatf6.Enabled = flag
        lblDatf7.Enabled = flag
        lblDatf10.Enabled = flag
        lblDatf11.Enabled = flag
        lblDatf12.Enabled = flag
        lblDatf13.Enabled = flag
        lblDatf14.Enabled = flag
        txtDatf6.Enabled = flag
        txtDatf7.Enabled = flag
        txtDatf10.Enabled = flag
        txtDatf11.Enabled = flag
        txtDatf12.Enabled = flag
        txtDatf13.Enabled = flag
        txtDatf14.Enabled = flag
        If flag = False Then
            txtDatf6.Text = ""
            txtDatf7.Text = ""
            txtDatf10.Text = ""
            txtDatf11.Text = ""
            txtDatf14.Text = ""
        End If
        LinkBar1.Enabled = flag
        LinkBar2.Enabled = flag

        chkOpt2.Enabled = flag

        '許容支圧強度の計算をする場合

        txtDatf19.Enabled = chkOpt0.Checked
        txtDatf20.Enabled = chkOpt1.Checked
        '許容せん断強度の寸法算定をする場合
        txtDatf21.Enabled = chkOpt1.Checked
        txtDatf22.Enabled = chkOpt1.Checked

        ' Checked is read even when chkOpt2 was disabled above, so a checked but disabled chkOpt2
        ' still enables txtDatf23.
        If chkOpt2.Checked Or chkOpt3.Checked Then
            txtDatf23.Enabled = True
        Else
            txtDatf23.Enabled = False
        End If
        If chkOpt3.Checked Then
            txtDatf24.Enabled = True
        Else
            txtDatf24.Enabled = False
        End If

        ' Each label copies the final Enabled state of its text box, so it has to come after all
        ' the rules above.
        lblDatf19.Enabled = txtDatf19.Enabled
        lblDatf20.Enabled = txtDatf20.Enabled
        lblDatf21.Enabled = txtDatf21.Enabled
        lblDatf22.Enabled = txtDatf22.Enabled
        lblDatf23.Enabled = txtDatf23.Enabled
        lblDatf24.Enabled = txtDatf24.Enabled

    End Sub

    ''' <summary>
    ''' Shows "current / counter" and greys out moves that would go past either end. For example,
    ''' with 1 / 1, both the previous and the next button and menu item end up disabled.
    ''' </summary>
    Private Sub set_stat()

        lblCount.Text = CStr(RC6Mod.current) & " / " & CStr(RC6Mod.counter)

        ToolBar2.Buttons.Item(1).Enabled = True
        ToolBar2.Buttons.Item(2).Enabled = True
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

        Me.Text = RC6Mod.frm_caption()

    End Sub

    ''' <summary>
    ''' Saves the shown record, then loads the one before it. If either step fails, it exits with
    ''' the screen and current unchanged. set_stat disables this move at record 1, so n - 1 is at
    ''' least 1 when it is reached from the button or menu.
    ''' </summary>
    Private Sub show_before()

        Dim n As Integer

        n = RC6Mod.current

        'データを入力された通りに保存
        get_val(0)

        '現在のデータ(n)に入力データを保存
        If do_write(n) <= 0 Then Exit Sub

        'データを１つ前のデータ(n-1)を表示
        If do_read(n - 1) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()

        ' current changes only after do_read succeeded; set_stat then uses the new value for the
        ' counter label and the buttons.
        RC6Mod.current = n - 1

        set_stat()
        update_draw()

    End Sub

    ''' <summary>
    ''' Mirrors show_before toward record n + 1; set_stat disables the move at the last record,
    ''' counter.
    ''' </summary>
    Private Sub show_next()

        Dim n As Integer

        n = RC6Mod.current

        'データを入力された通りに保存
        get_val(0)

        '現在のデータ(n)に入力データを保存
        If do_write(n) <= 0 Then Exit Sub

        'データを１つ後のデータ(n+1)を表示
        If do_read(n + 1) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()

        RC6Mod.current = n + 1

        set_stat()
        update_draw()

    End Sub

    ''' <summary>
    ''' Writes the buffers back into the controls using the same index mapping as get_val: text
    ''' boxes 19 to 26 show datf(21) to datf(28), and cboFc and cboGamma show datf(19) and datf(20).
    ''' While frm_act is 1, setting cboTitle.Text cannot trigger a save and reload in
    ''' cboTitle_SelectedIndexChanged.
    ''' </summary>
    Private Sub show_dat()

        frm_act = 1

        txtDatf0.Text = RC6Mod.float_to_str(datf(0), 0)
        txtDatf1.Text = RC6Mod.float_to_str(datf(1), 0)
        txtDatf2.Text = RC6Mod.float_to_str(datf(2), 0)
        txtDatf3.Text = RC6Mod.float_to_str(datf(3), 0)
        txtDatf4.Text = RC6Mod.float_to_str(datf(4), 0)
        txtDatf5.Text = RC6Mod.float_to_str(datf(5), 0)
        txtDatf6.Text = RC6Mod.float_to_str(datf(6), 0)
        txtDatf7.Text = RC6Mod.float_to_str(datf(7), 0)
        txtDatf8.Text = RC6Mod.float_to_str(datf(8), 0)
        txtDatf9.Text = RC6Mod.float_to_str(datf(9), 0)
        txtDatf10.Text = RC6Mod.float_to_str(datf(10), 0)
        txtDatf11.Text = RC6Mod.float_to_str(datf(11), 0)
        txtDatf12.Text = RC6Mod.float_to_str(datf(12), 0)
        txtDatf13.Text = RC6Mod.float_to_str(datf(13), 0)
        txtDatf14.Text = RC6Mod.float_to_str(datf(14), 0)
        txtDatf15.Text = RC6Mod.float_to_str(datf(15), 0)
        txtDatf16.Text = RC6Mod.float_to_str(datf(16), 0)
        txtDatf17.Text = RC6Mod.float_to_str(datf(17), 0)
        txtDatf18.Text = RC6Mod.float_to_str(datf(18), 0)   '材料強度
        txtDatf19.Text = RC6Mod.float_to_str(datf(21), 0)
        txtDatf20.Text = RC6Mod.float_to_str(datf(22), 0)
        txtDatf21.Text = RC6Mod.float_to_str(datf(23), 0)
        txtDatf22.Text = RC6Mod.float_to_str(datf(24), 0)
        txtDatf23.Text = RC6Mod.float_to_str(datf(25), 0)
        txtDatf24.Text = RC6Mod.float_to_str(datf(26), 0)
        txtDatf25.Text = RC6Mod.float_to_str(datf(27), 0)   'クラウン幅T1
        txtDatf26.Text = RC6Mod.float_to_str(datf(28), 0)   'T1'
        cboFc.Text = RC6Mod.float_to_str(datf(19), 0)
        cboGamma.Text = RC6Mod.float_to_str(datf(20), 0)

        cboStyle.SelectedIndex = opt(14)
        cboKa.SelectedIndex = opt(12)
        chkOpt0.Checked = RC6Mod.int_to_bool(opt(15))
        chkOpt1.Checked = RC6Mod.int_to_bool(opt(16))
        chkOpt2.Checked = RC6Mod.int_to_bool(opt(13))
        chkOpt3.Checked = RC6Mod.int_to_bool(opt(17))
        chkOpt4.Checked = RC6Mod.int_to_bool(opt(18))
        cboTitle.Text = title
        ' Keeps cur_title in step with the record shown, for a later get_val(1).
        cur_title = title

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Fills the 31 result labels and the bar combos from the result buffers. load_flag picks the
    ''' pair that is shown: res1 and res2 with mode 0, or res3 and res4 with mode 1. Label 7 is
    ''' hidden in mode 1.
    ''' </summary>
    Private Sub show_res()

        Dim res(30) As Integer
        Dim i As Integer

        If load_flag = 0 Then
            LabelPH1.Text = "PH '"
            LabelPV1.Text = "PV '"
            LabelPV1.Visible = True
            lblResf(7).Visible = True
        Else
            LabelPH1.Text = "PE"
            LabelPV1.Visible = False
            lblResf(7).Visible = False
        End If

        '計算データがない場合

        If res1(0) < 0.001 Then
            For i = 0 To 30
                lblResf(i).Text = ""
            Next i
            Return
        End If

        '表示データセット

        If load_flag = 0 Then
            ' Yoh.yoh_dsp fills res with one flag per label and leaves the text in Yoh.m_dsp; a
            ' nonzero flag paints that label red.
            Yoh.yoh_dsp(datf, bar_pla, opt, res1, res2, 0, res, 30)
        Else
            Yoh.yoh_dsp(datf, bar_pla, opt, res3, res4, 1, res, 30)
        End If

        '文字列表示

        For i = 0 To 30
            lblResf(i).Text = Yoh.m_dsp(i)
            If res(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next

        '鉄筋データ表示

        For i = 0 To 3
            ' bar_pla holds four rows: slots 0 to 3 say whether each row is used, 4 to 7 give the
            ' diameter index and 8 to 11 the pitch index. For example, row 2 reads bar_pla(6) and
            ' bar_pla(10). Unused rows select index 9 and index 11, the blank items that the Load
            ' handler appends.
            If bar_pla(i) <= 0 Then
                cboBarKei(i).SelectedIndex = 9
                cboBarPitch(i).SelectedIndex = 11
            Else
                cboBarKei(i).SelectedIndex = bar_pla(4 + i)
                cboBarPitch(i).SelectedIndex = bar_pla(8 + i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Paints picShape white through a short-lived Graphics object, which is disposed right away.
    ''' </summary>
    Private Sub pic_clear()

        Dim g As Graphics

        g = picShape.CreateGraphics

        g.Clear(Color.White)
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Refresh makes picShape repaint itself after the clear, so the picture is redrawn from the
    ''' current buffers by its paint handling.
    ''' </summary>
    Private Sub update_draw()

        pic_clear()
        picShape.Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds the title list by reading each record's title from the work file FilWrk and keeps
    ''' the typed text across Items.Clear. frm_act is 1 throughout, so list changes are ignored by
    ''' the selection handler.
    ''' </summary>
    Private Sub title_set()

        Dim col As String
        Dim i As Integer
        Dim tmp As String

        frm_act = 1

        With cboTitle
            col = .Text
            .Items.Clear()
            ' File number 1 is fixed, so no other code may hold number 1 open while this runs.
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
            For i = 1 To counter
                ' Records are datsize long and binary file positions start at 1, so record i
                ' starts at (i - 1) * datsize + 1; for example, record 3 starts at 2 * datsize +
                ' 1.
                RC6Mod.title_fil(tmp, 1, (i - 1) * RC6Mod.datsize + 1)
                .Items.Add(tmp)
            Next
            FileClose(1)
            .Text = col

        End With

        frm_act = 0

    End Sub

#Region " フォーム関連処理 "

    ''' <summary>
    ''' Sets up the form once: it positions the form, sets the dialog filters, builds the label and
    ''' combo arrays used by show_res, fills the fixed lists and puts default text into the inputs.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load

        load0 = 1

        Me.Text = RC6Mod.frm_caption()
        Me.Left = RC6Mod.cur_left
        ' The form opens 30 pixels below the stored top position.
        Me.Top = RC6Mod.cur_top + 30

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

        ShowInTaskbar = RC6Mod.bTaskBar

        '計算結果列の表示文字格納用配列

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
        lblResf(26) = lblResf26
        lblResf(27) = lblResf27
        lblResf(28) = lblResf28
        lblResf(29) = lblResf29
        lblResf(30) = lblResf30

        'データ表示欄を全てクリア

        Dim i As Integer
        For i = 0 To 30
            lblResf(i).Text = ""
        Next i

        ToolTip1.SetToolTip(lblDatf16, "背面地盤の傾斜角")
        ToolTip1.SetToolTip(lblDatf25, "背面地盤のかさ上げ高さ")
        ToolTip1.SetToolTip(LabelKa, "土圧係数")
        ToolTip1.SetToolTip(LabelMt, "転倒モーメント")
        ToolTip1.SetToolTip(LabelMr, "転倒抵抗モーメント")
        ToolTip1.SetToolTip(Labeld, "底版前端から合力作用位置までの距離")
        ToolTip1.SetToolTip(Labele, "合力作用位置と底版図心のずれ")
        ToolTip1.SetToolTip(LabeleL, "eを底版幅Lで割った値")
        ToolTip1.SetToolTip(LabelSigma, "最大接地圧")

        LabelCol1.Text = LabelCol1.Text & ControlChars.Lf & "(at)"

        cboBarKei(0) = cboBarKei0
        cboBarKei(1) = cboBarKei1
        cboBarKei(2) = cboBarKei2
        cboBarKei(3) = cboBarKei3

        cboBarPitch(0) = cboBarPitch0
        cboBarPitch(1) = cboBarPitch1
        cboBarPitch(2) = cboBarPitch2
        cboBarPitch(3) = cboBarPitch3

        ' Nine diameters plus a blank item, and eleven pitches plus a blank item, put the blanks
        ' at index 9 and index 11, the values show_res selects for unused bar rows.
        For i = 0 To 3
            Dim j As Integer
            For j = 0 To 8
                cboBarKei(i).Items.Add(Yoh.kei(j))
            Next j
            cboBarKei(i).Items.Add("      ")
            cboBarKei(i).SelectedIndex = 9
            For j = 0 To 10
                cboBarPitch(i).Items.Add(Yoh.at_n(j))
            Next j
            cboBarPitch(i).Items.Add("    ")

            cboBarPitch(i).SelectedIndex = 11
        Next

        'Fcの選択
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        ' Fc starts at 21 even though the list holds seven strengths; typed values are also read,
        ' because get_val uses Text.
        cboFc.Text = "21"

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        ' PanelBar sits over picShape at the same position but stays hidden until something shows
        ' it.
        PanelBar.BringToFront()
        PanelBar.Left = picShape.Left
        PanelBar.Top = picShape.Top
        PanelBar.Visible = False

        LinkBar1.Enabled = False
        LinkBar2.Enabled = False

        'データ入力欄を初期化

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
        txtDatf11.Text = ""
        ' The taper inputs 12, 13 and 14 start at 50, 50 and 0.5; all other inputs start blank.
        txtDatf12.Text = "50"
        txtDatf13.Text = "50"
        txtDatf14.Text = "0.5"

        txtDatf15.Text = ""
        txtDatf16.Text = ""
        txtDatf17.Text = ""
        txtDatf18.Text = ""
        txtDatf19.Text = ""
        txtDatf20.Text = ""
        txtDatf21.Text = ""
        txtDatf22.Text = ""
        txtDatf23.Text = ""
        txtDatf24.Text = ""
        txtDatf25.Text = ""
        txtDatf26.Text = ""

        'チェックボタンOFF

        frm_act = 1

        ' frm_act is 1 around these changes, so the selection handler ignores them.
        radPic0.Checked = True

        cboResult.SelectedIndex = 0

        frm_act = 0

    End Sub

    ''' <summary>
    ''' The body runs only while mode is not 1, and mode is then set to 1. When current is 0, the
    ''' form jumps to the last record; if that read fails, Me.Close is called, which
    ''' frmUpdate_Closing turns into hiding the form.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If mode = 1 Then Exit Sub
        mode = 1

        Me.Text = frm_caption()
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                update_draw()
            Else
                Me.Close()
            End If
        End If

        set_stat()
        ' The title list is rebuilt on every run of this body, so it matches counter even when no
        ' record was reloaded.
        title_set()

    End Sub

    ''' <summary>
    ''' Closing is always cancelled and the form only hidden, so the same instance and its field
    ''' values are reused the next time it is shown.
    ''' </summary>
    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Visible = False
    End Sub

#End Region

#Region " 画面関連処理 "

    ''' <summary>
    ''' Saves the title before the user picks a new item, because get_val(1) in the selection
    ''' handler must store this text for the record being left.
    ''' </summary>
    Private Sub cboTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        cur_title = cboTitle.Text

    End Sub

    ''' <summary>
    ''' Marks the wheel event as handled so the wheel cannot change the record, and shows message 98
    ''' instead.
    ''' </summary>
    Private Sub cboTitle_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        RC6Mod.err_100(98, 0)

    End Sub

    ''' <summary>
    ''' Saves the shown record and then loads the one picked in the list. The list is 0-based and
    ''' records are 1-based, so item 4 is record 5.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim n As Integer

        If frm_act = 1 Then Exit Sub

        '現在の表示データを保存
        get_val(1)

        '現在の表示位置に保存
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If

        n = cboTitle.SelectedIndex + 1
        If do_read(n) > 0 Then
            current = n
            show_dat()
            set_ctr()
            show_res()
            set_stat()
            update_draw()
        Else
            ' This assignment is not wrapped in frm_act, so it raises this handler again, which
            ' saves and reloads record current.
            cboTitle.SelectedIndex = current - 1
        End If

    End Sub

#End Region

#Region " メニューイベントの処理 "

    'フォーム関連

    Private Sub mnuNew_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuNew.Click

        ' inf_100(10) returning 0 cancels the action. When t_count is 0, the records are dropped
        ' without asking.
        If t_count > 0 Then

            If inf_100(10) = 0 Then Exit Sub

            t_count = 0

        End If

        ' current 0 tells frmUpdate_Activated to jump to the last record the next time it runs
        ' that branch.
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""

        Me.Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then

            If inf_100(10) = 0 Then Exit Sub

        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            ' The window caption, the title list and the shown record change only when read_data
            ' returns more than 0; the last record, counter, is shown first.
            If RC6Mod.read_data(OpenFileDialog1.FileName, 0) > 0 Then

                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()

                'フォーム動作
                Me.Text = RC6Mod.frm_caption()
                ' The main form's caption shows job_name, the fixed "（追加）" tag and the new file
                ' name.
                Yoh.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                    pic_clear()
                    picShape.Refresh()
                End If
            End If

        End If

    End Sub

    Private Sub mnuName_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles mnuName.Click, _
        mnuNameOld.Click

        Dim tmp As Integer = 0

        ' The late-bound Text of the clicked menu item decides the format: only the old-format
        ' caption sets tmp to 1.
        If sender.text = "旧版の形式で保存(&L)..." Then tmp = 1

        'データを入力された通りに保存

        get_val(0)

        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then

            ' In the old format, the write is bracketed by Yoh.yoh_old_file(1) before and
            ' Yoh.yoh_old_file(2) after; cur_path, cur_name and cur_dir then point at the new
            ' file.
            If tmp = 1 Then Yoh.yoh_old_file(1)

            RC6Mod.write_data(SaveFileDialog1.FileName, tmp, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            If tmp = 1 Then Yoh.yoh_old_file(2)
            Me.Text = RC6Mod.frm_caption()

        End If

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuSave.Click

        'データを入力された通りに保存
        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else

            get_val(0)
            do_write(current)

            ' A plain file is written in place. A zip is rebuilt by writing FilTmp and having
            ' frmWriteZip overwrite cur_path under the name cur_name.
            If RC6Mod.QueryZip(cur_path) = False Then

                RC6Mod.write_data(cur_path, 0, 2)

            Else

                RC6Mod.write_data(FilTmp, 0, 2)
                Dim w As New frmWriteZip
                w.OverwriteZipFile(cur_path, cur_name)
                w.Dispose()

            End If

        End If

    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then

            If inf_100(10) = 0 Then Exit Sub

        End If

        '解凍してtmpへ読込 0=-> FilTmp
        Dim z As New frmReadZip
        z.OpenZipFile()
        ' nStat above 0 means extraction to FilTmp succeeded. The path becomes the zip file, while
        ' the name comes from the file inside it.
        If z.nStat > 0 Then

            If RC6Mod.read_data(FilTmp, 0) > 0 Then

                cur_path = z.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(z.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()

                'フォーム動作
                Me.Text = RC6Mod.frm_caption()
                Yoh.frmMain.Text = job_name & "（追加） - " & cur_name
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                    pic_clear()
                    picShape.Refresh()
                End If

            End If
            ' FilTmp is deleted after any successful extraction, whether or not read_data accepted
            ' the file.
            System.IO.File.Delete(FilTmp)
        End If
        z.Dispose()


    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        '2004-1-28
        '追加

        '書式をファイル形式に変換してinténに書込
        get_val(0)
        do_write(current)

        '0=inten->tmp
        RC6Mod.write_data(FilTmp, 0, 2)

        'zipファイル形式変換&ファイル書込
        Dim w As New frmWriteZip

        w.SaveZipFile()
        ' The path and name are updated only when the dialog reports success; otherwise the
        ' records stay linked to the previous file.
        If w.nStat > 0 Then

            cur_path = w.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(w.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = RC6Mod.frm_caption()
        End If
        w.Dispose()

    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXML.Click

        ' Export needs at least one record; message 12 is shown otherwise.
        If RC6Mod.counter = 0 Then

            'データがありません
            err_100(12, 0)
            Exit Sub

        End If

        If Yoh.load_exp_xml() > 0 Then
            Yoh.yoh_190()
        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        Dim Index As Integer

        If t_count > 0 Then

            If inf_100(10) = 0 Then Exit Sub

        End If

        ' The open dialog starts in the folder of the last XML file used, when there is one.
        If XmlMod.XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog = DialogResult.OK Then

            XmlMod.XmlFileName = OpenFileDialog2.FileName
            ' yoh_200 returns the number of records it imported, and that number becomes counter;
            ' 0 or less leaves everything as it was.
            Index = Yoh.yoh_200()

            If Index > 0 Then

                counter = Index
                ' Clearing cur_name makes the next Save ask for a file name.
                cur_name = ""

                'フォーム動作
                Me.Text = RC6Mod.frm_caption()
                title_set()
                current = counter
                If do_read(current) Then
                    show_dat()
                    set_ctr()
                    show_res()
                    set_stat()
                End If

            End If
        End If

    End Sub

    '試用中は使用できない

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        ' During the trial, PDF output stops with message 99.
        If RC6Mod.bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If RC6Mod.PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(RC6Mod.PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog = DialogResult.OK Then

            ' PdfFileName is set before yoh_pdf runs, and do_calc first stores and shows the
            ' on-screen record.
            RC6Mod.PdfFileName = SaveFileDialog2.FileName

            do_calc()

            Yoh.yoh_pdf()

        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuPrint.Click

        ' During the trial, printing stops with message 99, the same check used for PDF output.
        If RC6Mod.bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        '2008/05/19
        'ダイアログのアクティブ表示の関係上、３回印刷できなくなるバグに対する処理
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings

        If PrintDialog1.ShowDialog() = DialogResult.OK Then

            '念のため再計算
            do_calc()

            ' The page and data counters go back to 1 before every print or preview, so each job
            ' starts from the first page.
            Yoh.set_pr_index()
            RC6Mod.pr_page_count = 1
            RC6Mod.pr_data_count = 1        'すべてのデータを印刷
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = RC6Mod.cur_name
            PrintDocument1.Print()

        End If

    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuPreview.Click

        Dim p As New frmPreview

        '念のため再計算
        do_calc()

        Yoh.set_pr_index()
        RC6Mod.pr_page_count = 1
        RC6Mod.pr_data_count = 1    'すべてのデータを印刷
        PrintDocument1.DocumentName = RC6Mod.cur_name
        p.PrintPreviewControl1.Document = PrintDocument1

        ' OK from the preview leads to mnuPrint_Click, which calculates again and asks for a
        ' printer.
        If p.ShowDialog() = DialogResult.OK Then

            mnuPrint_Click(sender, e)

        End If
        p.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        'job_flg = -1　同一印刷不可
        '          0=print or preview
        job_flg = -1

        If Yoh.load_print_data() > 0 Then

            'データ数指定印刷の場合
            pr_some_data = 1

            '注意：台帳の場合
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If
        ' pr_some_data is 1 only during the print or preview started above, and is reset even when
        ' load_print_data fails.
        pr_some_data = 0

    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuPrnset.Click

        '計算書から呼び出し
        '変数プリンタ設定は台帳と共有のため、Yoh.mdを参照する

        Yoh.load_prn_style()

    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles mnuClose.Click

        Me.Visible = False

    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuEnd.Click

        ' Ends the application by closing the main form; this form only hides itself when closed.
        Yoh.frmMain.Close()

    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuBefore.Click

        show_before()

    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuNext.Click

        show_next()

    End Sub

    ''' <summary>
    ''' Rereads the current record and replaces every input with its stored values, so unsaved
    ''' on-screen edits are discarded. On a failed read, the screen is left alone.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuReturn.Click

        'データを元に戻す

        If do_read(RC6Mod.current) > 0 Then

            show_dat()
            set_ctr()
            show_res()
            update_draw()

        End If

    End Sub

#End Region

End Class
