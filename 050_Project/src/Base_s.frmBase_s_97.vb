' Holds the record-editing form: each record is a set of shared arrays (datf, dati, addi, datf2,
' resf, resf2) plus a title, which get_val fills from the controls and show_dat pushes back, while
' do_write and do_read move them to and from record slots numbered 1 to counter through Base_s.
' Moving to another record follows a common order: collect the screen, write the current slot,
' read the target, then show_dat, set_ctr, show_res, set_stat and update_draw, and only then
' change current. Shared flags tie the handlers together. frm_act = 1 marks changes made by code
' so the title combo handler ignores them. t_count counts calculations, so New, Open and import
' ask before discarding work, and mode limits Activated's first load. Closing the window only
' hides it, so the arrays and counters persist across showings, and the file, ZIP, XML, PDF and
' print commands first store or recompute the on-screen record before handing off to Base_s or the
' file routines.
Partial Public Class frmBase_s0
    Inherits System.Windows.Forms.Form

    '****************************************************************************
    '* 計算処理
    '* 
    '* 戻り値
    '*          0     : 入力エラー
    '*          1     : 正常終了
    '*
    '****************************************************************************
    Private Function do_calc() As Integer

        '計算処理

        '***データを取得***
        get_val()

        ' Collects the screen into the arrays and stores them in slot current. A result of 0 or
        ' less from do_write makes the whole calculation return 0 before anything is shown. On
        ' success t_count grows by one, which is what later makes New, Open, ZIP open and XML
        ' import call inf_100(10) before discarding work.
        If do_write(current) <= 0 Then Return 0

        '***結果を表示***
        show_res()

        t_count += 1
        update_draw()

        Return 1

    End Function

    '****************************************************************************
    '* データを読む
    '* 
    '* 戻り値
    '*
    '****************************************************************************
    Private Function do_read(ByVal n As Integer) As Integer

        ' Loads slot n into the shared fields. Callers treat a result above 0 as success and only
        ' then redisplay or change current, and show_dat reads these same fields right after, so
        ' the loaded values must arrive through them.
        Return Base_s.base_s_ref(datf, dati, resf, addi, datf2, resf2, title, n)

    End Function

    '****************************************************************************
    '* 書き込み
    '* 
    '* 戻り値
    '*
    '****************************************************************************
    Private Function do_write(ByVal n As Integer) As Integer

        ' Stores the shared fields and title into slot n, passing the trailing 0 as it stands.
        ' Callers that stop on failure test for a result of 0 or less; the Save, Save As and ZIP
        ' paths do not check it.
        Return Base_s.base_s_170(datf, dati, resf, addi, datf2, resf2, title, n, 0)

    End Function

    '****************************************************************************
    '* 入力データを取得する
    '* 
    '* 引数
    '*    nStat: 0 = コンボボックスのタイトルを取り出す（初期値）
    '*           1 = 旧タイトルに戻す
    '****************************************************************************
    Private Sub get_val(Optional ByVal nStat As Integer = 0)
        Dim i As Integer

        '***各データを取得***
        dati(0) = cboShape.SelectedIndex

        ' Text boxes do not map to consecutive slots. txtDatf2 to txtDatf4 land in datf(3) to
        ' datf(5) because datf(2) comes from txtFc further down, and txtDatf5 goes to datf(10).
        ' show_dat uses the same mapping in reverse, so any new field must be added to both
        ' methods.
        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(3) = str_to_float(txtDatf2.Text)
        datf(4) = str_to_float(txtDatf3.Text)
        datf(5) = str_to_float(txtDatf4.Text)
        datf(10) = str_to_float(txtDatf5.Text)

        ' txtDati2 to txtDati9 fill dati(3) to dati(8), dati(10) and dati(11). dati(9) is skipped
        ' because it is filled later from chkRib.
        dati(3) = str_to_int(txtDati2.Text, 0)
        dati(4) = str_to_int(txtDati3.Text, 0)
        dati(5) = str_to_int(txtDati4.Text, 0)
        dati(6) = str_to_int(txtDati5.Text, 0)
        dati(7) = str_to_int(txtDati6.Text, 0)
        dati(8) = str_to_int(txtDati7.Text, 0)
        dati(10) = str_to_int(txtDati8.Text, 0)
        dati(11) = str_to_int(txtDati9.Text, 0)

        ' The txtSvf boxes fill datf(6) to datf(9), datf(11) and datf(12), skipping datf(10),
        ' which txtDatf5 already set.
        datf(6) = str_to_float(txtSvf10.Text)
        datf(7) = str_to_float(txtSvf11.Text)
        datf(8) = str_to_float(txtSvf12.Text)
        datf(9) = str_to_float(txtSvf13.Text)
        datf(11) = str_to_float(txtSvf14.Text)
        datf(12) = str_to_float(txtSvf15.Text)

        ' datf2 holds the second set of forces. show_res treats absolute values summing to 0.1 or
        ' less as no second case.
        datf2(0) = str_to_float(txtDatf6.Text)
        datf2(1) = str_to_float(txtDatf7.Text)
        datf2(2) = str_to_float(txtDatf8.Text)

        For i = 0 To 5
            ' Relies on the txtAddi control array that Load fills, so get_val must not run before
            ' Load.
            addi(i) = str_to_int(txtAddi(i).Text, 0)
        Next i

        dati(9) = bool_to_int(chkRib.Checked)

        ' The three radio buttons become 0, 1 or 2 in dati(12). If none is checked, the Else
        ' branch stores 2, the same as radSvi12. show_dat maps 0 and 1 back and anything else to
        ' radSvi12.
        If radSvi10.Checked = True Then
            dati(12) = 0
        ElseIf radSvi11.Checked Then
            dati(12) = 1
        Else
            dati(12) = 2
        End If

        ' The checkbox states are converted with bool_to_int, and show_dat reads each of them back
        ' with int_to_bool from the same index.
        dati(17) = bool_to_int(chkFs.Checked)
        dati(18) = bool_to_int(chkFt.Checked)
        dati(13) = bool_to_int(chkHoyu.Checked)
        dati(14) = bool_to_int(chkBolt.Checked)
        dati(16) = bool_to_int(chkAlpha.Checked)

        dati(15) = cboMat.SelectedIndex

        datf(2) = str_to_float(txtFc.Text)

        ' With nStat 0 the typed combo text becomes the title and is remembered in cur_title. With
        ' nStat 1 the saved cur_title is used instead, because after the user picks another title
        ' the combo text already shows the new choice, not the title of the record being saved.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            '旧タイトルに戻す
            title = cur_title
        End If

        '*** タイトルを更新 ***
        frm_act = 1
        ' current is 1-based while combo items are 0-based, so record 3 is item 2. frm_act is held
        ' at 1 around this write so cboTitle_SelectedIndexChanged returns at once instead of
        ' treating it as a user selection. Any exception from the item write is swallowed, and the
        ' title then stays only in the title field.
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
            'Windows98 対策
        End Try
        frm_act = 0

    End Sub

    '****************************************************************************
    '* 部材種別の表示
    '* 
    '****************************************************************************
    Private Sub set_ctr()

        Dim i As Integer

        Dim bFlag As Boolean

        ' Indices 0 to 2 use the five-label section layout and anything else uses the pipe layout;
        ' within the first group only index 0 disables txtDati7. A SelectedIndex of -1 (nothing
        ' selected) is below 3 and not 0, so it gets the same controls as indices 1 and 2.
        i = cboShape.SelectedIndex
        If i < 3 Then
            lblSection0.Text = "sd"    'D
            lblSection1.Text = "sb"    'B
            lblSection2.Text = "tw"
            lblSection3.Text = "tf"    'T
            lblSection4.Text = "r"     'r
            txtAddi(3).Enabled = True  'rf
            txtAddi(4).Enabled = True  'as
            LabelB.Enabled = True
            txtDati5.Enabled = True
            If i = 0 Then
                'H形鋼
                LabelG.Enabled = False
                ' Clearing txtDati7 as well as disabling it means the next get_val reads an empty
                ' box into dati(8) rather than a stale value.
                txtDati7.Text = ""
                txtDati7.Enabled = False
            Else
                'BOX
                LabelG.Enabled = True
                txtDati7.Enabled = True
            End If
        Else
            'パイプ
            lblSection0.Text = "sd"    'D
            lblSection1.Text = "t"     'T
            lblSection2.Text = "r"     'r
            lblSection3.Text = ""
            lblSection4.Text = ""
            txtAddi(3).Enabled = False 'rf
            txtAddi(4).Enabled = False 'as
            LabelB.Enabled = False
            ' For pipes txtDati5 is emptied for the same reason, so no stale value is read back
            ' into dati(6).
            txtDati5.Text = ""
            txtDati5.Enabled = False

            LabelG.Enabled = True
            txtDati7.Enabled = True
        End If

        ' Each optional block follows the same rule: the checkbox or radio button that turns a
        ' feature on enables the labels and inputs that only apply to it.
        bFlag = chkRib.Checked
        LabelRibT.Enabled = bFlag
        LabelRibH.Enabled = bFlag
        txtDati8.Enabled = bFlag
        txtDati9.Enabled = bFlag

        '根巻き柱の幅・せい
        bFlag = radSvi11.Checked
        LabelFs.Enabled = bFlag
        txtSvf10.Enabled = bFlag
        chkFs.Enabled = bFlag
        chkFt.Enabled = bFlag
        ' When radSvi11 is on and chkFs is checked, LabelFs and txtSvf10 are turned back off after
        ' the lines above enabled them, so these two steps must stay in this order.
        If bFlag = True And chkFs.Checked = True Then
            LabelFs.Enabled = False
            txtSvf10.Enabled = False
        End If

        '充腹壁の天端幅・底幅
        bFlag = radSvi12.Checked
        LabelConB.Enabled = bFlag
        LabelConD.Enabled = bFlag
        txtSvf11.Enabled = bFlag
        txtSvf12.Enabled = bFlag

        'ホゾ
        bFlag = chkHoyu.Checked
        chkBolt.Enabled = bFlag
        LabelGamma.Enabled = bFlag
        txtSvf13.Enabled = bFlag

        'ボルト
        LabelAlpha.Enabled = bFlag
        txtSvf14.Enabled = bFlag
        LabelBolt.Enabled = bFlag
        txtSvf15.Enabled = bFlag
        chkAlpha.Enabled = bFlag

        ' Worked cases with chkHoyu on. If chkBolt is off, LabelAlpha, txtSvf14 and chkAlpha are
        ' disabled while txtSvf15 stays enabled. If chkBolt is on, txtSvf15 is disabled. If
        ' chkAlpha is also on, txtSvf14 is disabled too, while chkAlpha itself stays enabled.
        If chkHoyu.Checked = True Then
            If chkBolt.Checked = True Then
                LabelBolt.Enabled = False
                txtSvf15.Enabled = False
                If chkAlpha.Checked = True Then
                    LabelAlpha.Enabled = False
                    txtSvf14.Enabled = False
                End If
            Else
                LabelAlpha.Enabled = False
                txtSvf14.Enabled = False
                chkAlpha.Enabled = False
            End If
        End If

    End Sub

    '****************************************************************************
    '* 状態表示
    '* 
    '****************************************************************************
    Private Sub set_stat()

        ' Shows the position as "current / counter", for example "2 / 5". All four navigation
        ' controls are first enabled and then switched off at the ends. With counter = 1 both
        ' tests match, so previous and next are both disabled.
        lblCount.Text = CStr(current) + " / " + CStr(counter)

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

    '****************************************************************************
    '* 前のデータを読み込んで表示
    '* 
    '****************************************************************************
    Private Sub show_before()
        ' The edited record is written back to its own slot before the neighbour is read, so
        ' unsaved edits are kept. If either step returns 0 or less, nothing on screen changes and
        ' current stays put. set_stat disables mnuBefore at record 1, so this menu path does not
        ' ask for slot 0.
        get_val()
        If do_write(current) <= 0 Then Return
        If do_read(current - 1) <= 0 Then Return

        show_dat()
        set_ctr()
        show_res()
        current = current - 1
        set_stat()
        update_draw()


    End Sub

    '****************************************************************************
    '* 次のデータを読み込んで表示
    '* 
    '****************************************************************************
    Private Sub show_next()
        ' Same order as show_before, moving to current + 1. set_stat disables mnuNext at the last
        ' record.
        get_val()
        If do_write(current) <= 0 Then Return
        If do_read(current + 1) <= 0 Then Return

        show_dat()
        set_ctr()
        show_res()
        current = current + 1
        set_stat()
        update_draw()

    End Sub

    '****************************************************************************
    '* データを表示する
    '* 
    '****************************************************************************
    Private Sub show_dat()
        Dim i As Integer

        ' frm_act stays 1 for the whole refill, so setting cboTitle and the other controls is not
        ' taken as user input by handlers that check it.
        frm_act = 1

        '***データを表示***

        cboShape.SelectedIndex = dati(0)

        ' The indices here mirror get_val exactly; the second float_to_str argument 0 is passed as
        ' it stands.
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(3), 0)
        txtDatf3.Text = float_to_str(datf(4), 0)
        txtDatf4.Text = float_to_str(datf(5), 0)
        txtDatf5.Text = float_to_str(datf(10), 0)

        txtDati2.Text = CStr(dati(3))
        txtDati3.Text = CStr(dati(4))
        txtDati4.Text = CStr(dati(5))
        txtDati5.Text = CStr(dati(6))
        txtDati6.Text = CStr(dati(7))
        txtDati7.Text = CStr(dati(8))
        txtDati8.Text = CStr(dati(10))
        txtDati9.Text = CStr(dati(11))

        txtSvf10.Text = float_to_str(datf(6), 0)
        txtSvf11.Text = float_to_str(datf(7), 0)
        txtSvf12.Text = float_to_str(datf(8), 0)
        txtSvf13.Text = float_to_str(datf(9), 0)
        txtSvf14.Text = float_to_str(datf(11), 0)
        txtSvf15.Text = float_to_str(datf(12), 0)

        txtDatf6.Text = float_to_str(datf2(0), 0)
        txtDatf7.Text = float_to_str(datf2(1), 0)
        txtDatf8.Text = float_to_str(datf2(2), 0)

        For i = 0 To 5
            ' An addi value of 0 is shown as an empty box rather than "0".
            If addi(i) = 0 Then
                txtAddi(i).Text = ""
            Else
                txtAddi(i).Text = CStr(addi(i))
            End If
        Next i

        chkRib.Checked = int_to_bool(dati(9))

        ' Any dati(12) other than 0 or 1 selects radSvi12, matching get_val's fallback to 2.
        If dati(12) = 0 Then
            radSvi10.Checked = True
        ElseIf dati(12) = 1 Then
            radSvi11.Checked = True
        Else
            radSvi12.Checked = True
        End If

        chkFs.Checked = int_to_bool(dati(17))
        chkFt.Checked = int_to_bool(dati(18))

        chkHoyu.Checked = int_to_bool(dati(13))

        chkBolt.Checked = int_to_bool(dati(14))

        chkAlpha.Checked = int_to_bool(dati(16))

        ' Assigning a dati(15) outside the list's range makes the ComboBox throw
        ' ArgumentOutOfRangeException.
        cboMat.SelectedIndex = dati(15)

        txtFc.Text = float_to_str(datf(2), 0)

        ' cur_title is reset to the loaded title so that a later get_val(1) restores this record's
        ' title.
        cboTitle.Text = title
        cur_title = title


        frm_act = 0

    End Sub

    '****************************************************************************
    '* 結果を表示する
    '* 
    '****************************************************************************
    Private Sub show_res()
        Dim i As Integer
        Dim datf2tmp() As Single
        Dim resi2tmp() As Integer

        ' resi is a local array of MAX_RESF + 1 flags handed to base_s_dsp along with the display
        ' strings in Base_s.m_dsp. Flag 0 paints a label black, -1 blue and any other value red.
        Dim resi(MAX_RESF) As Integer

        Base_s.base_s_dsp(datf, dati, resf, resi, MAX_RESF)

        ' The loop reaches lblResf(MAX_RESF), and Load fills lblResf only for indices 0 to 20, so
        ' MAX_RESF must not exceed 20.
        For i = 0 To MAX_RESF
            lblResf(i).Text = Base_s.m_dsp(i)
            If resi(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            ElseIf resi(i) = -1 Then
                lblResf(i).ForeColor = Color.Blue
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i

        'アンカーボルト本数
        txtDati3.Text = CStr(dati(4))

        ' dati(4) is copied back into txtDati3 after base_s_dsp, so the value it holds then
        ' replaces what was typed. Worked case: datf2 values of 0, 0.05 and -0.04 sum to 0.09 in
        ' absolute value, so the 17 second-case labels are blanked and the method returns here.
        If Math.Abs(datf2(0)) + Math.Abs(datf2(1)) + Math.Abs(datf2(2)) <= 0.1 Then
            For i = 0 To 16
                lblResf_2(i).Text = ""
            Next i
            Return
        End If
        ReDim datf2tmp(12)
        ReDim resi2tmp(MAX_RESF)

        ' The substitution lines sit inside the loop, so in the pass with i = 10 the copy of
        ' datf(10) is immediately replaced by datf2(0). The finished array is datf with slots 10,
        ' 4 and 5 replaced by datf2(0), datf2(1) and datf2(2).
        For i = 0 To 12
            datf2tmp(i) = datf(i)
            datf2tmp(10) = datf2(0)
            datf2tmp(4) = datf2(1)
            datf2tmp(5) = datf2(2)
        Next i


        ' The second call uses resf2 and its own flag array but the same dati. The labels below
        ' read Base_s.m_dsp again, now after this second call.
        Base_s.base_s_dsp(datf2tmp, dati, resf2, resi2tmp, MAX_RESF)

        ' Only indices 0 to 16 have second-case labels, although resi2tmp holds MAX_RESF + 1
        ' flags.
        For i = 0 To 16
            lblResf_2(i).Text = Base_s.m_dsp(i)
            If resi2tmp(i) = 0 Then
                lblResf_2(i).ForeColor = Color.Black
            ElseIf resi2tmp(i) = -1 Then
                lblResf_2(i).ForeColor = Color.Blue
            Else
                lblResf_2(i).ForeColor = Color.Red
            End If
        Next i

        ' Indices 18 to 20 of the second result have no labels of their own. When a flag there is
        ' exactly 1, its text replaces the matching main label in red; other values leave the
        ' first-case text.
        For i = 18 To 20
            If resi2tmp(i) = 1 Then
                lblResf(i).Text = Base_s.m_dsp(i)
                lblResf(i).ForeColor = Color.Red
            End If
        Next i

    End Sub

    '****************************************************************************
    '* 図面消去
    '* 
    '****************************************************************************
    Private Sub pic_clear()
        Dim g As Graphics

        ' Paints the picture box white through a temporary Graphics from CreateGraphics, disposed
        ' straight after. Such drawing is not kept by the control and lasts only until its next
        ' paint.
        g = picShape.CreateGraphics

        g.Clear(Color.White)

        g.Dispose()

    End Sub

    '****************************************************************************
    '* 図面更新
    '* 
    '****************************************************************************
    Private Sub update_draw()
        'フレームを消す
        pic_clear()

        '更新
        picShape.Refresh()

    End Sub

    '****************************************************************************
    '* タイトルを設定する
    '* 
    '****************************************************************************
    Private Sub title_set()

        Dim i As Integer
        Dim strtmp As String
        Dim tmp As String

        ' Rebuilds the title list from the work file FilWrk. Record i starts at byte (i - 1) *
        ' datsize + 1, so with a datsize of 100, record 3 starts at byte 201. The typed text is
        ' kept in tmp and restored after Items.Clear, and frm_act is 1 throughout so clearing and
        ' refilling the list is not handled as a selection.
        frm_act = 1

        tmp = cboTitle.Text
        cboTitle.Items.Clear()

        ' File number 1 is fixed, so no other file may be open on number 1 while this runs, since
        ' FileOpen raises an error for a number already in use.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' With counter 0 the loop does not run and the list stays empty.
        For i = 1 To counter
            title_fil(strtmp, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(strtmp)
        Next i

        FileClose(1)

        cboTitle.Text = tmp

        frm_act = 0

    End Sub

    '****************************************************************************
    '* ロード時
    '* 
    '****************************************************************************
    Private Sub frmUpdate_Load(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                        Handles MyBase.Load
        Dim i As Integer

        load0 = 1
        Me.Text = frm_caption()
        Me.Left = cur_left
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

        ' Builds lblResf, lblResf_2 and txtAddi as index-addressable arrays of the designer
        ' controls, which show_res, get_val, show_dat and set_ctr address by number. Their sizes
        ' (21, 17 and 6) are the index limits those loops depend on.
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

        For i = 0 To 20
            lblResf(i).Text = ""
        Next i

        lblResf_2(0) = lblResf2_0
        lblResf_2(1) = lblResf2_1
        lblResf_2(2) = lblResf2_2
        lblResf_2(3) = lblResf2_3
        lblResf_2(4) = lblResf2_4
        lblResf_2(5) = lblResf2_5
        lblResf_2(6) = lblResf2_6
        lblResf_2(7) = lblResf2_7
        lblResf_2(8) = lblResf2_8
        lblResf_2(9) = lblResf2_9
        lblResf_2(10) = lblResf2_10
        lblResf_2(11) = lblResf2_11
        lblResf_2(12) = lblResf2_12
        lblResf_2(13) = lblResf2_13
        lblResf_2(14) = lblResf2_14
        lblResf_2(15) = lblResf2_15
        lblResf_2(16) = lblResf2_16

        For i = 0 To 16
            lblResf_2(i).Text = ""
        Next i

        txtAddi(0) = txtAddi0
        txtAddi(1) = txtAddi1
        txtAddi(2) = txtAddi2
        txtAddi(3) = txtAddi3
        txtAddi(4) = txtAddi4
        txtAddi(5) = txtAddi5

        For i = 0 To 5
            txtAddi(i).Text = ""
        Next i

        ToolTip1.SetToolTip(LabelT, "ベースプレートの厚さ")
        ToolTip1.SetToolTip(LabelD, "ベースプレートのせい")
        ToolTip1.SetToolTip(LabelB, "ベースプレートの幅")
        ToolTip1.SetToolTip(LabelA, "アンカーボルトの縁端距離")
        ToolTip1.SetToolTip(LabelG, "アンカーボルト中心からリブプレートまでの距離")
        ToolTip1.SetToolTip(LabelRibT, "リブプレートの厚さ")
        ToolTip1.SetToolTip(LabelRibH, "リブプレートのせい")
        ToolTip1.SetToolTip(LabelNL, "長期の軸力")
        ToolTip1.SetToolTip(LabelNE, "地震時の軸力")
        ToolTip1.SetToolTip(LabelMS, "短期の曲げ")
        ToolTip1.SetToolTip(LabelQS, "短期のせん断力")
        ToolTip1.SetToolTip(LabelNE2, "地震時の軸力")
        ToolTip1.SetToolTip(LabelMS2, "短期の曲げ")
        ToolTip1.SetToolTip(LabelQS2, "短期のせん断力")
        ToolTip1.SetToolTip(LabelConB, "根巻き柱の幅")
        ToolTip1.SetToolTip(LabelConD, "根巻き柱のせい")

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDati2.Text = ""
        txtDati3.Text = ""
        txtDati4.Text = ""
        txtDati5.Text = ""
        txtDati6.Text = ""
        txtDati7.Text = ""
        txtDati8.Text = ""
        txtDati9.Text = ""
        txtSvf10.Text = ""
        txtSvf11.Text = ""
        txtSvf12.Text = ""
        txtSvf13.Text = ""
        txtSvf14.Text = ""
        txtSvf15.Text = ""

        ' radPic0 is checked while frm_act is 1, so handlers that check the flag treat it as a
        ' change made by code.
        frm_act = 1

        radPic0.Checked = True

        frm_act = 0

    End Sub

    '****************************************************************************
    '* アクティブになった時
    '* 
    '****************************************************************************
    Private Sub frmUpdate_Activated(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                        Handles Me.Activated

        ' Activated fires every time the window regains focus, so the mode test lets the loading
        ' below run only while mode is not yet 1.
        If mode = 1 Then Return
        mode = 1

        Me.Text = frm_caption()
        ' current = 0 means no record is on screen, so the last record (slot counter) is loaded.
        ' If that read fails the form is closed, which the Closing handler turns into hiding.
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
        ' set_stat and title_set run even when current was already set, refreshing the position
        ' display and the title list.
        set_stat()

        title_set()

    End Sub

    '****************************************************************************
    '* 終了時
    '* 
    '****************************************************************************
    Private Sub frmUpdate_Closing(ByVal sender As Object, _
                                  ByVal e As System.ComponentModel.CancelEventArgs) _
                        Handles Me.Closing

        ' Closing is cancelled and the form is only hidden, so its arrays, counters and control
        ' arrays survive and the same instance can be shown again. mnuClose does the same
        ' directly.
        e.Cancel = True
        Me.Visible = False

    End Sub

    '****************************************************************************
    '* タイトルのコンボボックス（落とした時）
    '* 
    '****************************************************************************
    Private Sub cboTitle_DropDown(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                        Handles cboTitle.DropDown

        ' Captures the title of the current record before the user picks another item, for use by
        ' get_val(1) in cboTitle_SelectedIndexChanged.
        cur_title = cboTitle.Text

    End Sub

    '****************************************************************************
    '* タイトルのコンボボックス（マウスホイール操作時）
    '* 
    '****************************************************************************
    Private Sub cboTitle_MouseWheel(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) _
                            Handles cboTitle.MouseWheel

        ' Marks the wheel event handled so scrolling over the combo does not switch records, then
        ' calls err_100(98, 0).
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)

    End Sub

    '****************************************************************************
    '* タイトルのコンボボックス（コンボボックスの項目選択）
    '* 
    '****************************************************************************
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) _
                        Handles cboTitle.SelectedIndexChanged

        'プログラムでコンボボックスを変更した場合は何もしない
        If frm_act = 1 Then Return

        '***前データを書き込み***
        get_val(1)
        ' By the time this runs the combo already shows the new choice, so get_val(1) saves the
        ' old record under cur_title. If the write fails, the selection is put back to item
        ' current - 1 under frm_act so this handler does not run again.
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Return
        End If

        '***選択データを読み込み***
        If do_read(cboTitle.SelectedIndex + 1) <= 0 Then
            'タイトルを元に戻す
            cboTitle.SelectedIndex = current - 1
            Return
        End If
        ' Selected index 0 maps to record 1, and current is updated only after the read succeeded.
        current = cboTitle.SelectedIndex + 1

        '***表示***
        show_dat()
        set_ctr()
        show_res()
        set_stat()
        update_draw()

    End Sub

    '****************************************************************************
    '* メニュー項目　新規作成選択時
    '* 
    '****************************************************************************
    Private Sub mnuNew_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                        Handles mnuNew.Click

        ' When calculations have been made, inf_100(10) decides: 0 cancels, and any other value
        ' clears t_count and continues. counter and current at 0 with empty cur_name and cur_path
        ' leave no record loaded. The form then hides, so the next Activated that runs its body
        ' finds current = 0.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Return
            t_count = 0
        End If

        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""

        Me.Visible = False

    End Sub

    '****************************************************************************
    '* メニュー項目　開く選択時
    '* 
    '****************************************************************************
    Private Sub mnuOpen_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                        Handles mnuOpen.Click

        Dim n As Integer
        Dim rtn As Integer

        ' If inf_100(10) returns 0 the open is cancelled; t_count is left as it is.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Return
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A read_data result of 1 triggers Base_s.base_s_convert before use, and any result
            ' above 0 counts as loaded.
            rtn = read_data(OpenFileDialog1.FileName, 1)
            If rtn = 1 Then
                Base_s.base_s_convert()
            End If

            If rtn > 0 Then

                cur_path = OpenFileDialog1.FileName

                cur_name = IO.Path.GetFileNameWithoutExtension(cur_path)

                cur_dir = IO.Path.GetDirectoryName(cur_path)

                put_recent_file()

                Me.Text = frm_caption()

                ' The main form's caption is built from job_name, the "（追加）" tag and the file
                ' name.
                Base_s.frmMain.Text = job_name + "（追加）" + " - " + cur_name

                title_set()

                ' After a load the last record is shown; a read result of exactly 0 stops before
                ' any display.
                current = counter
                n = do_read(current)
                If n = 0 Then Return

                show_dat()
                set_ctr()
                show_res()
                set_stat()
                pic_clear()
                picShape.Refresh()

            End If

        End If

    End Sub

    '****************************************************************************
    '* メニュー項目　名前をつけて選択時
    '* 
    '****************************************************************************
    Private Sub mnuName_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                        Handles mnuName.Click, mnuNameOld.Click

        Dim nType As Integer

        ' This handler serves two menu items and tells them apart only by the sender's caption,
        ' read late-bound. "旧版の形式で保存(&L)..." selects type 2 and anything else type 0, so renaming
        ' that item changes which format is written.
        nType = 0
        If sender.text = "旧版の形式で保存(&L)..." Then nType = 2

        '***データを取得***
        get_val()

        '***メモリを上書き***
        do_write(current)

        ' The screen is stored in slot current before the dialog opens, so even a cancelled dialog
        ' leaves the edits in memory.
        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The path variables then follow the chosen file, and later Save calls reuse cur_path
            ' and cur_name.
            write_data(SaveFileDialog1.FileName, nType, 1)

            cur_path = SaveFileDialog1.FileName

            cur_name = IO.Path.GetFileNameWithoutExtension(cur_path)

            cur_dir = IO.Path.GetDirectoryName(cur_path)

            put_recent_file()

            Me.Text = frm_caption()

        End If

    End Sub

    '****************************************************************************
    '* メニュー項目　上書き選択時
    '* 
    '****************************************************************************
    Private Sub mnuSave_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                        Handles mnuSave.Click

        '***保存してない場合は名前を付けて保存***
        If cur_name = "" Then

            ' An empty cur_name sends Save to the Save As handler with mnuSave as sender. Its
            ' caption does not match the old-format text, so the file is written as type 0. This
            ' applies after New or an XML import, or when nothing has been saved yet.
            mnuName_Click(sender, e)


        Else
            '***データを取得***
            get_val()

            '***メモリを上書き***
            do_write(current)

            ' QueryZip chooses the route. A plain file is rewritten in place as type 0. A ZIP is
            ' first written to FilTmp, and then frmWriteZip.OverwriteZipFile is given cur_path and
            ' cur_name.
            If QueryZip(cur_path) = False Then
                'ZIP形式でない
                write_data(cur_path, 0, 1)
            Else
                '一度退避させる
                write_data(FilTmp, 0, 1)

                Dim f As New frmWriteZip
                f.OverwriteZipFile(cur_path, cur_name)

                f.Dispose()

            End If

        End If

    End Sub

    '****************************************************************************
    '* メニュー項目　開く（ZIP形式）選択時
    '* 
    '****************************************************************************
    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                        Handles mnuOpenZip.Click

        Dim n As Integer
        Dim rtn As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Return
        End If

        ' frmReadZip must leave nStat above 0 for the open to go on; the data are then read from
        ' FilTmp.
        Dim f As New frmReadZip
        f.OpenZipFile()

        If f.nStat <= 0 Then
            f.Dispose()
            Return
        End If


        ' After this point FilTmp is deleted before returning, whatever read_data returned.
        rtn = read_data(FilTmp, 1)

        If rtn = 1 Then
            Base_s.base_s_convert()
        End If

        Dim strTmp2 As String

        If rtn > 0 Then

            ' cur_path becomes the ZIP archive itself, while cur_name comes from the inner file
            ' name, so captions show the inner name.
            cur_path = f.strZip

            strTmp2 = f.strFile

            cur_name = IO.Path.GetFileNameWithoutExtension(strTmp2)

            cur_dir = IO.Path.GetDirectoryName(cur_path)

            put_recent_file()

            Me.Text = frm_caption()

            Base_s.frmMain.Text = job_name + "（追加）" + " - " + cur_name

            title_set()

            current = counter
            n = do_read(current)
            ' Here the display runs for any read result other than 0.
            If n <> 0 Then

                show_dat()
                set_ctr()
                show_res()
                set_stat()
                pic_clear()
                picShape.Refresh()

            End If

        End If

        '一時ファイルを削除する

        IO.File.Delete(FilTmp)


        f.Dispose()

    End Sub

    '****************************************************************************
    '* メニュー項目　名前をつけて（ZIP形式）選択時
    '* 
    '****************************************************************************
    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                        Handles mnuSaveZip.Click

        'データを取得
        get_val()

        '***メモリを上書き***
        do_write(current)

        '一度退避させる
        write_data(FilTmp, 0, 1)

        ' The record is stored and the whole data set written to FilTmp before the ZIP dialog
        ' opens. frmWriteZip's nStat then decides whether the path and name variables are updated.
        Dim f As New frmWriteZip
        f.SaveZipFile()

        If f.nStat <= 0 Then
            f.Dispose()
            Return
        End If

        cur_path = f.strZip

        cur_name = IO.Path.GetFileNameWithoutExtension(f.strFile)

        cur_dir = IO.Path.GetDirectoryName(cur_path)

        put_recent_file()

        Me.Text = frm_caption()


        f.Dispose()

    End Sub

    '****************************************************************************
    '* メニュー項目　PDF出力選択時
    '* 
    '****************************************************************************
    Private Sub mnuPdf_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                        Handles mnuPdf.Click

        ' In trial mode, PDF output is refused with err_100(99, 1).
        If bTrial = True Then
            err_100(99, 1)
            Return
        End If

        ' The dialog starts in the folder of the last PDF written; an empty PdfFileName keeps the
        ' dialog's default folder.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then

            PdfFileName = SaveFileDialog2.FileName
            ' do_calc stores and redisplays the current record before base_s_pdf runs; its result
            ' is not checked.
            do_calc()

            Base_s.base_s_pdf()


        End If

    End Sub

    '****************************************************************************
    '* メニュー項目　XML出力選択時
    '* 
    '****************************************************************************
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                        Handles mnuExpXml.Click

        Dim rtn As Integer


        ' Export needs at least one record; with counter 0, err_100(12, 0) is called instead.
        If counter = 0 Then
            err_100(12, 0)
            Return
        End If

        ' load_exp_xml must return above 0 before base_s_190 receives the shared arrays and title.
        rtn = Base_s.load_exp_xml()
        If rtn <= 0 Then Return

        Base_s.base_s_190(datf, dati, resf, addi, datf2, resf2, title)

    End Sub

    '****************************************************************************
    '* メニュー項目　XML読み込み選択時
    '* 
    '****************************************************************************
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                        Handles mnuImpXml.Click

        Dim rtn As Integer

        If t_count > 0 Then
            rtn = inf_100(10)
            If rtn = 0 Then Return
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
        Else
            Return
        End If


        ' base_s_200 returns the number of records read, which becomes counter; 0 or less leaves
        ' everything as it was. cur_name is then cleared so the next Save goes to Save As rather
        ' than overwriting the previously opened file.
        rtn = Base_s.base_s_200(datf, dati, resf, addi, datf2, resf2, title)

        If rtn <= 0 Then Return

        '*** Xmlファイルから読み込み成功 ***

        counter = rtn

        cur_name = ""

        Me.Text = frm_caption()

        title_set()

        current = counter

        If do_read(current) = 0 Then Return

        'データを表示する
        show_dat()

        '部材種別を表示する
        set_ctr()

        '結果を表示する
        show_res()

        set_stat()


    End Sub

    '****************************************************************************
    '* メニュー項目　印刷選択時
    '* 
    '****************************************************************************
    Private Sub mnuPrint_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                        Handles mnuPrint.Click

        If bTrial = True Then
            err_100(99, 1)
            Return
        End If

        ' A new PrinterSettings starts from the default printer each time, so earlier dialog
        ' choices are not carried over.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings

        If Not PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then Return

        do_calc()

        ' do_calc has stored the current record and refreshed its results, and both print counters
        ' restart at 1 before printing begins.
        pr_page_count = 1

        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

        PrintDocument1.DocumentName = cur_name

        PrintDocument1.Print()

    End Sub

    '****************************************************************************
    '* メニュー項目　印刷プレビュー選択時
    '* 
    '****************************************************************************
    Private Sub mnuPreview_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                        Handles mnuPreview.Click

        Dim Pre2 As New frmPreview

        ' Pressing OK in the preview goes through mnuPrint_Click, so the trial check and the
        ' printer dialog apply there.
        do_calc()

        pr_page_count = 1

        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name

        Pre2.PrintPreviewControl1.Document = PrintDocument1

        If Pre2.ShowDialog = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If

        Pre2.Dispose()

    End Sub

    '****************************************************************************
    '* メニュー項目　複数データ印刷選択時
    '* 
    '****************************************************************************
    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                        Handles mnuDataPrint.Click

        ' job_flg is set to -1 first so the branch below reflects the choice made in
        ' load_print_data: 1 prints and any other value previews. pr_some_data is 1 only during
        ' that print or preview and is reset to 0 on every exit.
        job_flg = -1

        If Base_s.load_print_data() > 0 Then

            pr_some_data = 1

            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If

        End If

        pr_some_data = 0


    End Sub

    '****************************************************************************
    '* メニュー項目　表示スタイル選択時
    '* 
    '****************************************************************************
    Private Sub mnuPrnset_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                        Handles mnuPrnset.Click

        Base_s.load_prn_style()

    End Sub

    '****************************************************************************
    '* メニュー項目　閉じる選択時
    '* 
    '****************************************************************************
    Private Sub mnuClose_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                        Handles mnuClose.Click

        Me.Visible = False

    End Sub

    '****************************************************************************
    '* メニュー項目　終了選択時
    '* 
    '****************************************************************************
    Private Sub mnuEnd_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                        Handles mnuEnd.Click

        ' Closes the main form rather than this one.
        Base_s.frmMain.Close()

    End Sub

    '****************************************************************************
    '* メニュー項目　前のデータを表示選択時
    '* 
    '****************************************************************************
    Private Sub mnuBefore_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                        Handles mnuBefore.Click

        show_before()

    End Sub

    '****************************************************************************
    '* メニュー項目　次のデータを表示選択時
    '* 
    '****************************************************************************
    Private Sub mnuNext_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                        Handles mnuNext.Click

        show_next()

    End Sub

    '****************************************************************************
    '* メニュー項目　元に戻す選択時
    '* 
    '****************************************************************************
    Private Sub mnuReturn_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                        Handles mnuReturn.Click

        ' Reloads slot current over the screen without writing first, discarding edits made since
        ' the last write; t_count is unchanged.
        If do_read(current) <= 0 Then Return
        show_dat()
        set_ctr()
        show_res()
        update_draw()


    End Sub

End Class
