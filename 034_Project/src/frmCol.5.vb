' Collects column design inputs from the form's controls into shared arrays (datf1, datf2, dati1,
' dati2, opt, title), hands them to Col routines for calculation, in-memory storage, reading and
' XML exchange, and writes arrays and results back to the screen. get_val and show_dat are mirror
' images: get_val must run before Col.col_150 in do_calc, and show_dat refills every control from
' the same arrays. set_ctr enables input controls from the current option choices, while set_stat
' toggles menus and toolbar buttons from the stored entry count held in counter. frm_act is set to
' 1 while the code fills controls itself and set back to 0 when it finishes. File menu handlers
' check t_count with inf_100 before discarding data, then load or save through read_data,
' write_data, zip helper forms or XML routines.
Option Strict Off
Option Explicit On
Imports C1.C1Pdf

Partial Public Class frmCol
    Inherits System.Windows.Forms.Form

    '========================================================================================
    '   機能      :計算実行のチェックと表示
    '
    '   返り値    :成功の時    1 
    '              計算不可の時0
    '========================================================================================
    Private Function do_calc() As Integer

        ' get_val runs first so that col_150 sees the values now on screen; a result above zero
        ' shows results and returns 1, anything else blanks all 28 result labels and returns 0.
        Dim i As Integer

        '初期値の読み込みと値のチェック
        get_val()

        '計算SUB呼び出し
        If Col.col_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat) > 0 Then

            '計算結果の表示
            show_res()

            do_calc = 1
        Else

            '表示クリア
            For i = 0 To 27
                ' Blanking on failure keeps results from an earlier run from appearing beside
                ' inputs they no longer match.
                lblResf(i).Text = ""
            Next i

            do_calc = 0
        End If

    End Function

    '========================================================================================
    '   機能      :指定されたファイルのデータの読み込み（sorted配列の場合を考慮）
    '   
    '   引数      :n          Integer     I   データID
    '                                           データID = counter の時は、最後のデータ
    '                                           を読み込む。
    '
    '   返り値    :現在のデータID　エラーの時   -1
    '========================================================================================
    Private Function do_read(ByVal n As Integer) As Integer

        ' Passes the same shared arrays that get_val and show_dat use, plus title and the entry
        ' index n, and returns col_ref's result unchanged.
        do_read = Col.col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n)

    End Function

    '========================================================================================
    '   機能      :メモリーに登録（sorted配列の場合を考慮）
    '   
    '   引数      :n          Integer     I   データID
    '                                           データID = 0 の時は、末尾にデータを追加
    '                                           数値を設定したときは、上書き
    '
    '   返り値    :現在のデータID　エラーの時   -1
    '========================================================================================
    Private Function do_write(ByVal n As Integer) As Integer

        ' Same argument list as do_read, with a trailing argument that this form always passes as
        ' 0; the col_170 result is returned unchanged.
        do_write = Col.col_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n, 0)

    End Function

    '========================================================================================
    '   機能      :画面より値を取得(計算前）
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub get_val()

        ' Text is converted with str_to_float, integer spinners with Convert.ToInt32 and combo
        ' boxes by SelectedIndex. This routine writes only into the shared arrays; it neither
        ' validates ranges nor calls the calculation.
        Dim i As Integer, j As Integer

        '実数値
        For i = 0 To 17
            ' datf_ind maps each of the 18 boxes to its datf1 slot, so box i is not necessarily
            ' stored at datf1(i); show_dat uses the same table to read the values back.
            datf1(datf_ind(i)) = str_to_float(txtDatf(i).Text)
        Next i

        '部材形状オプション
        opt(0) = bool_to_int(chkShape.Checked)
        opt(1) = bool_to_int(chkHoko0.Checked)
        opt(2) = bool_to_int(chkHoko1.Checked)
        ' opt(3) is 0 when optFace0 is checked and 1 otherwise, which show_dat reverses by
        ' checking optFace0 only for 0.
        If optFace0.Checked Then
            opt(3) = 0
        Else
            opt(3) = 1
        End If
        opt(6) = cboBar1.SelectedIndex
        opt(7) = cboBar2.SelectedIndex

        '形状オプション整数
        For i = 0 To 2
            ' The first three spinners go to dati1(0..2) and the next three to dati1(6..8). The
            ' same offset of 6 pairs the two directions throughout dati1, as in 3/9, 4/10 and 5/11
            ' below.
            dati1(i) = Convert.ToInt32(txtDati(i).Value)
            dati1(6 + i) = Convert.ToInt32(txtDati(3 + i).Value)
            ' The middle value of each group, dati1(1) and dati1(7), is raised to at least 2: an
            ' entry of 0 or 1 is stored as 2, while 5 stays 5.
            If i = 1 Then
                If dati1(i) < 2 Then
                    dati1(i) = 2
                End If
                If dati1(6 + i) < 2 Then
                    dati1(6 + i) = 2
                End If
            End If
        Next i

        'コンクリート強度
        datf1(28) = str_to_float(cboFc.Text)

        '被り厚さ
        datf1(29) = str_to_float(txtKaburi.Text)

        'コンクリート角度
        opt(8) = bool_to_int(chkCon.Checked)

        '鉄骨被り厚さ
        datf1(31) = str_to_float(txtSvf1.Text)

        'ウェブの拘束
        opt(9) = bool_to_int(chkWeb.Checked)

        'メンバー弱軸
        dati1(3) = cboOpt0.SelectedIndex
        ' cboOpt0, cboOpt2 and cboOpt4 fill dati1(3..5) and their odd partners fill dati1(9..11),
        ' matching the even/odd split that set_ctr uses to enable them.
        dati1(9) = cboOpt1.SelectedIndex

        'メンバー強軸
        dati1(4) = cboOpt2.SelectedIndex
        dati1(10) = cboOpt3.SelectedIndex

        'メンバー対称
        dati1(5) = cboOpt4.SelectedIndex
        dati1(11) = cboOpt5.SelectedIndex

        'Q'BRACE本数（実数とする）
        For i = 0 To 3
            ' Boxes 0–3 are stored in datf1(9..12) and boxes 4–7 in datf1(23..26), so each
            ' direction keeps its own block of four.
            datf1(9 + i) = str_to_float(txtQs(i).Text)
            datf1(23 + i) = str_to_float(txtQs(i + 4).Text)
        Next i

        '鉄骨タイプ・鋼種
        opt(4) = cboSteelType.SelectedIndex
        opt(5) = cboSteelMat0.SelectedIndex

        '鉄骨形状
        For i = 0 To 1
            ' For steel types below 5, dati2(i) holds the shape index and dati2(2+i) the member
            ' number, computed as shp_num(shape) + combo index − 1. For example, with shp_num 24
            ' and SelectedIndex 3 the member is 26. Types 5 and above zero both entries.
            If opt(4) < 5 Then
                dati2(i) = cboShape(i).SelectedIndex
                dati2(2 + i) = shp_num(dati2(i)) + cboMem(i).SelectedIndex - 1
            Else
                dati2(i) = 0
                dati2(2 + i) = 0
            End If
            ' Both rows of datf2 are zeroed first, so dimensions from an earlier entry never
            ' remain in a row that this pass leaves unset.
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
        Next i
        If opt(4) < 5 Then
            For i = 0 To 1
                ' Type 4 discards the first member and type 3 the second, as in set_ctr. Shape 3
                ' reads four typed dimensions, and shape 4 copies five values from the hp_shape
                ' row of the chosen member. Other shapes keep the zeros.
                If opt(4) = 4 And i = 0 Then
                    dati2(2 + i) = 0
                ElseIf opt(4) = 3 And i = 1 Then
                    dati2(2 + i) = 0
                ElseIf dati2(i) = 3 Then
                    For j = 0 To 3
                        datf2(i, j) = str_to_float(txtDatf2(i, j).Text)
                    Next j
                ElseIf dati2(i) = 4 Then
                    For j = 0 To 4
                        datf2(i, j) = hp_shape(dati2(2 + i), j)
                    Next j
                End If
            Next i
        ElseIf opt(4) < 7 Then
            '角形鋼管
            For i = 0 To 3
                ' Types 5 and 6 take four values from txtDatf3(0..3) into the first row of datf2;
                ' the second row stays zero from the loop above.
                datf2(0, i) = str_to_float(txtDatf3(i).Text)
            Next i
        Else
            '円形鋼管
            For i = 0 To 1
                ' Types 7 and above take only two values, from txtDatf3(4..5), into datf2(0,0) and
                ' datf2(0,1).
                datf2(0, i) = str_to_float(txtDatf3(4 + i).Text)
            Next i
        End If

        '計算条件タイトル
        title = txtTitle.Text

    End Sub

    '========================================================================================
    '   機能      :オプションに従いコントロールを使用可にする
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub set_ctr()
        ' Works out the enabled state of the 18 column boxes in ok(), then reuses ok(0) and ok(1)
        ' as plain copies of the two direction checkboxes for the remaining controls.
        Dim f As Boolean
        Dim i As Integer, j As Integer
        ' Every flag starts True, and each rule below can only clear flags, so a box ends up
        ' enabled only when no rule rejects it.
        Dim ok(17) As Boolean

        For i = 0 To 17
            ok(i) = True
        Next i

        ' With chkShape checked, boxes 0 and 2 are turned off; with both direction boxes checked,
        ' boxes 2, 3 and 5 are turned off.
        If chkShape.Checked = True Then
            ok(0) = False
            ok(2) = False
        End If

        If chkHoko0.Checked = True And chkHoko1.Checked = True Then
            ok(2) = False
            ok(3) = False
            ok(5) = False
        End If

        ' Boxes 0–1 follow chkHoko0 and boxes 2–3 follow chkHoko1. From 4 onward, even indices
        ' follow chkHoko0 and odd ones chkHoko1; for example, box 6 is disabled when chkHoko0 is
        ' cleared, and box 7 depends only on chkHoko1.
        For i = 0 To 17
            If i <= 1 Then
                If chkHoko0.Checked = False Then
                    ok(i) = False
                End If
            ElseIf i <= 3 Then
                If chkHoko1.Checked = False Then
                    ok(i) = False
                End If
            ElseIf i Mod 2 = 0 And chkHoko0.Checked = False Then
                ok(i) = False
            ElseIf i Mod 2 = 1 And chkHoko1.Checked = False Then
                ok(i) = False
            End If
        Next i

        'データエディットの使用可、不可
        For i = 0 To 17
            txtDatf(i).Enabled = ok(i)
        Next i

        ' From here on ok(0) and ok(1) mean only the two direction checkboxes; the per-box values
        ' held in those two slots are no longer used.
        ok(0) = chkHoko0.Checked
        ok(1) = chkHoko1.Checked


        'メンバーの種類オプション
        For i = 0 To 5
            ' Even cboOpt entries and txtQs(0..3) belong to the first direction, and odd cboOpt
            ' entries and txtQs(4..7) to the second.
            If i Mod 2 = 0 Then
                cboOpt(i).Enabled = ok(0)
            Else
                cboOpt(i).Enabled = ok(1)
            End If
        Next i

        'Q'BRACE本数
        For i = 0 To 7
            If i < 4 Then
                txtQs(i).Enabled = ok(0)
            Else
                txtQs(i).Enabled = ok(1)
            End If
        Next i

        ' Per enabled direction: if cboOpt(i) is not at index 1, its two dependent combos and
        ' txtQs(4i..4i+2) are disabled, and index 0 also disables txtQs(4i+3). At index 1,
        ' txtQs(4i) and txtQs(4i+1) turn off when their combos are at 0, txtQs(4i+3) always turns
        ' off, and txtQs(4i+2) stays on. For example, i=1 at index 2 leaves only txtQs(7) enabled.
        For i = 0 To 1
            If ok(i) Then
                If cboOpt(i).SelectedIndex <> 1 Then
                    cboOpt(2 + i).Enabled = False
                    cboOpt(4 + i).Enabled = False
                    For j = 0 To 2
                        txtQs(4 * i + j).Enabled = False
                    Next j
                    If cboOpt(i).SelectedIndex = 0 Then
                        txtQs(4 * i + 3).Enabled = False
                    End If
                Else
                    If cboOpt(2 + i).SelectedIndex = 0 Then
                        txtQs(4 * i).Enabled = False
                    End If
                    If cboOpt(4 + i).SelectedIndex = 0 Then
                        txtQs(4 * i + 1).Enabled = False
                    End If
                    txtQs(4 * i + 3).Enabled = False
                End If
            End If
        Next i

        ' All six pipe dimension boxes are disabled first, and only the group that matches the
        ' steel type is enabled again below.
        For i = 0 To 5
            txtDatf3(i).Enabled = False
        Next i

        '鉄骨形状を選べるように変更
        If cboSteelType.SelectedIndex < 5 Then
            ' Type 3 disables the second member and type 4 the first, matching get_val, which
            ' zeroes the member number in those cases.
            For i = 0 To 1
                f = True
                If cboSteelType.SelectedIndex = 3 And i = 1 Then
                    f = False
                ElseIf cboSteelType.SelectedIndex = 4 And i = 0 Then
                    f = False
                End If
                cboShape(i).Enabled = f
                cboMem(i).Enabled = f
                ' The typed dimension boxes are enabled only for an enabled member whose shape
                ' array value is 3.
                If f = True Then
                    If shape(i) <> 3 Then
                        f = False
                    End If
                End If
                For j = 0 To 3
                    txtDatf2(i, j).Enabled = f
                Next j
            Next i

            txtSvf1.Enabled = True
            chkWeb.Enabled = True
        Else
            For i = 0 To 1
                cboShape(i).Enabled = False
                cboMem(i).Enabled = False
                For j = 0 To 3
                    txtDatf2(i, j).Enabled = False
                Next j
            Next i
            ' Types 5 and 6 enable boxes 0–3 and types 7 and above enable boxes 4–5, the same
            ' split that get_val reads.
            If cboSteelType.SelectedIndex < 7 Then
                For i = 0 To 3
                    txtDatf3(i).Enabled = True
                Next i
            Else
                For i = 4 To 5
                    txtDatf3(i).Enabled = True
                Next i
            End If

            '鋼管形状を選択した時、かぶり厚さは入力する必要はない
            txtSvf1.Enabled = False
            chkWeb.Enabled = False
        End If
    End Sub

    '========================================================================================
    '   機能      :コントロールを設定する
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub set_stat()
        ' When counter is 0, every data-dependent menu and toolbar button is disabled and cur_name
        ' is emptied; any stored entry enables them all again.
        Dim f As Boolean

        If counter = 0 Then
            cur_name = ""
            f = False
        Else
            f = True
        End If

        'メニューの使用不可←→使用可
        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = f
        mnuCopy2.Enabled = f
        mnuSort.Enabled = f
        mnuUpdate.Enabled = f
        mnuDelete.Enabled = f
        mnuPrint.Enabled = f
        mnuDataPrint.Enabled = f
        mnuPreview.Enabled = f
        mnuName.Enabled = f
        mnuSave.Enabled = f

        mnuSaveZip.Enabled = f
        mnuExpXml.Enabled = f

        mnuNameOld.Enabled = f

        ' Pdf書き込み
        mnuPdf.Enabled = f

        ' Only buttons 1–4 of ToolBar1 and button 1 of ToolBar2 are switched; button 0 of each
        ' keeps its state.
        ToolBar1.Buttons(1).Enabled = f
        ToolBar1.Buttons(2).Enabled = f
        ToolBar1.Buttons(3).Enabled = f
        ToolBar1.Buttons(4).Enabled = f
        ToolBar2.Buttons(1).Enabled = f

        'キャプション
        Me.Text = frm_caption()
    End Sub

    '========================================================================================
    '   機能      :データを表示する
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub show_dat()
        ' Mirror of get_val that loads every control from the shared arrays. frm_act is held at 1
        ' throughout and set back to 0 only at the end.
        Dim i As Integer, j As Integer

        frm_act = 1

        '実数値
        For i = 0 To 17
            ' The same datf_ind table as in get_val places each datf1 slot back into its box,
            ' formatted with float_to_str.
            txtDatf(i).Text = float_to_str(datf1(datf_ind(i)), 0)
        Next i

        '部材形状オプション
        chkShape.Checked = int_to_bool(opt(0))
        chkHoko0.Checked = int_to_bool(opt(1))
        chkHoko1.Checked = int_to_bool(opt(2))
        ' Only 0 selects optFace0; any other stored value selects optFace1.
        If opt(3) = 0 Then
            optFace0.Checked = True
        Else
            optFace1.Checked = True
        End If
        cboBar1.SelectedIndex = opt(6)
        cboBar2.SelectedIndex = opt(7)

        '形状オプション整数
        For i = 0 To 2
            ' dati1(0..2) and dati1(6..8) return to the six spinners, using the same offset of 6
            ' as get_val.
            txtDati(i).Value = dati1(i)
            txtDati(3 + i).Value = dati1(6 + i)
        Next i

        'コンクリート強度
        cboFc.Text = float_to_str(datf1(28), 0)

        '被り厚さ
        txtKaburi.Text = float_to_str(datf1(29), 0)

        'コンクリート角度
        chkCon.Checked = int_to_bool(opt(8))

        '鉄骨かぶり厚さ
        txtSvf1.Text = float_to_str(datf1(31), 0)

        'ウェブの拘束
        chkWeb.Checked = int_to_bool(opt(9))

        'メンバー弱軸
        cboOpt0.SelectedIndex = dati1(3)
        cboOpt1.SelectedIndex = dati1(9)

        'メンバー強軸
        cboOpt2.SelectedIndex = dati1(4)
        cboOpt3.SelectedIndex = dati1(10)

        'メンバー対称
        cboOpt4.SelectedIndex = dati1(5)
        cboOpt5.SelectedIndex = dati1(11)

        'Q'BRACE本数======================
        For i = 0 To 3
            txtQs(i).Text = float_to_str(datf1(9 + i), 0)
            txtQs(4 + i).Text = float_to_str(datf1(23 + i), 0)
        Next i

        '鉄骨タイプ・鋼種
        cboSteelType.SelectedIndex = opt(4)
        cboSteelMat0.SelectedIndex = opt(5)

        '鉄骨形状
        For j = 0 To 1
            ' Both dimension groups are blanked first, so boxes that do not apply to the stored
            ' steel type appear empty.
            For i = 0 To 3
                txtDatf2(j, i).Text = ""
            Next i
        Next j

        For i = 0 To 5
            txtDatf3(i).Text = ""
        Next i

        If opt(4) < 5 Then
            For j = 0 To 1
                ' cboShape has a fifth item only when Load added the special H entry (h_pat > 0).
                ' With four items, a stored shape 4 would be out of range, so it is shown as shape
                ' 3 and its datf2 values are shown as typed dimensions.
                If dati2(j) = 4 And cboShape(j).Items.Count = 4 Then    '; bug fix 2008/01/23 
                    dati2(j) = 3
                End If
                ' shape(j) is set before set_memb_list so that the member list is rebuilt for this
                ' shape; set_memb_list leaves frm_act at 0, so it is raised again right after.
                cboShape(j).SelectedIndex = dati2(j)
                shape(j) = dati2(j)
                set_memb_list(j)
                frm_act = 1
                If dati2(j) <> 3 Then
                    ' Inverse of the get_val formula: combo index = member − shp_num(shape) + 1.
                    ' For example, member 26 with shp_num 24 selects index 3.
                    cboMem(j).SelectedIndex = dati2(2 + j) - shp_num(dati2(j)) + 1 '; bug fix 2008/01/23 
                Else
                    For i = 0 To 3
                        txtDatf2(j, i).Text = float_to_str(datf2(j, i), 0)
                    Next i
                End If
            Next j
        ElseIf opt(4) < 7 Then
            For j = 0 To 3
                txtDatf3(j).Text = float_to_str(datf2(0, j), 0)
            Next j
        Else
            For j = 0 To 1
                txtDatf3(4 + j).Text = float_to_str(datf2(0, j), 0)
            Next j
        End If

        '条件タイトル
        txtTitle.Text = title

        ' Cleared only after every control has been set.
        frm_act = 0

    End Sub

    '========================================================================================
    '   機能      :計算結果を表示する
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub show_res()
        ' Label text is taken from m_dsp after col_dsp has run over resf and opt for 28 entries;
        ' each label is red where col_dsp left wk_ch(i) nonzero and black where it is 0.
        Dim wk_ch(27) As Integer
        Dim i As Integer

        col_dsp(resf, opt, wk_ch, 27)

        For i = 0 To 27
            lblResf(i).Text = m_dsp(i)
            If wk_ch(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i

    End Sub

    '========================================================================================
    '   機能      :型形状変更時に、連動して変化するメンバーリストの内容を設定する
    '
    '   引数　n   : 0     第一主材
    '               1    第二主材
    '========================================================================================
    Private Sub set_memb_list(ByVal n As Integer)
        ' Rebuilds cboMem(n) for shape(n). Callers must set shape(n) first, as show_dat and Load
        ' do.
        Dim min_ As Integer = 0
        Dim max_ As Integer
        Dim i As Integer


        frm_act = 1

        cboMem(n).Items.Clear()

        ' Shape 3 gets a single blank item and returns, because its size is typed into txtDatf2
        ' instead of chosen from a list.
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If

        '共通
        cboMem(n).Items.Add(shp_list(0))

        Select Case shape(n)
            Case 0 'I
                min_ = 1
                max_ = 23
            Case 1  'H
                min_ = 24
                max_ = 48
            Case 2  'T
                min_ = 49
                max_ = 73
            Case 4  'HP
                min_ = shp_num(6)
                max_ = min_ + h_pat - 1
            Case Else
        End Select

        For i = min_ To max_
            cboMem(n).Items.Add(shp_list(i))
        Next i

        ' The first item is selected, and frm_act is left at 0 on both exit paths, so callers that
        ' need 1 must set it again.
        cboMem(n).SelectedIndex = 0

        frm_act = 0

    End Sub

    '========================================================================================
    '   機能      :下段に表示するフォームを呼び出す
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub show_update()

        'メインフォームの位置確定
        cur_left = Me.Left
        ' The main form's position is saved in cur_left and cur_top before frmUpdate is shown.
        ' When load0 is 0 the form is shown; otherwise the existing instance is made visible and
        ' activated.
        cur_top = Me.Top

        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If

    End Sub

    '========================================================================================
    '   機能      :データ変更を反映する
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub update_stat()

        ' Refreshes menus and the caption, then hides frmUpdate once no entries remain, but only
        ' when load0 is nonzero.
        set_stat()
        If counter = 0 And load0 <> 0 Then  '; bug fix 2008/01/23 
            frmUpdate.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The control arrays are filled before any loop that indexes them, and defaults are set with
    ''' frm_act at 1. set_ctr then runs last so that the enabled states match those defaults.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer

        ' job_id, mode and job_name identify this form's job; pr_caption takes the same name.
        job_id = JOB_COL_SR
        mode = 0

        job_name = "SRC柱の設計"
        pr_caption = job_name

        '条件最大数の初期化
        Call ext_def()

        Call set_stat()

        '位置
        Me.Left = cur_left
        Me.Top = cur_top

        '呼出し元フォームの設定
        Col.frmMain = Me

        'データファイル名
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

        'pdf
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        '計算結果
        lblResf(0) = lblResf0
        ' Maps the 28 result labels into lblResf, which do_calc and show_res index from 0 to 27.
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

        '計算結果の初期化
        For i = 0 To 27
            lblResf(i).Text = ""
        Next i

        '柱データ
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
        For i = 0 To 17
            txtDatf(i).Text = ""
            ' The 18 column boxes are cleared and all set to the same height of 19.
            txtDatf(i).Height = 19
        Next i

        'テキストボックス（長整数）
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5

        'テキストボックス（単精度小数）
        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27

        For i = 0 To 1
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i

        'テキストボックス（単精度小数）
        txtDatf3(0) = txtDatf30
        txtDatf3(1) = txtDatf31
        txtDatf3(2) = txtDatf32
        txtDatf3(3) = txtDatf33
        txtDatf3(4) = txtDatf34
        txtDatf3(5) = txtDatf35

        'H形鋼以外
        For i = 0 To 5
            txtDatf3(i).Text = ""
        Next i

        txtQs(0) = txtQs0
        txtQs(1) = txtQs1
        txtQs(2) = txtQs2
        txtQs(3) = txtQs3
        txtQs(4) = txtQs4
        txtQs(5) = txtQs5
        txtQs(6) = txtQs6
        txtQs(7) = txtQs7
        For i = 0 To 7
            txtQs(i).Text = ""
        Next i

        'コンボボックス
        cboOpt(0) = cboOpt0
        cboOpt(1) = cboOpt1
        cboOpt(2) = cboOpt2
        cboOpt(3) = cboOpt3
        cboOpt(4) = cboOpt4
        cboOpt(5) = cboOpt5

        '形状
        cboShape(0) = cboShape0
        cboShape(1) = cboShape1

        cboMem(0) = cboMem0
        cboMem(1) = cboMem1

        '鉄骨形状追加
        For i = 0 To 1
            ' The special H item is added only when h_pat is above zero. This sets the item count
            ' of four or five that show_dat checks before selecting shape 4.
            If h_pat > 0 Then
                cboShape(i).Items.Add("H-特殊")
            End If
        Next i

        'ツールチップ
        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせいまたは直径")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf6, "端部から断面計算位置までの距離")
        ToolTip1.SetToolTip(lblDatf7, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf8, "地震時の軸力")

        'コンボボックスバー径の設定
        For i = 0 To 10
            ' Both bar combos get the same 11 entries from bar_d_c; cboBar1 later defaults to
            ' index 4 and cboBar2 to index 0.
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
        Next i

        'コンクリート強度
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        ' The default strength is set as text, not as a selected index, so get_val reads it
        ' through cboFc.Text.
        cboFc.Text = "21"

        'オプション初期設定

        frm_act = 1

        ' Each set_memb_list call drops frm_act to 0, so it is raised again after each member.
        For i = 0 To 1
            cboShape(i).SelectedIndex = 0
            Call set_memb_list(i)
            frm_act = 1
        Next i

        optFace0.Checked = True

        chkHoko0.Checked = True
        chkHoko1.Checked = True

        cboSteelType.SelectedIndex = 0

        '形式
        chkWeb.Checked = True

        'ブレース・スチフナー
        txtSvf1.Text = "1"

        '軸・補鉄筋
        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0

        'サブメニュー
        For i = 0 To 5
            cboOpt(i).SelectedIndex = 0
        Next i

        '本数
        txtQs(3).Text = "2"
        txtQs(7).Text = "2"

        cboSteelMat0.SelectedIndex = 0

        txtKaburi.Text = "40"
        ' Run after all defaults are in place so that the enabled states follow them.
        Call set_ctr()

        frm_act = 0

        '工事名称の取得
        Call get_kei_mat(kei_mat)

        ' When get_command_line returns True, frmUpdate is shown straight away.
        If get_command_line() Then
            Call show_update()
        End If

    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' mode is reset and menus are refreshed on every activation, so the enabled states follow
        ' counter as it stands when the form regains focus.
        mode = 0

        Call update_stat()

    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' The window position is saved, and the update form is disposed together with this one.
        Call put_win_pos(Me.Left, Me.Top, 0)

        frmUpdate.Dispose()

    End Sub

    '========================================================================================
    '   機能      :データの終了点検
    '
    '   返り値    :なし
    '========================================================================================
    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim ret As Integer

        ' Applies only when t_count is above zero. If inf_100(9) returns 0, the data is saved, and
        ' closing is cancelled when cur_name is still empty afterwards, for example when the save
        ' dialog was dismissed. A return of -1 cancels the close; any other value lets it proceed.
        If t_count > 0 Then
            ret = inf_100(9)
            If ret = 0 Then
                Call mnuSave_Click(sender, e)
                If cur_name = "" Then e.Cancel = True
            ElseIf ret = -1 Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ' A 0 from inf_100(10) abandons the command; otherwise t_count, counter and current are
        ' reset, and update_stat disables the menus and hides frmUpdate.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()
    End Sub
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        'データの終了点検
        If t_count > 0 Then
            ' Same guard as mnuNew: a 0 from inf_100(10) leaves the current data in place.
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' cur_path, cur_name and cur_dir change only when read_data returns a positive value,
            ' so a failed read keeps the previous file identity.
            If read_data(OpenFileDialog1.FileName) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                Call put_recent_file()

                'キャプション
                Me.Text = frm_caption()

                Call show_update()
            End If
        End If

    End Sub
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        Dim sw As Integer

        ' The two menu items are told apart by their caption text. For the old format,
        ' col_old_data must accept the data and sw becomes 1 for write_data; otherwise sw stays 0.
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            sw = 0
            If col_old_data(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat) = False Then
                Call err_200("鋼管コンクリートのデータがあるため旧版に変換できません", 0)
                Exit Sub
            End If
            sw = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Call write_data(SaveFileDialog1.FileName, sw)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            Call put_recent_file()

            'キャプション
            Me.Text = frm_caption()
        End If

    End Sub
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        ' In trial mode an error is shown and nothing is written.
        If bTrial = True Then
            err_100(99, 1) 'ユーザー体験版ではセーブ出来ませんのエラーメッセージを表示する。
            Exit Sub
        End If

        ' The dialog opens in the folder of the last PDF, and PdfFileName is assigned before
        ' col_pdf is called.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName

            col_pdf()
        End If
    End Sub
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Dim objWriteZip As frmWriteZip

        ' With no name, this acts as Save As. A non-zip path is written directly; a zip path is
        ' first written to FilTmp, which frmWriteZip then places into the archive at cur_path
        ' under cur_name.
        If cur_name = "" Then
            Call mnuName_Click(eventSender, eventArgs)
        ElseIf QueryZip(cur_path) = False Then
            Call write_data(cur_path, 0)
        Else
            Call write_data(FilTmp, 0)
            objWriteZip = New frmWriteZip
            Call objWriteZip.OverwriteZipFile(cur_path, cur_name)
            objWriteZip.Dispose()
        End If
    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        Dim objReadZip As frmReadZip

        'データの終了点検
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' When frmReadZip reports nStat above zero, the extracted FilTmp is read and then deleted,
        ' whether or not read_data succeeded. The helper form is disposed in every case.
        objReadZip = New frmReadZip
        Call objReadZip.OpenZipFile()
        If objReadZip.nStat > 0 Then
            If read_data(FilTmp) > 0 Then
                cur_path = objReadZip.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(objReadZip.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                Call put_recent_file()

                'キャプション
                Me.Text = frm_caption()

                Call show_update()
            End If
            System.IO.File.Delete(FilTmp)
        End If
        objReadZip.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        Dim objWriteZip As frmWriteZip

        ' The data is written to FilTmp before the zip dialog opens; the file identity changes
        ' only when nStat is above zero.
        Call write_data(FilTmp, 0)

        objWriteZip = New frmWriteZip
        Call objWriteZip.SaveZipFile()
        If objWriteZip.nStat > 0 Then
            cur_path = objWriteZip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(objWriteZip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            Call put_recent_file()

            'キャプション
            Me.Text = frm_caption()
        End If
        objWriteZip.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        Dim ret As Integer
        'counterが0の場合は終了
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If
        ret = Col.load_exp_xml()
        If ret > 0 Then
            Call col_190(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
        End If

    End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        Dim ret As Integer
        'データの終了点検
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' A positive result from col_200 becomes the new counter. cur_name is emptied so the
            ' caption shows the data as unnamed, current is reset to 0, and frmUpdate is shown.
            ret = Col.col_200(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
            If ret > 0 Then
                counter = ret
                cur_name = ""
                current = 0

                'キャプション
                Me.Text = frm_caption()
                Call show_update()
            End If
        End If

    End Sub
End Class
