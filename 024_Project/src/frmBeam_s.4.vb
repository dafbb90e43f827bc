' Moves the inputs of a steel member check between this form's controls and the shared arrays
' datf1, datf2, datf3, dati1, dati2, dati3, opt and the strings title and dat_name, runs the
' Beam_s calculation, and shows its results. get_val copies controls into the arrays and show_dat
' copies them back, so both must agree on every slot. set_ctr and set_ctr_cmq enable or disable
' controls from the current selections. The three load rows share the canti flag, which shifts
' combo indexes by 16 for cantilevers. frm_act is set to 1 while controls are filled in code and
' back to 0 afterwards.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam_s
    Inherits System.Windows.Forms.Form

    '----- 計算実行 -----
    Private Function do_calc() As Integer

        ' The arrays must hold the current screen values before the calculation reads them, so
        ' get_val runs first.
        Call get_val()
        ' Only a positive return counts as success. In that case results and the section label are
        ' shown and the function returns 1.
        If (Beam_s.beam_s_150(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf) > 0) Then
            show_res()
            show_section()
            do_calc = 1
        Else
            ' On failure the 21 result labels (indexes 0 to 20) are blanked so that results from
            ' an earlier run do not stay on screen.
            Dim i As Integer
            For i = 0 To 20
                lblResf(i).Text = ""
            Next
            do_calc = 0
        End If
        Return do_calc
    End Function

    '----- データ入出力 -----
    Private Function do_read(ByVal n As Integer) As Integer
        ' Loads record n into the shared arrays, title and dat_name through Beam_s, and returns
        ' its result unchanged. show_dat is needed afterwards to show the data.
        do_read = Beam_s.beam_s_ref(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title, n)
    End Function
    Private Function do_write(ByVal n As Integer) As Integer
        ' Passes the same arrays and strings as do_read, plus record number n and a trailing 0,
        ' and returns the Beam_s result unchanged.
        do_write = Beam_s.beam_s_170(datf1, datf2, datf3, dati1, dati2, dati3, opt, resf, dat_name, title, n, 0)
    End Function

    '----- status set -----
    Private Sub set_stat()

        Dim stat As Boolean
        ' A zero counter means no records are stored. In that case the current name is cleared and
        ' every record-dependent menu item and toolbar button is disabled.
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
        ' Toolbar buttons are indexed from 0. Button 0 of each toolbar is never touched here, so
        ' it stays usable with no records.
        ToolBar1.Buttons(1).Enabled = stat
        ToolBar1.Buttons(2).Enabled = stat
        ToolBar1.Buttons(3).Enabled = stat
        ToolBar1.Buttons(4).Enabled = stat
        ToolBar2.Buttons(1).Enabled = stat
        ' The caption is rebuilt last, so it reflects cur_name after a possible reset.
        Me.Text = frm_caption()

    End Sub

    '----- データの受渡し -----
    '
    '  画面 ----> 配列
    '
    Private Sub get_val()

        Dim i, k As Integer

        ' 使用鋼材.断面1軸
        ' 使用鋼材.断面2軸
        ' 使用鋼材.材料
        datf1(0) = str_to_float(txtDatf10.Text)
        datf1(1) = str_to_float(txtDatf11.Text)
        datf1(2) = str_to_float(txtDatf12.Text)
        ' dati3(10) flags that member forces are entered directly. Without it, M and Q are forced
        ' to 0 so that old values are not passed to the calculation.
        dati3(10) = bool_to_int(chkStress.Checked)      '使用鋼材.応力から部材力
        If chkStress.Checked Then
            datf1(3) = str_to_float(txtDatf13.Text)     '  M
            datf1(4) = str_to_float(txtDatf14.Text)     '  Q
        Else
            For i = 3 To 4
                datf1(i) = 0
            Next i
        End If
        datf1(5) = str_to_float(txtDatf15.Text)         '使用鋼材.曲げ材せん断スパン 
        ' Combo indexes are stored as they are, so the order of the combo items is the code the
        ' calculation receives.
        dati3(9) = cboSupport.SelectedIndex()           ' 使用鋼材.柱・梁
        dati3(8) = cboLoad.SelectedIndex()              ' 使用鋼材.荷重
        '
        ' 断面形状
        dati3(0) = Beam_s.ShapeIndexToData(cboShape.SelectedIndex())
        dati3(2) = CInt(txtDati30.Value)

        ' 使用鋼材.ボルト径
        opt(4) = cboBolt.SelectedIndex()

        ' 使用鋼材.{H,箱,円箱,口} 断面定数の直接入力
        If (8 <= dati3(0) And dati3(0) <= 10) Or dati3(0) = 3 Then
            For i = 0 To 3
                datf3(i) = str_to_float(txtDatf3(i).Text)
            Next i
        End If

        '帯板
        If radHifuku0.Checked Then
            dati3(4) = 0                                ' 使用鋼材.｛無限│半無限│一般｝
        ElseIf radHifuku1.Checked Then
            dati3(4) = 1
        Else
            dati3(4) = 2
        End If
        ' The free edge length is used only for the semi-infinite and general cases, so datf1(9)
        ' is 0 when the first radio button is chosen.
        If dati3(4) > 0 Then
            datf1(9) = str_to_float(txtSvf11.Text)      ' 使用鋼材.半無限/一般自由長辺の長さ
        Else
            datf1(9) = 0
        End If

        ' 使用鋼材.部材長さ
        datf1(10) = 1
        datf1(11) = str_to_float(txtSvf13.Text)         ' 使用鋼材.支点条件_両端
        datf1(12) = str_to_float(txtSvf14.Text)         ' 使用鋼材.曲げ補剛　自由長さ(cm)

        ' 使用鋼材.端モーメント係数
        dati3(11) = cboM0.SelectedIndex()

        ' 使用鋼材.座屈長さ自動計算
        dati3(3) = bool_to_int(Not chkJiju.Checked)

        ' 使用鋼材.圧縮材接合形式
        dati3(7) = bool_to_int(chkZakutsu.Checked)

        ' 使用鋼材.圧縮材断面
        datf1(6) = str_to_float(txtDatf16.Text)
        datf1(7) = str_to_float(txtDatf17.Text)
        datf1(8) = str_to_float(txtDatf18.Text)
        '
        datf1(14) = str_to_float(txtFc.Text)            ' 設計基準強度
        dati3(12) = str_to_int(txtStad.Text, 0)         ' スタッド径
        dati3(13) = CInt(txtDati31.Value)               ' 頭付きスタッド本数
        '
        ' 使用鋼材.鋼材規格
        opt(0) = cboSteelMat.SelectedIndex()

        ' 使用鋼材.ボルト材料
        opt(1) = cboBoltMat.SelectedIndex()

        ' 使用鋼材.係数高力ボルト
        opt(2) = cboHTB.SelectedIndex()

        ' 使用鋼材マタ継手
        opt(3) = cboMasatsu.SelectedIndex()

        ' 使用鋼材.限界値
        datf1(13) = str_to_float(txtSvf10.Text)

        ' 荷重データの受渡し

        For i = 0 To 2
            dati1(i) = 0
            dati2(i) = 0
            For k = 0 To 4
                datf2(i, k) = 0
            Next k
            dat_name(i) = "-"
        Next i
        For i = 0 To 2
            ' Index 0 means no load. For a cantilever the combo lists only cmq_name(17..20), so 16
            ' is added to reach those entries. Example: cantilever, index 2 gives k = 18 and
            ' cmq_list(18).
            k = cboCmqNum(i).SelectedIndex()
            If k > 0 Then
                If cboSupport.SelectedIndex() = 2 Then  ' 片持はずらす
                    k = k + 16
                End If
                dati1(i) = cmq_list(k)
                dati2(i) = bool_to_int(chkDati2(i).Checked)
                ' k is reused as the parameter counter here; the list lookup has already been
                ' done.
                For k = 0 To 4
                    ' For load code 13 the second parameter is read as an integer and kept at
                    ' least 1. For example, an entry of 0 gives a value below 0.1 and is stored as
                    ' 1.
                    If (dati1(i) = 13 And k = 1) Then
                        datf2(i, k) = str_to_int(txtDatf2(i, k).Text, 0)
                        If (datf2(i, k) < 0.1) Then
                            datf2(i, k) = 1
                        End If
                    Else
                        datf2(i, k) = str_to_float(txtDatf2(i, k).Text)
                    End If
                Next k
                dat_name(i) = lblName(i).Text
            End If
        Next i

        '
        ' その他のパラメータ
        For i = 14 To 20
            dati3(i) = 0
        Next i
        For i = 15 To 17
            datf1(i) = 0
        Next i
        For i = 8 To 15
            datf3(i) = 0
        Next

        ' 使用鋼材.二重CT
        dati3(20) = bool_to_int(chkDouble.Checked)
        '
        ' 補剛材
        dati3(14) = bool_to_int(chkHogo1.Checked)
        ' datf1(16) is read whether or not stiffeners are enabled.
        datf1(16) = str_to_float(txtSvf15.Text)
        If dati3(14) > 0 Then
            ' 選択肢
            dati3(15) = cboHogo1.SelectedIndex()
            ' Choice 4 (the standard sigma shape) uses member-number slot 6. Other choices use
            ' their own index as the slot. The member number is shp_num(k) plus the combo index
            ' minus 1. For example, index 3 gives shp_num(k) + 2. show_dat applies the inverse.
            If dati3(15) <> 4 Then
                k = dati3(15)
            Else                        'シグマの定型
                k = 6
            End If
            '
            dati3(16) = shp_num(k) + cboHogo2.SelectedIndex() - 1    ' 使用別形鋼番号
            dati3(17) = cboHogo3.SelectedIndex()
            datf1(15) = str_to_float(txtHogo5.Text)     ' 壁との距離
            ' Choice 3 takes four free-shape values into datf3(8..11). Choice 4 copies five
            ' tabulated values into datf3(8..12) instead.
            If dati3(15) = 3 Then     '任意形状のとき
                datf3(8) = str_to_float(txtHogo1.Text)  ' 壁からの距離
                datf3(9) = str_to_float(txtHogo2.Text)  ' 補剛部材1
                datf3(10) = str_to_float(txtHogo3.Text) ' 補剛部材2
                datf3(11) = str_to_float(txtHogo4.Text) ' 補剛部材3
            ElseIf dati3(15) = 4 Then  '定形のとき
                If cboHogo2.SelectedIndex() > 0 Then
                    For i = 0 To 4
                        ' hp_shape rows are counted from shp_num(6), so combo index 1 reads row 0.
                        datf3(8 + i) = hp_shape(dati3(16) - shp_num(6), i)
                    Next
                Else
                    For i = 0 To 4
                        datf3(8 + i) = 0
                    Next

                End If
            End If
            '
            dati3(18) = bool_to_int(chkHogo2.Checked)
            dati3(19) = cboHogo4.SelectedIndex()        ' 使用鋼材．ハンチの長さ
            ' The haunch length is read only when haunch option 2 is selected; otherwise it is 0.
            If dati3(19) = 2 Then
                datf1(17) = str_to_float(txtHogo6.Text) ' ハンチの長さ(cm)
            Else
                datf1(17) = 0
            End If
        End If
        ' タイトル
        title = txtTitle.Text

    End Sub

    ''' <summary>
    ''' nStat selects which group to refresh: 1 shape, 2 support, 3 direct forces (also refreshes
    ''' the support group), 4 buckling-length input, 5 stiffeners. 0 refreshes all groups and also
    ''' runs set_ctr_cmq.
    ''' </summary>
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

        Dim enab As Boolean     ' enabled status
        Dim i As Integer

        If (nStat = 0 Or nStat = 1) Then
            ' Shape codes 3 and 9 use four direct-entry boxes and codes 8 and 10 use two. Every
            ' other shape is picked from the member list, and its label is replaced with a prompt
            ' only when dati3(1) is 0.
            Select Case Beam_s.ShapeIndexToData(cboShape.SelectedIndex())
                Case 3, 9
                    For i = 0 To 3
                        txtDatf3(i).Enabled = True
                    Next
                    If Beam_s.ShapeIndexToData(cboShape.SelectedIndex()) = 3 Then
                        lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
                    Else
                        lblSection.Text = "せい x 幅 x 板厚 x ｒ"
                    End If
                    LinkMembShow.Enabled = False
                Case 8, 10
                    For i = 0 To 1
                        txtDatf3(i).Enabled = True
                    Next
                    For i = 2 To 3
                        txtDatf3(i).Enabled = False
                    Next
                    If Beam_s.ShapeIndexToData(cboShape.SelectedIndex()) = 10 Then
                        lblSection.Text = "直径 x 板厚"
                    Else
                        lblSection.Text = "せい x 板厚"
                    End If
                    LinkMembShow.Enabled = False
                Case Else
                    For i = 0 To 3
                        txtDatf3(i).Enabled = False
                    Next
                    If dati3(1) = 0 Then
                        lblSection.Text = "（部材一覧から選択してください）"
                    End If
                    LinkMembShow.Enabled = True
            End Select

            ' The compression-member, concrete strength and stud inputs are enabled only for shape
            ' codes up to 3 and code 11.
            If (Beam_s.ShapeIndexToData(cboShape.SelectedIndex()) <= 3 Or Beam_s.ShapeIndexToData(cboShape.SelectedIndex()) = 11) Then
                enab = True
            Else
                enab = False
            End If
            txtDatf16.Enabled = enab ' 圧縮材　幅
            txtDatf17.Enabled = enab ' 圧縮材　板厚
            txtDatf18.Enabled = enab ' 圧縮材　せい
            LabelB.Enabled = enab
            LabelT.Enabled = enab
            LabelTD.Enabled = enab
            '
            LabelFc.Enabled = enab
            LabelStadD.Enabled = enab
            LabelStadN.Enabled = enab
            txtFc.Enabled = enab
            txtStad.Enabled = enab
            txtDati31.Enabled = enab ' スタッド本数
        End If

        If (nStat = 0 Or nStat = 3) Then
            enab = chkStress.Checked()
            txtDatf13.Enabled = enab ' 曲げモーメント
            txtDatf14.Enabled = enab ' 軸力
            LabelM.Enabled = enab
            LabelQ.Enabled = enab
            ' When forces are entered directly, the load rows are reset to no load, disabled, and
            ' their combos locked. Unchecking the box re-enables the combos but does not restore
            ' earlier selections.
            If enab Then
                Call init_cmq()
                Call set_ctr_cmq()
                For i = 0 To 2
                    cboCmqNum(i).Enabled = False
                Next i
            Else
                For i = 0 To 2
                    cboCmqNum(i).Enabled = True
                Next i
            End If
        End If

        If (nStat = 0 Or nStat = 4) Then
            enab = chkJiju.Checked()
            radHifuku0.Enabled = enab
            radHifuku1.Enabled = enab
            radHifuku2.Enabled = enab
            txtSvf11.Enabled = enab
            lblSvf11.Enabled = enab
        End If

        If (nStat = 0 Or nStat = 2 Or nStat = 3) Then
            ' Support indexes 0 and 1 enable the end-condition and bracing lengths. Index 2 (the
            ' cantilever case) disables them. The end-moment factor is disabled for a cantilever
            ' or when forces are entered directly.
            If cboSupport.SelectedIndex() < 2 Then
                enab = True
            Else
                enab = False
            End If
            txtSvf13.Enabled = enab
            txtSvf14.Enabled = enab
            lblSvf13.Enabled = enab
            lblSvf14.Enabled = enab

            If cboSupport.SelectedIndex() = 2 Or chkStress.Checked Then
                enab = False
            Else
                enab = True
            End If
            cboM0.Enabled = enab
            LabelM0.Enabled = enab
        End If

        If (nStat = 0) Then
            Call set_ctr_cmq()
        End If

        '補剛材
        If (nStat = 0 Or nStat = 5) Then
            ' First every stiffener control follows the main checkbox. Then, when it is checked,
            ' the free-shape fields are narrowed to choice 3 and the haunch length to option 2.
            ' The second pass must come after the first to override it.
            enab = chkHogo1.Checked
            LabelHogo3.Enabled = enab
            LabelHogo4.Enabled = enab
            LabelHogo5.Enabled = enab
            LabelHogo6.Enabled = enab
            LabelHogo7.Enabled = enab
            LabelHogo8.Enabled = enab
            LabelHogo9.Enabled = enab
            LabelHogo10.Enabled = enab
            LabelHogo11.Enabled = enab
            LabelHogo12.Enabled = enab
            LabelHogo13.Enabled = enab
            LabelHogo14.Enabled = enab
            LabelHogo15.Enabled = enab

            cboHogo1.Enabled = enab
            cboHogo2.Enabled = enab
            cboHogo3.Enabled = enab
            cboHogo4.Enabled = enab
            txtHogo1.Enabled = enab
            txtHogo2.Enabled = enab
            txtHogo3.Enabled = enab
            txtHogo4.Enabled = enab
            txtHogo5.Enabled = enab
            txtHogo6.Enabled = enab

            chkHogo2.Enabled = enab

            If chkHogo1.Checked Then
                If cboHogo1.SelectedIndex() <> 3 Then
                    enab = False
                Else
                    enab = True
                End If
                txtHogo1.Enabled = enab
                txtHogo2.Enabled = enab
                txtHogo3.Enabled = enab
                txtHogo4.Enabled = enab
                LabelHogo5.Enabled = enab
                LabelHogo6.Enabled = enab
                LabelHogo7.Enabled = enab
                LabelHogo8.Enabled = enab
                LabelHogo9.Enabled = enab

                '
                If cboHogo4.SelectedIndex() <> 2 Then
                    enab = False
                Else
                    enab = True
                End If
                LabelHogo14.Enabled = enab
                LabelHogo15.Enabled = enab
                txtHogo6.Enabled = enab
            End If
        End If
    End Sub

    '----- データの受渡し -----
    Private Sub show_dat()

        Dim i As Integer
        Dim k As Integer
        Dim j As Integer

        ' frm_act stays 1 while the controls are filled from the arrays.
        frm_act = 1
        '
        ' 使用鋼材.断面1軸
        ' 使用鋼材.断面2軸
        ' 使用鋼材.材料
        txtDatf10.Text = float_to_str(datf1(0), 0)
        txtDatf11.Text = float_to_str(datf1(1), 0)
        txtDatf12.Text = float_to_str(datf1(2), 0)
        chkStress.Checked = int_to_bool(dati3(10))      ' 使用鋼材.応力から部材力
        If dati3(10) > 0 Then
            txtDatf13.Text = float_to_str(datf1(3), 0)  ' M
            txtDatf14.Text = float_to_str(datf1(4), 0)  ' Q
        Else
            txtDatf13.Text = ""
            txtDatf14.Text = ""
        End If
        txtDatf15.Text = float_to_str(datf1(5), 0)      ' 使用鋼材.曲げ材せん断スパン 
        cboSupport.SelectedIndex() = dati3(9)           ' 使用鋼材.柱・梁
        ' Integer division maps support indexes 0 and 1 to canti = 0 and index 2 to 1. canti must
        ' be set before init_cmq, which picks the load list from it.
        canti = dati3(9) \ 2
        cboLoad.SelectedIndex() = dati3(8)              ' 使用鋼材.荷重
        '
        ' 断面形状
        cboShape.SelectedIndex() = Beam_s.DataToShapeIndex(dati3(0))
        ' shape is read back through the combo, so it holds the code as the combo now maps it.
        shape = Beam_s.ShapeIndexToData(cboShape.SelectedIndex())
        txtDati30.Value = dati3(2)

        ' 使用鋼材.ボルト径
        cboBolt.SelectedIndex() = opt(4)
        '
        ' 使用鋼材.{H,箱,円箱,口} 断面定数の入力
        If (8 <= dati3(0) And dati3(0) <= 10) Or dati3(0) = 3 Then
            For i = 0 To 3
                txtDatf3(i).Text = float_to_str(datf3(i), 0)
            Next i
        Else
            For i = 0 To 3
                txtDatf3(i).Text = ""
            Next i
        End If
        '帯板
        If dati3(4) = 0 Then
            radHifuku0.Checked = True
        ElseIf dati3(4) = 1 Then
            radHifuku1.Checked = True
        Else
            radHifuku2.Checked = True
        End If
        txtSvf11.Text = float_to_str(datf1(9), 0)       ' 使用鋼材.半無限/一般自由長辺の長さ
        ' 使用鋼材.部材長さ
        txtSvf13.Text = float_to_str(datf1(11), 0)      ' 使用鋼材.支点条件_両端
        txtSvf14.Text = float_to_str(datf1(12), 0)      ' 使用鋼材.曲げ補剛　自由長さ(cm)

        ' 使用鋼材.端モーメント係数
        cboM0.SelectedIndex() = dati3(11)

        ' 使用鋼材.座屈長さ自動計算
        chkJiju.Checked = Not int_to_bool(dati3(3))

        ' 使用鋼材.圧縮材接合形式
        chkZakutsu.Checked = int_to_bool(dati3(7))

        ' 使用鋼材.圧縮材断面
        txtDatf16.Text = float_to_str(datf1(6), 0)
        txtDatf17.Text = float_to_str(datf1(7), 0)
        txtDatf18.Text = float_to_str(datf1(8), 0)
        '
        txtFc.Text = float_to_str(datf1(14), 0)         ' 設計基準強度
        txtStad.Text = CStr(dati3(12))                  ' スタッド径
        txtDati31.Value = dati3(13)                     ' 頭付きスタッド本数
        '
        ' 使用鋼材.鋼材規格
        cboSteelMat.SelectedIndex() = opt(0)
        cboBoltMat.SelectedIndex() = opt(1)
        cboHTB.SelectedIndex() = opt(2)
        cboMasatsu.SelectedIndex() = opt(3)

        ' 使用鋼材.限界値
        txtSvf10.Text = float_to_str(datf1(13), 0)

        ' 荷重データの受渡し
        Call init_cmq()
        Call set_ctr_cmq()

        ' init_cmq leaves frm_act at 0, so it is raised again before the load rows are set.
        frm_act = 1
        For i = 0 To 2
            If (dati1(i) > 0) Then
                ' get_cmq_index turns a stored load code into a full-list index. A negative result
                ' stops restoring the remaining rows. For a cantilever 16 is subtracted, so 18
                ' becomes combo index 2.
                k = get_cmq_index(dati1(i))
                If (k < 0) Then
                    Exit For
                End If
                If (canti > 0) Then           ' 片持はずらす
                    k = k - 16
                End If
                cboCmqNum(i).SelectedIndex() = k
                chkDati2(i).Checked = int_to_bool(dati2(i))
                ' show_cmq_label clears the row's text boxes, so the stored values are written
                ' only after it.
                Call show_cmq_label(i)
                Call show_cmq_pic(i)
                For j = 0 To 4
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j

                pic_cmq_index(i) = k
                lblName(i).Text() = dat_name(i)
            End If

        Next

        ' その他のパラメータ
        frm_act = 1
        chkDouble.Checked = int_to_bool(dati3(20))
        chkHogo1.Checked = int_to_bool(dati3(14))
        txtSvf15.Text = float_to_str(datf1(16), 0)
        ' The stiffener boxes are cleared first, so values from the previously shown record do not
        ' remain when this record has none.
        txtHogo1.Text = ""
        txtHogo2.Text = ""
        txtHogo3.Text = ""
        txtHogo4.Text = ""
        txtHogo5.Text = ""
        txtHogo6.Text = ""
        chkHogo2.Checked = False

        ' 補剛材
        If chkHogo1.Checked Then
            ' 選択肢
            cboHogo1.SelectedIndex() = dati3(15)                         ' 任意/定形
            ' shape_hogo must be set before set_memb_list builds the member list from it, and the
            ' list must exist before cboHogo2's index is set below.
            shape_hogo = dati3(15)
            Call set_memb_list()
            If dati3(15) <> 4 Then
                k = dati3(15)
            Else                                                        'シグマの定型
                k = 6
            End If
            ' Inverse of get_val: the combo index is the member number minus shp_num(k) plus 1.
            cboHogo2.SelectedIndex() = dati3(16) - shp_num(k) + 1       ' 形鋼の場合、定型の場合

            cboHogo3.SelectedIndex() = dati3(17)

            txtHogo5.Text = float_to_str(datf1(15), 0)  ' 壁との距離

            If dati3(15) = 3 Then     '任意形状のとき
                txtHogo1.Text = float_to_str(datf3(8), 0)
                txtHogo2.Text = float_to_str(datf3(9), 0)
                txtHogo3.Text = float_to_str(datf3(10), 0)
                txtHogo4.Text = float_to_str(datf3(11), 0)
            End If
            chkHogo2.Checked = int_to_bool(dati3(18))
            cboHogo4.SelectedIndex() = dati3(19)        ' ハンチ 使用鋼材．ハンチの長さ
            If dati3(19) = 2 Then
                txtHogo6.Text = float_to_str(datf1(17), 0)  ' ハンチの長さ(cm)
            End If
        Else
            ' With stiffeners off, the choice resets to 0 and the list is rebuilt for it.
            shape_hogo = 0                      ' 任意形状
            cboHogo1.SelectedIndex() = 0
            Call set_memb_list()
        End If
        txtTitle.Text = title
        frm_act = 0
    End Sub

    Private Sub set_ctr_cmq()

        Dim i As Integer
        Dim k As Integer
        Dim enab As Boolean

        ' For each row, no load disables its five boxes, checkbox and picture radios, blanks the
        ' text and labels, selects the first radio and clears the checkbox. With a load, boxes
        ' whose lblInp1 label is blank are disabled and emptied, so the result depends on
        ' show_cmq_label having run.
        For i = 0 To 2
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

        ' eflag has MAX_RESF + 1 slots, indexed 0 to MAX_RESF. beam_s_dsp fills it together with
        ' the Beam_s.m_dsp texts. A nonzero flag shows that line in red.
        Dim eflag(MAX_RESF) As Integer
        Dim i As Integer

        Beam_s.beam_s_dsp(datf1, dati3, resf, eflag, MAX_RESF)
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

        ' The spinners are set again from dati3(2) and dati3(13).
        txtDati30.Value = dati3(2)
        txtDati31.Value = dati3(13)
        ' Shape codes 3 and 8 to 10 exit early; their label text comes from set_ctr.
        If dati3(0) = 3 Or (8 <= dati3(0) And dati3(0) <= 10) Then   ' 等幅:{box,u,丸box,トンネル}
            Exit Sub
        End If

        '帯板以外

        If dati3(1) > 0 Then
            Select Case dati3(0)
                Case 4  ' 2[
                    st = "[ - "
                Case 5  ' 2C
                    st = "C - "
                Case 6  ' 4[
                    st = "2[ - "
                Case 7  ' 4C
                    st = "2C - "
                Case 12 ' 2L
                    st = "L - "
                Case 13 ' 4L
                    st = "2L - "

                Case Else
                    st = "H - "
            End Select
            If dati3(0) = 11 Then
                ofs = 0 '  表5_1_1_の場合{W,C,L}
            Else
                ofs = 4
            End If
            st = st & float_to_str(datf3(ofs), 0)
            For i = 1 To 3
                ' Stops at the first dimension below 0.001, so later values are not shown. For
                ' example, shape code 4 with datf3(4..7) = 200, 80, 7.5, 0 gives the prefix "[ - "
                ' and three dimensions, each formatted by float_to_str.
                If datf3(ofs + i) < 0.001 Then Exit For
                st = st & " x " & float_to_str(datf3(ofs + i), 0)
            Next i

            lblSection.Text = st
        End If
    End Sub

    '----- 登録状況の表示 -----
    Private Sub show_update()

        ' The form's position is saved in cur_left and cur_top before frmUpdate is shown. When
        ' load0 is 0, frmUpdate is shown with Show; otherwise it is made visible and activated.
        cur_left = Me.Left
        cur_top = Me.Top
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
        ' The list window is hidden once the last record is gone, but only when load0 is nonzero.
        If (counter = 0 And load0 <> 0) Then
            frmUpdate.Visible = False
        End If

    End Sub

    ' CMQピクチャ図クリア
    Private Sub pic_clear(ByVal nTarget As Integer)

        ' Paints the box white through a temporary Graphics object and disposes of it. Such
        ' drawing is not kept by Windows Forms, so a later repaint can replace it.
        Dim grp As Graphics = picCmq(nTarget).CreateGraphics()

        grp.Clear(Color.White)
        grp.Dispose()

    End Sub

    ' CMQコンボボックス更新
    Private Sub show_cmq_label(ByVal nTarget As Integer)

        Dim cmq As Integer                    ' 荷重番号
        Dim k As Integer

        ' With no load selected, the row's labels and values are left as they are.
        cmq = cboCmqNum(nTarget).SelectedIndex()
        If cmq = 0 Then     ' 荷重なし
            Exit Sub
        End If
        If canti > 0 Then           ' 片持はずらす
            cmq = cmq + 16
        End If
        For k = 1 To 5
            ' load_def(cmq, 0) holds the parameter count, and load_def(cmq, k) holds the label
            ' index for parameter k. For example, a count of 2 labels boxes 0 and 1 and blanks
            ' boxes 2 to 4. All five text boxes are emptied.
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

        ' The redraw link is shown only while the second picture option is selected. Refresh
        ' repaints the matching picture box only when a load is chosen.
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

        ' Each row gets item 0 plus either cmq_name(1..16) or, for a cantilever, cmq_name(17..20).
        ' This is why cantilever code numbers are combo index + 16 elsewhere.
        frm_act = 1
        For i = 0 To 2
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
            lblName(i).Text() = "-"
        Next i
        frm_act = 0

    End Sub

    ''' <summary>
    ''' Returns -1 when no load is chosen or when there is nothing to draw, 0 for the first picture
    ''' option, and 1 when drawing from values is possible. In the last case it fills wk_cmq(0) from
    ''' txtDatf10 and wk_cmq(1..5) from the row. nLoad receives the shifted load number.
    ''' </summary>
    Private Function get_pic_stat(ByVal nTarget As Integer, ByRef nLoad As Integer) As Integer

        Dim i As Integer
        Dim num As Integer

        get_pic_stat = -1

        nLoad = cboCmqNum(nTarget).SelectedIndex()
        If nLoad <= 0 Then
            Exit Function
        End If
        If canti > 0 Then           ' 片持はずらす
            nLoad = nLoad + 16
        End If
        If radCmqPic(nTarget, 0).Checked Then
            get_pic_stat = 0
        Else
            wk_cmq(0) = str_to_float(txtDatf10.Text)
            ' Drawing needs a positive span and at least one nonzero parameter. For example, span
            ' 600 with parameters 10, 0, 0, 0, 0 gives num = 1 and a return of 1.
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

    ''' <summary>
    ''' Rebuilds the stiffener member list for shape_hogo. Choice 3 (free shape) gets a single blank
    ''' item. The others get shp_list(0) followed by a fixed range: 1 to 23, 24 to 48, 49 to 73, or
    ''' h_pat entries starting at shp_num(6) for choice 4, which matches the slot used in get_val.
    ''' </summary>
    Private Sub set_memb_list()

        Dim i As Integer
        Dim first As Integer
        Dim last As Integer

        frm_act = 1
        cboHogo2.Items.Clear()
        If shape_hogo = 3 Then
            cboHogo2.Items.Add(" ")
            frm_act = 0
            Exit Sub
        Else
            cboHogo2.Items.Add(shp_list(0))  '   使用部材番号 - 0: クリア
        End If
        Select Case shape_hogo
            Case 0      'L
                first = 1
                last = 23
            Case 1      'C 
                first = 24
                last = 48
            Case 2      'H
                first = 49
                last = 73
            Case 4      '定形シグマ
                first = shp_num(6)
                last = first + h_pat - 1
        End Select
        For i = first To last
            cboHogo2.Items.Add(shp_list(i))
        Next i
        cboHogo2.SelectedIndex() = 0
        frm_act = 0

    End Sub

End Class
