' Edits a set of records held in the binary work file one at a time. The on-screen record is
' identified by the shared `current`, which is 1-based, and the record count is held in `counter`.
' `get_val` copies the controls into the shared buffers `datf1`, `datf2`, `dati`, `opt` and
' `title`. `do_write` stores those buffers through `col_n_170`, and `do_read` refills them through
' `col_n_ref`. `show_dat`, `set_ctr` and `show_res` then put the buffers back on screen, and every
' navigation, open or import handler repeats that read-then-show sequence before `set_stat` and
' `title_set`. `frm_act` is raised to 1 while code fills controls and is reset to 0 afterwards,
' and `t_count` counts successful calculations so that discarding actions can ask first through
' `inf_100(10)`.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf

Partial Public Class frmCol_n0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the screen into the current record and returns 1 when `col_n_170` reports a positive
    ''' result. On that path it also refreshes the result labels and increments `t_count`. Otherwise
    ''' it returns 0 and leaves the labels as they were.
    ''' </summary>
    Private Function do_calc() As Integer

        get_val()
        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            Return 1
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Fills the shared buffers from record `n`; callers treat a result of 0 or less as failure and
    ''' leave the display untouched.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return col_n_ref(datf1, datf2, dati, opt, resf, resi, title, n)
    End Function

    ''' <summary>
    ''' Passes the shared buffers with record number `n` to `col_n_170`; callers treat a positive
    ''' result as a successful store.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return col_n_170(datf1, datf2, dati, opt, resf, resi, title, n, 0)
    End Function

    ''' <summary>
    ''' With `nStat` at 0 the title comes from the combo's text and is remembered in `cur_title`;
    ''' any other value reuses `cur_title`.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        Dim i As Integer
        ' Text boxes 0 to 18 map one-to-one onto `datf1(0..18)`. Slots 19, 21 and 22 are read from
        ' other controls below, and slot 20 is only set once, at load.
        For i = 0 To 18
            datf1(i) = str_to_float(txtDatf1(i).Text)
        Next i

        ' `CInt` rounds the parsed value to the nearest integer, with halves going to the even
        ' neighbour, so "2.5" is stored as 2.
        dati(5) = CInt(str_to_float(txtDati0.Text))
        dati(6) = CInt(str_to_float(txtDati1.Text))

        dati(1) = cboAxis.SelectedIndex
        dati(2) = bool_to_int(chkCon.Checked)

        datf1(21) = str_to_float(txtSvf11.Text)
        datf1(22) = str_to_float(txtSvf12.Text)

        ' These two flags are stored inverted, so a checked box becomes 0. `show_dat` applies the
        ' same inversion when loading.
        dati(7) = bool_to_int(Not chkWeb.Checked)
        dati(8) = bool_to_int(Not chk2jiku.Checked)
        dati(9) = bool_to_int(chkReikan.Checked)
        dati(10) = bool_to_int(chkSnow.Checked)
        dati(11) = bool_to_int(chkKyokuritsu.Checked)

        opt(0) = cboSteelMat.SelectedIndex

        datf1(19) = str_to_float(txtFc.Text)

        dati(0) = cboShape.SelectedIndex
        ' Shapes 0–2, 6 and 7 take their section from the steel list, so `dati(3)` holds an
        ' absolute list index. It is the block start `shp_num(shp_type)` plus the combo position
        ' minus one, because combo item 0 is the leading entry. For example, shape 1 with item 3
        ' selected stores `shp_num(1) + 2`.
        If dati(0) < 3 Or dati(0) >= 6 Then
            Dim shp_type As Integer
            If dati(0) < 3 Then
                shp_type = dati(0)
            ElseIf dati(0) = 7 Then
                shp_type = 5
            Else
                shp_type = 4
            End If
            dati(3) = shp_num(shp_type) + cboMem.SelectedIndex - 1
        End If

        ' Clearing all five dimensions first keeps list-based shapes from carrying stale typed
        ' dimensions into the stored record.
        For i = 0 To 4
            datf2(i) = 0
        Next i

        If dati(0) = 7 Then
            'H-特殊部材タイプ
            For i = 0 To 4
                ' For shape 7, five dimensions are copied from the `hp_shape` row selected by
                ' `dati(3)` instead of being typed.
                datf2(i) = hp_shape(dati(3), i)
            Next i
        ElseIf dati(0) >= 3 And dati(0) <= 5 Then
            ' Shapes 3–5 take four typed dimensions, and `datf2(4)` stays 0 for them.
            For i = 0 To 3
                datf2(i) = str_to_float(txtDatf2(i).Text)
            Next i
        End If

        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' The combo list is zero-based while `current` is 1-based. The `Try` swallows the
        ' exception raised when the list has no item at that position.
        frm_act = 1
        Try
            cboTitle.Items(current - 1) = title
        Catch ex As Exception
        End Try
        frm_act = 0

    End Sub

    ''' <summary>
    ''' Enables and blanks input controls according to the module-level `shape`, not `dati(0)`. So
    ''' `shape` must already be updated before this is called, as `show_dat` does.
    ''' </summary>
    Private Sub set_ctr(Optional ByVal nStat As Integer = 0)

        Dim i As Integer, b As Boolean

        For i = 0 To 3
            ' Typed dimensions apply only to shapes 3, 4 and 5, and shape 5 uses just the first
            ' two boxes. Disabled boxes are emptied so `get_val` cannot pick up leftover text.
            If shape < 3 Or shape >= 6 Or (shape = 5 And i >= 2) Then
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

        ' `b` is false only for shapes 4 and 5. Those two disable the axis, bracing length and
        ' curvature inputs and enable the concrete option instead.
        b = Not (shape = 4) And Not (shape = 5)

        LabelAxis.Enabled = b
        cboAxis.Enabled = b

        LabelLb.Enabled = b
        txtDatf12.Enabled = b
        chkKyokuritsu.Enabled = b

        chkCon.Enabled = Not b

        LabelFc.Enabled = Not b
        txtFc.Enabled = Not b
        ' For shapes 4 and 5 the Fc field additionally follows the concrete check box, so it is
        ' enabled only when that box is ticked.
        If Not b Then
            LabelFc.Enabled = chkCon.Checked
            txtFc.Enabled = chkCon.Checked
        End If

        ' The two integer inputs `dati(5)` and `dati(6)` are editable only for shape 6.
        b = (shape = 6)

        LabelL1.Enabled = b
        LabelT.Enabled = b
        txtDati0.Enabled = b
        txtDati1.Enabled = b

        b = Not (shape = 4) And Not (shape = 5) And Not (shape = 6)

        LabelSvf11.Enabled = b
        txtSvf11.Enabled = b
        chkWeb.Enabled = b

        ' Only shape 4 offers `chkReikan`, and the second coefficient field then follows that
        ' box's checked state.
        b = CBool(shape = 4)

        chkReikan.Enabled = b

        LabelSvf12.Enabled = b
        txtSvf12.Enabled = b

        If b Then
            LabelSvf12.Enabled = chkReikan.Checked
            txtSvf12.Enabled = chkReikan.Checked
        End If

    End Sub

    Private Sub set_stat()

        ' Shows position and total, for example "3 / 5".
        lblCount.Text = CStr(current) & " / " & CStr(counter)

        ' Both navigation commands are re-enabled first and then disabled at the ends. When
        ' `counter` is 1, both Before and Next end up disabled.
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
    ''' One-time setup: places the form relative to `cur_left`/`cur_top`, sets the dialog filters
    ''' and builds the control arrays the other methods index.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

        OpenFileDialog3.Filter = "テクストファイル(*.TXT)|*.TXT|すべてのファイル(*.*)|*.*"
        OpenFileDialog3.FilterIndex = 1

        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        ShowInTaskbar = bTaskBar

        ' The 23 result labels are gathered into `lblResf` so `show_res` can address them by
        ' number.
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

        For i = 0 To 22
            lblResf(i).Text = ""
        Next i

        ' The 19 input boxes are gathered into `txtDatf1`, matching `datf1(0..18)` in `get_val`
        ' and `show_dat`.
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

        ' `datf1(20)` is set to 1 here and is not read back from any control afterwards.
        datf1(20) = 1
        txtSvf11.Text = "1"
        txtSvf12.Text = "1"

        txtDati0.Text = ""
        txtDati1.Text = ""

        lblSection.Text = ""

        ' The appended item is the one that `get_val`, `show_dat` and `set_memb_list` handle as
        ' shape index 7.
        cboShape.Items.Add("H-特殊")

        ' `mnuName_Click` compares the sender's text with this exact string to decide whether to
        ' include the steel list, so the two must stay identical.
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

        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

    End Sub

    ''' <summary>
    ''' Rebuilds the title list from the work file `FilWrk`. The typed title is saved first and put
    ''' back after the list is cleared.
    ''' </summary>
    Private Sub title_set()
        Dim i As Integer, j As Integer
        Dim old_ptr As String
        Dim title_tmp As String

        frm_act = 1

        'タイトル入力部を設定

        old_ptr = cboTitle.Text
        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            ' Records are `datsize` bytes long and file positions are 1-based, so record `i`
            ' starts at `(i - 1) * datsize + 1`; record 3 begins at `2 * datsize + 1`.
            j = (i - 1) * datsize + 1
            title_fil(title_tmp, 1, j)
            cboTitle.Items.Add(title_tmp)
        Next i
        FileClose(1)

        cboTitle.Text = old_ptr

        frm_act = 0
    End Sub

    ''' <summary>
    ''' Inverse of `get_val`: pushes the shared buffers into the controls while `frm_act` is 1.
    ''' </summary>
    Private Sub show_dat()

        Dim i As Integer

        frm_act = 1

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

        ' The shape combo and `shape` must be set before `set_memb_list`, because that method
        ' builds the section list from `shape`.
        cboShape.SelectedIndex = dati(0)
        shape = dati(0)

        set_memb_list()
        ' `set_memb_list` drops `frm_act` back to 0 on exit, so it is raised again before more
        ' controls are filled.
        frm_act = 1

        For i = 0 To 3
            txtDatf2(i).Text = ""
        Next i

        If dati(0) < 3 Or dati(0) >= 6 Then

            Dim shp_type As Integer

            If dati(0) <= 2 Then
                shp_type = dati(0)
            ElseIf dati(0) = 6 Then
                shp_type = 4
            Else
                shp_type = 5
            End If

            ' Reverses `get_val`'s index arithmetic: a stored `dati(3)` equal to
            ' `shp_num(shp_type)` selects combo item 1.
            cboMem.SelectedIndex = dati(3) - shp_num(shp_type) + 1

        Else
            For i = 0 To 3
                ' Shape 5 uses only two dimensions, so the third and fourth boxes stay blank.
                If dati(0) = 5 And i >= 2 Then Exit For
                txtDatf2(i).Text = float_to_str(datf2(i), 0)
            Next i
        End If

        frm_act = 1
        cboTitle.Text = title
        cur_title = title
        frm_act = 0

    End Sub

    Private Sub show_res()

        Dim i As Integer
        Dim dsp_type(MAX_RESF) As Integer

        ' `col_n_dsp` fills `dsp_type` for every result slot. The label text itself is taken from
        ' `m_dsp`.
        col_n_dsp(resf, resi, dsp_type, MAX_RESF)

        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            ' A display type of 0 is shown in black, and any other value is shown in red.
            If dsp_type(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.Red
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Fills the section combo for the current `shape`. Item 0 is always `shp_list(0)`, and the
    ''' shape's block follows it, so combo positions are offset by one from list positions.
    ''' </summary>
    Private Sub set_memb_list()

        Dim i As Integer, i_start As Integer, i_end As Integer

        frm_act = 1

        cboMem.Items.Clear()

        ' Typed-dimension shapes get a single blank item and no selection.
        If 3 <= shape And shape <= 5 Then
            cboMem.Items.Add(" ")
            frm_act = 0
            Exit Sub
        End If

        cboMem.Items.Add(shp_list(0))

        Select Case shape
            Case 0
                i_start = 1
                i_end = 23
            Case 1
                i_start = 24
                i_end = 48
            Case 2
                i_start = 49
                i_end = 73
            ' Shape 6 runs from index 74 up to just before `shp_num(6)`. Shape 7 takes `h_pat`
            ' entries starting at `shp_num(6)`; with `h_pat` of 3 that is `shp_num(6)` through
            ' `shp_num(6) + 2`.
            Case 6
                i_start = 74
                i_end = shp_num(6) - 1
            Case 7
                i_start = shp_num(6)
                i_end = i_start + h_pat - 1
        End Select

        For i = i_start To i_end
            cboMem.Items.Add(shp_list(i))
        Next i

        cboMem.SelectedIndex = 0

        frm_act = 0

    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Once `mode` is 1, later activations return at once; `mode` is not cleared anywhere in
        ' this code.
        If mode = 1 Then Exit Sub
        mode = 1

        Me.Text = frm_caption()

        ' `current` of 0 means nothing has been shown yet, so the last record is loaded. If that
        ' read fails, `Close` is called, and the `Closing` handler turns it into a hide.
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr()
                show_res()
            Else
                Me.Close()
            End If
        End If

        set_stat()
        title_set()
    End Sub

    Private Sub frmUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancelling the close and hiding keeps this instance and its state alive for reuse.
        e.Cancel = True

        Me.Visible = False

    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        ' A positive `t_count` means calculations have been made, and `inf_100(10)` returning 0
        ' cancels the action.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
            t_count = 0
        End If
        ' Empties the record set and clears the file identity, so a later save has no name and
        ' goes through Save As.
        counter = 0
        current = 0
        cur_name = ""
        cur_path = ""

        new_jis = 1
        new_fb = 1
        Call read_user_shape()
        Call set_hp_shape()
        Call set_h_list()

        Me.Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' A result of 0 or less from `read_data` aborts before any path or caption changes.
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then Exit Sub
        Call set_h_list()
        Col_n.shape_check()
        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        Col_n.frmMain.Text = job_name & "（追加） - " & cur_name

        title_set()

        ' After a load the last record is shown.
        current = counter

        If do_read(current) = 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()

    End Sub

    ''' <summary>
    ''' Handles three menu items, told apart by the sender's text through a late-bound call that
    ''' `Option Strict Off` allows.
    ''' </summary>
    Private Sub mnuName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveMat.Click, mnuName.Click, mnuNameOld.Click

        'Save As

        Dim old As Integer = 0
        If CObj(sender).text = "旧版の形式で保存(&L)..." Then old = 1
        get_val()
        ' The current record is stored before the dialog opens, so `write_data` saves the latest
        ' edits; it stays stored even if the dialog is cancelled.
        Call do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim save_steel As Integer = 0
            If CObj(sender).text = "形鋼リストを含めて保存(&T)..." Then save_steel = get_user_shape()
            write_data(SaveFileDialog1.FileName, old, 0, save_steel)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' An empty `cur_name` means there is no file yet, so the command falls back to Save As.
        If cur_name = "" Then
            mnuName_Click(sender, e)
        Else
            get_val()
            Call do_write(current)

            ' For an archive target, the data is written to `FilTmp` and then packed into
            ' `cur_path` under `cur_name`.
            If QueryZip(cur_path) = False Then
                write_data(cur_path, 0, 0, 0)
            Else
                write_data(FilTmp, 0, 0, 0)
                Dim zip As New frmWriteZip
                zip.OverwriteZipFile(cur_path, cur_name)
                zip.Dispose()
            End If
        End If

    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click

        '解凍する

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim zip As frmReadZip
        zip = New frmReadZip
        zip.OpenZipFile()
        ' If extraction fails, the code jumps past the deletion, because no temporary file was
        ' produced.
        If zip.nStat <= 0 Then GoTo ZIP_EXIT

        If read_data(FilTmp, 0) <= 0 Then GoTo OPEN_EXIT
        Col_n.shape_check()

        cur_path = zip.strZip
        ' The path and folder come from the archive, while the displayed name comes from the file
        ' inside it.
        cur_name = System.IO.Path.GetFileNameWithoutExtension(zip.strFile)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        Col_n.frmMain.Text = job_name & "（追加） - " & cur_name

        title_set()

        current = counter

        If do_read(current) = 0 Then GoTo OPEN_EXIT

        show_dat()
        set_ctr()
        show_res()
        set_stat()

' Every path after a successful extraction reaches this point, so `FilTmp` is always removed.
OPEN_EXIT:

        '解凍したファイルを削除する

        System.IO.File.Delete(FilTmp)

ZIP_EXIT:

        zip.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click

        get_val()
        Call do_write(current)

        'データファイル出力
        write_data(FilTmp, 0, 0, 0)

        Dim zip As frmWriteZip
        zip = New frmWriteZip
        zip.SaveZipFile()

        ' A non-positive status leaves the current file identity unchanged. `FilTmp` is left in
        ' place on both paths.
        If zip.nStat <= 0 Then GoTo SAVE_EXIT

        cur_path = zip.strZip
        cur_name = System.IO.Path.GetFileNameWithoutExtension(zip.strFile)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()

SAVE_EXIT:

        zip.Dispose()

    End Sub

    '印刷計算書－PDF
    Private Sub mnuPdf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPdf.Click

        ' In trial mode, PDF output is refused through `err_100(99, 1)`.
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        PdfFileName = SaveFileDialog2.FileName

        ' The current record is stored and recalculated so the PDF reflects the values on screen.
        do_calc()

        Call Col_n.col_n_pdf()

    End Sub

    'データエクスポート－XML
    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click

        ' Export requires at least one record.
        If counter = 0 Then err_100(12, 0) : Exit Sub

        If load_exp_xml() <= 0 Then Exit Sub

        Call col_n_190()

    End Sub

    'データインポート－XML
    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        Dim i As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        XmlFileName = OpenFileDialog2.FileName

        ' `col_n_200` returns the imported record count, and 0 or less aborts.
        i = col_n_200()
        If i <= 0 Then Exit Sub

        counter = i
        ' The import has no file name, so the next plain Save falls through to Save As.
        cur_name = ""
        Me.Text = frm_caption()

        title_set()

        current = counter

        If do_read(current) = 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()

    End Sub

    'データインポート－テクスト
    Private Sub mnuByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByText.Click

        Dim i As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If OpenFileDialog3.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        TxtFileName = OpenFileDialog3.FileName

        ' `col_n_300` reads `TxtFileName` through the shared buffers and returns the new record
        ' count.
        i = col_n_300(datf1, datf2, dati, opt, resf, resi, title)
        If i <= 0 Then Exit Sub

        counter = i
        cur_name = ""
        Me.Text = frm_caption()

        title_set()

        current = counter

        If do_read(current) = 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()

    End Sub

    'データインポート－Xml
    Private Sub mnuByXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByXml.Click

        Dim i As Integer
        Dim tmp As String

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' The XML is first converted into `FilTmp`, and `col_n_300` is pointed at it by swapping
        ' `TxtFileName` temporarily.
        tmp = TxtFileName
        TxtFileName = FilTmp
        XmlFileName = OpenFileDialog2.FileName
        If XmlToText(1) <= 0 Then GoTo TXT_EXIT

        i = col_n_300(datf1, datf2, dati, opt, resf, resi, title)
        If i <= 0 Then GoTo TXT_EXIT

        counter = i
        cur_name = ""
        Me.Text = frm_caption()

        title_set()

        current = counter

        If do_read(current) = 0 Then GoTo TXT_EXIT

        show_dat()
        set_ctr()
        show_res()
        set_stat()

' Every exit after the dialog restores `TxtFileName` and removes the converted temporary file.
TXT_EXIT:

        TxtFileName = tmp

        System.IO.File.Delete(FilTmp)

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' A fresh `PrinterSettings` object means the dialog opens with default settings each time.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()

        'Set up the print dialog
        If PrintDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' As with PDF output, the on-screen record is stored and recalculated before printing.
        do_calc()

        'Set print document object print settings to selected print settings
        pr_page_count = 1
        ' Both print counters are reset to 1 before each job starts.
        pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()

    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click

        Dim newprevdlg As frmPreview
        newprevdlg = New frmPreview

        do_calc()

        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        newprevdlg.PrintPreviewControl1.Document = PrintDocument1
        Dim prevResult As Windows.Forms.DialogResult = newprevdlg.ShowDialog
        newprevdlg.Dispose()
        ' Only an OK result from the preview goes on to printing, which repeats the trial check,
        ' the print dialog and the recalculation.
        If prevResult <> Windows.Forms.DialogResult.OK Then Exit Sub

        mnuPrint_Click(sender, e)

    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        ' `load_print_data` leaves its choice in `job_flg`: 1 prints directly and any other value
        ' previews.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1

            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If

        ' `pr_some_data` is cleared whether or not anything was printed.
        pr_some_data = 0

    End Sub

    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click

        Call load_prn_style()

    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click

        ' Hides the form without closing, like the `Closing` handler.
        Me.Visible = False

    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click

        Col_n.frmMain.Close()

    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    ''' <summary>
    ''' Saves the on-screen record before moving, and stays put if that store fails. `current` is
    ''' decremented only after the previous record was read, so a failed read leaves position and
    ''' buffers on the same record.
    ''' </summary>
    Private Sub show_before()
        Dim i As Integer

        get_val()
        i = do_write(current)
        If i <= 0 Then Exit Sub
        If do_read(current - 1) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()

        current = current - 1

        set_stat()
    End Sub

    ''' <summary>
    ''' Mirror of `show_before`. `set_stat` disables Next when `current` equals `counter`.
    ''' </summary>
    Private Sub show_next()
        Dim i As Integer

        get_val()
        i = do_write(current)
        If i <= 0 Then Exit Sub
        If do_read(current + 1) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()

        current = current + 1

        set_stat()
    End Sub

    ''' <summary>
    ''' Reloads the stored record, discarding unsaved edits on screen.
    ''' </summary>
    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        If do_read(current) > 0 Then
            show_dat()
            set_ctr()
            show_res()
        End If
    End Sub

    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click

        Dim i As Integer

        ' Erasing the only record empties the set instead of deleting it, then closes, which hides
        ' the form.
        If counter = 1 Then
            i = inf_100(3)
            If i = 1 Then
                counter = 0
                current = 0
                Me.Close()
            End If
        Else
            i = inf_100(6)
            If i = 1 Then
                i = delete_data(current)
                If i <= 0 Then Exit Sub
                counter = counter - 1
                ' When the last record is deleted, position moves to the new last one; with
                ' `counter` 5 and `current` 5 both become 4.
                If current > counter Then current = counter
                mnuReturn_Click(sender, e)

                set_stat()

                title_set()
            End If
        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click

        job_flg = -1
        If load_delete() <= 0 Then Exit Sub

        ' `load_delete` returns the remaining record count through `job_flg`, which is preset to
        ' -1.
        counter = job_flg

        current = counter

        If do_read(current) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()

        title_set()

    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click

        job_flg = -1
        If load_sort() <= 0 Then Exit Sub

        ' Sorting keeps the count, so only the display is moved to the last record and refreshed.
        current = counter

        If do_read(current) <= 0 Then Exit Sub

        show_dat()
        set_ctr()
        show_res()
        set_stat()

        title_set()

    End Sub

    Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click

        Col_n.frmMain.Activate()

    End Sub

End Class
