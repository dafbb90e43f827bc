' Edits a set of numbered cases one at a time, with each case's inputs and results held in the
' shared arrays datf, dati1, dati2, resf, resi, ls, title and kei_mat. get_val copies the controls
' into those arrays and do_write stores them as case `current`; do_read loads another case into
' the same arrays, then show_dat, set_ctr, show_res and set_stat push them back to the screen.
' Every move to another case saves the shown case first and abandons the move if that save fails,
' so unsaved edits are not lost by navigation. `current` is 1-based and runs up to `counter`.
' frm_act = 1 marks changes made by code, so the title combo's selection handler ignores them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports C1.C1Pdf
Imports System.Drawing.Printing
Partial Public Class frmBase0
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the on-screen case and, only if that succeeds, refreshes results, increments t_count
    ''' and redraws. It returns 1 or 0. New, Open, Open archive and XML import check t_count &gt; 0
    ''' and ask through inf_100(10) before replacing the data.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If do_write(current) > 0 Then
            show_res()
            t_count = t_count + 1
            update_draw()
            do_calc = 1
            Exit Function
        End If
        do_calc = 0
    End Function

    ''' <summary>
    ''' Loads case n into the shared arrays. Callers treat a result above 0 as success; some test
    ''' &lt;= 0 and some test = 0.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = base_a_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' Stores the shared arrays as case n, passing 0 as the final argument.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = base_a_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' Mirror image of show_dat: each index written here must be read back at the same index there.
    ''' dati2(0), dati2(11) and dati2(12) are not set, so they keep whatever do_read last loaded.
    ''' </summary>
    Private Sub get_val(Optional ByVal nStat As Integer = 0)

        datf(0) = str_to_float(txtDatf0.Text)
        datf(1) = str_to_float(txtDatf1.Text)
        datf(2) = str_to_float(txtDatf2.Text)
        datf(3) = str_to_float(txtDatf3.Text)
        datf(4) = str_to_float(txtDatf4.Text)
        datf(5) = str_to_float(txtDatf5.Text)
        datf(6) = str_to_float(txtDatf6.Text)
        datf(7) = str_to_float(txtDatf7.Text)
        datf(8) = str_to_float(txtDatf8.Text)
        datf(9) = str_to_float(txtDatf9.Text)
        datf(10) = str_to_float(txtDatf10.Text)

        datf(11) = str_to_float(txtDatf11.Text)
        datf(12) = str_to_float(txtDatf12.Text)
        datf(13) = str_to_float(txtDatf13.Text)
        datf(14) = str_to_float(txtDatf14.Text)
        datf(15) = str_to_float(txtDatf15.Text)
        datf(16) = str_to_float(txtDatf16.Text)
        ' Fc and gamma come from the combo text, so a typed value not in the list is accepted too.
        datf(17) = str_to_float(cboFc.Text)
        datf(18) = str_to_float(cboGamma.Text)

        dati1(0) = txtDati0.Value
        dati1(1) = txtDati1.Value

        dati2(1) = cboBar0.SelectedIndex
        dati2(2) = cboBar1.SelectedIndex
        dati2(3) = bool_to_int(chkHenshin.Checked)
        dati2(4) = bool_to_int(chkXY.Checked)
        ' Stored inverted: a checked chkPitch gives 0. show_dat applies the same inversion when
        ' reading back.
        dati2(5) = bool_to_int(Not chkPitch.Checked)
        dati2(6) = bool_to_int(chkHook.Checked)
        dati2(7) = bool_to_int(chkWeight1.Checked)
        dati2(8) = bool_to_int(chkWeight2.Checked)
        dati2(9) = bool_to_int(chkWeight3.Checked)
        dati2(13) = bool_to_int(chkFuchaku.Checked)

        dati2(10) = cboXY.SelectedIndex

        ' While chkXY is checked, the second bar choice follows the first. For example, cboBar0 at
        ' index 3 gives dati2(2) = 3 whatever cboBar1 shows, matching set_ctr disabling cboBar1.
        If dati2(4) > 0 Then
            dati2(2) = dati2(1)
        End If

        ' nStat = 1 is used by cboTitle_SelectedIndexChanged. By then cboTitle.Text already shows
        ' the newly picked title, so the title typed for the current case is taken from cur_title,
        ' which follows the case shown and is captured again on DropDown.
        If nStat = 0 Then
            title = cboTitle.Text
            cur_title = title
        Else
            title = cur_title
        End If

        ' Guarded so that replacing the list item does not trigger cboTitle_SelectedIndexChanged's
        ' save-and-load logic.
        frm_act = 1
        Try
            ' Combo items are 0-based and cases are 1-based. The exception is swallowed when no
            ' item exists at that index yet, for example before title_set has filled the list.
            cboTitle.Items(current - 1) = title
        Catch e As Exception
        End Try
        frm_act = 0

    End Sub


    ''' <summary>
    ''' Derives control availability from the checkbox states, so it must run after show_dat has set
    ''' those boxes. The four txtDatf11–14 inputs and their labels are usable only while chkHenshin
    ''' is checked.
    ''' </summary>
    Private Sub set_ctr()
        Dim flg As Boolean
        flg = chkHenshin.Checked
        txtDatf11.Enabled = flg
        txtDatf12.Enabled = flg
        txtDatf13.Enabled = flg
        txtDatf14.Enabled = flg

        lblDatf11.Enabled = flg
        lblDatf12.Enabled = flg
        lblDatf13.Enabled = flg
        lblDatf14.Enabled = flg

        cboBar1.Enabled = Not chkXY.Checked
    End Sub

    ''' <summary>
    ''' Shows "current / counter" and disables Previous at case 1 and Next at the last case. With
    ''' current = 1 and counter = 1, both are disabled.
    ''' </summary>
    Private Sub set_stat()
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

        Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Expects current &gt; 1, which set_stat enforces by disabling the button and menu. current is
    ''' decremented only after the read succeeds, so a failed save or read leaves the form on the
    ''' same case.
    ''' </summary>
    Private Sub show_before()
        get_val()
        If do_write(current) <= 0 Then
            Exit Sub
        End If
        If do_read(current - 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        current = current - 1
        set_stat()
        update_draw()
    End Sub

    ''' <summary>
    ''' Same sequence as show_before in the other direction. It relies on set_stat disabling Next
    ''' when current = counter.
    ''' </summary>
    Private Sub show_next()
        get_val()
        If do_write(current) <= 0 Then Exit Sub
        If do_read(current + 1) <= 0 Then Exit Sub
        show_dat()
        set_ctr()
        show_res()
        current = current + 1
        set_stat()
        update_draw()
    End Sub

    ''' <summary>
    ''' frm_act = 1 makes handlers that test it ignore the control events raised while the fields
    ''' are filled.
    ''' </summary>
    Private Sub show_dat()
        frm_act = 1
        txtDatf0.Text = float_to_str(datf(0), 0)
        txtDatf1.Text = float_to_str(datf(1), 0)
        txtDatf2.Text = float_to_str(datf(2), 0)
        txtDatf3.Text = float_to_str(datf(3), 0)
        txtDatf4.Text = float_to_str(datf(4), 0)
        txtDatf5.Text = float_to_str(datf(5), 0)
        txtDatf6.Text = float_to_str(datf(6), 0)
        txtDatf7.Text = float_to_str(datf(7), 0)
        txtDatf8.Text = float_to_str(datf(8), 0)
        txtDatf9.Text = float_to_str(datf(9), 0)
        txtDatf10.Text = float_to_str(datf(10), 0)

        txtDatf11.Text = float_to_str(datf(11), 0)
        txtDatf12.Text = float_to_str(datf(12), 0)
        txtDatf13.Text = float_to_str(datf(13), 0)
        txtDatf14.Text = float_to_str(datf(14), 0)
        txtDatf15.Text = float_to_str(datf(15), 0)
        txtDatf16.Text = float_to_str(datf(16), 0)

        cboFc.Text = float_to_str(datf(17), 0)
        cboGamma.Text = float_to_str(datf(18), 0)

        txtDati0.Value = dati1(0)
        txtDati1.Value = dati1(1)

        cboBar0.SelectedIndex = dati2(1)
        cboBar1.SelectedIndex = dati2(2)
        chkHenshin.Checked = int_to_bool(dati2(3))
        chkXY.Checked = int_to_bool(dati2(4))
        ' Reverses the inversion applied in get_val.
        chkPitch.Checked = Not int_to_bool(dati2(5))
        chkHook.Checked = int_to_bool(dati2(6))

        chkWeight1.Checked = int_to_bool(dati2(7))
        chkWeight2.Checked = int_to_bool(dati2(8))
        chkWeight3.Checked = int_to_bool(dati2(9))
        chkFuchaku.Checked = int_to_bool(dati2(13))

        cboXY.SelectedIndex = dati2(10)

        cboTitle.Text = title
        ' Keeps cur_title in step with the case now shown, for get_val(1).
        cur_title = title
        frm_act = 0
    End Sub

    ''' <summary>
    ''' base_a_dsp fills lvar with one flag per result line. A nonzero flag paints that label red,
    ''' otherwise black. The range 0 to 53 must match the 54 labels bound into lblResf in the Load
    ''' handler.
    ''' </summary>
    Private Sub show_res()
        Dim lvar(53) As Integer
        base_a_dsp(datf, dati2, resf, resi, ls, lvar, 53)
        Dim i As Integer
        For i = 0 To 53
            lblResf(i).Text = m_dsp(i)
            If lvar(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next i
        ' The caption labels switch with dati2(13), the stored chkFuchaku state.
        If dati2(13) = 0 Then
            LabelTauA1.Text = "τa1"
            LabelTauA2.Text = "τa1"
            LabelFa1.Text = "fa"
            LabelFa2.Text = "fa"
        Else
            LabelTauA1.Text = "τa2"
            LabelTauA2.Text = "τa2"
            LabelFa1.Text = "0.8fa"
            LabelFa2.Text = "0.8fa"
        End If
    End Sub

    ''' <summary>
    ''' Paints picShape white through a temporary Graphics object, which is disposed straight away.
    ''' </summary>
    Private Sub pic_clear()
        Dim g As Graphics = picShape.CreateGraphics()
        g.Clear(System.Drawing.Color.White)
        g.Dispose()
    End Sub

    Private Sub update_draw()
        ' Drawing is refreshed only when pic_flag = 1; otherwise the picture is left as it is.
        If pic_flag <> 1 Then Exit Sub

        pic_clear()
        picShape.Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds the title list from the work file FilWrk, reading each case's title at byte
    ''' position (i - 1) * datsize + 1. Case 3, for example, starts at 2 * datsize + 1. File number
    ''' 1 must not already be open.
    ''' </summary>
    Private Sub title_set()
        frm_act = 1
        Dim i As Integer
        Dim tmp As String

        Dim val0 As String = cboTitle.Text

        cboTitle.Items.Clear()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        For i = 1 To counter
            Call title_fil(tmp, 1, (i - 1) * datsize + 1)
            cboTitle.Items.Add(tmp)
        Next i
        FileClose(1)
        ' Items.Clear wipes the typed text, so the text captured before the rebuild is put back.
        cboTitle.Text = val0
        frm_act = 0
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialises dialogs, the result label array, tooltips and combo lists. The lblResf
        ' binding must happen before any show_res call.
        load0 = 1
        Text = frm_caption()
        Left = cur_left
        Top = cur_top + 30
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

        ShowInTaskbar = bTaskBar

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

        Dim i As Integer
        For i = 0 To 53
            lblResf(i).Text = ""
        Next i

        ToolTip1.SetToolTip(lblDatf0, "長期軸力")
        ToolTip1.SetToolTip(lblDatf1, "地震時の軸力")
        ToolTip1.SetToolTip(lblDatf2, "基礎スラブのX方向辺長")
        ToolTip1.SetToolTip(lblDatf3, "基礎スラブのY方向辺長")
        ToolTip1.SetToolTip(lblDatf4, "基礎スラブの基端のせい")
        ToolTip1.SetToolTip(lblDatf5, "基礎スラブの先端のせい")
        ToolTip1.SetToolTip(lblDatf6, "柱のX方向辺長")
        ToolTip1.SetToolTip(lblDatf7, "柱のY方向辺長")
        ToolTip1.SetToolTip(lblDatf8, "コンクリート縁から引張鉄筋重心までの距離")
        ToolTip1.SetToolTip(lblDatf9, "基礎スラブの根入れ長")
        ToolTip1.SetToolTip(lblDatf11, "X方向断面に作用する長期の曲げ")
        ToolTip1.SetToolTip(lblDatf12, "X方向断面に作用する地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf13, "Y方向断面に作用する長期の曲げ")
        ToolTip1.SetToolTip(lblDatf14, "Y方向断面に作用する地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf15, "柱のX方向の偏心距離")
        ToolTip1.SetToolTip(lblDatf16, "柱のY方向の偏心距離")

        ' Adds 11 entries (0 to 10) to each bar combo, so dati2(1) and dati2(2) must stay within 0
        ' to 10 for show_dat to set SelectedIndex.
        For i = 0 To 10
            cboBar0.Items.Add(bar_d_c(i))
            cboBar1.Items.Add(bar_d_c(i))
        Next i

        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        cboFc.Text = "21"

        picDirX1.Image = ImageList3.Images(0)
        picDirY1.Image = ImageList3.Images(1)
        mnuNext.Text = "次のデータを表示(&F)"
        mnuNext.Shortcut = Shortcut.CtrlF

        frm_act = 1
        ' Guarded by frm_act, so any handler that tests it ignores this initial selection.
        radPic0.Checked = True
        frm_act = 0

        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        ' Only this input starts with a default value (80); the others start empty.
        txtDatf8.Text = "80"
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf12.Text = ""
        txtDatf13.Text = ""
        txtDatf14.Text = ""
        txtDatf15.Text = ""
        txtDatf16.Text = ""

    End Sub

    Private Sub frmUpdate_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The body runs only while mode is not 1. Setting it here makes later activations skip the
        ' reload.
        If mode = 1 Then Return
        mode = 1

        Me.Text = frm_caption()

        ' current = 0 means no case is shown yet, so the last case is loaded. If it cannot be
        ' read, the form is closed, which only hides it.
        If current = 0 Then
            current = counter
            If do_read(current) > 0 Then
                show_dat()
                set_ctr()
                show_res()
                update_draw()
            Else
                Me.Close()
            End If
        End If

        set_stat()

        title_set()

    End Sub


    Private Sub frmUpdate_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is cancelled and the form hidden, so the instance and its fields survive. Every
        ' Close() or Visible = False in this class therefore only hides the form.
        e.Cancel = True
        Visible = False
    End Sub

    Private Sub cboTitle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.DropDown
        ' Captures the title typed for the current case before the list replaces the text with the
        ' picked item.
        cur_title = cboTitle.Text
    End Sub

    Private Sub cboTitle_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboTitle.MouseWheel
        ' Marks the wheel event handled so that scrolling over the combo does not switch cases,
        ' and reports through err_100(98, 0) instead.
        If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
            DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
        End If
        err_100(98, 0)
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        If frm_act = 1 Then
            Exit Sub
        End If

        ' get_val(1) takes the title from cur_title because the combo already shows the newly
        ' picked one. If saving fails, the selection is put back under the frm_act guard.
        get_val(1)
        If do_write(current) <= 0 Then
            frm_act = 1
            cboTitle.SelectedIndex = current - 1
            frm_act = 0
            Exit Sub
        End If
        ' Converts the 0-based list index to a 1-based case number.
        Dim i As Integer = cboTitle.SelectedIndex + 1

        If do_read(i) > 0 Then
            current = i
            show_dat()
            set_ctr()
            show_res()
            set_stat()
            update_draw()
        Else
            cboTitle.SelectedIndex = current - 1
            Exit Sub
        End If

    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' Answering 0 to inf_100(10) keeps the current data. Otherwise t_count is reset, the case
        ' set is emptied and the form is hidden.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If

        counter = 0
        current = 0

        cur_name = ""
        cur_path = ""

        Visible = False

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Path, name and directory are updated only after read_data succeeds, so a failed open
        ' keeps the previous file identity.
        If read_data(OpenFileDialog1.FileName, 0) <= 0 Then Exit Sub
        cur_path = OpenFileDialog1.FileName
        cur_name = Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = Path.GetDirectoryName(cur_path)
        put_recent_file()
        Text = frm_caption()

        frmMain.Text = job_name & "（追加） - " & cur_name

        title_set()

        ' After opening, the last case is shown.
        current = counter

        If do_read(current) = 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        set_stat()

        pic_clear()
        picShape.Refresh()

    End Sub

    Private Sub mnuName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim n As Integer = 0
        ' Both save-as menus share this handler, and the old format is chosen by comparing the
        ' sender's menu text. sender is late-bound under Option Strict Off.
        If sender.text = "旧版の形式で保存(&L)..." Then
            n = 1
        End If

        ' The shown case is stored before the dialog opens, so it is in the working data even if
        ' the dialog is cancelled.
        get_val()
        do_write(current)

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' For the old format, base_a_old_file(1) runs before write_data and base_a_old_file(2)
        ' after it, bracketing the write.
        If n = 1 Then
            base_a_old_file(1)
        End If
        write_data(SaveFileDialog1.FileName, n, 2)

        cur_path = SaveFileDialog1.FileName
        cur_name = Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = Path.GetDirectoryName(cur_path)

        put_recent_file()

        If n = 1 Then
            base_a_old_file(2)
        End If

        Text = frm_caption()

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        ' A set with no name yet is handled as Save As.
        If cur_name = "" Then
            mnuName_Click(sender, e)
            Exit Sub
        End If

        get_val()
        do_write(current)

        ' A plain file is written in place. An archive is written to FilTmp first, and frmWriteZip
        ' then replaces the entry inside cur_path under cur_name.
        If Not QueryZip(cur_path) Then
            write_data(cur_path, 0, 2)
            Exit Sub
        Else
            write_data(FilTmp, 0, 2)
        End If

        Dim oZip As frmWriteZip = New frmWriteZip
        oZip.OverwriteZipFile(cur_path, cur_name)
        oZip.Dispose()

    End Sub

    Private Sub mnuOpenZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        Dim oZip As frmReadZip = New frmReadZip

        oZip.OpenZipFile()
        ' nStat <= 0 means no file was extracted, so there is nothing in FilTmp to read or delete.
        If oZip.nStat <= 0 Then
            oZip.Dispose()
            Exit Sub
        End If

        If read_data(FilTmp, 0) <= 0 Then GoTo mnuOpenZip_Click_exit

        ' cur_path keeps the archive path, while cur_name comes from the extracted file's name.
        cur_path = oZip.strZip
        cur_name = Path.GetFileNameWithoutExtension(oZip.strFile)
        cur_dir = Path.GetDirectoryName(cur_path)

        put_recent_file()
        Text = frm_caption()

        frmMain.Text = job_name & "（追加） - " & cur_name
        title_set()

        current = counter
        If do_read(current) = 0 Then
            GoTo mnuOpenZip_Click_exit
        End If
        show_dat()
        set_ctr()
        show_res()
        set_stat()

        pic_clear()
        picShape.Refresh()

' Reached on success, on a failed read_data and on a failed do_read alike, so FilTmp is deleted
' and the reader disposed once extraction has happened.
mnuOpenZip_Click_exit:
        File.Delete(FilTmp)
        oZip.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveZip.Click
        ' The current case is stored and written to FilTmp before the archive dialog, which packs
        ' that file.
        get_val()
        do_write(current)

        write_data(FilTmp, 0, 2)

        Dim oZip As frmWriteZip = New frmWriteZip

        oZip.SaveZipFile()

        ' On cancel or failure, the file identity stays unchanged.
        If oZip.nStat <= 0 Then
            oZip.Dispose()
            Exit Sub
        End If

        cur_path = oZip.strZip
        cur_name = Path.GetFileNameWithoutExtension(oZip.strFile)
        cur_dir = Path.GetDirectoryName(cur_path)

        put_recent_file()
        Text = frm_caption()

        oZip.Dispose()

    End Sub

    Private Sub mnuExpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpXml.Click
        ' Export needs at least one case and otherwise reports err_100(12, 0).
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() <= 0 Then Exit Sub
        base_a_190(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
    End Sub

    Private Sub mnuImpXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' The dialog reopens in the folder of the last imported XML file.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        XmlFileName = OpenFileDialog2.FileName
        Dim n As Integer = base_a_200( _
            datf, dati1, dati2, resf, resi, ls, title, kei_mat)

        ' base_a_200 returns the number of cases imported, which becomes counter. Zero or less
        ' leaves the form as it was.
        If n <= 0 Then Exit Sub

        counter = n
        ' Clearing cur_name makes the next Save go through Save As, because mnuSave_Click tests
        ' for an empty name.
        cur_name = ""
        Text = frm_caption()
        title_set()
        current = counter
        If do_read(current) = 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        set_stat()
    End Sub

    Private Sub mnuPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdf.Click
        ' Trial mode blocks PDF output through err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        PdfFileName = SaveFileDialog2.FileName

        ' do_calc stores and recalculates the shown case before output; its result is not checked.
        do_calc()
        base_a_pdf()

    End Sub


    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' Fresh printer settings are used for each run, so earlier choices are not kept between
        ' prints.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        do_calc()

        ' Both print counters are reset to 1 before each Print call.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = cur_name

        PrintDocument1.Print()

    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        Dim o As New frmPreview()

        do_calc()

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = cur_name

        o.PrintPreviewControl1.Document = PrintDocument1

        ' After an OK from the preview, the print path runs, which shows the print dialog and
        ' recalculates again. The trial check applies only at that step, so preview itself is not
        ' blocked.
        If o.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            o.Dispose()
            Exit Sub
        End If
        o.Dispose()

        mnuPrint_Click(sender, e)

    End Sub

    Private Sub mnuDataPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataPrint.Click

        ' job_flg is set to -1 before load_print_data and read afterwards: 1 selects printing, any
        ' other value selects preview.
        job_flg = -1

        If load_print_data() <= 0 Then
            GoTo mnuDataPrint_Click_exit
        End If

        pr_some_data = 1

        If job_flg = 1 Then
            mnuPrint_Click(sender, e)
        Else
            mnuPreview_Click(sender, e)
        End If

' pr_some_data is 1 only during that print or preview and is cleared on every exit.
mnuDataPrint_Click_exit:
        pr_some_data = 0

    End Sub


    Private Sub mnuPrnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrnset.Click
        load_prn_style()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Visible = False
    End Sub

    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnd.Click
        ' Ends the program by closing frmMain rather than this form.
        frmMain.close()
    End Sub

    Private Sub mnuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBefore.Click
        show_before()
    End Sub

    Private Sub mnuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNext.Click
        show_next()
    End Sub

    Private Sub mnuReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturn.Click
        ' Reloads the stored version of the current case without calling get_val, so unsaved edits
        ' in the controls are discarded.
        If do_read(current) <= 0 Then
            Exit Sub
        End If
        show_dat()
        set_ctr()
        show_res()
        update_draw()
    End Sub


    Private Sub mnuErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErase.Click
        ' Erasing the only case asks through inf_100(3), sets counter and current to 0 and closes,
        ' which only hides the form.
        If counter = 1 Then
            If inf_100(3) = 1 Then
                counter = 0
                current = 0
                Close()
            End If
        Else
            ' With several cases, the user confirms through inf_100(6). After a successful delete,
            ' counter drops by one and current is clamped to it. For example, deleting case 5 of 5
            ' leaves current = 4 and counter = 4.
            If inf_100(6) <> 1 Then
                Exit Sub
            End If

            If delete_data(current) <= 0 Then
                Exit Sub
            End If

            counter = counter - 1

            If current > counter Then
                current = counter
            End If

            mnuReturn_Click(sender, e)
            set_stat()
            title_set()
        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' load_delete reports the remaining number of cases through job_flg, which becomes
        ' counter; the view then moves to the last case.
        job_flg = -1

        If load_delete() <= 0 Then
            Exit Sub
        End If

        counter = job_flg
        current = counter
        If do_read(current) <= 0 Then
            Exit Sub
        End If

        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
        update_draw()

    End Sub

    Private Sub mnuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSort.Click
        ' Sorting keeps the count, and the view moves to the last case.
        job_flg = -1
        If load_sort() <= 0 Then
            Exit Sub
        End If

        current = counter
        If do_read(current) <= 0 Then
            Exit Sub
        End If

        show_dat()
        show_res()
        set_ctr()
        set_stat()
        title_set()
        update_draw()
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        ' Adding cases is done on frmMain, so this only brings that form forward.
        frmMain.Activate()
    End Sub

    Private Sub mnuCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    Private Sub mnuUserMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        ' Help is skipped when no help file is set.
        If help_file = "" Then
            Exit Sub
        End If
        Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        If help_file = "" Then
            Exit Sub
        End If
        Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
    End Sub

    ''' <summary>
    ''' Buttons map by position: 0 Open, 1 Save, 2 Print, 3 Preview. Any other index does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Dim intButtonIndex As Integer = ToolBar1.Buttons.IndexOf(e.Button)

        If intButtonIndex = 0 Then
            mnuOpen_Click(sender, e)
            Exit Sub
        End If
        If intButtonIndex = 1 Then
            mnuSave_Click(sender, e)
            Exit Sub
        End If
        If intButtonIndex = 2 Then
            mnuPrint_Click(sender, e)
            Exit Sub
        End If
        If intButtonIndex = 3 Then
            mnuPreview_Click(sender, e)
            Exit Sub
        End If

    End Sub

End Class
