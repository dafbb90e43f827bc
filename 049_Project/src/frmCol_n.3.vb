' Drives the column design window. get_val copies the text boxes, check boxes and combo boxes into
' the shared arrays datf1, datf2, dati and opt, and into title. The col_n_ routines then compute
' from those arrays, store them as numbered entries or reload them, and show_dat and show_res copy
' the values back into the controls. counter holds the number of stored entries, and set_stat
' enables the list-dependent menus and toolbar buttons only while it is positive. When t_count is
' positive, the New, Open and import commands first consult inf_100(10), and a successful load
' resets the file name and opens the update window.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Class frmCol_n
    Inherits System.Windows.Forms.Form

#Region "フォーム固有関数"

    '計算
    Private Function do_calc() As Integer
        '値の取得
        get_val()

        Dim res As Integer

        ' On a positive return the contents of resf and resi are displayed and do_calc returns 1.
        ' A zero or negative return blanks all 23 result labels and do_calc returns 0.
        res = col_n_150(datf1, datf2, dati, opt, resf, resi)

        If res > 0 Then
            show_res()
            do_calc = 1
        Else
            Dim i As Integer
            ' Indices 0 to 22 match the 23 labels gathered into lblResf during form load.
            For i = 0 To 22
                lblResf(i).Text = ""
            Next i
            do_calc = 0
        End If
    End Function

    '部材リストから読込(0=現計算)
    Private Function do_read(ByVal n As Integer) As Integer

        ' n selects which stored entry is read back into the arrays and title. The return value is
        ' passed through so that callers refresh the screen only when it is positive.
        do_read = col_n_ref(datf1, datf2, dati, opt, resf, resi, title, n)

    End Function

    '部材リストへ入力
    Private Function do_write(ByVal n As Integer) As Integer

        ' Writes the current arrays and title as entry n. mnuWrite passes counter + 1 so the entry
        ' is appended after the last one. The final argument is always 0 here.
        do_write = col_n_170(datf1, datf2, dati, opt, resf, resi, title, n, 0)

    End Function

    '状態の設定
    Private Sub set_stat()
        Dim s As Boolean
        ' With no stored entries the current file name is cleared and every list-dependent item is
        ' disabled. Any positive counter enables them all.
        If counter = 0 Then
            cur_name = ""
            s = False
        Else
            s = True
        End If
        lblCount.Text = CStr(counter)
        'メニュー
        mnuCopy1.Enabled = s
        mnuCopy2.Enabled = s
        mnuSort.Enabled = s
        mnuUpdate.Enabled = s
        mnuDelete.Enabled = s
        mnuPrint.Enabled = s
        mnuDataPrint.Enabled = s
        mnuPreview.Enabled = s
        mnuName.Enabled = s
        mnuSave.Enabled = s
        mnuSaveZip.Enabled = s
        mnuExpXml.Enabled = s
        mnuNameOld.Enabled = s
        mnuPdf.Enabled = s
        'tool
        ToolBar1.Buttons(1).Enabled = s
        ToolBar1.Buttons(2).Enabled = s
        ToolBar1.Buttons(3).Enabled = s
        ToolBar1.Buttons(4).Enabled = s
        ToolBar2.Buttons(1).Enabled = s
        'キャプション
        Text = frm_caption()
    End Sub

    '値の取得
    Private Sub get_val()
        Dim i As Integer

        '断面力,部材長,設計条件
        For i = 0 To 18
            ' Nineteen boxes fill datf1(0) to datf1(18). datf1(19), datf1(21) and datf1(22) are
            ' filled separately below, and datf1(20) is only set at load.
            datf1(i) = str_to_float(txtDatf1(i).Text)
        Next i
        ' The text is parsed as a float and then rounded by CInt, so an entry of 2.5 becomes 2
        ' under banker's rounding.
        dati(5) = CInt(str_to_float(txtDati0.Text))
        dati(6) = CInt(str_to_float(txtDati1.Text))
        dati(1) = cboAxis.SelectedIndex
        dati(2) = bool_to_int(chkCon.Checked)
        datf1(21) = str_to_float(txtSvf11.Text)
        datf1(22) = str_to_float(txtSvf12.Text)

        ' The web and biaxial flags are stored inverted: a checked box is saved as
        ' bool_to_int(False). show_dat inverts them back when filling the check boxes.
        dati(7) = bool_to_int(Not chkWeb.Checked)
        dati(8) = bool_to_int(Not chk2jiku.Checked)
        dati(9) = bool_to_int(chkReikan.Checked)
        dati(10) = bool_to_int(chkSnow.Checked)
        dati(11) = bool_to_int(chkKyokuritsu.Checked)
        opt(0) = cboSteelMat.SelectedIndex
        datf1(19) = str_to_float(txtFc.Text)

        '形状と部材名
        dati(0) = cboShape.SelectedIndex
        ' Only shapes 0 to 2, 6 and 7 pick a member from cboMem; shapes 3 to 5 are entered as
        ' dimensions. j selects the shp_num offset: 0 to 2 map to themselves, 7 maps to 5, and 6
        ' falls to the Else branch and maps to 4.
        If dati(0) < 3 Or dati(0) >= 6 Then
            Dim j As Integer
            If dati(0) < 3 Then
                j = dati(0)
            ElseIf dati(0) = 7 Then
                j = 5
            Else
                j = 4
            End If
            ' cboMem index 0 is the extra first item added by set_memb_list, so index k maps to
            ' shp_num(j) + k - 1. For example, choosing the second item (index 1) gives dati(3) =
            ' shp_num(j).
            dati(3) = shp_num(j) + cboMem.SelectedIndex - 1
        End If

        'H鋼
        For i = 0 To 4
            ' All five datf2 values are zeroed first so that values from a previously selected
            ' shape never carry over.
            datf2(i) = 0
        Next i
        ' For shape 7 all five section values come from row dati(3) of hp_shape. For shapes 3 to 5
        ' only four values are typed in and datf2(4) stays 0. Every other shape leaves all five at
        ' 0.
        If dati(0) = 7 Then
            'H-特殊
            For i = 0 To 4
                datf2(i) = hp_shape(dati(3), i)
            Next i
        ElseIf dati(0) >= 3 And dati(0) <= 5 Then
            'H-曲げ,H-圧延,管
            For i = 0 To 3
                datf2(i) = str_to_float(txtDatf2(i).Text)
            Next i
        End If
        title = txtTitle.Text

    End Sub

    '画面表示の設定
    Private Sub set_ctr()
        Dim i As Integer

        'H部材寸法
        For i = 0 To 3
            ' And binds tighter than Or, so this reads shape < 3 Or shape >= 6 Or (shape = 5 And i
            ' >= 2). For shape 5 only boxes 0 and 1 stay enabled, matching its two-value diameter
            ' x thickness label, while shapes 3 and 4 enable all four.
            If shape < 3 Or shape >= 6 Or shape = 5 And i >= 2 Then
                txtDatf2(i).Enabled = False
                txtDatf2(i).Text = ""
            Else
                txtDatf2(i).Enabled = True
            End If
        Next i
        If shape = 3 Then
            lblSection.Text = "せい x 幅 x ウェブ厚 x フランジ厚"
        ElseIf shape = 4 Then
            lblSection.Text = "せい x 幅 x 板厚 x ｒ"
        ElseIf shape = 5 Then
            lblSection.Text = "直径 x 板厚"
        Else
            lblSection.Text = ""
        End If

        '軸
        Dim f As Boolean
        ' f is True for every shape except 4 and 5. The axis, Lb and curvature inputs follow f,
        ' and the concrete option and Fc follow its opposite.
        If shape <> 4 And shape <> 5 Then f = True Else f = False
        LabelAxis.Enabled = f
        cboAxis.Enabled = f
        LabelLb.Enabled = f
        txtDatf12.Enabled = f
        chkKyokuritsu.Enabled = f
        '材料とFc
        chkCon.Enabled = Not f
        LabelFc.Enabled = Not f
        txtFc.Enabled = Not f
        ' When the concrete group is available, the Fc label and box are further enabled only
        ' while chkCon is checked.
        If Not f Then
            LabelFc.Enabled = chkCon.Checked
            txtFc.Enabled = chkCon.Checked
        End If

        'つづり材
        If shape = 6 Then f = True Else f = False
        LabelL1.Enabled = f
        LabelT.Enabled = f
        txtDati0.Enabled = f
        txtDati1.Enabled = f

        'ウェブ座屈
        If shape <> 4 And shape <> 5 And shape <> 6 Then f = True Else f = False
        LabelSvf11.Enabled = f
        txtSvf11.Enabled = f
        chkWeb.Enabled = f

        '冷間成型,局部座屈
        If shape = 4 Then f = True Else f = False
        chkReikan.Enabled = f
        LabelSvf12.Enabled = f
        txtSvf12.Enabled = f
        If f Then
            LabelSvf12.Enabled = chkReikan.Checked
            txtSvf12.Enabled = chkReikan.Checked
        End If

    End Sub

    '値の表示
    Private Sub show_dat()
        Dim i As Integer
        ' frm_act is held at 1 for the whole refill and cleared only at the end. set_memb_list
        ' resets it to 0 on return, which is why it is raised to 1 again right after that call.
        frm_act = 1

        '断面力,設計条件
        For i = 0 To 18
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next i
        txtDati0.Text = CStr(dati(5))
        txtDati1.Text = CStr(dati(6))
        cboAxis.SelectedIndex = dati(1)
        chkCon.Checked = int_to_bool(dati(2))
        txtSvf11.Text = float_to_str(datf1(21), 0)
        txtSvf12.Text = float_to_str(datf1(22), 0)
        chkWeb.Checked = Not int_to_bool(dati(7))
        chk2jiku.Checked = Not int_to_bool(dati(8))
        chkReikan.Checked = int_to_bool(dati(9))
        chkSnow.Checked = int_to_bool(dati(10))
        chkKyokuritsu.Checked = int_to_bool(dati(11))
        cboSteelMat.SelectedIndex = opt(0)
        txtFc.Text = float_to_str(datf1(19), 0)

        '形状と部材名
        cboShape.SelectedIndex = dati(0)
        ' shape must be updated before set_memb_list, which builds the cboMem items from it.
        shape = dati(0)
        set_memb_list()
        frm_act = 1

        'H鋼
        For i = 0 To 3
            txtDatf2(i).Text = ""
        Next i
        If dati(0) < 3 Or dati(0) >= 6 Then
            Dim j As Integer
            ' This mapping matches get_val (0 to 2 keep their value, 6 maps to 4, 7 maps to 5).
            ' The combo index is the inverse of dati(3) = shp_num(j) + index - 1.
            If dati(0) <= 2 Then
                j = dati(0)
            ElseIf dati(0) = 6 Then
                j = 4
            Else
                j = 5
            End If
            cboMem.SelectedIndex = dati(3) - shp_num(j) + 1
        Else
            ' Shapes 3 to 5 show their stored dimensions, and shape 5 shows only the first two.
            For i = 0 To 3
                If dati(0) = 5 And i >= 2 Then Exit For
                txtDatf2(i).Text = float_to_str(datf2(i), 0)
            Next i
        End If
        txtTitle.Text = title

        frm_act = 0
    End Sub

    '結果の表示
    Private Sub show_res()
        Dim i As Integer

        '出力
        Dim lst_chk(MAX_RESF) As Integer
        ' col_n_dsp fills the display text in m_dsp together with one flag per line in lst_chk. A
        ' nonzero flag paints that line red, and a zero flag paints it black.
        col_n_dsp(resf, resi, lst_chk, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If lst_chk(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i

    End Sub

    'H部材リストの設定
    Private Sub set_memb_list()
        Dim i, j, k As Integer

        ' frm_act is 1 while the items are replaced and returns to 0 on both exit paths.
        frm_act = 1

        cboMem.Items.Clear()
        ' Shapes 3 to 5 have no member catalogue, so the list holds a single blank item.
        If shape >= 3 And shape <= 5 Then
            cboMem.Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If

        ' shp_list(0) is always the first item, which is why get_val and show_dat offset the combo
        ' index by 1.
        cboMem.Items.Add(shp_list(0))

        '上限,下限
        If shape = 0 Then '-I
            j = 1
            k = 23
        ElseIf shape = 1 Then '-LT
            j = 24
            k = 48
        ElseIf shape = 2 Then '-C
            j = 49
            k = 73
        ElseIf shape = 6 Then '-u
            j = 74
            k = shp_num(6) - 1
        ElseIf shape = 7 Then '-UNES
            j = shp_num(6)
            k = j + h_pat - 1
        End If

        For i = j To k
            cboMem.Items.Add(shp_list(i))
        Next i

        cboMem.SelectedIndex = 0

        frm_act = 0
    End Sub

    '更新の表示
    Private Sub show_update()
        ' The form position is copied to cur_left and cur_top before the update window appears.
        cur_left = Left
        cur_top = Top

        ' load0 = 0 takes the Show path. Any other value reuses the existing window by making it
        ' visible and activating it.
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    '更新の終了の設定
    Private Sub update_stat()
        set_stat()
        ' The update window is hidden when the list becomes empty, but only when load0 is nonzero.
        If counter = 0 And load0 <> 0 Then frmUpdate.Visible = False
    End Sub

#End Region

#Region "メニューの処理"

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'タイトル表示
        job_id = 7
        mode = 0
        job_name = "柱の設計"

        pr_caption = job_name

        'その他の初期設定
        ext_def()
        set_stat()

        '位置設定
        Left = cur_left
        Top = cur_top

        Col_n.frmMain = Me

        'ダイアログの設定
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

        ' The designer's individual labels and text boxes are gathered into indexable arrays so
        ' that loops can address them by number. lblResf covers 0 to 22 and txtDatf1 covers 0 to
        ' 18, the same bounds used throughout this class.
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
        Dim i As Integer
        For i = 0 To 22
            lblResf(i).Text = ""
        Next i

        txtDatf1(0) = txtDatf10
        txtDatf1(1) = txtDatf11
        txtDatf1(2) = txtDatf12
        txtDatf1(3) = txtDatf13
        txtDatf1(4) = txtDatf14
        txtDatf1(5) = txtDatf15
        txtDatf1(6) = txtDatf16
        txtDatf1(7) = txtDatf17
        txtDatf1(8) = txtDatf18
        txtDatf1(9) = txtDatf19
        txtDatf1(10) = txtDatf110
        txtDatf1(11) = txtDatf111
        txtDatf1(12) = txtDatf112
        txtDatf1(13) = txtDatf113
        txtDatf1(14) = txtDatf114
        txtDatf1(15) = txtDatf115
        txtDatf1(16) = txtDatf116
        txtDatf1(17) = txtDatf117
        txtDatf1(18) = txtDatf118
        For i = 0 To 18
            txtDatf1(i).Text = ""
            txtDatf1(i).Height = 19
        Next i
        txtDatf2(0) = txtDatf20
        txtDatf2(1) = txtDatf21
        txtDatf2(2) = txtDatf22
        txtDatf2(3) = txtDatf23
        For i = 0 To 3
            txtDatf2(i).Text = ""
        Next i

        'データの初期設定
        datf1(20) = 1
        txtSvf11.Text = "1"
        txtSvf12.Text = "1"

        'カンマ区切りデータの表示しない項目
        txtDati0.Text = ""
        txtDati1.Text = ""

        lblSection.Text = ""

        cboShape.Items.Add("H-特殊")

        ' This caption must equal the text that mnuName_Click compares against to pick the
        ' save-with-shape-list branch.
        mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."

        ToolTip1.SetToolTip(LabelLkx, "X方向に関する座屈長")
        ToolTip1.SetToolTip(LabelLky, "Y方向に関する座屈長")
        ToolTip1.SetToolTip(LabelLb, "圧縮フランジの支点間距離")
        ToolTip1.SetToolTip(LabelL1, "つづり材の間隔")
        ToolTip1.SetToolTip(LabelT, "つづり材の厚さ")
        ToolTip1.SetToolTip(LabelLb, "圧縮フランジの支点間距離")

        ToolTip1.SetToolTip(LabelMLU, "柱頭の長期の曲げモーメント")
        ToolTip1.SetToolTip(LabelMLD, "柱脚の長期の曲げモーメント")
        ToolTip1.SetToolTip(LabelMEU, "柱頭の地震時の曲げモーメント")
        ToolTip1.SetToolTip(LabelMED, "柱脚の地震時の曲げモーメント")
        ToolTip1.SetToolTip(LabelQL, "長期のせん断力")
        ToolTip1.SetToolTip(LabelNL, "長期の軸力")
        ToolTip1.SetToolTip(LabelNE, "地震時の軸力")
        ToolTip1.SetToolTip(LabelQL, "長期のせん断力")
        ToolTip1.SetToolTip(LabelQE, "地震時のせん断力")

        LabelChoki.Text = LabelChoki.Text & vbLf & "検定比"
        LabelTanki1.Text = LabelTanki1.Text & vbLf & "検定比"
        LabelTanki2.Text = LabelTanki2.Text & vbLf & "検定比"

        ' frm_act is 1 while the defaults are pushed into the combo and check boxes. set_ctr then
        ' runs so that the enabled states match those defaults.
        frm_act = 1

        'H部材リストのデフォルト設定
        cboShape.SelectedIndex = 0
        set_memb_list()

        'ウェブ座屈のデフォルト設定
        chkWeb.Checked = True
        chk2jiku.Checked = True
        cboSteelMat.SelectedIndex = 0
        cboAxis.SelectedIndex = 0

        '画面表示の設定
        set_ctr()

        frm_act = 0

        'コマンドライン解析
        Dim se As String
        ' A command-line XML file is imported through col_n_200, and a positive return becomes the
        ' entry count. Otherwise, when get_command_line succeeds, shape_check runs and the update
        ' window opens.
        If get_command_line_xml(se) Then
            'XMLデータ
            XmlMod.XmlFileName = se
            Dim n As Integer
            n = col_n_200()
            If n > 0 Then
                counter = n
                cur_name = ""
                current = 0
                Text = frm_caption()
                show_update()
            End If
        ElseIf get_command_line() Then
            Call shape_check()
            show_update()
        End If


    End Sub

    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Each activation resets mode to 0 and recomputes the enabled states from counter.
        mode = 0
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        ' The window position is saved before the update window is disposed.
        Call put_win_pos(Left, Top, 0)
        frmUpdate.Dispose()
    End Sub

    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Nothing is asked when t_count is 0 or less.
        If t_count <= 0 Then Exit Sub

        Dim res As Integer

        ' If inf_100(9) returns 0, the data is saved first, and closing is cancelled if no file
        ' name exists afterwards. A return of -1 cancels outright, and any other value closes
        ' without saving.
        res = inf_100(9)
        If res = 0 Then
            Call mnuSave_Click(eventSender, eventArgs)
            If cur_name = "" Then eventArgs.Cancel = True '終了しない
        ElseIf res = -1 Then
            eventArgs.Cancel = True  '終了しない
            Exit Sub
        End If

    End Sub

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        ' A return of 0 from inf_100(10) aborts the command; any other answer discards the pending
        ' count.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If

        ' The list is emptied, then the shape lists are rebuilt from the user file with new_jis
        ' and new_fb set to 1.
        counter = 0
        current = 0
        update_stat()

        '形鋼リスト
        new_jis = 1
        new_fb = 1
        read_user_shape()
        set_hp_shape()
        set_h_list()

    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The shape lists are rebuilt and the path, name and directory replaced only when
            ' read_data reports success. A failed read keeps the previous file name.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                set_h_list()
                shape_check()
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves three menu items and tells them apart by caption text, so changing a
    ''' caption changes which branch runs. The old-format caption sets the second write_data
    ''' argument to 1, and the shape-list caption passes Col_n.get_user_shape() as the last
    ''' argument.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveMat.Click, mnuName.Click, mnuNameOld.Click
        Dim nOldVersion As Integer = 0
        If eventSender.text = "旧版の形式で保存(&L)..." Then nOldVersion = 1

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim nu As Integer = 0
            If eventSender.text = "形鋼リストを含めて保存(&T)..." Then
                nu = Col_n.get_user_shape()
            End If
            write_data(SaveFileDialog1.FileName, nOldVersion, 0, nu)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' An empty cur_name means the data was never saved, so the save-as path is taken.
        If cur_name = "" Then
            '初めての保存(名前を付けて保存と同じ)
            mnuName_Click(eventSender, eventArgs)
        Else
            ' For an archive path the data is written to FilTmp first, and frmWriteZip then
            ' rewrites the archive at cur_path under cur_name.
            If QueryZip(cur_path) = False Then
                Call write_data(cur_path, 0, 0, 0)
            Else
                Call write_data(FilTmp, 0, 0, 0)
                Dim a As New frmWriteZip()
                a.OverwriteZipFile(cur_path, cur_name)
                a.Dispose()
            End If
        End If
    End Sub


    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim a As New frmReadZip()

        a.OpenZipFile()
        ' A positive nStat means an archive was picked. Its content is read from FilTmp, which is
        ' deleted afterwards whether or not read_data succeeded. cur_path keeps the archive path,
        ' while cur_name comes from the inner file name.
        If a.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                shape_check()

                cur_path = a.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(a.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Text = frm_caption()
                show_update()
            End If
            System.IO.File.Delete(FilTmp)
        End If

        a.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        ' The data is always written to FilTmp before the dialog opens; the name and path change
        ' only if nStat is positive.
        write_data(FilTmp, 0, 0, 0)
        Dim a As New frmWriteZip()

        a.SaveZipFile()
        If a.nStat > 0 Then
            cur_path = a.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(a.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Text = frm_caption()
        End If
        a.Dispose()
    End Sub


    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        ' When bTrial is set, PDF output stops with err_100(99, 1), just as printing does.
        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' The dialog opens in the folder of the last PDF, if one was written.
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            col_n_pdf()
        End If

    End Sub


    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' Export needs at least one stored entry; an empty list reports err_100(12, 0).
        If counter = 0 Then
            Call err_100(12, 0)
            Exit Sub
        End If

        If load_exp_xml() > 0 Then
            col_n_190()
        End If
    End Sub


    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' A positive count from col_n_200 replaces counter, clears the file name and resets
            ' current to 0, so the next save asks for a name.
            Dim n As Integer = col_n_200()
            If n > 0 Then
                counter = n
                cur_name = ""
                current = 0
                Text = frm_caption()
                show_update()
            End If
        End If

    End Sub

    Private Sub mnuByText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByText.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtFileName = OpenFileDialog3.FileName
            ' A positive count returned by col_n_300 replaces counter, with the same reset of the
            ' name and current as the XML import.
            Dim c As Integer = col_n_300(datf1, datf2, dati, opt, resf, resi, title)
            If c > 0 Then
                counter = c
                cur_name = ""
                current = 0
                Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuByXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim n As String
            ' TxtFileName is pointed at FilTmp while XmlToText and col_n_300 run. Once the dialog
            ' is confirmed, the earlier name is restored and FilTmp deleted on every path.
            n = TxtFileName
            TxtFileName = FilTmp
            XmlFileName = OpenFileDialog2.FileName
            If XmlToText(1) > 0 Then
                Dim c As Integer = col_n_300(datf1, datf2, dati, opt, resf, resi, title)
                If c > 0 Then
                    counter = c
                    cur_name = ""
                    current = 0
                    Text = frm_caption()
                    show_update()
                End If
            End If
            TxtFileName = n
            System.IO.File.Delete(FilTmp)
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' New PrinterSettings are created on every call, and pr_page_count and pr_data_count
        ' restart at 1 before each print and each preview.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim f As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        f.PrintPreviewControl1.Document = PrintDocument1
        ' Confirming the preview goes through mnuPrint_Click, so the trial check and the printer
        ' dialog still apply.
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        f.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg is set to -1 before the dialog. If load_print_data leaves it at 1 the data
        ' prints directly; any other value goes to preview. pr_some_data is 1 only during that
        ' call and is reset to 0 on every path.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(eventSender, eventArgs)
            Else
                mnuPreview_Click(eventSender, eventArgs)
            End If
        End If
        pr_some_data = 0
    End Sub

    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub


    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        ' counter is the index of the last stored entry, so this reloads the most recent one.
        ' show_dat must precede set_ctr because set_ctr reads shape, which show_dat sets.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        If load_title() > 0 Then
            ' load_title reports the chosen entry through job_flg, which then becomes the index
            ' passed to do_read.
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
            ' load_delete leaves the new entry count in job_flg.
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If load_sort() > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        Call do_calc()
    End Sub

    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click

        'データの取得
        get_val()

        ' The entry goes to slot counter + 1, and counter is raised only if do_write succeeds.
        ' Afterwards the inputs, results and title are cleared for the next entry, while the
        ' shape, check boxes and other settings are kept.
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""

            '入力データをクリア
            Dim i As Integer
            For i = 0 To 18
                txtDatf1(i).Text = ""
            Next i
            frm_act = 1
            cboMem.SelectedIndex = 0
            For i = 0 To 3
                txtDatf2(i).Text = ""
            Next i
            frm_act = 0

            '計算結果クリア
            For i = 0 To 22
                lblResf(i).Text = ""
            Next i

            '表題もクリア
            txtTitle.Text = title

            'データ数の制御
            set_ctr()

            ' Raising t_count makes closing, New, Open and the import commands prompt first.
            t_count = t_count + 1
            update_stat()
        End If

    End Sub

    Private Sub mnuJIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuJIS.Click
        load_jis()
    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        ' Help is shown only when help_file is set.
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by position 0 to 4, the same positions set_stat enables from 1
        ' upward.
        Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
            Case 0
                mnuOpen_Click(eventSender, eventArgs)
            Case 1
                mnuSave_Click(eventSender, eventArgs)
            Case 2
                mnuPrint_Click(eventSender, eventArgs)
            Case 3
                mnuPreview_Click(eventSender, eventArgs)
            Case 4
                mnuCopy1_Click(eventSender, eventArgs)
        End Select
    End Sub

#End Region

End Class
