' Edits one numbered record at a time out of a set of records, moving values between the form's
' controls and the shared arrays datf and dati and storing them through do_read and do_write. A
' change of record always runs the same chain: get_val copies the controls into the arrays,
' do_write stores record current, do_read loads another record, then show_dat, set_ctr, show_res
' and set_stat refresh the values, the enabled states, the result labels and the record counter.
' The menu handlers open, save, import, export and print through shared state: current, counter,
' t_count, cur_path, cur_name and cur_dir. Closing the form only hides it, so its state stays
' until it is shown again.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmCol0
    Inherits System.Windows.Forms.Form

#Region "メソッド"

    '=======================================================
    'サブルーチン名 : frmUpdate_Load
    '
    'This    : フォームのロードイベント
    '=======================================================
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' load0 is a shared flag, set to 1 before any other setup in this handler runs.
        load0 = 1

        Me.Text = frm_caption()

        'フォームの位置設定
        Me.Left = cur_left
        ' The form opens at the shared position cur_left/cur_top, shifted 30 pixels down.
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

        ShowInTaskbar = bTaskBar

        'ラベルのインスタンス設定
        lblResf(0) = lblResf0
        ' The numbered labels go into the lblResf array so later loops can reach them by index.
        ' Its 26 slots, 0 to 25, match the loop in show_res and the wCheck(25) array there.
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

        'テキストのインスタンス設定
        txtDatf(0) = txtDatf0
        ' txtDatf holds 20 boxes, 0 to 19. get_val and show_dat map each one to a datf slot
        ' through datf_ind, and set_ctr enables each one by the same index.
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

        ' Each input box is emptied and given a fixed height of 19 while the form loads.
        For i = 0 To 19
            txtDatf(i).Text = ""
            txtDatf(i).Height = 19
        Next

        ' txtDati 0 to 2 map to dati(0..2) and txtDati 3 to 5 map to dati(6..8) in get_val,
        ' show_dat and show_res.
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5

        ' txtQs has 12 boxes. Indices 0 to 9 are enabled by the second pass of set_ctr, and 10 and
        ' 11 by their own tests.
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

        'ツールヒントのインスタンス設定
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

        ' Both bar lists get the same 11 entries, bar_d_c(0) to bar_d_c(10). cboBar2 gets one
        ' extra 12th entry, so dati(13) can reach index 11 while dati(12) stays within 0 to 10.
        For i = 0 To 10
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next
        cboBar2.Items.Add("高強度")

        ' The Fc list offers fixed values, but get_val reads cboFc.Text rather than the selected
        ' index, so a typed value also reaches datf(28).
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF
    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' mode acts as a guard: while it is 1, activation does nothing more. The loading below
        ' therefore runs only on an activation after mode has been set to another value.
        If mode = 1 Then Exit Sub

        mode = 1
        Me.Text = frm_caption()

        ' current = 0 means no record is on screen (mnuNew sets it so). The last record, number
        ' counter, is then loaded and shown.
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
            Else
                ' If the read fails, Close is called, but frmUpdate_Closing cancels it and hides
                ' the form instead.
                Me.Close()
            End If
        End If

        Call set_stat()
        Call title_set()

    End Sub

    '-------------------------------------------------------
    '               計算処理
    '-------------------------------------------------------
    Private Function do_calc(Optional ByVal method As Integer = 0) As Integer

        ' Values are read from the controls first, so the record written below holds what is on
        ' screen.
        Call get_val()

        ' With method 1, the first two values of each txtDati group (dati 0, 1, 6 and 7) are
        ' zeroed before the write. No caller in this form passes 1.
        If method = 1 Then
            Dim i As Integer
            For i = 0 To 1
                dati(i) = 0
                dati(6 + i) = 0
            Next
        End If

        ' Only a successful write refreshes the results and raises t_count. A t_count above zero
        ' makes the new, open and import handlers ask inf_100(10) before discarding work. Returns
        ' 1 on success and 0 on failure.
        If do_write(current) > 0 Then
            Call show_res()
            t_count += 1
            do_calc = 1
        Else
            do_calc = 0
        End If

    End Function

    '=======================================================
    'メソッド名 : do_read
    '
    'This    : フォームにデータを読込
    'Argment : n - データNo
    'Return  : 1/0 = 読込成功/読込失敗
    '=======================================================
    Private Function do_read(ByVal n As Integer) As Integer
        ' The shared arrays are passed as a group together with record number n. Callers treat a
        ' return above zero as success and then run show_dat to push datf, dati and title into the
        ' controls.
        do_read = col_ref(datf, dati, resf, ud, title, kei_mat, n)
    End Function

    '=======================================================
    'メソッド名 : do_write
    '
    'This    : フォームのデータを書込
    'Argment : n - データNo
    'Return  : 1/0 = 書込成功/書込失敗
    '=======================================================
    Private Function do_write(ByVal n As Integer) As Integer
        ' Takes the same arrays as do_read with a trailing 0. Every save and navigation path calls
        ' this before it touches files or moves to another record.
        do_write = col_170(datf, dati, resf, ud, title, kei_mat, n, 0)
    End Function

    '=======================================================
    'サブルーチン名 : get_val
    '
    'This    : テキストボックスに入力された値を変数にセット
    'Argment : nStat - クリックされたボタンの機能 
    '=======================================================
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        Dim i As Integer

        For i = 0 To 19
            ' datf_ind maps box i to its datf slot, so the boxes do not have to follow datf order.
            ' show_dat reads through the same table, which keeps the two directions in step.
            datf(datf_ind(i)) = str_to_float(txtDatf(i).Text)
        Next

        ' Slots 28 and 29 take the Fc list text and the txtKaburi text. They sit outside the
        ' datf_ind range used by the loop above.
        datf(28) = str_to_float(cboFc.Text)
        datf(29) = str_to_float(txtKaburi.Text)
        ' The txtQs boxes fill three separate datf ranges. Boxes 0 to 4 go to datf(9..13) and
        ' boxes 5 to 9 go to datf(23..27); for example box 7 goes to datf(18 + 7) = datf(25). Box
        ' 10 goes to datf(36) and box 11 to datf(37). show_dat uses the reverse of this mapping.
        For i = 0 To 11
            If i <= 4 Then
                datf(9 + i) = str_to_float(txtQs(i).Text)
            ElseIf 5 <= i And i < 10 Then
                datf(18 + i) = str_to_float(txtQs(i).Text)
            ElseIf i = 10 Then
                datf(36) = str_to_float(txtQs(i).Text)
            ElseIf i = 11 Then
                datf(37) = str_to_float(txtQs(i).Text)
            End If
        Next

        ' Each loop pass fills one value of each group: box i goes to dati(i) and box i + 3 goes
        ' to dati(6 + i). For example box 4 goes to dati(7).
        For i = 0 To 2
            dati(i) = Convert.ToInt32(txtDati(i).Value)
            dati(6 + i) = Convert.ToInt32(txtDati(i + 3).Value)
        Next

        dati(12) = cboBar1.SelectedIndex
        dati(13) = cboBar2.SelectedIndex

        dati(15) = cboShape.SelectedIndex

        ' B counts the ticked direction boxes. dati(16) is 0 when both or neither are ticked, 1
        ' when only chkHoko0 is ticked and 2 when only chkHoko1 is ticked. show_dat turns 0 back
        ' into both ticked, so a record saved with neither box ticked comes back with both ticked.
        Dim B = bool_to_int(chkHoko0.Checked) + bool_to_int(chkHoko1.Checked)
        If B <> 1 Then
            dati(16) = 0
        ElseIf chkHoko0.Checked Then
            dati(16) = 1
        Else
            dati(16) = 2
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

        dati(17) = Convert.ToInt32(txtXi0.Value)
        dati(18) = Convert.ToInt32(txtXi1.Value)

        ' All calls in this form pass no argument, so nStat is 0 and the combo text becomes the
        ' title and is kept in cur_title. Any other value would restore the last kept title
        ' instead.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If
        ' frm_act stays at 1 while cboTitle is changed from code, as it does in show_dat and
        ' title_set.
        frm_act = 1
        ' Item(current - 1) throws when current - 1 is outside the list, for example when current
        ' is 0 or the list is empty. The exception is caught and dropped, so only the list entry
        ' is skipped and the title itself is kept.
        Try
            cboTitle.Items.Item(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub

    '=======================================================
    'サブルーチン名 : set_ctr
    '
    'This    : コントロールの状態
    '=======================================================
    Private Sub set_ctr()

        ' lDatf is used twice: first for the 20 txtDatf boxes, then, overwritten, for the 12 txtQs
        ' boxes. Where the second pass sets no value, indices 0 to 11 keep their first-pass
        ' values.
        Dim lDatf(19) As Boolean
        Dim lQs(3) As Boolean
        Dim i As Integer

        For i = 0 To 19
            lDatf(i) = True
        Next

        ' Shape index 1 disables txtDatf 0 and 2 before the direction rules below apply.
        If cboShape.SelectedIndex = 1 Then
            lDatf(0) = False
            lDatf(2) = False
        End If

        ' nStat is worked out from the same two check boxes and in the same way as dati(16) in
        ' get_val: 0 for both or neither, 1 for chkHoko0 only, 2 for chkHoko1 only.
        Dim B = bool_to_int(chkHoko0.Checked) + bool_to_int(chkHoko1.Checked)
        Dim nStat As Integer
        If B <> 1 Then
            nStat = 0
        ElseIf chkHoko0.Checked Then
            nStat = 1
        Else
            nStat = 2
        End If

        ' The ElseIf chain gives each index one rule. Boxes 0 and 1 are turned off only when nStat
        ' is 2, and boxes 2 and 3 unless nStat is 2. From 4 up, even boxes go off when nStat is 2
        ' and odd boxes when nStat is 1. The tests for 14 and 15 are reached only when the
        ' even/odd tests did not match. For example, with nStat 1 and cboXqs above 0, box 14 goes
        ' off and box 15 goes off as an odd index.
        For i = 0 To 19
            If i <= 1 Then
                If nStat = 2 Then lDatf(i) = False
            ElseIf i <= 3 Then
                If nStat <> 2 Then lDatf(i) = False
            ElseIf i Mod 2 = 0 And nStat = 2 Then
                lDatf(i) = False
            ElseIf i Mod 2 = 1 And nStat = 1 Then
                lDatf(i) = False
            ElseIf i = 14 And cboXqs.SelectedIndex > 0 Then
                lDatf(i) = False
            ElseIf i = 15 And cboYqs.SelectedIndex > 0 Then
                lDatf(i) = False
            End If
        Next

        ' When both directions apply, boxes 2, 3 and 5 are also turned off after the loop.
        If nStat = 0 Then
            lDatf(2) = False
            lDatf(3) = False
            lDatf(5) = False
        End If

        For i = 0 To 19
            txtDatf(i).Enabled = lDatf(i)
        Next


        For i = 0 To 5
            ' And binds tighter than Or, so this reads (i <= 2 And nStat = 2) Or (3 <= i And nStat
            ' = 1). The first three boxes go off for direction 2 only and the last three for
            ' direction 1 only.
            If i <= 2 And nStat = 2 Or 3 <= i And nStat = 1 Then
                txtDati(i).Enabled = False
            Else
                txtDati(i).Enabled = True
            End If
        Next

        ' lQs enables cboQs0 to cboQs3. Entries 0 and 1 follow cboXqs and entries 2 and 3 follow
        ' cboYqs. An entry goes off when its direction is excluded or when its list is at index 0.
        For i = 0 To 3
            If nStat = 1 And 1 < i Or nStat = 2 And i <= 1 Then
                lQs(i) = False
            ElseIf (cboXqs.SelectedIndex = 0 And i <= 1) Or (cboYqs.SelectedIndex = 0 And i > 1) Then
                lQs(i) = False
            Else
                lQs(i) = True
            End If
        Next

        ' Second pass, for txtQs 0 to 9. Boxes 0 to 4 belong to direction 1 and 5 to 9 to
        ' direction 2. Boxes 0 to 3 need cboXqs at index 1 and boxes 5 to 8 need cboYqs at index
        ' 1. Boxes 4 and 9 stay on whenever their direction applies.
        For i = 0 To 9
            If nStat = 1 And 4 < i Or nStat = 2 And i <= 4 Then
                lDatf(i) = False
            ElseIf (cboXqs.SelectedIndex <> 1 And i < 4) Then
                lDatf(i) = False
            ElseIf (cboYqs.SelectedIndex <> 1 And 4 < i And i < 9) Then
                lDatf(i) = False
            Else
                lDatf(i) = True
            End If
        Next

        ' txtQs 10 is on only when cboXqs is at index 2 and direction 2 alone is not selected;
        ' txtQs 11 is the mirror case for cboYqs and direction 1.
        If nStat <> 2 And cboXqs.SelectedIndex = 2 Then
            lDatf(10) = True
        Else
            lDatf(10) = False
        End If

        If nStat <> 1 And cboYqs.SelectedIndex = 2 Then
            lDatf(11) = True
        Else
            lDatf(11) = False
        End If

        ' An enabled cboQs list at index 0 also turns off its txtQs box: list 0 controls box 0,
        ' list 1 box 1, list 2 box 5 and list 3 box 6. Example: nStat 0, cboXqs 1, cboQs0 at index
        ' 0 leaves box 0 off while boxes 1 to 3 stay on.
        If lQs(0) AndAlso cboQs0.SelectedIndex = 0 Then lDatf(0) = False
        If lQs(1) AndAlso cboQs1.SelectedIndex = 0 Then lDatf(1) = False
        If lQs(2) AndAlso cboQs2.SelectedIndex = 0 Then lDatf(5) = False
        If lQs(3) AndAlso cboQs3.SelectedIndex = 0 Then lDatf(6) = False

        cboQs0.Enabled = lQs(0)
        cboQs1.Enabled = lQs(1)
        cboQs2.Enabled = lQs(2)
        cboQs3.Enabled = lQs(3)

        For i = 0 To 11
            txtQs(i).Enabled = lDatf(i)
        Next

    End Sub

    '=======================================================
    'サブルーチン名 : set_stat
    '
    'This    : データ件数などの表示設定
    '=======================================================
    Private Sub set_stat()

        'データ件数の表示
        lblCount.Text = current & " / " & counter

        'ツールバーの状態
        ToolBar2.Buttons(1).Enabled = True
        ' Buttons 1 and 2 of the toolbar match the previous and next menu items. All four are
        ' first enabled and then turned off at the ends, so with current = counter = 1 both
        ' directions are off.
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

    '-------------------------------------------------------
    '               旧データ処理
    '-------------------------------------------------------
    Private Sub show_before()
        ' The current record is stored before another one is read. If the write fails, nothing
        ' moves. The range is kept only because set_stat disables previous at record 1 and next at
        ' record counter.
        Call get_val()
        If do_write(current) > 0 Then
            If do_read(current - 1) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
                ' current changes only after the neighbour has been read and shown, so a failed
                ' read leaves the counter on the old record.
                current -= 1
                Call set_stat()
            End If
        End If
    End Sub

    Private Sub show_next()
        Call get_val()
        If do_write(current) > 0 Then
            If do_read(current + 1) > 0 Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
                current += 1
                Call set_stat()
            End If
        End If
    End Sub

    Private Sub show_dat()
        ' frm_act is held at 1 for the whole refill. This is the reverse of get_val and uses the
        ' same index mappings.
        frm_act = 1

        Dim i As Integer

        For i = 0 To 19
            txtDatf(i).Text = float_to_str(datf(datf_ind(i)), 0)
        Next

        cboFc.Text = float_to_str(datf(28), 0)
        txtKaburi.Text = float_to_str(datf(29), 0)

        For i = 0 To 11
            If i <= 4 Then
                txtQs(i).Text = float_to_str(datf(9 + i), 0)
            ElseIf 4 < i And i < 10 Then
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

        ' SelectedIndex must be -1 or inside each list, or the assignment throws. Stored indices
        ' therefore have to fit the lists built in frmUpdate_Load.
        cboBar1.SelectedIndex = dati(12)
        cboBar2.SelectedIndex = dati(13)
        cboShape.SelectedIndex = dati(15)

        ' A dati(16) value other than 0, 1 or 2 matches no case and leaves both check boxes as
        ' they were.
        Select Case dati(16)
            Case Is = 0
                chkHoko0.Checked = True
                chkHoko1.Checked = True
            Case Is = 1
                chkHoko0.Checked = True
                chkHoko1.Checked = False
            Case Is = 2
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

        cboTitle.Text = title
        cur_title = title

        frm_act = 0
    End Sub

    '-------------------------------------------------------
    '               結果の出力
    '-------------------------------------------------------
    Private Sub show_res()

        Dim wCheck(25) As Integer

        ' col_dsp gets a 26-entry wCheck array with count 25. It is expected to fill m_dsp and
        ' wCheck for indices 0 to 25.
        col_dsp(datf, dati, resf, ud, wCheck, 25)

        'ラベルへ出力
        Dim i As Integer
        For i = 0 To 25
            lblResf(i).Text = m_dsp(i)
            ' A nonzero wCheck entry shows its result in red and zero shows it in black.
            If wCheck(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next

        ' Only enabled txtDati boxes are refreshed from dati after col_dsp, using the same 0 to 2
        ' / 6 to 8 mapping; disabled boxes keep their text. For example box 5 shows dati(6 + 2) =
        ' dati(8).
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

    '=======================================================
    'サブルーチン名 : title_set
    '=======================================================
    Private Sub title_set()

        frm_act = 1

        Dim i As Integer
        Dim s As String
        Dim selStr As String

        ' The typed or selected title is kept before the list is cleared and put back afterwards,
        ' so rebuilding the list does not lose it.
        selStr = cboTitle.Text
        cboTitle.Items.Clear()

        ' File number 1 must not be open elsewhere during this call. The work file FilWrk is
        ' opened read-only in binary mode.
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)

        ' Records lie datsize bytes apart from position 1, so record i starts at (i - 1) * datsize
        ' + 1; record 3, for example, starts at 2 * datsize + 1. With counter at 0 the list stays
        ' empty.
        For i = 1 To counter
            title_fil(s, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(s)
        Next

        FileClose(1)

        cboTitle.Text = selStr

        frm_act = 0

    End Sub

#End Region

#Region "ツールバー?ボタンのメソッド"

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Close is cancelled and the form is only hidden, so the instance, its arrays and its
        ' controls stay alive for the next activation.
        e.Cancel = True
        Me.Visible = False
    End Sub

#End Region

#Region "メニューのメソッド"

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' Unsaved calculations (t_count > 0) need confirmation through inf_100(10). A zero answer
        ' cancels, otherwise the count is cleared.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
            t_count = 0
        End If
        ' Setting current to 0 makes the next full run of frmUpdate_Activated load a record again.
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""
        Me.Visible = False
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' Unlike mnuNew, this path does not reset t_count after confirmation.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The path, name and directory change only after read_data reports success. The last
            ' record is then shown, as on first activation.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Col.frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                ' do_read returns an Integer; with Option Strict Off any nonzero value counts as
                ' True here.
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
        End If
    End Sub

    '=======================================================
    'メソッド名 : mnuName_Click
    '
    'This    : 名前を付けて保存
    '=======================================================
    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        Dim nKind As Integer = 0
        ' Both save-as menu items share this handler and are told apart by the late-bound caption
        ' of the sender. Changing the legacy menu caption would make it save in the normal format.
        If sender.text = "旧版の形式で保存(&L)..." Then
            nKind = 1
        End If

        Call get_val()

        ' The result of the write is not checked; the dialog opens either way.
        do_write(current)
        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            ' In legacy mode col_old_file(1) runs before write_data and col_old_file(2) after it,
            ' around the write with kind 1.
            If nKind = 1 Then col_old_file(1)

            write_data(SaveFileDialog1.FileName, nKind, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            If nKind = 1 Then col_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    '=======================================================
    'メソッド名 : mnuSave_Click
    '
    'This    : 上書き保存
    '=======================================================
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' A document with no name goes through save-as. mnuImpXML and the text imports clear
        ' cur_name, so their first overwrite save also asks for a file.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            Call get_val()

            do_write(current)
            ' A zip target is not written directly. The data goes to FilTmp first, and frmWriteZip
            ' then overwrites the zip at cur_path under the name cur_name.
            If Not QueryZip(cur_path) Then
                write_data(cur_path, 0, 2)
            Else
                write_data(FilTmp, 0, 2)
                Dim objZip As New frmWriteZip
                objZip.OverwriteZipFile(cur_path, cur_name)
                objZip.Dispose()
            End If
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        Dim objZip As New frmReadZip
        Call objZip.OpenZipFile()

        ' nStat above zero means the zip dialog produced a file in FilTmp. That file is read like
        ' a plain data file and deleted afterwards, whether or not the read succeeded.
        If objZip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then

                ' cur_path keeps the zip archive, while cur_name comes from the file inside it
                ' (strFile).
                cur_path = objZip.strZip
                cur_name = Path.GetFileNameWithoutExtension(objZip.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                Col.frmMain.Text = job_name & "（追加） - " & cur_name
                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If

            End If
            File.Delete(FilTmp)
        End If

        objZip.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        Call get_val()

        ' The current record is stored and everything is written to FilTmp before the zip dialog
        ' opens. The path fields change only when nStat reports success.
        do_write(current)
        write_data(FilTmp, 0, 2)

        Dim objZip As New frmWriteZip
        Call objZip.SaveZipFile()

        If objZip.nStat > 0 Then
            cur_path = objZip.strZip
            cur_name = Path.GetFileNameWithoutExtension(objZip.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If

        objZip.Dispose()
    End Sub


    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        ' Exporting with no records shows err_100(12, 0) and stops.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() > 0 Then
            col_190(datf, dati, resf, ud, title, kei_mat)
        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' The dialog starts in the folder of the last XML file used.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        XmlFileName = OpenFileDialog2.FileName()

        Dim n As Integer
        ' col_200 returns how many records it loaded, and that becomes counter. A result of 0 or
        ' less leaves counter, current and the display unchanged.
        n = col_200(datf, dati, resf, ud, title, kei_mat)
        If n > 0 Then

            counter = n
            cur_name = ""
            Me.Text = frm_caption()

            Call title_set()
            current = counter
            If do_read(current) Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
                Call set_stat()
            End If

        End If

    End Sub

    Private Sub mnuByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByText.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' Same flow as mnuImpXML, with TxtFileName and col_300. This dialog gets no start folder.
        If OpenFileDialog3.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        TxtFileName = OpenFileDialog3.FileName()
        Dim n As Integer
        n = col_300(datf, dati, resf, ud, title, kei_mat)
        If n > 0 Then

            counter = n
            cur_name = ""
            Me.Text = frm_caption()

            Call title_set()
            current = counter
            If do_read(current) Then
                Call show_dat()
                Call set_ctr()
                Call show_res()
                Call set_stat()
            End If
        End If

    End Sub

    Private Sub mnuByXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' TxtFileName is pointed at FilTmp while XmlToText(1) and col_300 run. The old name is
        ' restored and FilTmp deleted at the end, whatever the outcome.
        Dim selTxt As String = TxtFileName
        TxtFileName = FilTmp
        XmlFileName = OpenFileDialog2.FileName()

        If XmlToText(1) > 0 Then
            Dim n As Integer
            n = col_300(datf, dati, resf, ud, title, kei_mat)
            If n > 0 Then

                counter = n
                cur_name = ""
                Me.Text = frm_caption()

                Call title_set()
                current = counter
                If do_read(current) Then
                    Call show_dat()
                    Call set_ctr()
                    Call show_res()
                    Call set_stat()
                End If
            End If
        End If

        TxtFileName = selTxt
        File.Delete(FilTmp)
    End Sub

    '=======================================================
    'サブルーチン名 : mnuPdf_Click
    '=======================================================
    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' When bTrial is set, PDF output is refused with err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        PdfFileName = SaveFileDialog2.FileName()

        ' do_calc stores the on-screen values first, so col_pdf works on the current record. Its
        ' result is not checked.
        Call do_calc()

        Call col_pdf()

    End Sub

    '=======================================================
    'サブルーチン名 : mnuPrint_Click
    '=======================================================
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A new PrinterSettings object each time means the dialog does not start from the previous
        ' job's choices.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Call do_calc()

        ' Page and data counters restart at 1 before each job, as in mnuPreview_Click.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name

        PrintDocument1.Print()
    End Sub

    '=======================================================
    'メソッド名 : mnuPreview_click
    '
    'This    : 印刷プレビュー
    '=======================================================
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        Dim Frm As New frmPreview

        ' There is no bTrial check here. Printing from the preview goes through mnuPrint_Click,
        ' which checks bTrial, asks for a printer and runs do_calc again.
        Call do_calc()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        Frm.PrintPreviewControl1.Document = PrintDocument1
        If Frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Call mnuPrint_Click(sender, e)
        End If
        Frm.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg is set to -1 before load_print_data. If it comes back as 1 the data is printed,
        ' otherwise it is previewed.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                Call mnuPrint_Click(sender, e)
            Else
                Call mnuPreview_Click(sender, e)
            End If

        End If
        ' pr_some_data is 1 only during the print or preview started here and is reset on every
        ' path.
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Like the close box, this only hides the form.
        Me.Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Ending the program closes the main form Col.frmMain, not just this one.
        Col.frmMain.Close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        Call show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        Call show_next()
    End Sub

#End Region

End Class
