' Gathers a beam case from the form's controls into shared arrays, runs the calculation routines
' over them, stores the result as a record, and puts stored records back into the controls.
' get_val copies one sheet into the arrays: stage 0 holds member data, stage 1 the loads at
' target_pos, and stage 2 the section at target_pos. do_calc then calls beam_r_200 for each span,
' beam_r_300 once and beam_r_500 for each span, and do_write stores the record at `current`.
' show_before and show_next save the shown record this way before do_read loads a neighbour and
' set_stat refreshes the counters. show_dat reverses get_val for each sheet, with init_cmq and
' set_ctr_cmq rebuilding the five load rows, and set_ctr enables the controls to match.
' Programmatic writes to combo boxes are wrapped in frm_act = 1 … frm_act = 0.
Option Strict Off
Option Explicit On

Partial Public Class frmBeam_r0
    Inherits System.Windows.Forms.Form

#Region "フォーム内関数"
    '   機能：計算実行(スタートボタン)
    'nFlag：0=全体、1=単体
    '戻り：計算結果 1=OK。0=NG。
    Private Function do_calc(ByVal nFlag As Integer) As Integer

        Dim i As Integer

        ' nFlag is passed on as nStat. 2, from a pick in the title list, takes the title from
        ' cur_title.
        If get_val(-1, nFlag) = 0 Then Exit Function

        ' Any nFlag other than 1 runs the full path. With dat_i0(0) = 3 spans, beam_r_200 runs for
        ' i = 0, 1, 2, then beam_r_300 runs once over all spans, then beam_r_500 runs for i = 0,
        ' 1, 2.
        If nFlag <> 1 Then

            '----- 全体計算

            '????? データセット
            For i = 0 To dat_i0(0) - 1
                Call beam_r_200(dat_i0, dat_i1, dat_i2, dat_f1, dat_f2, dat_f3, i)
            Next i

            '計算実行
            Call beam_r_300(dat_i0, dat_f0, dat_f1, dat_f3, dat_add, dat_phi)

            For i = 0 To dat_i0(0) - 1
                ' Only a return of exactly 0 aborts here, while the single-span branch below
                ' aborts on any value of 0 or less. An abort returns 0 without writing, so
                ' show_before and show_next stay on the current record.
                If beam_r_500(dat_i0, dat_i1, dat_f0, dat_f1, i) = 0 Then Exit Function
            Next i

            ' The record is written at position `current`. A result of 0 or less leaves t_count
            ' unchanged and makes do_calc return 0.
            If do_write(current) <= 0 Then Exit Function
            ' t_count rises by one only after both the calculation and the write succeed, in
            ' either branch.
            t_count = t_count + 1
            Return 1

        Else

            '----- 単独計算

            If beam_r_500(dat_i0, dat_i1, dat_f0, dat_f1, target_pos) <= 0 Then Exit Function

            If do_write(current) <= 0 Then Exit Function
            t_count = t_count + 1
            Return 1
        End If

    End Function

    '機能：指定されたレコードを読み込む
    '引数：n = レコード位置
    '戻値：-1 = EOF
    '　　　0 = Error
    '　　　1 = OK
    Private Function do_read(ByVal n As Integer) As Integer

        ' beam_r_ref gets the same thirteen arrays and position, in the same order, as beam_r_170
        ' in do_write. Its integer result passes straight through.
        do_read = beam_r_ref(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, _
            dat_c0, dat_c1, axis, dat_name, n)

    End Function

    '機能：レコードを書き込む
    '引数：n = レコード位置
    '戻値：True = OK
    Private Function do_write(ByVal n As Integer) As Integer

        ' Callers treat a result of 0 or less as failure and stop there.
        do_write = beam_r_170(dat_i0, dat_i1, dat_i2, dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, _
            dat_c0, dat_c1, axis, dat_name, n)

    End Function

    '機能：項目値をセットする
    '引数：nStage = -1 = 全体
    '　　　　　その他 = 指定シートのみ
    '　　：nStat = 0 = 全体、1 = 複製、2 = 再計算
    '戻値：True = OK，False = NG
    Private Function get_val(Optional ByVal nStage As Integer = -1, Optional ByVal nStat As Integer = 0) As Integer

        ' -1 selects the sheet currently shown, held in stage.
        If nStage = -1 Then nStage = stage

        ' Every Exit Function below leaves this 0, so any failed check makes do_calc stop before
        ' calculating.
        get_val = 0

        '---------------------------------------------------------
        '   部材値セット
        '---------------------------------------------------------
        If nStage = 0 Then

            ' span is the zero-based combo index and dat_i0(0) is the span count. Picking the
            ' third entry gives span = 2 and dat_i0(0) = 3.
            span = cboSpan.SelectedIndex
            dat_i0(0) = cboSpan.SelectedIndex + 1
            dat_i0(1) = cboMethod.SelectedIndex
            dat_i0(13) = cboStat.SelectedIndex

            ' Cleared first so that when cboStat is not at index 0, the cantilever choice is
            ' stored as 0 rather than the combo's leftover value.
            dat_i0(15) = 0
            If dat_i0(13) = 0 Then

                dat_i0(15) = cboCanti.SelectedIndex

            Else

                ' When dat_i0(13) is non-zero, only a single span is accepted; otherwise err_200
                ' reports it and nothing else on this sheet is stored.
                If dat_i0(0) <> 1 Then

                    err_200("単一の片持梁の場合はスパン数を「1」にしてください", 0)
                    Exit Function

                End If

            End If

            ' Method index 1 is rejected when dat_i0(13) is 1 or any cantilever choice is set
            ' (dat_i0(15) > 0).
            If dat_i0(1) = 1 And (dat_i0(13) = 1 Or dat_i0(15) > 0) Then

                err_200("片持梁がある場合は「固定モーメント法」を選択してください", 0)
                Exit Function

            End If

            Dim j As Integer
            ' All four fixity values are zeroed so the entries skipped below stay 0 instead of
            ' keeping old values.
            For j = 0 To 3
                dat_f0(j) = 0
            Next j

            If dat_i0(13) = 0 Then

                ' With dat_i0(15) = 0 all four boxes are read. With 2 only boxes 0 and 2 are read,
                ' with 1 only 1 and 3, and with 3 none, so all four stay 0.
                If dat_i0(15) = 0 Or dat_i0(15) = 2 Then
                    dat_f0(0) = str_to_float(txtDatf00.Text)
                    dat_f0(2) = str_to_float(txtDatf02.Text)
                End If
                If dat_i0(15) = 0 Or dat_i0(15) = 1 Then
                    dat_f0(1) = str_to_float(txtDatf01.Text)
                    dat_f0(3) = str_to_float(txtDatf03.Text)
                End If

                ' Only dat_f0(0) and dat_f0(1) are range-checked, between -0.001 and 1. Zeros left
                ' by skipped boxes pass.
                If dat_f0(0) > 1 Or dat_f0(0) < -0.001 _
                    Or dat_f0(1) > 1 Or dat_f0(1) < -0.001 Then

                    err_300("固定度")
                    Exit Function

                End If

            End If

            dat_i0(16) = cboM0.SelectedIndex
            ' A blank or unparsable entry becomes the default 0 passed to str_to_int, which the
            ' check below rejects because it needs at least 1.
            dat_i0(17) = str_to_int(txtTawami.Text, 0)
            dat_add(1) = str_to_float(txtAdd1.Text)

            If dat_i0(17) < 1 Then err_300("変形増大率") : Exit Function
            If dat_add(1) < 0.001 Then err_300("ヤング係数") : Exit Function

            Dim k As Integer
            ' All eleven axis names are blanked, then dat_i0(0) + 1 are filled, one more than the
            ' span count. For 3 spans, axis(0) to axis(3) are filled.
            For k = 0 To 10
                axis(k) = ""
            Next k

            For k = 0 To dat_i0(0)
                axis(k) = txtAxis(k).Text
            Next k

            ' Columns 0 to 2 of dat_f1 and dat_phi are cleared for all ten rows so rows beyond the
            ' span count hold no old values. The other dat_f1 columns are left as they are.
            For j = 0 To 9
                For k = 0 To 2
                    dat_f1(j, k) = 0
                Next k
                dat_phi(j) = 0
            Next j

            ' Grid columns 1 to 3 go to dat_f1(j, 0..2) and column 4 goes to dat_phi(j), for rows
            ' 0 to dat_i0(0) - 1 only.
            For j = 0 To dat_i0(0) - 1
                For k = 0 To 2
                    dat_f1(j, k) = db_to_float(DataGridBase(j, k + 1))
                Next k
                dat_phi(j) = db_to_float(DataGridBase(j, 4))
            Next j

            ' A blank or near-zero first value defaults to 1, and later spans inherit it through
            ' the copy loop below.
            If dat_phi(0) < 0.001 Then dat_phi(0) = 1

            ' Only the first span must have a length and section sizes; blanks in later spans are
            ' filled from the span before.
            If dat_f1(0, 0) < 0.001 Then err_300("スパン長") : Exit Function
            If dat_f1(0, 1) < 0.001 Or dat_f1(0, 2) < 0.001 Then err_300("梁の断面寸法") : Exit Function

            ' Each row copies from j - 1, which may itself have been copied, so one value runs
            ' down the rows. Lengths 6.0, blank, blank become 6.0, 6.0, 6.0.
            For j = 1 To dat_i0(0) - 1
                For k = 0 To 2
                    If dat_f1(j, k) < 0.001 Then dat_f1(j, k) = dat_f1(j - 1, k)
                Next k
                If dat_phi(j) < 0.001 Then dat_phi(j) = dat_phi(j - 1)
            Next j

            '----- end of checking

            dat_i0(2) = bool_to_int(Not chkSection.Checked)                             '断面がない場合は、中柱を両端固定、それ以外は両端自由
            dat_i0(14) = cboLoad.SelectedIndex
            dat_i0(3) = cboCenter.SelectedIndex
            ' dat_i0(4), dat_i0(12), dat_i0(2) and prn_moment_curve store the inverse of their
            ' check boxes, while dat_i0(18) and dat_i0(5) store the direct value. show_dat inverts
            ' the same ones back.
            dat_i0(4) = bool_to_int(Not chkMc.Checked)
            dat_i0(12) = bool_to_int(Not chkAlpha.Checked)
            dat_i0(18) = bool_to_int(chkQcr.Checked)
            dat_i0(5) = bool_to_int(chkCon.Checked)
            dat_i0(6) = cboBarMat1.SelectedIndex
            dat_i0(7) = cboBar1.SelectedIndex
            dat_i0(8) = cboBarMat2.SelectedIndex
            dat_i0(9) = cboBar2.SelectedIndex
            ' NumericUpDown.Value is a Decimal, and CInt rounds it to the nearest integer, with
            ' halves going to the even one.
            dat_i0(10) = CInt(txtDatiSt0.Value)
            dat_i0(11) = CInt(txtDatiSt1.Value)

            dat_f0(4) = str_to_float(txtFc.Text)
            dat_f0(5) = str_to_float(txtKaburi.Text)
            prn_moment_curve = bool_to_int(Not chkMomentCurve.Checked)

            If dat_f0(4) < 0.001 Then err_300("コンクリート強度") : Exit Function
            If dat_f0(5) < 0.001 Then err_300("鉄筋のかぶり厚") : Exit Function

            '---------------------------------------------------------
            '   荷重値セット
            '---------------------------------------------------------
        ElseIf nStage = 1 Then

            If radDati10.Checked = True Then
                ' dat_i1(target_pos, 0) = 0 is the only case in which the load rows below are
                ' read. With 1 all five slots stay cleared.
                dat_i1(target_pos, 0) = 0
            Else
                dat_i1(target_pos, 0) = 1
            End If
            dat_f1(target_pos, 3) = str_to_float(txtDatf1.Text)

            Dim j, k, wt As Integer
            Dim wj As Integer
            ' Five load slots map to dat_i1 columns 1, 2 and 3 for j = 0 to 2, and 25 and 26 for j
            ' = 3 and 4. Every slot, its dat_i2 flag and its five values are cleared, and its name
            ' is set to "-", before reading.
            For j = 0 To 4
                If j <= 2 Then
                    wt = j + 1
                Else
                    wt = j + 22
                End If
                dat_i1(target_pos, wt) = 0
                dat_i2(target_pos, j) = 0
                For k = 0 To 4
                    dat_f2(target_pos, j, k) = 0
                Next k
                dat_name(target_pos, j) = "-"
            Next j

            If dat_i1(target_pos, 0) = 0 Then
                For j = 0 To 4

                    ' Combo index 0 means no load.
                    wj = cboCmqNum(j).SelectedIndex
                    If wj > 0 Then

                        ' For a cantilever position the combo lists only cmq_name 17 to 20 (see
                        ' init_cmq), so the index is shifted by 16. Index 2 therefore reads
                        ' cmq_list(18).
                        If target_type > 0 Then wj = wj + 16

                        If j <= 2 Then
                            wt = j + 1
                        Else
                            wt = j + 22
                        End If

                        ' The value stored is the cmq_list entry, not the combo index. show_dat
                        ' maps it back through modCmq.get_cmq_index.
                        dat_i1(target_pos, wt) = cmq_list(wj)
                        dat_i2(target_pos, j) = bool_to_int(chkDati2(j).Checked)

                        For k = 0 To 4
                            ' For stored code 13, the second value is read as an integer. Anything
                            ' under 0.1, including a blank that gives 0, becomes 1.
                            If dat_i1(target_pos, wt) = 13 And k = 1 Then
                                dat_f2(target_pos, j, k) = str_to_int(txtDatf2(j, k).Text, 0)
                                If dat_f2(target_pos, j, k) < 0.1 Then dat_f2(target_pos, j, k) = 1
                            Else
                                dat_f2(target_pos, j, k) = str_to_float(txtDatf2(j, k).Text)
                            End If
                        Next k

                        dat_name(target_pos, j) = lblName(j).Text

                    End If

                Next j
            End If

            '---------------------------------------------------------
            '   断面値セット
            '---------------------------------------------------------
        ElseIf nStage = 2 Then

            ' With chkSection unchecked, the section columns of dat_i1 and dat_c1 keep whatever
            ' they held before.
            If chkSection.Checked = True Then

                dat_i1(target_pos, 4) = cboBarUse1.SelectedIndex
                dat_i1(target_pos, 17) = cboBarUse2.SelectedIndex

                Dim j, k As Integer
                For j = 0 To 2
                    For k = 0 To 3
                        ' For j = 0 to 2, txtDati(6j) to txtDati(6j+3) go to dat_i1 columns 5+4j
                        ' to 8+4j, so 5–8, 9–12 and 13–16. txtDati(6j+4) and txtDati(6j+5) go to
                        ' columns 18+2j and 19+2j, so 18–23.
                        dat_i1(target_pos, 5 + 4 * j + k) = CInt(txtDati(j * 6 + k).Value)
                    Next k
                    For k = 0 To 1
                        dat_i1(target_pos, 18 + 2 * j + k) = CInt(txtDati(j * 6 + 4 + k).Value)
                    Next k
                Next j
                dat_c1(target_pos) = txtDatc1.Text
                dat_i1(target_pos, 24) = bool_to_int(Not chkPrint.Checked)

            End If

        End If

        '---------------------------------------------------------
        '   データセット
        '---------------------------------------------------------
        If nStat <> 2 Then
            ' On every path except nStat = 2, the text in the title box becomes both the record
            ' title and cur_title.
            dat_c0 = cboTitle.Text
            cur_title = dat_c0
        Else
            ' A pick in the title list keeps the shown case's title, not the picked text in the box.
            dat_c0 = cur_title
        End If

        ' frm_act is raised while the title list item is overwritten. The list is zero-based and
        ' current is one-based, so record 3 updates item 2.
        frm_act = 1

        Try
            ' Any exception, for example from an index beyond the list, is caught and ignored, and
            ' get_val still returns 1.
            cboTitle.Items(current - 1) = dat_c0
        Catch ex As Exception

        End Try

        frm_act = 0

        get_val = 1

    End Function

    '機能：フォームのコントロール設定
    '引数：nStage = 表示シート，-1=全体
    Private Sub set_ctr(Optional ByVal nStage As Integer = -1)

        Dim bFlg As Boolean

        If nStage = -1 Then nStage = stage

        If nStage = 0 Then

            '----- 片持梁

            If cboStat.SelectedIndex = 0 Then
                ' The cantilever choice is enabled only when cboStat is at index 0, matching
                ' get_val, which stores it only in that case.
                bFlg = True
            Else
                bFlg = False
            End If

            lblCanti.Enabled = bFlg
            cboCanti.Enabled = bFlg

            '----- 固定度

            If cboStat.SelectedIndex <> 1 And cboMethod.SelectedIndex = 0 Then
                ' The fixity boxes are enabled only when cboStat is not at index 1 and the method
                ' is at index 0.
                bFlg = True
            Else
                bFlg = False
            End If

            lblDatf00.Enabled = bFlg
            lblDatf01.Enabled = bFlg
            lblDatf02.Enabled = bFlg
            lblDatf03.Enabled = bFlg
            txtDatf00.Enabled = bFlg
            txtDatf01.Enabled = bFlg
            txtDatf02.Enabled = bFlg
            txtDatf03.Enabled = bFlg

            '----- グリッド部

            Dim i As Integer
            For i = 0 To 10
                ' Axis boxes are enabled up to span + 1, one per support. span = 2 enables
                ' txtAxis(0) to txtAxis(3).
                If i <= span + 1 Then
                    bFlg = True
                Else
                    bFlg = False
                End If
                txtAxis(i).Enabled = bFlg
            Next i

            Dim k As Integer
            For i = 0 To 9
                ' Grid rows past span are blanked in columns 1 to 4; get_val reads only rows below
                ' dat_i0(0), which is span + 1.
                If i > span Then

                    For k = 1 To 4
                        DataGridBase(i, k) = ""
                    Next k

                End If
            Next i

        ElseIf nStage = 1 Then

            '----- 荷重情報

            Dim bFlg2 As Boolean

            '入力位置の有無．左端の左，単なる支持点の場合以外は入力可能
            If target_pos = 0 Then
                bFlg2 = False
            Else
                If cboStat.SelectedIndex = 1 And target_pos = 1 Then
                    bFlg2 = False
                ElseIf cboStat.SelectedIndex = 2 And target_pos = span Then
                    bFlg2 = False
                ElseIf Math.Abs(dat_f1(target_pos, 0) - dat_f1(target_pos - 1, 0)) > 0.001 Then
                    bFlg2 = False
                Else
                    bFlg2 = True
                End If
            End If
            radDati11.Enabled = bFlg2

            ' The next link is off at the last position, span, and the previous link is off at
            ' position 0.
            If target_pos = span Then
                LinkNextPos1.Enabled = False
            Else
                LinkNextPos1.Enabled = True
            End If

            If target_pos = 0 Then
                LinkBeforePos1.Enabled = False
            Else
                LinkBeforePos1.Enabled = True
            End If

            ' The whole load-row area follows radDati10. Even when it is enabled, value boxes
            ' whose lblInp1 caption is empty are disabled and blanked.
            If radDati10.Checked = True Then
                bFlg = True
            Else
                bFlg = False
            End If

            Dim j, k As Integer

            For j = 0 To 4
                cboCmqNum(j).Enabled = bFlg
                chkDati2(j).Enabled = bFlg
                For k = 0 To 1
                    radCmqPic(j, k).Enabled = bFlg
                Next k
                For k = 0 To 4
                    txtDatf2(j, k).Enabled = bFlg
                    If bFlg = True Then
                        If lblInp1(j, k).Text = "" Then
                            txtDatf2(j, k).Enabled = False
                            txtDatf2(j, k).Text = ""
                        End If
                    End If
                Next k
                lnkName(j).Enabled = bFlg
                lblName(j).Enabled = bFlg
            Next j
            txtDatf1.Enabled = bFlg

        ElseIf nStage = 2 Then

            '----- 断面情報

            If target_pos = span Then
                LinkNextPos2.Enabled = False
            Else
                LinkNextPos2.Enabled = True
            End If

            If target_pos = 0 Then
                LinkBeforePos2.Enabled = False
            Else
                LinkBeforePos2.Enabled = True
            End If

            '----- 断面入力の有無

            bFlg = chkSection.Checked

            cboBarUse1.Enabled = bFlg
            cboBarUse2.Enabled = bFlg

            Dim i As Integer
            For i = 0 To 17
                txtDati(i).Enabled = bFlg
            Next i

            LinkCalc0.Enabled = bFlg
            LinkCalc1.Enabled = bFlg

            txtDatc1.Enabled = bFlg
            lblDatc1.Enabled = bFlg
            chkPrint.Enabled = bFlg

        End If

    End Sub

    '機能：ステータス表示
    Private Sub set_stat()

        ' Shows the position against the total, for example "3 / 5".
        lblCount.Text = current & " / " & counter

        ToolBar2.Buttons(1).Enabled = True
        ToolBar2.Buttons(2).Enabled = True

        mnuBefore.Enabled = True
        mnuNext.Enabled = True

        ' Buttons(1) goes off with mnuBefore at the first record, and Buttons(2) with mnuNext at
        ' the last. With one record, both are off.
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

    '機能：荷重スタイルの設定値を反映
    Private Sub set_ctr_cmq()

        Dim i As Integer
        Dim bFlg As Boolean

        For i = 0 To 4

            ' Combo index 0 disables the row and clears its values and both caption sets. It also
            ' resets the picture option to index 0 and unchecks chkDati2.
            If cboCmqNum(i).SelectedIndex = 0 Then
                bFlg = False
            Else
                bFlg = True
            End If

            Dim j As Integer
            For j = 0 To 4

                txtDatf2(i, j).Enabled = bFlg
                chkDati2(i).Enabled = bFlg
                radCmqPic(i, 0).Enabled = bFlg
                radCmqPic(i, 1).Enabled = bFlg
                If bFlg = False Then                                            '無効でデータをクリア
                    txtDatf2(i, j).Text = ""
                    lblInp1(i, j).Text = ""             'ラベル上限
                    lblInp2(i, j).Text = ""
                Else
                    ' A blank lblInp1 caption, left by show_cmq_label past the load's input count,
                    ' keeps that value box disabled and empty.
                    If lblInp1(i, j).Text = "" Then            '未定義の場合は入力できなくする
                        txtDatf2(i, j).Enabled = False
                        txtDatf2(i, j).Text = ""
                    End If
                End If
            Next j
            If bFlg = False Then
                radCmqPic(i, 0).Checked = True
                chkDati2(i).Checked = False
            End If

        Next i

    End Sub
    '機能：項目値を表示する
    '引数：nStage = 表示シート，-1=全体
    Private Sub show_dat(Optional ByVal nStage As Integer = -1)

        If nStage = -1 Then nStage = stage

        frm_act = 1

        '---------------------------------------------------------
        '   ラベル
        '---------------------------------------------------------

        Dim i As Integer
        ' Axis captions are shown on both sheets up to span + 1, and the position option buttons
        ' up to span, one per position.
        For i = 0 To 10
            If i <= span + 1 Then
                lblAxis1(i).Text = axis(i)
                lblAxis2(i).Text = axis(i)
            Else
                lblAxis1(i).Text = ""
                lblAxis2(i).Text = ""
            End If
        Next i

        For i = 0 To 9
            If i <= span Then
                radPos1(i).Visible = True
                radPos2(i).Visible = True
            Else
                radPos1(i).Visible = False
                radPos2(i).Visible = False
            End If
        Next i

        '---------------------------------------------------------
        '   部材値表示
        '---------------------------------------------------------
        If nStage = 0 Then

            ' This reverses get_val for sheet 0, and span is recomputed from the stored span
            ' count.
            cboSpan.SelectedIndex = dat_i0(0) - 1
            span = cboSpan.SelectedIndex
            cboMethod.SelectedIndex = dat_i0(1)

            cboStat.SelectedIndex = dat_i0(13)
            cboCanti.SelectedIndex = dat_i0(15)

            txtDatf00.Text = float_to_str(dat_f0(0), 0)
            txtDatf01.Text = float_to_str(dat_f0(1), 0)
            txtDatf02.Text = float_to_str(dat_f0(2), 0)
            txtDatf03.Text = float_to_str(dat_f0(3), 0)

            cboM0.SelectedIndex = dat_i0(16)
            ' An integer is assigned to Text directly, which Option Strict Off allows.
            txtTawami.Text = dat_i0(17)
            txtAdd1.Text = float_to_str(dat_add(1), 0)

            For i = 0 To 10
                txtAxis(i).Text = ""
            Next i
            For i = 0 To dat_i0(0)
                txtAxis(i).Text = axis(i)
            Next i

            Dim j As Integer
            For i = 0 To 9
                For j = 1 To 4
                    DataGridBase(i, j) = ""
                Next j
            Next i
            For i = 0 To dat_i0(0) - 1
                For j = 0 To 2
                    DataGridBase(i, j + 1) = float_to_str(dat_f1(i, j), 0)
                Next j
                DataGridBase(i, 4) = float_to_str(dat_phi(i), 0)
            Next i


            chkSection.Checked = Not int_to_bool(dat_i0(2))                             '断面がない場合は、中柱を両端固定、それ以外は両端自由
            cboLoad.SelectedIndex = dat_i0(14)
            cboCenter.SelectedIndex = dat_i0(3)
            chkMc.Checked = Not int_to_bool(dat_i0(4))
            chkAlpha.Checked = Not int_to_bool(dat_i0(12))
            chkQcr.Checked = int_to_bool(dat_i0(18))
            chkCon.Checked = int_to_bool(dat_i0(5))

            cboBarMat1.SelectedIndex = dat_i0(6)
            cboBar1.SelectedIndex = dat_i0(7)
            cboBarMat2.SelectedIndex = dat_i0(8)
            cboBar2.SelectedIndex = dat_i0(9)
            txtDatiSt0.Value = CDec(dat_i0(10))
            txtDatiSt1.Value = CDec(dat_i0(11))

            txtFc.Text = float_to_str(dat_f0(4), 0)
            txtKaburi.Text = float_to_str(dat_f0(5), 0)
            chkMomentCurve.Checked = Not int_to_bool(prn_moment_curve)

            '---------------------------------------------------------
            '   荷重値表示
            '---------------------------------------------------------
        ElseIf nStage = 1 Then

            If dat_i1(target_pos, 0) = 0 Then
                radDati10.Checked = True
            Else
                radDati11.Checked = True
            End If

            ' When dat_i0(13) is 0, the first position becomes type 1 when dat_i0(15) is 1 or 3,
            ' and the last position (span) when dat_i0(15) is 2 or 3.
            target_type = dat_i0(13)
            If target_type = 0 Then
                If target_pos = 0 And (dat_i0(15) = 1 Or dat_i0(15) = 3) Then
                    target_type = 1
                ElseIf target_pos = span And dat_i0(15) >= 2 Then
                    target_type = 1
                End If
            End If
            If target_type = 0 Then
                lblType.Text = "一般梁"
            Else
                lblType.Text = "片持梁"
            End If
            lblSpan.Text = Format(dat_f1(target_pos, 0), "####0.00")

            txtDatf1.Text = float_to_str(dat_f1(target_pos, 3), 0)

            ' init_cmq rebuilds the combo lists from target_type, so it must run after target_type
            ' is set. It leaves every row at index 0, and set_ctr_cmq then clears each row.
            init_cmq()

            set_ctr_cmq()

            ' Raised again because init_cmq resets frm_act to 0 on exit.
            frm_act = 1

            Dim wt, j As Integer

            If dat_i1(target_pos, 0) = 0 Then
                ' Slot codes are read from the same columns get_val writes: 1 to 3, then 25 and
                ' 26.
                For i = 0 To 4
                    If i <= 2 Then
                        wt = dat_i1(target_pos, i + 1)
                    Else
                        wt = dat_i1(target_pos, i + 22)
                    End If

                    '需要のあるものだけ
                    If target_type = 0 And wt > 50 Then wt = 0
                    If target_type = 1 And wt < 50 Then wt = 0

                    If wt > 0 Then
                        wt = modCmq.get_cmq_index(wt)
                        ' A code that get_cmq_index cannot map, returned as a negative value, ends
                        ' the loop and leaves the remaining rows empty.
                        If wt < 0 Then Exit For
                        ' This reverses the +16 shift get_val applies for cantilever positions.
                        If target_type > 0 Then wt = wt - 16
                        cboCmqNum(i).SelectedIndex = wt
                        chkDati2(i).Checked = int_to_bool(dat_i2(target_pos, i))
                        ' show_cmq_label blanks txtDatf2 for this row, which is why the stored
                        ' values are written into the boxes only afterwards.
                        show_cmq_label(i)
                        show_cmq_pic(i)
                        For j = 0 To 4
                            txtDatf2(i, j).Text = float_to_str(dat_f2(target_pos, i, j), 0)
                        Next j
                        pic_cmq_index(i) = wt
                        lblName(i).Text = dat_name(target_pos, i)
                    End If
                Next i
            End If

            '---------------------------------------------------------
            '   断面値表示
            '---------------------------------------------------------
        ElseIf nStage = 2 Then
            ' beam_r_dsp fills tmp with a flag for each of the sixteen labels. A non-zero flag
            ' shows the m_dsp text in red.
            Dim tmp(15) As Integer
            Call beam_r_dsp(dat_f1, dat_i0(2), target_pos, tmp, 15)
            For i = 0 To 15
                lblResf(i).Text = m_dsp(i)
                If tmp(i) = 0 Then
                    lblResf(i).ForeColor = Color.Black
                Else
                    lblResf(i).ForeColor = Color.Red
                End If
            Next i

            ' Blank axis names fall back to the fixed end captions. The right end uses
            ' axis(target_pos + 1).
            If axis(target_pos) <> "" Then
                LabelEnd0.Text = axis(target_pos) & " 端"
            Else
                LabelEnd0.Text = "左端"
            End If

            If axis(target_pos + 1) <> "" Then
                LabelEnd2.Text = axis(target_pos + 1) & " 端"
            Else
                LabelEnd2.Text = "右端"
            End If
            ' dat_i0(2) = 0 means chkSection was checked, since get_val stores its inverse. Only
            ' then are the section controls refreshed.
            If dat_i0(2) = 0 Then
                cboBarUse1.SelectedIndex = dat_i1(target_pos, 4)
                cboBarUse2.SelectedIndex = dat_i1(target_pos, 17)
                Dim j As Integer
                For i = 0 To 2
                    For j = 0 To 3
                        txtDati(i * 6 + j).Value = dat_i1(target_pos, 5 + 4 * i + j)
                    Next j
                    For j = 0 To 1
                        txtDati(i * 6 + 4 + j).Value = dat_i1(target_pos, 18 + 2 * i + j)
                    Next j
                Next i
                txtDatc1.Text = dat_c1(target_pos)
                chkPrint.Checked = Not int_to_bool(dat_i1(target_pos, 24))
            End If
        End If

        ' The title box and cur_title are updated on every sheet.
        cboTitle.Text = dat_c0
        cur_title = dat_c0
        frm_act = 0

    End Sub

    '機能：断面算定結果を表示する
    'グリッドに書き込む
    Private Sub show_res()

        Dim i, j As Integer
        '結果グリッドクリア
        For i = 0 To 9
            ' All ten rows and seven columns are blanked before rows 0 to span are refilled.
            For j = 0 To 6
                DataGridRes(i, j) = ""
            Next j
        Next i
        Dim buf As String
        For i = 0 To span

            DataGridRes(i, 0) = axis(i)

            For j = 0 To 2

                ' dat_f1 columns 10 to 12 fill result columns 1 to 3. An empty conversion is shown
                ' as "0".
                buf = float_to_int_to_str(dat_f1(i, 10 + j))
                If buf = "" Then buf = "0"
                DataGridRes(i, j + 1) = buf

            Next j

            ' Columns 4 and 5 stay blank unless dat_f3(i, 3) exceeds 0.1. Column 5 is capped, so
            ' 12000 shows as " 1/9999".
            If dat_f3(i, 3) > 0.1 Then

                DataGridRes(i, 4) = Format(10 * dat_f3(i, 2), "####0")
                If dat_f3(i, 3) > 10000 Then
                    buf = "9999"
                Else
                    buf = float_to_int_to_str(dat_f3(i, 3))
                End If
                DataGridRes(i, 5) = " 1/" & Trim(buf)

            End If

            ' Adding 0.01 before Int lets a quotient a hair under a whole number truncate to it.
            ' With dat_f1(i, 0) = 6 and dat_f1(i, 2) = 600 this gives 1000 * 6 / 600 = 10 and
            ' shows " 1/10". The Double result goes into a String, which Option Strict Off allows.
            buf = Int(0.01 + 1000 * dat_f1(i, 0) / dat_f1(i, 2))
            DataGridRes(i, 6) = " 1/" & buf

        Next i
    End Sub

    '機能：対象ピクチャーボックスの初期化
    '引数：nTarget = 対象行
    Private Sub pic_clear(ByVal nTarget As Integer)
        Dim g As System.Drawing.Graphics
        ' The Graphics object from CreateGraphics is disposed right after the clear.
        g = picCmq(nTarget).CreateGraphics
        g.Clear(System.Drawing.Color.White)
        g.Dispose()
    End Sub

    '機能：荷重図形の表示
    '引数：nTarget = 対象行
    Private Sub show_cmq_label(ByVal nTarget As Integer)

        Dim wt As Integer = cboCmqNum(nTarget).SelectedIndex

        ' Index 0 leaves the captions unchanged.
        If wt = 0 Then Exit Sub

        ' This uses the same +16 shift as get_val and init_cmq for cantilever positions.
        If target_type = 1 Then wt = wt + 16

        Dim j As Integer

        For j = 1 To 5
            ' load_def(wt, 0) gives how many inputs the load uses. With 2, inputs 1 and 2 get
            ' captions and 3 to 5 are blanked, which later disables those boxes.
            If j <= load_def(wt, 0) Then
                lblInp1(nTarget, j - 1).Text = Project.modCmq.dis_inp1(load_def(wt, j))
                lblInp2(nTarget, j - 1).Text = Project.modCmq.dis_inp2(load_def(wt, j))
            Else
                lblInp1(nTarget, j - 1).Text = ""
                lblInp2(nTarget, j - 1).Text = ""
            End If
            ' All five value boxes are cleared whatever the input count, so the caller must fill
            ' them afterwards.
            txtDatf2(nTarget, j - 1).Text = ""
        Next j

    End Sub

    '機能：荷重図形の表示
    '引数：nTarget = 対象行
    Private Sub show_cmq_pic(ByVal nTarget As Integer)

        ' LinkRedraw is visible only when the second picture option is selected.
        If radCmqPic(nTarget, 0).Checked = True Then
            LinkRedraw(nTarget).Visible = False
        Else
            LinkRedraw(nTarget).Visible = True
        End If

        If cboCmqNum(nTarget).SelectedIndex = 0 Then
            Exit Sub
        End If

        ' Only the picture box matching the row is refreshed; an nTarget outside 0 to 4 matches no
        ' case.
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

    '機能：荷重コンボボックスの初期化
    '　　　荷重図面のクリア
    'フォーム起動時とスパン数，荷重の長短の変更時に呼ばれる
    Private Sub init_cmq()

        frm_act = 1

        Dim i, j As Integer
        For i = 0 To 4
            cboCmqNum(i).Items.Clear()
            ' Entry 0 is always cmq_name(0). A type 0 position adds cmq_name 1 to 16, and a type 1
            ' position adds 17 to 20, so a combo index plus 16 equals the cmq_name index.
            cboCmqNum(i).Items.Add(cmq_name(0))
            If target_type = 0 Then
                For j = 1 To 16
                    cboCmqNum(i).Items.Add(cmq_name(j))
                Next j
            Else
                For j = 17 To 20
                    cboCmqNum(i).Items.Add(cmq_name(j))
                Next j
            End If
            ' Each row is reset to no load with a hidden redraw link, a cleared picture,
            ' pic_cmq_index 0 and name "-".
            cboCmqNum(i).SelectedIndex = 0
            LinkRedraw(i).Visible = False
            pic_clear(i)
            pic_cmq_index(i) = 0
            lblName(i).Text = "-"
        Next i

        frm_act = 0

    End Sub

    '機能：荷重図形の表示の需要があるか調べる
    '引数：
    '　　　nTarget = 対象行
    '　　　nLoad = 荷重インデックス，返却用
    '戻値：-1 = 再描画の必要なし（消去の必要ない）
    '　　　0 = 再描画のみ（消去の必要あり）
    '　　　1 = 描画する（更新する）
    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer

        ' The result stays -1 when no load is selected, when the span length is 0.001 or less, or
        ' when all five values are near zero.
        get_pic_stat = -1

        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad > 0 Then

            ' nLoad is returned with the cantilever shift applied, so index 2 at a type 1 position
            ' gives 18.
            If target_type = 1 Then nLoad = nLoad + 16

            If radCmqPic(nTarget, 0).Checked = True Then

                get_pic_stat = 0

            Else
                '再描画する場合
                wk_cmq(0) = dat_f1(target_pos, 0)
                ' wk_cmq(0) takes the span length and wk_cmq(1) to wk_cmq(5) take the row's five
                ' values. The count of values above 0.001 in size decides whether to return 1.
                If wk_cmq(0) > 0.001 Then
                    Dim wt As Integer = 0
                    Dim j As Integer
                    For j = 0 To 4
                        wk_cmq(j + 1) = str_to_float(txtDatf2(nTarget, j).Text)
                        If Math.Abs(wk_cmq(j + 1)) > 0.001 Then
                            wt = wt + 1
                        End If
                    Next j
                    '有効データがある場合は再描画
                    If wt > 0 Then
                        get_pic_stat = 1
                    End If
                End If
            End If

        End If

    End Function

    '機能：前のレコード時の処理
    Private Sub show_before()

        ' The shown record is calculated and saved first. If that fails, or the neighbour cannot
        ' be read, nothing moves.
        If do_calc(0) <= 0 Then Exit Sub
        If do_read(current - 1) <= 0 Then Exit Sub

        init_view()
        ' current changes only after a successful read, and set_stat then refreshes the counter
        ' and buttons.
        current = current - 1

        set_stat()

    End Sub

    '機能：次のレコード時の処理
    Private Sub show_next()

        ' Same order as show_before, moving to current + 1.
        If do_calc(0) <= 0 Then Exit Sub
        If do_read(current + 1) <= 0 Then Exit Sub

        init_view()
        current = current + 1

        set_stat()

    End Sub

    '機能：タイトルコンボボックスの書式を現在の表示に応じて設定
    Private Sub title_set()

        Dim i As Integer
        Dim wTitle As String

        frm_act = 1
        ' The typed title is kept in wt and put back after the list is rebuilt from get_title for
        ' records 1 to counter.
        Dim wt As String = cboTitle.Text

        cboTitle.Items.Clear()

        For i = 1 To counter
            wTitle = get_title(i)
            cboTitle.Items.Add(wTitle)
        Next i
        cboTitle.Text = wt

        frm_act = 0

    End Sub

#End Region

End Class
