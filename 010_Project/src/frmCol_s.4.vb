' Runs a steel member check from the form's inputs and moves the data between the screen and the
' shared arrays datf1, datf2, datf3, dati1, dati2, dati3 and opt. get_val reads the controls into
' these arrays, and show_dat writes them back to the screen. do_calc, do_read and do_write hand
' the same arrays to Beam_s. The three load slots use one combo list, five value boxes, labels and
' a picture each. init_cmq, set_ctr_cmq, show_cmq_label and show_cmq_pic must run in that order to
' rebuild a slot. frm_act is held at 1 while show_dat and init_cmq fill controls and set back to 0
' afterwards.
Partial Public Class frmCol_s
    Inherits System.Windows.Forms.Form

    '----- 計算実行 -----
    Private Function do_calc() As Integer

        ' The arrays are refreshed from the screen just before col_s_150 runs. A return above zero
        ' counts as success and gives 1. Any other return blanks every result label and gives 0.
        Call get_val()
        If (Beam_s.col_s_150(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf) > 0) Then
            show_res()
            show_section()
            do_calc = 1
        Else
            Dim i As Integer
            For i = 0 To MAX_RESF
                lblResf(i).Text = ""
            Next
            do_calc = 0
        End If
        Return do_calc
    End Function

    '----- データ入出力 -----
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = Beam_s.col_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n)
    End Function
    Private Function do_write(ByVal n As Integer) As Integer
        ' The screen reaches these arrays only through get_val, so this stores whatever the last
        ' get_val or do_read left in them.
        do_write = Beam_s.col_s_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, title, n, 0)
    End Function

    '----- status set -----
    Private Sub set_stat()

        Dim stat As Boolean
        ' A counter of 0 clears cur_name and disables every save, print, edit and export entry.
        ' With a counter of 3, for example, they are all enabled and lblCount shows "3".
        If (counter = 0) Then
            cur_name = ""
            stat = False
        Else
            stat = True
        End If
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = stat
        mnuCopy2.Enabled = stat
        mnuSort.Enabled = stat
        mnuUpdate.Enabled = stat
        mnuDelete.Enabled = stat
        mnuPrint.Enabled = stat
        mnuDataPrint.Enabled = stat
        mnuPreview.Enabled = stat
        mnuName.Enabled = stat
        mnuSave.Enabled = stat
        mnuSaveZip.Enabled = stat
        mnuExpXml.Enabled = stat
        mnuNameOld.Enabled = stat
        mnuSaveMat.Enabled = stat
        mnuPdf.Enabled = stat
        ' Button 0 of each toolbar is left as it is.
        ToolBar1.Buttons(1).Enabled = stat
        ToolBar1.Buttons(2).Enabled = stat
        ToolBar1.Buttons(3).Enabled = stat
        ToolBar1.Buttons(4).Enabled = stat
        ToolBar2.Buttons(1).Enabled = stat
        ' The caption is rebuilt after cur_name may have just been cleared.
        Me.Text = frm_caption()

    End Sub

    '----- データの受渡し -----
    '
    '  画面 ----> 配列
    '
    Private Sub get_val()

        Dim i, k As Integer

        ' 部材長, 座屈長さ
        datf1(0) = str_to_float(txtDatf10.Text)
        datf1(1) = str_to_float(txtDatf11.Text)
        datf1(2) = str_to_float(txtDatf12.Text)
        ' 応力の値: 直接入力 or 自動計算 from the loads
        dati3(10) = bool_to_int(chkStress.Checked)
        ' With the stress box cleared, M and Q are stored as 0 whatever the boxes hold. N is read
        ' in both cases.
        If chkStress.Checked Then
            datf1(3) = str_to_float(txtDatf13.Text)     '  M
            datf1(4) = str_to_float(txtDatf14.Text)     '  Q
        Else
            datf1(3) = 0
            datf1(4) = 0
        End If
        datf1(5) = str_to_float(txtDatf15.Text)         '  N
        dati3(7) = cboLoad.SelectedIndex()              ' 荷重種別
        dati3(8) = cboSupport.SelectedIndex()           ' 荷重の作用方向
        dati3(11) = cboM0.SelectedIndex()

        ' 部材
        dati3(0) = cboShape.SelectedIndex()
        dati3(2) = CInt(txtDati30.Value)
        opt(4) = cboBolt.SelectedIndex()
        dati3(4) = bool_to_int(Not chkZakutsu.Checked)  ' 0: 端部ボルトの検討を行う
        ' Shapes 3, 7, 11, 12 and 13 take typed section sizes. This is the same set that set_ctr,
        ' show_dat and show_section test. For other shapes, datf3 keeps its previous values.
        If dati3(0) = 3 Or dati3(0) = 7 Or (11 <= dati3(0) And dati3(0) <= 13) Then
            For i = 0 To 3
                datf3(i) = str_to_float(txtDatf3(i).Text)
            Next i
        End If
        ' 組立材 (2[, 2C, 2L, 2CT)
        datf1(6) = str_to_float(txtSvf13.Text)
        datf1(7) = str_to_float(txtSvf14.Text)

        ' 使用材料
        opt(0) = cboSteelMat.SelectedIndex()
        opt(1) = cboBoltMat.SelectedIndex()
        opt(2) = cboHTB.SelectedIndex()
        opt(3) = cboMasatsu.SelectedIndex()
        datf1(8) = str_to_float(txtSvf10.Text)

        ' 荷重
        For i = 0 To 2
            ' All three slots are zeroed first. A slot left at list index 0 therefore stores code
            ' 0, flag 0 and five zero values.
            dati1(i) = 0
            dati2(i) = 0
            For k = 0 To 4
                datf2(i, k) = 0
            Next k
        Next i
        For i = 0 To 2
            ' The list index k becomes the stored load code through cmq_list. Index 0 means no
            ' load.
            k = cboCmqNum(i).SelectedIndex()
            If k > 0 Then
                dati1(i) = cmq_list(k)
                dati2(i) = bool_to_int(chkDati2(i).Checked)
                ' k is reused here as the value index, because the list index it held is already
                ' stored in dati1(i).
                For k = 0 To 4
                    ' For load code 13, the second value is read as an integer. A result below
                    ' 0.1, such as 0 or a negative number, is replaced by 1.
                    If (dati1(i) = 13 And k = 1) Then
                        datf2(i, k) = str_to_int(txtDatf2(i, k).Text, 0)
                        If (datf2(i, k) < 0.1) Then
                            datf2(i, k) = 1
                        End If
                    Else
                        datf2(i, k) = str_to_float(txtDatf2(i, k).Text)
                    End If
                Next k
            End If
        Next i

        title = txtTitle.Text

    End Sub

    '----- コントロールの設定 -----
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

        Dim i As Integer

        ' nStat 0 updates both groups, 1 updates only the section controls and 3 updates only the
        ' M and Q boxes. Any other value changes nothing.
        If (nStat = 0 Or nStat = 1) Then
            Select Case cboShape.SelectedIndex()
                Case 3, 7, 11, 12
                    For i = 0 To 3
                        txtDatf3(i).Enabled = True
                    Next
                    If cboShape.SelectedIndex() = 12 Then
                        lblSection.Text = "せい x 幅 x 板厚 x ｒ"
                    Else
                        lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
                    End If
                    LinkMembShow.Enabled = False
                ' Shape 13 uses only the first two boxes, for diameter and thickness.
                Case 13
                    For i = 0 To 1
                        txtDatf3(i).Enabled = True
                    Next
                    For i = 2 To 3
                        txtDatf3(i).Enabled = False
                    Next
                    lblSection.Text = "直径 x 板厚"
                    LinkMembShow.Enabled = False
                Case Else
                    For i = 0 To 3
                        txtDatf3(i).Enabled = False
                    Next
                    ' The prompt is written only when dati3(1) is 0. That is the case in which
                    ' show_section leaves the label alone.
                    If dati3(1) = 0 Then
                        lblSection.Text = "（部材一覧から選択してください）"
                    End If
                    LinkMembShow.Enabled = True
            End Select
            ' l1 and t apply to the built-up members 2[, 2C, 2L and 2CT only.
            Dim enab As Boolean = (8 <= cboShape.SelectedIndex() And cboShape.SelectedIndex() <= 11)
            txtSvf13.Enabled = enab
            txtSvf14.Enabled = enab
        End If
        If (nStat = 0 Or nStat = 3) Then
            ' M and Q can be typed only when direct stress input is checked. This matches how
            ' get_val reads them.
            txtDatf13.Enabled = chkStress.Checked
            txtDatf14.Enabled = chkStress.Checked
        End If

    End Sub

    '----- データの表示 -----
    Private Sub show_dat()

        Dim i As Integer
        Dim k As Integer
        Dim j As Integer

        ' frm_act stays 1 while the controls are filled from the arrays.
        frm_act = 1
        txtDatf10.Text = float_to_str(datf1(0), 0)
        txtDatf11.Text = float_to_str(datf1(1), 0)
        txtDatf12.Text = float_to_str(datf1(2), 0)
        ' With dati3(10) at 0, the M and Q boxes are left blank instead of showing the stored
        ' zeros.
        chkStress.Checked = int_to_bool(dati3(10))
        If dati3(10) > 0 Then
            txtDatf13.Text = float_to_str(datf1(3), 0)  ' M
            txtDatf14.Text = float_to_str(datf1(4), 0)  ' Q
        Else
            txtDatf13.Text = ""
            txtDatf14.Text = ""
        End If
        txtDatf15.Text = float_to_str(datf1(5), 0)      ' N
        cboLoad.SelectedIndex() = dati3(7)
        cboSupport.SelectedIndex() = dati3(8)
        cboM0.SelectedIndex() = dati3(11)

        cboShape.SelectedIndex() = dati3(0)
        shape = dati3(0)
        txtDati30.Value = dati3(2)
        cboBolt.SelectedIndex() = opt(4)
        ' This is the inverse of get_val: dati3(4) = 0 shows as checked.
        chkZakutsu.Checked = (dati3(4) = 0)
        If dati3(0) = 3 Or dati3(0) = 7 Or (11 <= dati3(0) And dati3(0) <= 13) Then
            For i = 0 To 3
                txtDatf3(i).Text = float_to_str(datf3(i), 0)
            Next i
        Else
            For i = 0 To 3
                txtDatf3(i).Text = ""
            Next i
        End If
        txtSvf13.Text = float_to_str(datf1(6), 0)
        txtSvf14.Text = float_to_str(datf1(7), 0)

        cboSteelMat.SelectedIndex() = opt(0)
        cboBoltMat.SelectedIndex() = opt(1)
        cboHTB.SelectedIndex() = opt(2)
        cboMasatsu.SelectedIndex() = opt(3)
        txtSvf10.Text = float_to_str(datf1(8), 0)

        ' 荷重データの受渡し
        Call init_cmq()
        ' init_cmq resets every slot to list index 0, so set_ctr_cmq disables and blanks all of
        ' them before the stored loads are put back.
        Call set_ctr_cmq()

        ' init_cmq ends by setting frm_act to 0, so it is raised again before the load slots are
        ' filled.
        frm_act = 1
        For i = 0 To 2
            If (dati1(i) > 0) Then
                k = get_cmq_index(dati1(i))
                ' A load code that is not in the list stops the loop.
                If (k < 0) Then
                    Exit For
                End If
                cboCmqNum(i).SelectedIndex() = k
                chkDati2(i).Checked = int_to_bool(dati2(i))
                ' show_cmq_label blanks the five value boxes, so the stored values have to be
                ' written after it.
                Call show_cmq_label(i)
                Call show_cmq_pic(i)
                For j = 0 To 4
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
                pic_cmq_index(i) = k
            End If
        Next

        txtTitle.Text = title
        frm_act = 0

    End Sub

    Private Sub set_ctr_cmq()

        Dim i As Integer
        Dim k As Integer
        Dim enab As Boolean

        For i = 0 To 2
            ' A slot at index 0 is disabled, its texts and labels are cleared, its first picture
            ' option is checked and its flag is cleared. In an active slot, a value box whose
            ' lblInp1 label is empty is disabled and blanked. This relies on show_cmq_label having
            ' set the labels first.
            If cboCmqNum(i).SelectedIndex() = 0 Then
                enab = False
            Else
                enab = True
            End If
            For k = 0 To 4
                txtDatf2(i, k).Enabled = enab
                chkDati2(i).Enabled = enab
                radCmqPic(i, 0).Enabled = enab
                radCmqPic(i, 1).Enabled = enab
                If Not enab Then
                    txtDatf2(i, k).Text = ""
                    lblInp1(i, k).Text() = ""
                    lblInp2(i, k).Text() = ""
                Else
                    If lblInp1(i, k).Text() = "" Then
                        txtDatf2(i, k).Enabled = False
                        txtDatf2(i, k).Text() = ""
                    End If
                End If
            Next k
            If Not enab Then
                radCmqPic(i, 0).Checked = True
                chkDati2(i).Checked = False
            End If
        Next i
    End Sub


    '----- 結果リストの表示 -----
    Private Sub show_res()

        ' The upper bound gives MAX_RESF + 1 flags, one for each result label.
        Dim eflag(MAX_RESF) As Integer
        Dim i As Integer

        ' One flag per result line; a nonzero flag shows that line in red.
        Beam_s.col_s_dsp(datf1, dati3, resf, eflag, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = Beam_s.m_dsp(i)
            If eflag(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i

    End Sub

    '----- 断面表示 -----
    Private Sub show_section()

        Dim st As String
        Dim ofs As Integer
        Dim i As Integer

        txtDati30.Value = dati3(2)
        ' The typed shapes keep the label set_ctr gave them.
        If dati3(0) = 3 Or dati3(0) = 7 Or (11 <= dati3(0) And dati3(0) <= 13) Then
            Exit Sub
        End If

        ' The label is rebuilt only when dati3(1) is above 0. Otherwise it keeps its current text.
        If dati3(1) > 0 Then
            ' Shape 14 and every index not listed get the "H - " prefix.
            Select Case dati3(0)
                Case 4
                    st = "[ - "
                Case 5
                    st = "C - "
                Case 6
                    st = "L - "
                Case 8
                    st = "2[ - "
                Case 9
                    st = "2C - "
                Case 10
                    st = "2L - "
                Case Else
                    st = "H - "
            End Select
            ' H-特殊 keeps its dimensions in datf3(0..4), the table shapes in datf3(4..7); the text
            ' stops at the first value below 0.001.
            If dati3(0) = 14 Then
                ' If datf3(4..7) holds 100, 50, 5 and 0, the loop adds the second and third values
                ' and stops at the fourth, so three sizes are shown.
                ofs = 0
            Else
                ofs = 4
            End If
            st = st & float_to_str(datf3(ofs), 0)
            For i = 1 To 3
                If datf3(ofs + i) < 0.001 Then Exit For
                st = st & " x " & float_to_str(datf3(ofs + i), 0)
            Next i

            lblSection.Text = st
        End If
    End Sub

    '----- 登録状況の表示 -----
    Private Sub show_update()

        ' frmKai1 and frmKai2 in this document place themselves 30 pixels right of and below this
        ' saved position.
        cur_left = Me.Left
        cur_top = Me.Top
        ' When load0 is 0 the window is shown with Show. Otherwise it is made visible and
        ' activated.
        If (load0 = 0) Then
            Call frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            Call frmUpdate.Activate()
        End If

    End Sub

    '----- 登録状況の表示(非表示) -----
    Private Sub update_stat()

        Call set_stat()
        ' The update window is hidden only when no records remain and load0 is nonzero.
        If (counter = 0 And load0 <> 0) Then
            frmUpdate.Visible = False
        End If

    End Sub

    ' CMQピクチャ図クリア
    Private Sub pic_clear(ByVal nTarget As Integer)

        ' Drawing on a CreateGraphics surface lasts only until the next repaint. This clears the
        ' current picture at once.
        Dim grp As Graphics = picCmq(nTarget).CreateGraphics()

        grp.Clear(Color.White)
        grp.Dispose()

    End Sub

    ' CMQコンボボックス更新
    Private Sub show_cmq_label(ByVal nTarget As Integer)

        Dim cmq As Integer                    ' 荷重番号
        Dim k As Integer

        cmq = cboCmqNum(nTarget).SelectedIndex()
        If cmq = 0 Then     ' 荷重なし
            Exit Sub
        End If
        ' The cantilever lists show cmq_name 17 to 20 at indexes 1 to 4. Adding 16 maps them to
        ' the matching load_def rows, so index 2 becomes row 18.
        If canti > 0 Then           ' 片持はずらす
            cmq = cmq + 16
        End If
        ' load_def(cmq, 0) holds the parameter count, and load_def(cmq, k) picks the label text.
        ' With a count of 2, labels 1 and 2 are filled and 3 to 5 are blanked. All five value
        ' boxes are cleared.
        For k = 1 To 5
            If k <= load_def(cmq, 0) Then
                lblInp1(nTarget, k - 1).Text() = dis_inp1(load_def(cmq, k))
                lblInp2(nTarget, k - 1).Text() = dis_inp2(load_def(cmq, k))
            Else
                lblInp1(nTarget, k - 1).Text() = ""
                lblInp2(nTarget, k - 1).Text() = ""
            End If
            txtDatf2(nTarget, k - 1).Text = ""
        Next k

    End Sub

    ' CMQ図描画
    Private Sub show_cmq_pic(ByVal nTarget As Integer)

        ' The redraw link is shown only when the second picture option is chosen. It is shown even
        ' for a slot with no load.
        If radCmqPic(nTarget, 0).Checked Then
            LinkRedraw(nTarget).Visible = False
        Else
            LinkRedraw(nTarget).Visible = True
        End If

        If cboCmqNum(nTarget).SelectedIndex = 0 Then
            Exit Sub
        End If

        Select Case nTarget
            Case 0
                Call picCmq0.Refresh()
            Case 1
                Call picCmq1.Refresh()
            Case 2
                Call picCmq2.Refresh()
        End Select

    End Sub


    Private Sub init_cmq()

        Dim i As Integer
        Dim k As Integer

        frm_act = 1
        For i = 0 To 2
            ' With canti at 0, a list holds cmq_name 0 to 16, which is 17 entries. Otherwise it
            ' holds entry 0 plus 17 to 20.
            cboCmqNum(i).Items.Clear()                  '   荷重選択-0: クリア
            cboCmqNum(i).Items.Add(cmq_name(0))         '   荷重選択-1
            If canti = 0 Then
                For k = 1 To 16
                    cboCmqNum(i).Items.Add(cmq_name(k)) '   荷重選択-2
                Next k
            Else
                For k = 17 To 20
                    cboCmqNum(i).Items.Add(cmq_name(k)) '   荷重選択-2
                Next k
            End If
            cboCmqNum(i).SelectedIndex() = 0
            LinkRedraw(i).Visible = False
            pic_clear(i)                                ' CMQ図クリア
            pic_cmq_index(i) = 0
        Next i
        frm_act = 0

    End Sub

    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer

        Dim i As Integer
        Dim num As Integer

        ' The function returns -1 for no load, or for the second option when the member length or
        ' all five values are within 0.001 of zero. It returns 0 for the first option, and 1 when
        ' the length and at least one value are nonzero. For example, a length of 3000 with values
        ' 10, 0, 0, 0, 0 gives 1. wk_cmq(0) holds the length and wk_cmq(1..5) the values.
        get_pic_stat = -1

        nLoad = cboCmqNum(nTarget).SelectedIndex()
        If nLoad <= 0 Then
            Exit Function
        End If
        ' For a slot with a load, nLoad is returned already shifted, even when the result is -1.
        If canti > 0 Then           ' 片持はずらす
            nLoad = nLoad + 16
        End If
        If radCmqPic(nTarget, 0).Checked Then
            get_pic_stat = 0
        Else
            wk_cmq(0) = str_to_float(txtDatf10.Text)
            If wk_cmq(0) > 0.001F Then
                num = 0
                For i = 0 To 4
                    wk_cmq(i + 1) = str_to_float(txtDatf2(nTarget, i).Text)
                    If Math.Abs(wk_cmq(i + 1)) > 0.001 Then
                        num = num + 1
                    End If
                Next i
                If num > 0 Then
                    get_pic_stat = 1
                End If
            End If
        End If

    End Function

End Class
