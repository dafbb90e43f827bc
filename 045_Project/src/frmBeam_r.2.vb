' Moves beam data between the form's controls and the shared arrays (dat_i0, dat_i1, dat_i2,
' dat_f0 to dat_f3, dat_add, dat_phi, axis, dat_name, dat_c0, dat_c1), in one of three stages
' chosen by stage: the general settings and span list (0), the loads of one span (1), or the
' section data of one span (2). get_val reads and checks the controls into the arrays, show_dat
' writes the arrays back into the controls, and set_ctr and set_ctr_cmq enable or clear controls
' to match. do_calc runs get_val before any Beam_r routine, so the arrays it passes on reflect the
' screen. target_pos picks the span for stages 1 and 2, and target_type marks whether that span is
' loaded as a cantilever. frm_act is 1 while show_dat and init_cmq are filling controls.
Option Strict Off
Option Explicit On

Partial Public Class frmBeam_r
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 if get_val rejects the input for the current stage, or if any beam_r_500 call
    ''' returns 0. With nFlag 0 it covers every span: beam_r_200 for each span, then beam_r_300
    ''' once, then beam_r_500 for each span. Any other nFlag runs only beam_r_500 for target_pos and
    ''' returns its result.
    ''' </summary>
    Private Function do_calc(ByVal nFlag As Integer) As Integer

        If get_val() = 0 Then do_calc = 0 : Exit Function

        Dim i As Integer

        If nFlag = 0 Then

            For i = 0 To dat_i0(0) - 1
                Beam_r.beam_r_200(dat_i0, dat_i1, dat_i2, dat_f1, dat_f2, dat_f3, i)
            Next i

            Beam_r.beam_r_300(dat_i0, dat_f0, dat_f1, dat_f3, dat_add, dat_phi)

            For i = 0 To dat_i0(0) - 1
                If Beam_r.beam_r_500(dat_i0, dat_i1, dat_f0, dat_f1, i) = 0 Then
                    do_calc = 0 : Exit Function
                End If
            Next i

            do_calc = 1

        Else
            do_calc = Beam_r.beam_r_500(dat_i0, dat_i1, dat_f0, dat_f1, target_pos)

        End If

    End Function

    ''' <summary>
    ''' Hands every data array, the title, the axis names and the index n to Beam_r.beam_r_ref and
    ''' returns whatever it returns.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer

        do_read = Beam_r.beam_r_ref(dat_i0, dat_i1, dat_i2, _
                dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, _
                dat_c0, dat_c1, axis, dat_name, n)

    End Function

    ''' <summary>
    ''' Same argument list as do_read, passed to Beam_r.beam_r_170 instead, returning its result.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer

        do_write = Beam_r.beam_r_170(dat_i0, dat_i1, dat_i2, _
                dat_f0, dat_f1, dat_f2, dat_f3, dat_add, dat_phi, _
                dat_c0, dat_c1, axis, dat_name, n)

    End Function

    ''' <summary>
    ''' A counter of zero clears cur_name and disables every menu item and toolbar button listed
    ''' below. Any other count enables them all.
    ''' </summary>
    Private Sub set_stat()

        Dim nStat As Boolean

        If counter = 0 Then
            cur_name = "" : nStat = False
        Else
            nStat = True
        End If

        lblCount.Text = CStr(counter)

        mnuCopy1.Enabled = nStat
        mnuCopy2.Enabled = nStat
        mnuSort.Enabled = nStat
        mnuUpdate.Enabled = nStat
        mnuDelete.Enabled = nStat
        mnuPrint.Enabled = nStat
        mnuDataPrint.Enabled = nStat
        mnuPreview.Enabled = nStat
        mnuName.Enabled = nStat
        mnuSave.Enabled = nStat
        mnuSaveZip.Enabled = nStat
        mnuExpXml.Enabled = nStat
        mnuNameOld.Enabled = nStat
        mnuPdf.Enabled = nStat

        ToolBar1.Buttons(1).Enabled = nStat
        ToolBar1.Buttons(2).Enabled = nStat
        ToolBar1.Buttons(3).Enabled = nStat
        ToolBar1.Buttons(4).Enabled = nStat
        ToolBar2.Buttons(1).Enabled = nStat

        ' The caption is rebuilt last, after cur_name may have been cleared above.
        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Returns 1 on success and 0 after err_200 or err_300 has reported a bad entry. The result is
    ''' set to 0 first, so each early Exit Function returns 0. nStage defaults to the form's current
    ''' stage.
    ''' </summary>
    Private Function get_val(Optional ByVal nStage As Integer = -1) As Integer

        If nStage = -1 Then nStage = stage

        get_val = 0

        Dim i, j, n, nLoad As Integer

        If nStage = 0 Then '特記事項・部分体一覧

            span = cboSpan.SelectedIndex

            ' dat_i0(0) holds the span count, one more than the combo index; span keeps the index
            ' itself. For example, index 2 gives span 2 and three spans.
            dat_i0(0) = cboSpan.SelectedIndex + 1
            dat_i0(1) = cboMethod.SelectedIndex

            dat_i0(13) = cboStat.SelectedIndex '片持梁(1:あり)
            dat_i0(15) = 0
            ' A cantilever setting (dat_i0(13) not 0) forces dat_i0(15) to 0 and requires exactly
            ' one span. Otherwise dat_i0(15) comes from cboCanti.
            If dat_i0(13) = 0 Then
                dat_i0(15) = cboCanti.SelectedIndex
            ElseIf dat_i0(0) <> 1 Then
                err_200("単一の片持梁の場合はスパン数を「1」にしてください", 0) : Exit Function
            End If

            If dat_i0(1) = 1 And (dat_i0(13) = 1 Or dat_i0(15) > 0) Then
                err_200("片持梁がある場合は「固定モーメント法」を選択してください", 0) : Exit Function
            End If

            For i = 0 To 3
                dat_f0(i) = 0
            Next i
            ' All four fixity values are zeroed first, and only the pairs that dat_i0(15) allows
            ' are read. Value 0 reads all four, 2 reads entries 0 and 2, 1 reads entries 1 and 3,
            ' and any other value leaves all four at zero. Only entries 0 and 1 are range-checked,
            ' against -0.001 to 1.0.
            If dat_i0(13) = 0 Then
                If dat_i0(15) = 0 Or dat_i0(15) = 2 Then
                    dat_f0(0) = str_to_float(txtDatf00.Text)
                    dat_f0(2) = str_to_float(txtDatf02.Text)
                End If
                If dat_i0(15) = 0 Or dat_i0(15) = 1 Then
                    dat_f0(1) = str_to_float(txtDatf01.Text)
                    dat_f0(3) = str_to_float(txtDatf03.Text)
                End If
                If dat_f0(0) > 1.0# Or dat_f0(0) < -0.001 Or _
                  dat_f0(1) > 1.0# Or dat_f0(1) < -0.001 Then
                    err_300("固定度") : Exit Function
                End If
            End If

            dat_i0(16) = cboM0.SelectedIndex
            dat_i0(17) = str_to_int(txtTawami.Text, 0)
            dat_add(1) = str_to_float(txtAdd1.Text)

            If dat_i0(17) < 1 Then err_300("変形増大率") : Exit Function
            If dat_add(1) < 0.001 Then err_300("ヤング係数") : Exit Function

            For i = 0 To 10
                axis(i) = ""
            Next i
            ' A run of n spans has n+1 axis names, so entries 0 to dat_i0(0) are read, and the
            ' unused entries up to 10 stay empty.
            For i = 0 To dat_i0(0)
                axis(i) = txtAxis(i).Text
            Next i

            '2016/7/26
            For i = 0 To 9
                For j = 0 To 2
                    dat_f1(i, j) = 0.0
                Next j
                dat_phi(i) = 0.0
            Next i
            ' Grid columns 1 to 3 fill dat_f1(i,0..2) and column 4 fills dat_phi. The rows were
            ' zeroed first, so spans beyond the count keep zero.
            For i = 0 To dat_i0(0) - 1
                For j = 0 To 2
                    dat_f1(i, j) = db_to_float(DataGridBase.Item(i, j + 1))
                Next j
                dat_phi(i) = db_to_float(DataGridBase.Item(i, 4))
            Next i

            '硬さ補正
            If dat_phi(0) < 0.001 Then dat_phi(0) = 1.0#


            ' Only the first span is checked here. Later spans with a zero length or section are
            ' filled from the span before them in the next loop.
            If dat_f1(0, 0) < 0.001 Then err_300("スパン長") : Exit Function
            If dat_f1(0, 1) < 0.001 Or dat_f1(0, 2) < 0.001 Then _
                err_300("梁の断面寸法") : Exit Function

            '寸法のコピー
            For i = 1 To dat_i0(0) - 1
                For j = 0 To 2
                    If dat_f1(i, j) < 0.001 Then dat_f1(i, j) = dat_f1(i - 1, j)
                Next j
                If dat_phi(i) < 0.001 Then dat_phi(i) = dat_phi(i - 1)
            Next i

            ' These flags are stored inverted: a checked box is saved as 0. The same holds for
            ' dat_i0(4), dat_i0(12) and prn_moment_curve, and show_dat inverts them back.
            dat_i0(2) = bool_to_int(Not chkSection.Checked)

            dat_i0(14) = cboLoad.SelectedIndex
            dat_i0(3) = cboCenter.SelectedIndex
            dat_i0(4) = bool_to_int(Not chkMc.Checked)
            dat_i0(12) = bool_to_int(Not chkAlpha.Checked)
            dat_i0(18) = bool_to_int(chkQcr.Checked)
            dat_i0(5) = bool_to_int(chkCon.Checked)
            dat_i0(6) = cboBarMat1.SelectedIndex
            dat_i0(7) = cboBar1.SelectedIndex
            dat_i0(8) = cboBarMat2.SelectedIndex
            dat_i0(9) = cboBar2.SelectedIndex
            dat_i0(10) = CInt(txtDatiSt0.Value)
            dat_i0(11) = CInt(txtDatiSt1.Value)

            dat_f0(4) = str_to_float(txtFc.Text)
            dat_f0(5) = str_to_float(txtKaburi.Text)

            prn_moment_curve = bool_to_int(Not chkMomentCurve.Checked)

            If dat_f0(4) < 0.001 Then err_300("コンクリート強度") : Exit Function
            If dat_f0(5) < 0.001 Then err_300("鉄筋のかぶり厚") : Exit Function

        ElseIf nStage = 1 Then '部分体情報

            ' Option 10 stores 0, which means loads are given directly in the slots below. Any
            ' other choice stores 1, and the slots are then left cleared.
            If radDati10.Checked = True Then
                dat_i1(target_pos, 0) = 0
            Else
                dat_i1(target_pos, 0) = 1
            End If

            dat_f1(target_pos, 3) = str_to_float(txtDatf1.Text)

            ' The five load slots map to dat_i1 columns 1, 2, 3, 25 and 26 (slots 0 to 2 add 1,
            ' slots 3 and 4 add 22). All five are cleared before the checked slots are refilled.
            For i = 0 To 4
                If i <= 2 Then
                    n = i + 1
                Else
                    n = i + 22
                End If
                dat_i1(target_pos, n) = 0
                dat_i2(target_pos, i) = 0
                For j = 0 To 4
                    dat_f2(target_pos, i, j) = 0.0
                Next j
                dat_name(target_pos, i) = "-"
            Next i

            If dat_i1(target_pos, 0) = 0 Then '直接指定
                For i = 0 To 4
                    nLoad = cboCmqNum(i).SelectedIndex
                    If nLoad > 0 Then
                        ' Cantilever spans use the combo entries shifted by 16, matching the
                        ' cmq_name(17..20) list that init_cmq loads for them. cmq_list then turns
                        ' the combo index into the stored load code.
                        If target_type > 0 Then nLoad = nLoad + 16
                        If i <= 2 Then
                            n = i + 1
                        Else
                            n = i + 22
                        End If
                        dat_i1(target_pos, n) = cmq_list(nLoad)

                        dat_i2(target_pos, i) = bool_to_int(chkDati2(i).Checked)

                        For j = 0 To 4
                            ' Load code 13 reads its second value as an integer, and anything
                            ' below 0.1 becomes 1.
                            If dat_i1(target_pos, n) = 13 And j = 1 Then
                                dat_f2(target_pos, i, j) = str_to_int(txtDatf2(i, j).Text, 0)
                                If dat_f2(target_pos, i, j) < 0.1 Then dat_f2(target_pos, i, j) = 1.0#
                            Else
                                dat_f2(target_pos, i, j) = str_to_float(txtDatf2(i, j).Text)
                            End If
                        Next j
                        dat_name(target_pos, i) = lblName(i).Text
                    End If
                Next i
            End If

        ElseIf nStage = 2 And chkSection.Checked = True Then '断面検討用

            dat_i1(target_pos, 4) = cboBarUse1.SelectedIndex
            dat_i1(target_pos, 17) = cboBarUse2.SelectedIndex

            ' txtDati holds three groups of six boxes. Boxes 0 to 3 of group j go to dat_i1
            ' columns 5+4j to 8+4j, so 5 to 16 in all, and boxes 4 and 5 go to 18+2j and 19+2j, so
            ' 18 to 23.
            For j = 0 To 2
                For i = 0 To 3
                    dat_i1(target_pos, 5 + 4 * j + i) = CInt(txtDati(j * 6 + i).Value)
                Next i
                For i = 0 To 1
                    dat_i1(target_pos, 18 + 2 * j + i) = CInt(txtDati(j * 6 + 4 + i).Value)
                Next i
            Next j

            dat_c1(target_pos) = txtDatc1.Text
            dat_i1(target_pos, 24) = bool_to_int(Not chkPrint.Checked)

        End If

        ' Reached from every stage, so the title is saved on each successful read.
        dat_c0 = txtTitle.Text

        get_val = 1

    End Function

    ''' <summary>
    ''' Enables and disables the controls of the given stage from the current selections and span
    ''' data. It changes no stored data, though stage 0 blanks grid rows beyond the span count.
    ''' </summary>
    Private Sub set_ctr(Optional ByVal nStage As Integer = -1)

        If nStage = -1 Then nStage = stage

        Dim b As Boolean
        Dim i, j As Integer

        If nStage = 0 Then

            If cboStat.SelectedIndex = 0 Then b = True Else b = False
            lblCanti.Enabled = b : cboCanti.Enabled = b

            ' The four fixity fields are only usable when cboStat is not 1 and the first method is
            ' chosen, which matches the method check in get_val.
            If cboStat.SelectedIndex <> 1 And cboMethod.SelectedIndex = 0 Then
                b = True
            Else
                b = False
            End If
            lblDatf00.Enabled = b : lblDatf01.Enabled = b
            lblDatf02.Enabled = b : lblDatf03.Enabled = b
            txtDatf00.Enabled = b : txtDatf01.Enabled = b
            txtDatf02.Enabled = b : txtDatf03.Enabled = b

            For i = 0 To 10
                ' span is the last span index, so axes 0 to span+1 stay enabled. For example, span
                ' 2 means three spans and four axes.
                If i <= span + 1 Then
                    b = True
                Else
                    b = False
                End If
                txtAxis(i).Enabled = b
            Next i

            For i = 0 To 9
                If i > span Then
                    For j = 1 To 4
                        DataGridBase.Item(i, j) = ""
                    Next j
                End If
            Next i

        ElseIf nStage = 1 Then '部分体情報

            'スパン長さコピーボタン
            Dim canCopy As Boolean = True
            ' The option held by radDati11 is allowed only when the span has a previous span, is
            ' not the first span after a left cantilever (cboStat 1) or the last span with cboStat
            ' 2, and its length matches the previous span's within 0.001.
            If target_pos = 0 Then
                canCopy = False
            ElseIf (cboStat.SelectedIndex = 1) And (target_pos = 1) Then
                canCopy = False
            ElseIf (cboStat.SelectedIndex = 2) And (target_pos = span) Then
                canCopy = False
            ElseIf Math.Abs(dat_f1(target_pos, 0) - dat_f1(target_pos - 1, 0)) > 0.001 Then
                canCopy = False
            End If
            radDati11.Enabled = canCopy

            '次(前)の梁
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

            ' Manual load entry is editable only while option 10 is chosen. Even then, a value box
            ' whose caption label is empty is disabled and cleared, because that load type has no
            ' such parameter.
            If radDati10.Checked = True Then b = True Else b = False

            For i = 0 To 4
                cboCmqNum(i).Enabled = b
                chkDati2(i).Enabled = b
                For j = 0 To 1
                    radCmqPic(i, j).Enabled = b
                Next j
                For j = 0 To 4
                    txtDatf2(i, j).Enabled = b
                    If b = True And lblInp1(i, j).Text = "" Then
                        txtDatf2(i, j).Enabled = False : txtDatf2(i, j).Text = ""
                    End If
                Next j
                lnkName(i).Enabled = b : lblName(i).Enabled = b
            Next i
            txtDatf1.Enabled = b

        ElseIf nStage = 2 Then '断面検討用
            '次(前)の梁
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

            ' Every section input and calculation link follows the section-check box.
            b = chkSection.Checked
            cboBarUse1.Enabled = b : cboBarUse2.Enabled = b
            For i = 0 To 17
                txtDati(i).Enabled = b
            Next i

            LinkCalc0.Enabled = b : LinkCalc1.Enabled = b
            txtDatc1.Enabled = b : lblDatc1.Enabled = b
            chkPrint.Enabled = b
        End If

    End Sub

    ''' <summary>
    ''' A slot is active only when its combo has an entry other than 0. A slot that is inactive
    ''' loses its values and captions, returns to picture option 0 and has its check box cleared.
    ''' </summary>
    Private Sub set_ctr_cmq()

        Dim i, j As Integer
        Dim b As Boolean

        For i = 0 To 4

            If cboCmqNum(i).SelectedIndex = 0 Then b = False Else b = True

            For j = 0 To 4
                txtDatf2(i, j).Enabled = b : chkDati2(i).Enabled = b
                radCmqPic(i, 0).Enabled = b : radCmqPic(i, 1).Enabled = b
                If b = False Then
                    txtDatf2(i, j).Text = "" : lblInp1(i, j).Text = "" : lblInp2(i, j).Text = ""
                ElseIf (lblInp1(i, j).Text = "") Then
                    txtDatf2(i, j).Enabled = False : txtDatf2(i, j).Text = ""
                End If
            Next j

            If b = False Then
                radCmqPic(i, 0).Checked = True
                chkDati2(i).Checked = False
            End If

        Next i

    End Sub

    ''' <summary>
    ''' The reverse of get_val: fills the controls of the given stage from the stored arrays. The
    ''' axis labels and the span radio buttons are refreshed for every stage, as far as span + 1 and
    ''' span.
    ''' </summary>
    Private Sub show_dat(Optional ByVal nStage As Integer = -1)

        If nStage = -1 Then nStage = stage

        Dim d(15) As Integer

        ' frm_act stays 1 while controls are filled and is reset to 0 at the end of the method.
        frm_act = 1

        Dim i As Integer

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

        If nStage = 0 Then '特記事項・一覧

            ' cboSpan is set first and span is refreshed from it, because the loops below use
            ' span.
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
            txtTawami.Text = CStr(dat_i0(17))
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
                    DataGridBase.Item(i, j) = ""
                Next j
            Next i
            For i = 0 To dat_i0(0) - 1
                For j = 0 To 2
                    DataGridBase.Item(i, j + 1) = float_to_str(dat_f1(i, j), 0)
                Next j
                DataGridBase.Item(i, 4) = float_to_str(dat_phi(i), 0)
            Next i

            chkSection.Checked = Not int_to_bool(dat_i0(2))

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
            txtDatiSt0.Value = dat_i0(10)
            txtDatiSt1.Value = dat_i0(11)
            txtFc.Text = float_to_str(dat_f0(4), 0)
            txtKaburi.Text = float_to_str(dat_f0(5), 0)


            chkMomentCurve.Checked = Not int_to_bool(prn_moment_curve)

        ElseIf nStage = 1 Then '部分体情報

            If dat_i1(target_pos, 0) = 0 Then
                radDati10.Checked = True
            Else
                radDati11.Checked = True
            End If

            ' Stage 1 decides here whether this span is a cantilever. A whole-beam cantilever
            ' (dat_i0(13) not 0) always is. Otherwise dat_i0(15) 1 or 3 makes the first span one,
            ' and 2 or 3 makes the last span one. For example, dat_i0(15)=3 with three spans gives
            ' cantilevers at positions 0 and 2 and a general span at position 1.
            target_type = dat_i0(13)
            If target_type = 0 Then
                If target_pos = 0 And (dat_i0(15) = 1 Or dat_i0(15) = 3) Then
                    target_type = 1
                ElseIf target_pos = span And dat_i0(15) >= 2 Then
                    target_type = 1
                End If
            End If
            If target_type = 0 Then lblType.Text = "一般梁" Else lblType.Text = "片持梁"

            lblSpan.Text = Format$(dat_f1(target_pos, 0), "####0.00")
            txtDatf1.Text = float_to_str(dat_f1(target_pos, 3), 0)

            ' The combos have to be rebuilt for target_type before indexes are selected.
            init_cmq()
            set_ctr_cmq()

            ' init_cmq ends by setting frm_act to 0, so it is raised again before the slots are
            ' filled.
            frm_act = 1

            Dim j, n As Integer

            If dat_i1(target_pos, 0) = 0 Then '荷重の直接入力

                For i = 0 To 4

                    If i <= 2 Then
                        n = dat_i1(target_pos, i + 1) '１－２－３
                    Else
                        n = dat_i1(target_pos, i + 22) '第１補助
                    End If

                    ' Codes above 50 belong to cantilever spans and codes below 50 to general
                    ' spans. A stored code that does not suit this span's type is shown as an
                    ' empty slot.
                    If target_type = 0 And n > 50 Then
                        n = 0 'この部分体は一般梁だから,片支持梁用の入力データは無視
                    ElseIf target_type = 1 And n < 50 Then
                        n = 0 '逆ケース
                    End If

                    If n > 0 Then
                        n = get_cmq_index(n)
                        ' A code that get_cmq_index cannot place stops filling the remaining
                        ' slots. Cantilever indexes are brought back into the 1 to 4 range of the
                        ' shorter combo list.
                        If n < 0 Then Exit For
                        If target_type > 0 Then n = n - 16

                        cboCmqNum(i).SelectedIndex = n
                        chkDati2(i).Checked = int_to_bool(dat_i2(target_pos, i))
                        ' show_cmq_label blanks the value boxes, so the stored values are written
                        ' after it.
                        show_cmq_label(i)
                        show_cmq_pic(i)
                        For j = 0 To 4
                            txtDatf2(i, j).Text = float_to_str(dat_f2(target_pos, i, j), 0)
                        Next j
                        pic_cmq_index(i) = n
                        lblName(i).Text = dat_name(target_pos, i)
                    End If
                Next i

            End If

        ElseIf nStage = 2 Then '断面検討用

            ' beam_r_dsp fills d and Beam_r.m_dsp for the 16 result labels. Any entry with a
            ' non-zero d is drawn in red.
            Beam_r.beam_r_dsp(dat_f1, dat_i0(2), target_pos, d, 15)
            For i = 0 To 15
                lblResf(i).Text = Beam_r.m_dsp(i)
                If d(i) = 0 Then
                    lblResf(i).ForeColor = System.Drawing.Color.Black
                Else
                    lblResf(i).ForeColor = System.Drawing.Color.Red
                End If
            Next i

            ' An end with no axis name falls back to a plain left or right label.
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

            ' The stored section inputs are shown only when section checking is on (dat_i0(2) = 0,
            ' the inverted flag).
            If dat_i0(2) = 0 Then

                cboBarUse1.SelectedIndex = dat_i1(target_pos, 4)
                cboBarUse2.SelectedIndex = dat_i1(target_pos, 17)

                Dim j As Integer
                For j = 0 To 2
                    For i = 0 To 3
                        txtDati(j * 6 + i).Value = dat_i1(target_pos, 5 + 4 * j + i)
                    Next i
                    For i = 0 To 1
                        txtDati(j * 6 + 4 + i).Value = dat_i1(target_pos, 18 + 2 * j + i)
                    Next i
                Next j

                txtDatc1.Text = dat_c1(target_pos)
                chkPrint.Checked = Not int_to_bool(dat_i1(target_pos, 24))

            End If

        End If

        txtTitle.Text = dat_c0

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the results grid, clearing all 10 rows of 7 columns first and then filling one row
    ''' per span from index 0 to span.
    ''' </summary>
    Private Sub show_res()

        Dim i, j As Integer
        Dim buf As String

        For i = 0 To 9
            For j = 0 To 6
                DataGridRes.Item(i, j) = ""
            Next j
        Next i

        For i = 0 To span
            DataGridRes.Item(i, 0) = axis(i)
            For j = 0 To 2
                ' dat_f1(i,10..12) are shown as whole numbers, and an empty string from the
                ' conversion is displayed as 0.
                buf = float_to_int_to_str(dat_f1(i, 10 + j))
                If buf = "" Then buf = "0"
                DataGridRes.Item(i, j + 1) = buf
            Next j
            ' Columns 4 and 5 are filled only when dat_f3(i,3) exceeds 0.1. Column 4 shows ten
            ' times dat_f3(i,2), and column 5 shows dat_f3(i,3) as a 1/x ratio capped at 9999 once
            ' it exceeds 10000.
            If dat_f3(i, 3) > 0.1 Then
                DataGridRes.Item(i, 4) = Format(10 * dat_f3(i, 2), "####0")
                If dat_f3(i, 3) > 10000 Then '2011/10/20
                    buf = "9999"
                Else
                    buf = float_to_int_to_str(dat_f3(i, 3))
                End If
                DataGridRes.Item(i, 5) = " 1/" & Trim(buf)
            End If
            ' Column 6 is 1/x with x = Int(0.01 + 1000·dat_f1(i,0)/dat_f1(i,2)), where the 0.01
            ' keeps exact quotients from rounding down. For example, 6 and 600 give 1000·6/600 =
            ' 10, so " 1/10".
            buf = CStr(Int(0.01 + 1000.0# * dat_f1(i, 0) / dat_f1(i, 2)))
            DataGridRes.Item(i, 6) = " 1/" & buf
        Next i

    End Sub

    ''' <summary>
    ''' Saves this form's position in cur_left and cur_top before frmUpdate is shown. load0 = 0
    ''' calls Show, and otherwise frmUpdate is made visible and activated.
    ''' </summary>
    Private Sub show_update()

        'フォーム表示位置
        cur_left = Me.Left : cur_top = Me.Top
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True : frmUpdate.Activate()
        End If

    End Sub

    ''' <summary>
    ''' After the menus are refreshed, frmUpdate is hidden once no records remain, but only if it
    ''' has been loaded (load0 not 0).
    ''' </summary>
    Private Sub update_stat()
        Call set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    Private Sub pic_clear(ByVal nTarget As Integer)

        ' The graphics object is disposed straight after the clear. The fill is not kept, so the
        ' next repaint of the box draws over it.
        Dim g As System.Drawing.Graphics = picCmq(nTarget).CreateGraphics()
        g.Clear(System.Drawing.Color.White)
        g.Dispose()

    End Sub

    ''' <summary>
    ''' load_def(nLoad,0) gives how many parameters the load type takes, and load_def(nLoad,1..5)
    ''' index the caption tables dis_inp1 and dis_inp2. Slots past that count get empty captions,
    ''' which set_ctr and set_ctr_cmq then treat as disabled. All five value boxes are blanked.
    ''' </summary>
    Private Sub show_cmq_label(ByVal nTarget As Integer)

        Dim n, nLoad As Integer

        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad = 0 Then Exit Sub
        ' This checks target_type = 1 while get_val checks target_type > 0. Both come to the same
        ' thing because show_dat sets only 0 or 1.
        If target_type = 1 Then nLoad = nLoad + 16

        For n = 1 To 5
            If n <= load_def(nLoad, 0) Then
                lblInp1(nTarget, n - 1).Text = dis_inp1(load_def(nLoad, n))
                lblInp2(nTarget, n - 1).Text = dis_inp2(load_def(nLoad, n))
            Else
                lblInp1(nTarget, n - 1).Text = ""
                lblInp2(nTarget, n - 1).Text = ""
            End If
            txtDatf2(nTarget, n - 1).Text = ""
        Next n

    End Sub

    Private Sub show_cmq_pic(ByVal nTarget As Integer)

        ' The redraw link is shown only for picture option 1. The picture box of the slot is
        ' refreshed only when a load type is chosen.
        If radCmqPic(nTarget, 0).Checked = True Then
            LinkRedraw(nTarget).Visible = False
        Else
            LinkRedraw(nTarget).Visible = True
        End If

        If cboCmqNum(nTarget).SelectedIndex = 0 Then Exit Sub

        Select Case nTarget
            Case 0 : picCmq0.Refresh()
            Case 1 : picCmq1.Refresh()
            Case 2 : picCmq2.Refresh()
            Case 3 : picCmq3.Refresh()
            Case 4 : picCmq4.Refresh()
        End Select

    End Sub

    ''' <summary>
    ''' Fills each of the five load combos with cmq_name(0) followed by cmq_name(1..16) for a
    ''' general span or cmq_name(17..20) for a cantilever, so combo index k stands for cmq_name(k)
    ''' or cmq_name(k+16). It also resets each slot's picture and name.
    ''' </summary>
    Private Sub init_cmq()

        frm_act = 1

        Dim i, j, n As Integer

        For i = 0 To 4

            cboCmqNum(i).Items.Clear()

            cboCmqNum(i).Items.Add(cmq_name(0))
            If target_type = 0 Then
                For n = 1 To 16
                    cboCmqNum(i).Items.Add(cmq_name(n))
                Next n
            Else
                For n = 17 To 20
                    cboCmqNum(i).Items.Add(cmq_name(n))
                Next n
            End If
            cboCmqNum(i).SelectedIndex = 0

            LinkRedraw(i).Visible = False '2013/05/26

            Call pic_clear(i)

            pic_cmq_index(i) = 0
            lblName(i).Text = "-"

        Next i

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Returns -1 when the slot has no load type, 0 when picture option 0 is chosen, and 1 when
    ''' option 1 has a span length above 0.001 and at least one of the five values is non-zero
    ''' beyond 0.001. Any other option 1 case returns -1. nLoad comes back shifted by 16 for
    ''' cantilevers.
    ''' </summary>
    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer

        Dim i, j, n As Integer

        get_pic_stat = -1

        nLoad = cboCmqNum(nTarget).SelectedIndex
        If nLoad <= 0 Then Exit Function
        If target_type = 1 Then nLoad = nLoad + 16

        If radCmqPic(nTarget, 0).Checked = True Then

            get_pic_stat = 0

        Else

            ' wk_cmq(0) takes the span length and wk_cmq(1..5) take the five slot values, and both
            ' stay filled for the caller even when -1 is returned.
            wk_cmq(0) = dat_f1(target_pos, 0) 'L
            If wk_cmq(0) <= 0.001! Then Exit Function

            n = 0
            For i = 0 To 4
                wk_cmq(i + 1) = str_to_float(txtDatf2(nTarget, i).Text)
                If Math.Abs(wk_cmq(i + 1)) > 0.001 Then
                    n = n + 1
                End If
            Next i

            If n > 0 Then get_pic_stat = 1

        End If

    End Function

End Class
