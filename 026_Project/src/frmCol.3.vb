' Moves design data for a non-embedded column base between the form's controls and the shared
' arrays. get_val reads the controls, do_calc hands the arrays to Col.col_150, and show_res paints
' the results; after a record is read, show_dat and set_ctr fill the controls and set which are
' enabled. Menu handlers read and write plain, zip and XML files, print, and manage stored records
' through counter, current, t_count and job_flg. frm_act is held at 1 while the code itself fills
' controls, then returned to 0.
Partial Public Class frmCol
	Inherits System.Windows.Forms.Form

    '計算
    Private Function do_calc() As Integer

        ' Reads the controls first so the calculation never sees stale array values. A positive
        ' col_150 result shows the figures and returns 1. Otherwise all 28 result labels are
        ' blanked, so no earlier figures stay on screen, and 0 is returned.
        Dim i As Integer

        get_val()

        If Col.col_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat) > 0 Then
            show_res()
            do_calc = 1
        Else
            For i = 0 To 27
                lblResf(i).Text = ""
            Next i
            do_calc = 0
        End If

	End Function

    'データの読込
    Private Function do_read(ByVal n As Integer) As Integer

        ' Callers run show_dat only on a positive result, reading back the arrays passed here.
        do_read = Col.col_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n)

	End Function

    'データの書込
    Private Function do_write(ByVal n As Integer) As Integer

        do_write = Col.col_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat, n, 0)

	End Function

    'コントロールの変数への設定
    Private Sub get_val()

        ' Mirror of show_dat: every slot written here is read back there, so a new input needs a
        ' matching line in both.
        Dim i, j As Integer

        For i = 0 To 17
            ' Text box i does not go to datf1(i). Col.datf_ind maps each of the 18 boxes to its
            ' slot, and show_dat uses the same map on the way back.
            datf1(Col.datf_ind(i)) = str_to_float(txtDatf(i).Text)
        Next i

        opt(0) = bool_to_int(chkShape.Checked)
        opt(1) = bool_to_int(chkHoko0.Checked)
        opt(2) = bool_to_int(chkHoko1.Checked)
        If optFace0.Checked Then
            opt(3) = 0
        Else
            opt(3) = 1
        End If
        opt(6) = cboBar1.SelectedIndex
        opt(7) = cboBar2.SelectedIndex

        ' The Y value sits six slots above the X one: main bars 0/6, anchor bolts 1/7 and the
        ' vertical shear bars 2/8. show_dat writes these back in the same pairing.
        dati1(0) = txtDati0.Value
        dati1(6) = txtDati1.Value
        dati1(1) = txtDati2.Value
        dati1(7) = txtDati3.Value
        dati1(2) = txtDati4.Value
        dati1(8) = txtDati5.Value
        datf1(29) = str_to_float(txtKaburi.Text)

        ' Concrete strength is taken from the combo's Text, not its index, so a value typed
        ' outside the 18 to 36 list is kept too.
        datf1(28) = str_to_float(cboFc.Text)
        opt(8) = bool_to_int(chkCon.Checked)

        For i = 0 To 3
            ' Box i lands in slot (i Mod 2)*14 + 9 + i\2, so boxes 0 and 2 go to 9 and 10, and
            ' boxes 1 and 3 go to 23 and 24. show_dat repeats this formula, so the two must change
            ' together.
            datf1((i Mod 2) * 14 + 9 + i \ 2) = str_to_float(txtSvf(i).Text)
        Next i
        opt(9) = txtBolt.Value

        opt(5) = cboSteelMat0.SelectedIndex
        opt(10) = cboSteelMat1.SelectedIndex
        opt(4) = cboSteelType.SelectedIndex

        ' For steel types below 5, each row stores its shape index in dati2(i) and a member number
        ' in dati2(2+i); other types zero both. Five datf2 entries per row are cleared on every
        ' pass, so dimensions from an earlier record never survive.
        For i = 0 To 1
            If opt(4) < 5 Then
                dati2(i) = cboShape(i).SelectedIndex
                ' Index 0 is the leading shp_list(0) entry. Picking the first real member (index
                ' 1) therefore gives shp_num(shape) itself, and the leading entry gives one less.
                dati2(2 + i) = shp_num(dati2(i)) + cboMem(i).SelectedIndex - 1
            Else
                dati2(i) = 0
                dati2(2 + i) = 0
            End If
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
        Next i
        ' Type 4 drops the row 0 member and type 3 drops the row 1 member, the same rows set_ctr
        ' disables. Shape 3 takes four typed dimensions, shape 4 copies five hp_shape values for
        ' its member number, and other shapes keep zeroed dimensions.
        If opt(4) < 5 Then
            For i = 0 To 1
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
        ElseIf opt(4) = 5 Then
            For i = 0 To 3
                datf2(0, i) = str_to_float(txtDatf3(i).Text)
            Next i
        Else
            For i = 0 To 1
                datf2(0, i) = str_to_float(txtDatf3(4 + i).Text)
            Next i

        End If

        title = txtTitle.Text

    End Sub

    'コントロールの制御
    Private Sub set_ctr()

        ' Enablement comes from the check boxes and steel type, not from the arrays, so this runs
        ' after show_dat and after the load defaults. Every box starts enabled, and the rules
        ' below only turn boxes off.
        Dim i, j As Integer
        Dim can_use, can_use_tbl(17) As Boolean


        For i = 0 To 17
            can_use_tbl(i) = True

        Next i

        ' A round column has a diameter only.
        If chkShape.Checked Then
            can_use_tbl(0) = False
            can_use_tbl(2) = False
        End If

        ' Example: a square column with both directions checked keeps every box except 2, 3 and 5.
        If chkHoko0.Checked And chkHoko1.Checked Then
            can_use_tbl(2) = False
            can_use_tbl(3) = False
            can_use_tbl(5) = False
        End If

        ' Boxes 0-1 follow chkHoko0 and boxes 2-3 follow chkHoko1. From 4 on, even boxes follow
        ' chkHoko0 and odd ones follow chkHoko1. Example: a round column with only chkHoko0
        ' checked leaves box 1 and the even boxes 4 to 16.
        For i = 0 To 17
            If i <= 1 Then
                If Not chkHoko0.Checked Then
                    can_use_tbl(i) = False
                End If
            ElseIf i <= 3 Then
                If Not chkHoko1.Checked Then
                    can_use_tbl(i) = False
                End If
            Else
                If i Mod 2 = 0 And Not chkHoko0.Checked Then
                    can_use_tbl(i) = False
                ElseIf i Mod 2 = 1 And Not chkHoko1.Checked Then
                    can_use_tbl(i) = False
                End If
            End If
        Next i

        For i = 0 To 17
            txtDatf(i).Enabled = can_use_tbl(i)
        Next i

        ' All six txtDatf3 boxes start disabled. Only type 5 (boxes 0-3) or a higher type (boxes
        ' 4-5) re-enables some, the same boxes get_val reads.
        For i = 0 To 5
            txtDatf3(i).Enabled = False
        Next i

        ' Below type 5, each row's combos open unless type 3 closes row 1 or type 4 closes row 0.
        ' Dimension boxes open only for an open row whose shape(i) is 3. shape(i) is tested rather
        ' than the combo, so it must be current first.
        If cboSteelType.SelectedIndex < 5 Then

            For i = 0 To 1
                can_use = True
                If cboSteelType.SelectedIndex = 3 And i = 1 Then
                    can_use = False
                ElseIf cboSteelType.SelectedIndex = 4 And i = 0 Then
                    can_use = False
                End If

                cboShape(i).Enabled = can_use
                cboMem(i).Enabled = can_use

                If can_use = True Then
                    If shape(i) <> 3 Then can_use = False
                End If

                For j = 0 To 3
                    txtDatf2(i, j).Enabled = can_use
                Next j
            Next i
        Else
            For i = 0 To 1
                cboShape(i).Enabled = False
                cboMem(i).Enabled = False
                For j = 0 To 3
                    txtDatf2(i, j).Enabled = False
                Next j
            Next i
            If cboSteelType.SelectedIndex = 5 Then
                For i = 0 To 3
                    txtDatf3(i).Enabled = True
                Next i
            Else
                For i = 4 To 5
                    txtDatf3(i).Enabled = True
                Next i
            End If
        End If

	End Sub

    'ステータスバーと関連項目の表示
    Private Sub set_stat()

        ' With counter at 0, cur_name is cleared and every record-dependent menu item and toolbar
        ' button is disabled; any other count enables them. The caption is rebuilt last because
        ' cur_name may just have changed.
        Dim stat As Boolean

        If counter = 0 Then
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
        mnuPdf.Enabled = stat

        ToolBar1.Buttons(1).Enabled = stat
        ToolBar1.Buttons(2).Enabled = stat
        ToolBar1.Buttons(3).Enabled = stat
        ToolBar1.Buttons(4).Enabled = stat
        ToolBar2.Buttons(1).Enabled = stat

        Text = frm_caption()

    End Sub

    'データをコントロールに表示
    Private Sub show_dat()

        Dim i, j As Integer

        frm_act = 1

        For i = 0 To 17
            txtDatf(i).Text = float_to_str(datf1(Col.datf_ind(i)), 0)
        Next i

        chkShape.Checked = int_to_bool(opt(0))
        chkHoko0.Checked = int_to_bool(opt(1))
        chkHoko1.Checked = int_to_bool(opt(2))
        If opt(3) = 0 Then
            optFace0.Checked = True
        Else
            optFace1.Checked = True
        End If
        cboBar1.SelectedIndex = opt(6)
        cboBar2.SelectedIndex = opt(7)

        txtDati0.Value = dati1(0)
        txtDati1.Value = dati1(6)
        txtDati2.Value = dati1(1)
        txtDati3.Value = dati1(7)
        txtDati4.Value = dati1(2)
        txtDati5.Value = dati1(8)
        txtKaburi.Text = float_to_str(datf1(29), 0)

        cboFc.Text = float_to_str(datf1(28), 0)
        chkCon.Checked = int_to_bool(opt(8))

        For i = 0 To 3
            txtSvf(i).Text = float_to_str(datf1((i Mod 2) * 14 + 9 + i \ 2), 0)
        Next i
        txtBolt.Value = opt(9)

        cboSteelMat0.SelectedIndex = opt(5)
        cboSteelMat1.SelectedIndex = opt(10)
        cboSteelType.SelectedIndex = opt(4)

        ' Both dimension box groups are blanked first, so boxes the branches below do not refill
        ' show nothing rather than the previous record's values.
        For i = 0 To 1
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i

        For i = 0 To 5
            txtDatf3(i).Text = ""
        Next i

        If opt(4) < 5 Then
            For i = 0 To 1
                ' A stored shape 4 cannot be selected when the combo holds only four entries, as
                ' happens when load added no H-特殊 item. The row then falls back to shape 3 so
                ' SelectedIndex stays in range.
                If dati2(i) = 4 And cboShape(i).Items.Count = 4 Then dati2(i) = 3
                cboShape(i).SelectedIndex = dati2(i)
                shape(i) = dati2(i)
                set_memb_list(i)

                ' set_memb_list ends by setting frm_act to 0, so it is raised again for the rest
                ' of the fill.
                frm_act = 1

                If dati2(i) <> 3 Then
                    ' This is the inverse of get_val: index = stored number - shp_num(shape) + 1.
                    ' Changing one without the other shifts the selected member by one.
                    ' A member that get_val stored as 0 for its type keeps the leading entry.
                    If Not ((opt(4) = 4 And i = 0) Or (opt(4) = 3 And i = 1)) Then
                        cboMem(i).SelectedIndex = dati2(2 + i) - shp_num(dati2(i)) + 1
                    End If
                Else
                    For j = 0 To 3
                        txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                    Next j
                End If
            Next i
        ElseIf opt(4) = 5 Then
            For i = 0 To 3
                txtDatf3(i).Text = float_to_str(datf2(0, i), 0)
            Next i
        Else
            For i = 0 To 1
                txtDatf3(4 + i).Text = float_to_str(datf2(0, i), 0)
            Next i
        End If

        txtTitle.Text = title

        frm_act = 0

    End Sub

    '計算結果を表示
    Private Sub show_res()

        ' Col.col_dsp fills i_b with one flag per result label, and the label texts come from
        ' Col.m_dsp. A nonzero flag paints its label red; zero paints it black.
        Dim i_b(27) As Integer
        Dim i As Integer

        Col.col_dsp(resf, opt, i_b, 27)
        For i = 0 To 27
            lblResf(i).Text = Col.m_dsp(i)
            If i_b(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i

    End Sub

    '鉄骨種類を設定 公称リストより
    Private Sub set_memb_list(ByVal n As Integer)

        ' Rebuilds cboMem(n) from shape(n). Shape 3 gets one blank entry. Other shapes get the
        ' leading shp_list(0) entry and then a range: 1-23 for shape 0, 24-48 for shape 1, 49-73
        ' for shape 2, and h_pat items from shp_num(6) for shape 4. For example, h_pat 3 adds
        ' shp_num(6) through shp_num(6)+2.
        Dim no1, no2, i As Integer

        frm_act = 1

        cboMem(n).Items.Clear()
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            ' frm_act is reset here because this early exit skips the reset at the end.
            frm_act = 0
            Exit Sub
        Else
            cboMem(n).Items.Add(shp_list(0))
            Select Case shape(n)
                Case 0
                    no1 = 1
                    no2 = 23
                Case 1
                    no1 = 24
                    no2 = 48
                Case 2
                    no1 = 49
                    no2 = 73
                Case 4
                    no1 = shp_num(6)
                    no2 = no1 + h_pat - 1
            End Select
            For i = no1 To no2
                cboMem(n).Items.Add(shp_list(i))
            Next i
        End If
        cboMem(n).SelectedIndex = 0

        frm_act = 0

    End Sub

    '内部画面の表示
    Private Sub show_update()

        ' The form's position is saved before the inner form opens. While load0 is 0 the form is
        ' opened with Show; otherwise the existing window is made visible and activated.
        cur_left = Me.Left
        cur_top = Me.Top

        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If

    End Sub

    '内部画面の表示状態を含む状態を更新
    Private Sub update_stat()

        set_stat()

        ' Hides the inner form once counter reaches 0, but only when load0 is nonzero.
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If

    End Sub


    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i, j As Integer

        ' set_stat touches only menus, toolbar and caption, so it can run before the control
        ' arrays below are bound.
        job_id = JOB_COL_BASE_A
        mode = 0
        job_name = "非埋込み柱脚の設計"
        pr_caption = job_name

        Col.ext_def()
        set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

        Col.frmMain = Me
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

        With Me
            ' Labels are bound by position so do_calc and show_res can loop over them. lblResf(i)
            ' shows result i from Col.m_dsp.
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
        End With
        For i = 0 To 27
            lblResf(i).Text = ""
        Next i
        With Me
            ' Binding order fixes the box numbers that Col.datf_ind and the set_ctr rules use; for
            ' example, txtDatf(4) is txtDatf14.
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
        End With
        For i = 0 To 17
            txtDatf(i).Text = ""
            txtDatf(i).Height = 19
        Next i
        With Me
            txtDatf2(0, 0) = txtDatf20
            txtDatf2(0, 1) = txtDatf21
            txtDatf2(0, 2) = txtDatf22
            txtDatf2(0, 3) = txtDatf23
            txtDatf2(1, 0) = txtDatf24
            txtDatf2(1, 1) = txtDatf25
            txtDatf2(1, 2) = txtDatf26
            txtDatf2(1, 3) = txtDatf27
        End With
        For i = 0 To 1
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i
        With Me
            txtDatf3(0) = txtDatf30
            txtDatf3(1) = txtDatf31
            txtDatf3(2) = txtDatf32
            txtDatf3(3) = txtDatf33
            txtDatf3(4) = txtDatf34
            txtDatf3(5) = txtDatf35
        End With
        For i = 0 To 5
            txtDatf3(i).Text = ""
        Next i
        With Me
            txtSvf(0) = txtSvf0
            txtSvf(1) = txtSvf1
            txtSvf(2) = txtSvf2
            txtSvf(3) = txtSvf3
        End With
        For i = 0 To 3
            txtSvf(i).Text = ""
        Next i
        With Me
            cboShape(0) = cboShape0
            cboShape(1) = cboShape1
            cboMem(0) = cboMem0
            cboMem(1) = cboMem1
        End With

        ' The extra H-特殊 shape is added only when h_pat is positive. show_dat tests the item count
        ' to detect its absence.
        For i = 0 To 1
            If h_pat > 0 Then
                cboShape(i).Items.Add("H-特殊")
            End If
        Next i

        ToolTip1.SetToolTip(lblDatf0, "柱の幅")
        ToolTip1.SetToolTip(lblDatf1, "柱のせいまたは直径")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf6, "端部から断面計算位置までの距離")
        ToolTip1.SetToolTip(lblDatf7, "長期の軸力")
        ToolTip1.SetToolTip(lblDatf8, "地震時の軸力")

        For i = 0 To 10
            cboBar1.Items.Add(Col.bar_d_c(i))
            cboBar2.Items.Add(Col.bar_d_c(i))
        Next i

        picEx.Image = ImageListBase.Images(0)

        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"


        ' set_memb_list drops frm_act to 0, so the loop raises it again after each call while the
        ' defaults are set.
        frm_act = 1

        For i = 0 To 1
            cboShape(i).SelectedIndex = 0
            set_memb_list(i)
            frm_act = 1
        Next i
        chkHoko0.Checked = True
        chkHoko1.Checked = True
        cboSteelType.SelectedIndex = 0
        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0
        cboSteelMat0.SelectedIndex = 0
        cboSteelMat1.SelectedIndex = 0
        optFace0.Checked = True
        txtKaburi.Text = "40"

        set_ctr()

        frm_act = 0

        ' kei_mat is filled before any record is read or written. A True result from
        ' get_command_line shows the inner form at once.
        get_kei_mat(kei_mat)
        If get_command_line() = True Then
            show_update()
        End If

    End Sub

    Private Sub frmMain_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated

        ' Each time the form regains focus, mode returns to 0 and the status is refreshed, so
        ' counter changes made while it was inactive appear in the menus and count label.
        mode = 0
        update_stat()

    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Closed

        ' frmUpdate is created as a field of this form and is disposed with it.
        put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()

    End Sub

    Private Sub frmMain_Closing(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim i As Integer

        ' Closing is questioned only when t_count is positive. An inf_100(9) result of 0 saves,
        ' then cancels closing if cur_name is still empty (the save-as dialog was not confirmed).
        ' A result of -1 cancels; any other value closes without saving.
        If t_count > 0 Then
            i = inf_100(9)
            If i = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf i = -1 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    '新規作成
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        ' An inf_100(10) result of 0 abandons the new document. Otherwise t_count is cleared,
        ' counter and current go to 0, and update_stat disables record menus and hides the inner
        ' form.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        counter = 0
        current = 0
        update_stat()

    End Sub

    'ファイルから読込
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        ' Uses the same inf_100(10) gate as mnuNew, but t_count is not cleared here. Path, name,
        ' folder, recent list and caption change only when read_data returns a positive value.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    '名前を付けて保存
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        Dim old_flg As Integer = 0

        ' One handler serves both save menus and tells them apart by the sender's caption text, so
        ' changing that menu text turns the old-format save into a normal one. old_flg 1 reaches
        ' write_data only when col_old_data accepts the data.
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            If Not Col.col_old_data(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat) Then
                err_200("鋼管コンクリートのデータがあるため旧版に変換できません", 0)
                Exit Sub
            End If
            old_flg = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            write_data(SaveFileDialog1.FileName, old_flg)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    'PDF出力
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        ' Trial mode blocks PDF output. The dialog opens in the last PDF's folder once one has
        ' been written.
        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            Col.col_pdf()
        End If

    End Sub

    '上書き保存
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Without a name, save falls back to Save As. A zip target is first written to FilTmp and
        ' then packed into cur_path by frmWriteZip.
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
        Else
            If Not QueryZip(cur_path) Then
                write_data(cur_path, 0)
            Else
                write_data(FilTmp, 0)
                Dim frm As New frmWriteZip
                frm.OverwriteZipFile(cur_path, cur_name)
                frm.Dispose()
            End If
        End If

    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        ' After a positive nStat the data is read from FilTmp, which is deleted whether or not the
        ' read succeeds. cur_path becomes the archive, while cur_name comes from the inner file
        ' name strFile.
        Dim frm As New frmReadZip

        frm.OpenZipFile()
        If frm.nStat > 0 Then
            If read_data(FilTmp) > 0 Then

                cur_path = frm.strZip
                cur_name = Path.GetFileNameWithoutExtension(frm.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()

            End If
            File.Delete(FilTmp)
        End If

        frm.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        ' The data goes to FilTmp before the dialog opens, so it is written even if the zip save
        ' is cancelled.
        write_data(FilTmp, 0)

        Dim frm As New frmWriteZip

        frm.SaveZipFile()
        If frm.nStat > 0 Then
            cur_path = frm.strZip
            cur_name = Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If

        frm.Dispose()

    End Sub

    'XML出力
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click

        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        If Col.load_exp_xml() > 0 Then
            Col.col_190(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
        End If

    End Sub

    'XML取り込み
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click

        Dim n As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)

        If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' A positive n becomes the new counter and current resets to 0. cur_name is cleared so
            ' the next save falls through to Save As instead of overwriting the previous file.
            n = Col.col_200(datf1, datf2, dati1, dati2, resf, opt, ud, title, kei_mat)
            If n > 0 Then
                counter = n
                current = 0
                cur_name = ""
                Me.Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    '印刷
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        If bTrial = True Then
            err_100(99, 1)
            Exit Sub
        End If

        ' Page and data counters restart at 1 before every print run.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If


    End Sub

    '印刷プレビュー
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        Dim frm As New frmPreview

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name

        frm.PrintPreviewControl1.Document = PrintDocument1
        ' Confirming the preview prints through mnuPrint_Click, which applies the trial check and
        ' resets the counters again.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frm.Dispose()

    End Sub

    '印刷するデータの選択
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg is set to -1 before load_print_data and read after it: 1 prints directly, and
        ' any other value previews. pr_some_data is 1 only during that run and is reset even when
        ' nothing was chosen.
        job_flg = -1
        If Col.load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(eventSender, eventArgs)
            Else
                mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        pr_some_data = 0

    End Sub

    '印刷スタイル設定
    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click

        Col.load_prn_style()

    End Sub

    '終了
    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click

        Me.Close()

    End Sub

    '最後にコピー
    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click

        ' Reads the record numbered by counter. set_ctr follows show_dat because show_dat changes
        ' the check boxes and steel type that enablement depends on.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If

    End Sub

    '一覧からコピー
    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click

        ' load_title leaves the chosen record number in job_flg, which do_read then loads.
        job_flg = -1
        If Col.load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If

    End Sub

    '項目の削除
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click

        job_flg = -1
        If Col.load_delete() > 0 Then
            ' After load_delete, job_flg holds the new record count.
            counter = job_flg
            set_stat()
        End If

    End Sub

    '項目の入れ換え
    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click

        job_flg = -1
        If Col.load_sort() > 0 Then
            set_stat()
        End If

    End Sub

    '内部処理の画面表示
    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click

        show_update()

    End Sub

    '計算実行
    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click

        ' The return value is ignored; success or failure shows in the result labels.
        do_calc()

    End Sub

End Class
