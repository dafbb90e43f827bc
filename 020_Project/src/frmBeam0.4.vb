' Edits a sequence of beam records one at a time, with current as the 1-based position and counter
' as the total, through shared arrays (datf1, datf2, dati1, dati2, opt, resf, title, l_name,
' r_name). get_val copies the controls into those arrays and do_write stores them for a record;
' do_read loads a record back into the arrays and show_dat copies them onto the controls. set_ctr,
' show_res and set_stat then refresh the enabled states, the result labels and the position
' display. Navigation, saving and exporting always write the displayed record before anything
' else, so edits on screen are not lost. The menu handlers read and write whole files and then
' reload the last record.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Windows.Forms
Imports C1.C1Zip
Partial Public Class frmBeam0
    Inherits System.Windows.Forms.Form

#Region "Private Function"

    ''' <summary>
    ''' Returns 1 only when the write succeeds; otherwise the function value keeps its Integer
    ''' default of 0. On success the results are shown and t_count goes up, and the New, Open and
    ''' import handlers read that count to ask whether to save first.
    ''' </summary>
    Private Function do_calc() As Integer

        get_val()

        '入力データの書き込み
        If do_write(current) > 0 Then
            '結果表示
            show_res()
            '計算済みカウント
            t_count = t_count + 1

            do_calc = 1

        End If

    End Function

    ''' <summary>
    ''' Fills the shared arrays from record n through beam_ref. A result above 0 is treated as
    ''' success by the callers.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer

        'データの呼び込み
        do_read = beam_ref(datf1, datf2, dati1, dati2, resf, _
                            opt, ud, title, l_name, r_name, kei_mat, n)

    End Function

    ''' <summary>
    ''' Stores the shared arrays as record n through beam_170, passing 0 as the last argument. A
    ''' result above 0 is treated as success.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer

        'データの書き込み
        do_write = beam_170(datf1, datf2, dati1, dati2, resf, _
                            opt, ud, title, l_name, r_name, kei_mat, n, 0)

    End Function

    ''' <summary>
    ''' Gathers every input control into the shared arrays. With nStat = 0 the title comes from
    ''' cboTitle; any other value reuses the cur_title saved by an earlier call or by show_dat.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        '入力データの書き込み
        '実数型
        Dim i As Integer

        ' datf_ind maps each of the 20 text boxes to its slot in datf1, so box i does not have to
        ' go into datf1(i).
        For i = 0 To 19
            datf1(datf_ind(i)) = str_to_float(txtDatf(i).Text)
        Next

        opt(0) = bool_to_int(chkHunch.Checked)
        opt(1) = bool_to_int(chkTanbu0.Checked)

        If optFace0.Checked Then
            opt(10) = 0
        Else
            opt(10) = 1
        End If
        opt(8) = bool_to_int(chkTanbu1.Checked)
        opt(9) = bool_to_int(chkTanbu2.Checked)
        opt(3) = cboBolt.SelectedIndex
        datf1(36) = str_to_float(txtSvf10.Text)
        opt(4) = cboSteelMat0.SelectedIndex
        opt(5) = cboSteelMat1.SelectedIndex
        opt(12) = cboBar1.SelectedIndex
        opt(13) = cboBar2.SelectedIndex

        For i = 0 To 17
            dati1(i) = txtDati(i).Value
            ' Indices 4, 10 and 16 (i Mod 6 = 4) are raised to at least 2; for example, an entry
            ' of 1 in box 10 is stored as 2. show_dat then displays the raised value.
            If i Mod 6 = 4 And dati1(i) < 2 Then dati1(i) = 2
        Next
        datf1(30) = str_to_float(cboFc.Text)
        datf1(31) = str_to_float(txtKaburi.Text)
        opt(2) = bool_to_int(chkCon.Checked)
        datf1(34) = str_to_float(txtSvf12.Text)
        datf1(35) = str_to_float(txtSvf13.Text)
        opt(6) = bool_to_int(chkWeb.Checked)
        opt(7) = bool_to_int(chkJoint.Checked)

        If optQs0.Checked = True Then
            opt(11) = 0
        ElseIf optQs1.Checked = True Then
            opt(11) = 1
        Else
            opt(11) = 2
        End If

        datf1(32) = str_to_float(txtQs0.Text)

        For i = 0 To 2
            dati2(i) = cboShape(i).SelectedIndex
            ' Stores a member number offset by shp_num of the chosen shape. List index 0 ("not
            ' applied") gives shp_num - 1, and show_dat reverses it: index 5 is stored as shp_num
            ' + 4 and read back as 5.
            dati2(3 + i) = shp_num(dati2(i)) + cboMem(i).SelectedIndex - 1
        Next

        Dim j As Integer

        For i = 0 To 2
            '実数の部材性能

            For j = 0 To 4
                ' All five columns are zeroed first, so a row that matches no case below keeps
                ' zeros instead of values from the previous record.
                datf2(i, j) = 0
            Next

            ' k selects the control row to read from. With chkTanbu1 (opt 8), row 2 copies row 0;
            ' with chkTanbu2 (opt 9), row 1 copies row 0. set_ctr disables those same rows.
            Dim k As Integer = i

            If opt(8) = 1 And i = 2 Then
                k = 0
            End If

            If opt(9) = 1 And i = 1 Then
                k = 0
            End If

            ' The shape of row i chooses the case, but the values come from row k. Shape 3 reads
            ' four typed values. Shape 4 reads five values from hp_shape using row k's member
            ' number.
            If opt(1) = 1 And i = 2 Then
                '何もしない
            ElseIf dati2(i) = 3 Then
                For j = 0 To 3
                    datf2(i, j) = str_to_float(txtDatf2(k, j).Text)
                Next
            ElseIf dati2(i) = 4 Then
                For j = 0 To 4
                    datf2(i, j) = hp_shape(dati2(3 + k), j)
                Next
            End If
        Next

        l_name = cboTanbu0.Text
        r_name = cboTanbu1.Text
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' frm_act is 1 while the title list item is replaced and is reset to 0 afterwards. Any
        ' exception from replacing item current - 1 is discarded, so the method still finishes.
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub

    ''' <summary>
    ''' Sets the enabled state of the inputs from the check boxes and option buttons. It reads only
    ''' the controls, not the arrays, so it must run after show_dat when a record is loaded.
    ''' </summary>
    Private Sub set_ctr()

        Dim edable As Boolean
        Dim h_edable(19) As Boolean
        Dim i As Integer

        For i = 0 To 19
            h_edable(i) = True
        Next

        ' Without haunch, boxes 2 to 5 are disabled. When chkTanbu0 is checked, the end boxes 4,
        ' 5, 8, 11, 13, 17 and 19 are also disabled.
        If chkHunch.Checked = False Then
            For i = 2 To 5
                h_edable(i) = False
            Next
        End If

        '端部1鉄骨なし
        If chkTanbu0.Checked = True Then
            h_edable(4) = False
            h_edable(5) = False
            h_edable(8) = False
            h_edable(11) = False
            h_edable(13) = False
            h_edable(17) = False
            h_edable(19) = False
        End If

        For i = 0 To 19
            txtDatf(i).Enabled = h_edable(i)
        Next

        '端部に鉄骨なし
        If chkTanbu0.Checked = True Then
            edable = False
        Else
            edable = True
        End If

        ' The end group of integer inputs (12 to 17) and the chkTanbu1 option follow chkTanbu0:
        ' they are disabled whenever it is checked.
        For i = 12 To 17
            txtDati(i).Enabled = edable
        Next

        chkTanbu1.Enabled = edable

        For i = 0 To 2
            ' Row 1 is disabled when chkTanbu2 is checked. Row 2 is disabled when chkTanbu1 or
            ' chkTanbu0 is checked. These match get_val, which copies row 0 or leaves row 2 at
            ' zero in those cases.
            If i = 1 And chkTanbu2.Checked = True Then
                edable = False
            ElseIf i = 2 And (chkTanbu1.Checked = True Or chkTanbu0.Checked = True) Then
                edable = False
            Else
                edable = True
            End If

            cboShape(i).Enabled = edable
            cboMem(i).Enabled = edable
            If edable = True Then
                ' The four typed section values are editable only when the row is enabled and its
                ' shape index is 3; every other shape takes its values from a list.
                If cboShape(i).SelectedIndex <> 3 Then
                    edable = False
                End If
            End If
            For j As Integer = 0 To 3
                txtDatf2(i, j).Enabled = edable
            Next
        Next

        edable = chkJoint.Checked
        LabelBolt.Enabled = edable
        cboBolt.Enabled = edable
        LabelBoltHole.Enabled = edable
        txtSvf10.Enabled = edable

        ' txtQs0 is enabled only for the third option (optQs2), which get_val stores as opt(11) =
        ' 2; it is also the only case where the typed value is meant to be used.
        If optQs2.Checked = True Then
            edable = True
        Else
            edable = False
        End If
        lblQs0.Enabled = edable
        txtQs0.Enabled = edable

    End Sub

    Private Sub set_stat()

        ' Shows "current / counter" and enables previous and next except at the ends; with counter
        ' = 1, both are disabled.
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

    ''' <summary>
    ''' Saves the displayed record and then loads the one before it. current is lowered only after
    ''' both the write and the read succeed, so a failure leaves the display and the position
    ''' unchanged.
    ''' </summary>
    Private Sub show_before()

        '計算前に入力内容を保持
        get_val()

        '計算前に表示中データを書き込み
        If do_write(current) > 0 Then
            '計算前に前のデータを呼び込み
            If do_read(current - 1) > 0 Then
                '計算前のデータの表示
                show_dat()
                '入力フレームコントロールの設定
                set_ctr()
                '結果の表示
                show_res()

                'カウンターの設定
                current = current - 1

                '状況バーのカウンターの表示
                set_stat()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirror of show_before for the following record. current is raised only once the read
    ''' succeeds, and set_stat then disables Next at counter.
    ''' </summary>
    Private Sub show_next()

        '計算前に入力内容を保持
        get_val()

        '計算前に表示中データを書き込み
        If do_write(current) > 0 Then
            '計算前に次のデータを呼び込み
            If do_read(current + 1) > 0 Then
                '計算前のデータの表示
                show_dat()
                '入力フレームコントロールの設定
                set_ctr()
                '結果の表示
                show_res()

                'カウンターの設定
                current = current + 1

                '状況バーのカウンターの表示
                set_stat()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the shared arrays onto the controls, the inverse of get_val. frm_act is 1 throughout
    ''' and is set back to 0 at the end.
    ''' </summary>
    Private Sub show_dat()

        frm_act = 1

        '実数型
        For i As Integer = 0 To 19
            txtDatf(i).Text = float_to_str(datf1(datf_ind(i)), 0)
        Next

        chkHunch.Checked = int_to_bool(opt(0))

        chkTanbu0.Checked = int_to_bool(opt(1))

        If opt(10) = 0 Then
            optFace0.Checked = True
        Else
            optFace1.Checked = True
        End If

        chkTanbu1.Checked = int_to_bool(opt(8))
        chkTanbu2.Checked = int_to_bool(opt(9))

        cboBolt.SelectedIndex = opt(3)
        txtSvf10.Text = float_to_str(datf1(36), 0)

        cboSteelMat0.SelectedIndex = opt(4)
        cboSteelMat1.SelectedIndex = opt(5)
        cboBar1.SelectedIndex = opt(12)
        cboBar2.SelectedIndex = opt(13)

        For i As Integer = 0 To 17
            txtDati(i).Value = dati1(i)
        Next

        cboFc.Text = float_to_str(datf1(30), 0)
        txtKaburi.Text = float_to_str(datf1(31), 0)

        chkCon.Checked = int_to_bool(opt(2))

        txtSvf12.Text = float_to_str(datf1(34), 0)
        txtSvf13.Text = float_to_str(datf1(35), 0)

        chkWeb.Checked = int_to_bool(opt(6))

        chkJoint.Checked = int_to_bool(opt(7))

        If opt(11) = 0 Then
            optQs0.Checked = True
        ElseIf opt(11) = 1 Then
            optQs1.Checked = True
        Else
            optQs2.Checked = True
        End If

        txtQs0.Text = float_to_str(datf1(32), 0)

        For i As Integer = 0 To 2

            ' A saved shape 4 (H-special) cannot be chosen when the list has only four entries,
            ' which happens when h_pat is 0 at load. It falls back to shape 3, and dati2 itself is
            ' changed as well.
            If dati2(i) = 4 And cboShape(i).Items.Count = 4 Then
                dati2(i) = 3
            End If
            cboShape(i).SelectedIndex = dati2(i)

            '断面リストの呼び出し
            shape(i) = dati2(i)
            ' set_memb_list rebuilds the member list for the new shape and sets frm_act to 0 when
            ' it finishes, which is why the next lines set frm_act to 1 again.
            Call set_memb_list(i)

            Dim j As Integer

            frm_act = 1

            If dati2(i) <> 3 Then
                ' Reverses the offset applied in get_val: a stored shp_num + 4 selects list index
                ' 5. For list shapes, the typed-value boxes are blanked.
                cboMem(i).SelectedIndex = dati2(3 + i) - shp_num(dati2(i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next
            Else
                For j = 0 To 3
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next
            End If

        Next

        cboTanbu0.Text = l_name
        cboTanbu1.Text = r_name

        '断面名称のコンボボックスに表示は左詰めで表示
        cboTitle.Text = title
        cur_title = title

        frm_act = 0

    End Sub

    ''' <summary>
    ''' beam_dsp receives resf, ud and an array of 65 flags, and is followed by reading m_dsp for
    ''' the 65 label texts. A nonzero flag turns the label red; zero keeps it black.
    ''' </summary>
    Private Sub show_res()
        Dim rs_sml(64) As Integer
        Dim i As Integer

        Call beam_dsp(resf, ud, rs_sml, 64)

        For i = 0 To 64
            lblResf(i).Text = m_dsp(i)
            If rs_sml(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the member list for row n from shape(n). Index 0 is always shp_list(0), and entries 1
    ''' onward come from one range of shp_list: 1-23 for H sections, 24-48 for square tubes and
    ''' 49-73 for round tubes. Shape 4 (H-special) takes h_pat entries starting at shp_num(6). For
    ''' example, shape 1 with list index 1 gives shp_list(24).
    ''' </summary>
    Private Sub set_memb_list(ByVal n As Integer)

        Dim i As Integer
        Dim i0 As Integer
        Dim i1 As Integer

        frm_act = 1

        cboMem(n).Items.Clear()

        '形状が特殊でない場合
        If shape(n) <> 3 Then

            '「適用しない」をセット
            cboMem(n).Items.Add(shp_list(0))

            'リスト範囲の設定
            Select Case shape(n)
                Case 0  'Ｈ形鋼
                    i0 = 1
                    i1 = 23
                Case 1  '角形鋼管
                    i0 = 24
                    i1 = 48
                Case 2  '円形鋼管
                    i0 = 49
                    i1 = 73
                Case 4  'H-特殊
                    i0 = shp_num(6)
                    i1 = i0 + h_pat - 1
            End Select

            '断面名をセット
            For i = i0 To i1
                cboMem(n).Items.Add(shp_list(i))
            Next

            cboMem(n).SelectedIndex = 0

        Else

            ' Shape 3 has a single blank entry and no selection set, because its values are typed
            ' in rather than picked.
            cboMem(n).Items.Add(" ")

        End If

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the title list by reading each record's title straight from the work file. The
    ''' typed text is saved first and put back after Items.Clear.
    ''' </summary>
    Private Sub title_set()

        Dim cur_temp As String
        Dim s As String
        Dim i As Integer

        frm_act = 1

        '現在項目の保存

        cur_temp = cboTitle.Text

        '中身の消去
        cboTitle.Items.Clear()

        '名称を入れる
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)

        ' Record i starts at byte position (i - 1) * datsize + 1; for example, record 3 starts at
        ' 2 * datsize + 1. The file is opened under number 1, so that number must be free while
        ' this runs.
        For i = 1 To counter
            Call title_fil(s, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(s)
        Next

        FileClose(1)

        '項目を復元

        cboTitle.Text = cur_temp

        frm_act = 0

    End Sub

#End Region

    ''' <summary>
    ''' The control arrays are filled from the designer controls here, and every other method
    ''' indexes those arrays, so nothing that uses them can run before Load.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

        OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1

        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        Me.ShowInTaskbar = bTaskBar

        Dim i As Integer

        '結果の表示枠のコントロール設定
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
        lblResf(31) = lblResf31
        lblResf(32) = lblResf32
        lblResf(33) = lblResf33
        lblResf(34) = lblResf34
        lblResf(35) = lblResf35
        lblResf(36) = lblResf36
        lblResf(37) = lblResf37
        lblResf(38) = lblResf38
        lblResf(39) = lblResf39
        lblResf(40) = lblResf40
        lblResf(41) = lblResf41
        lblResf(42) = lblResf42
        lblResf(43) = lblResf43
        lblResf(44) = lblResf44
        lblResf(45) = lblResf45
        lblResf(46) = lblResf46
        lblResf(47) = lblResf47
        lblResf(48) = lblResf48
        lblResf(49) = lblResf49
        lblResf(50) = lblResf50
        lblResf(51) = lblResf51
        lblResf(52) = lblResf52
        lblResf(53) = lblResf53
        lblResf(54) = lblResf54
        lblResf(55) = lblResf55
        lblResf(56) = lblResf56
        lblResf(57) = lblResf57
        lblResf(58) = lblResf58
        lblResf(59) = lblResf59
        lblResf(60) = lblResf60
        lblResf(61) = lblResf61
        lblResf(62) = lblResf62
        lblResf(63) = lblResf63
        lblResf(64) = lblResf64

        'Labelのデフォルトテキストの消去
        For i = 0 To 64
            lblResf(i).Text = ""
        Next

        '入力枠のコントロール設定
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
        txtDatf(12) = txtDatf112
        txtDatf(13) = txtDatf113
        txtDatf(14) = txtDatf114
        txtDatf(15) = txtDatf115
        txtDatf(16) = txtDatf116
        txtDatf(17) = txtDatf117
        txtDatf(18) = txtDatf118
        txtDatf(19) = txtDatf119


        '入力枠のデフォルトテキストの消去
        For i = 0 To 19
            txtDatf(i).Text = ""
        Next

        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        txtDati(6) = txtDati6
        txtDati(7) = txtDati7
        txtDati(8) = txtDati8
        txtDati(9) = txtDati9
        txtDati(10) = txtDati10
        txtDati(11) = txtDati11
        txtDati(12) = txtDati12
        txtDati(13) = txtDati13
        txtDati(14) = txtDati14
        txtDati(15) = txtDati15
        txtDati(16) = txtDati16
        txtDati(17) = txtDati17

        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27
        txtDatf2(2, 0) = txtDatf28
        txtDatf2(2, 1) = txtDatf29
        txtDatf2(2, 2) = txtDatf210
        txtDatf2(2, 3) = txtDatf211

        For i = 0 To 2
            For j As Integer = 0 To 3
                txtDatf2(i, j).Text = ""
            Next
        Next

        cboShape(0) = cboShape0
        cboShape(1) = cboShape1
        cboShape(2) = cboShape2

        cboMem(0) = cboMem0
        cboMem(1) = cboMem1
        cboMem(2) = cboMem2

        'H-特殊パターン拡張
        For i = 0 To 2
            ' "H-special" is added as a fifth shape (index 4) only when h_pat > 0. show_dat checks
            ' Items.Count = 4 to detect this case.
            If h_pat > 0 Then
                cboShape(i).Items.Add("H-特殊")
            End If
        Next

        '高力ボルトの種類
        For i = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next

        '入力データのコメント設定
        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf6, "左右端から断面計算位置までの距離")

        '端部条件
        cboTanbu0.Items.Add("両")
        cboTanbu0.Items.Add("全")
        cboTanbu0.Items.Add("外")
        cboTanbu0.Items.Add("内")
        cboTanbu0.Items.Add("基")

        cboTanbu1.Items.Add("内")
        cboTanbu1.Items.Add("外")
        cboTanbu1.Items.Add("他")
        cboTanbu1.Items.Add("先")

        cboTanbu0.Text = ""
        cboTanbu1.Text = ""

        For i = 0 To 10
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next

        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        cboFc.Text = "21"

        'デフォルトショートカットキーの上書き
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

    End Sub

    ''' <summary>
    ''' The body runs only while mode is not 1, and it sets mode to 1. With current = 0 it shows the
    ''' last record. If that read fails, Close is called, which the Closing handler turns into
    ''' hiding the form.
    ''' </summary>
    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mode = 1 Then Exit Sub

        mode = 1

        Me.Text = frm_caption()

        '初期化の場合

        If current = 0 Then

            current = counter
            If do_read(current) > 0 Then
                '計算データの表示
                show_dat()
                '入力フレームコントロールの設定
                set_ctr()
                '結果の表示
                show_res()

            Else

                Me.Close()

            End If

        End If

        '状況バーの設定
        set_stat()

        '断面名リストの設定
        title_set()

    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close is always cancelled and the form hidden, so the instance and its arrays stay
        ' alive and Load does not run again on the next showing.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        '新規データなら保存要求

        If t_count > 0 Then '更新あり
            ' When there are unsaved calculations, inf_100(10) returns 0 to cancel. Otherwise the
            ' count is cleared.
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If

        '名称と作成日付を初期化
        counter = 0
        cur_name = ""
        cur_path = ""
        ' Setting current to 0 makes the next activation take its initialization branch.
        current = 0

        Me.Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then '更新あり
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' After a successful read, the path, name, directory and recent-file list are updated,
            ' the title list is rebuilt, and the last record is shown.
            If read_data(OpenFileDialog1.FileName) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()

                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name

                '断面名リストの設定
                title_set()

                '最終項目を表示
                current = counter

                ' The If uses do_read's result as a Boolean, so any nonzero result counts as
                ' success here, not only values above 0.
                If do_read(current) Then
                    '計算データの表示
                    show_dat()
                    '入力フレームコントロールの設定
                    set_ctr()
                    '結果の表示
                    show_res()
                    '状況バーの設定
                    set_stat()
                End If
            End If
        End If

    End Sub

    Private Sub mnuName_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                        Handles mnuName.Click, mnuNameOld.Click

        '旧版の形式で保存
        Dim flg As Integer = 0
        ' Both menu items share this handler. The old file format (flag 1) is chosen by comparing
        ' the sender's caption text, so the caption must match this string exactly.
        If sender.text = "旧版の形式で保存(&L)..." Then
            flg = 1
        End If

        '入力内容のセット
        get_val()

        '入力内容の書き込み
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            write_data(SaveFileDialog1.FileName, flg)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()

            Me.Text = frm_caption()

        End If

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' With no current name, the save goes through the save-as path instead.
        If cur_name = "" Then

            mnuName_Click(sender, e)

        Else

            get_val()

            do_write(current)

            ' When QueryZip reports that cur_path is a zip file, the data are written to FilTmp
            ' and then packed into the existing zip under cur_name. Otherwise the file is written
            ' directly.
            If QueryZip(cur_path) Then
                write_data(FilTmp, 0)
                Dim fw As New frmWriteZip
                fw.OverwriteZipFile(cur_path, cur_name)
                fw.Dispose()
            Else

                write_data(cur_path, 0)

            End If

        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then '更新あり
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim fr As New frmReadZip

        fr.OpenZipFile()

        ' A positive nStat means the dialog produced FilTmp. The path kept is the zip's, while the
        ' name comes from the entry's file name.
        If fr.nStat > 0 Then

            If read_data(FilTmp) > 0 Then
                cur_path = fr.strZip
                cur_name = Path.GetFileNameWithoutExtension(fr.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()

                Me.Text = frm_caption()
                frmMain.Text = job_name & "（追加） - " & cur_name

                '断面名リストの設定
                title_set()

                '最終項目を表示
                current = counter

                If do_read(current) Then
                    '計算データの表示
                    show_dat()
                    '入力フレームコントロールの設定
                    set_ctr()
                    '結果の表示
                    show_res()
                    '状況バーの設定
                    set_stat()
                End If

            End If

            ' FilTmp is deleted whether or not read_data succeeded.
            File.Delete(FilTmp)

        End If

        fr.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        get_val()

        do_write(current)

        ' The temporary file is written before the zip dialog opens. Path and name change only
        ' when nStat is positive.
        write_data(FilTmp, 0)

        Dim fw As New frmWriteZip

        fw.SaveZipFile()

        If fw.nStat > 0 Then

            cur_path = fw.strZip
            cur_name = Path.GetFileNameWithoutExtension(fw.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()

            Me.Text = frm_caption()

        End If

        fw.Dispose()

    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        'PDF出力は試用版なら実行できない
        If bTrial Then
            ' In trial mode, PDF output stops here with an error message.
            err_100(99, 1)
            Exit Sub
        End If

        ' The dialog opens in the folder of the previous PDF, if one was saved.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName

            '再計算
            do_calc()

            'PDF作成
            Call beam_pdf()
        End If

    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        ' An export with no records stops here with an error message.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() > 0 Then
            beam_190(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat)
        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim stat As Integer

            XmlFileName = OpenFileDialog2.FileName

            ' beam_200 returns the number of records read, which becomes counter; 0 or less leaves
            ' everything unchanged.
            stat = beam_200(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat)

            If stat > 0 Then

                counter = stat

                ' The name is cleared so that the next Save asks for a file name instead of
                ' overwriting one.
                cur_name = ""
                Me.Text = frm_caption()
                title_set()

                '最終項目を表示
                current = counter

                If do_read(current) Then
                    '計算データの表示
                    show_dat()
                    '入力フレームコントロールの設定
                    set_ctr()
                    '結果の表示
                    show_res()
                    '状況バーの設定
                    set_stat()
                End If

            End If

        End If

    End Sub

    Private Sub mnuByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByText.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If OpenFileDialog3.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim stat As Integer

            TxtFileName = OpenFileDialog3.FileName

            ' Same flow as the XML import, but through beam_300 from the chosen text file. Its
            ' positive result becomes the record count, and the last record is shown.
            stat = beam_300(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat)

            If stat > 0 Then

                counter = stat

                cur_name = ""
                Me.Text = frm_caption()
                title_set()

                '最終項目を表示
                current = counter

                If do_read(current) Then
                    '計算データの表示
                    show_dat()
                    '入力フレームコントロールの設定
                    set_ctr()
                    '結果の表示
                    show_res()
                    '状況バーの設定
                    set_stat()
                End If

            End If

        End If

    End Sub


End Class
