' Implements the main window of a single calculation job. get_val copies the input controls into
' the shared arrays datf, dati1 and dati2 (plus title), and show_dat copies them back. The same
' arrays are handed to the Base routines that calculate, store, read, import and export records.
' counter holds the number of stored records and drives set_stat, which switches every
' record-dependent menu and toolbar button; t_count counts writes not yet saved and triggers the
' confirmation prompts. frm_act is set to 1 while code fills controls so the CheckedChanged
' handlers skip their work, and pic_flag chooses what picShape paints.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the current inputs and runs the calculation, returning 1 on success and 0 on failure.
    ''' Base.base_a_150 reports success with a positive result. On failure all 54 result labels are
    ''' blanked, so stale results from an earlier run never stay next to changed inputs.
    ''' </summary>
    Private Function do_calc() As Integer
        Dim i As Integer
        get_val()
        If Base.base_a_150(datf, dati1, dati2, resf, resi, ls, kei_mat) > 0 Then
            show_res()
            ' In shape view the picture depends on datf, which get_val has just refreshed, so it
            ' is wiped and repainted through picShape_Paint.
            If pic_flag = 1 Then
                pic_clear()
                picShape.Refresh()
            End If
            Return 1
        End If
        For i = 0 To 53
            lblResf(i).Text = ""
        Next
        ' Only clears here, without a Refresh, so the shape box stays white until the next paint.
        If pic_flag = 1 Then
            pic_clear()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Loads record n from the stored job into the shared arrays and title; callers display it with
    ''' show_dat only when the result is positive.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        Return Base.base_a_ref(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n)
    End Function

    ''' <summary>
    ''' Stores the shared arrays and title as record n; mnuWrite passes counter + 1 to append after
    ''' the last record.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        Return Base.base_a_170(datf, dati1, dati2, resf, resi, ls, title, kei_mat, n, 0)
    End Function

    ''' <summary>
    ''' Copies every input control into the shared arrays, with show_dat as its mirror image; any
    ''' new input must be added to both, at the same index. Indexes 0, 11 and 12 of dati2 are not
    ''' touched here and keep whatever the last read or calculation left in them.
    ''' </summary>
    Private Sub get_val()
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
        datf(17) = str_to_float(cboFc.Text)
        datf(18) = str_to_float(cboGamma.Text)

        ' The numeric controls' Value is assigned directly into the integer array.
        dati1(0) = txtDati0.Value
        dati1(1) = txtDati1.Value

        dati2(1) = cboBar0.SelectedIndex
        dati2(2) = cboBar1.SelectedIndex
        dati2(3) = bool_to_int(chkHenshin.Checked)
        dati2(4) = bool_to_int(chkXY.Checked)
        ' Stored inverted: a checked chkPitch is saved as 0, and show_dat applies Not again on the
        ' way back.
        dati2(5) = bool_to_int(Not chkPitch.Checked)
        dati2(6) = bool_to_int(chkHook.Checked)
        dati2(7) = bool_to_int(chkWeight1.Checked)
        dati2(8) = bool_to_int(chkWeight2.Checked)
        dati2(9) = bool_to_int(chkWeight3.Checked)
        dati2(13) = bool_to_int(chkFuchaku.Checked)
        dati2(10) = cboXY.SelectedIndex
        ' When chkXY is checked, the second bar selection is forced to equal the first. This
        ' matches set_ctr, which disables cboBar1 in that state, so a stale cboBar1 choice never
        ' reaches the calculation.
        If dati2(4) > 0 Then dati2(2) = dati2(1)

        title = txtTitle.Text

    End Sub

    ''' <summary>
    ''' Applies the enable rules that depend on checkboxes. The four inputs datf(11) to datf(14) and
    ''' their captions are usable only while chkHenshin is checked, and cboBar1 only while chkXY is
    ''' unchecked. It must be called again after show_dat, because frm_act blocks the chkHenshin
    ''' handler while controls are filled.
    ''' </summary>
    Private Sub set_ctr()
        Dim flg_tmp As Boolean
        flg_tmp = chkHenshin.Checked
        txtDatf11.Enabled = flg_tmp
        txtDatf12.Enabled = flg_tmp
        txtDatf13.Enabled = flg_tmp
        txtDatf14.Enabled = flg_tmp
        lblDatf11.Enabled = flg_tmp
        lblDatf12.Enabled = flg_tmp
        lblDatf13.Enabled = flg_tmp
        lblDatf14.Enabled = flg_tmp
        cboBar1.Enabled = Not chkXY.Checked
    End Sub

    ''' <summary>
    ''' Refreshes menus, toolbar buttons, the record count label and the caption from counter. With
    ''' no records, every command that needs stored data is disabled and cur_name is cleared, so the
    ''' next Save falls back to the name dialog.
    ''' </summary>
    Private Sub set_stat()
        Dim flg_mode As Boolean
        If counter = 0 Then
            cur_name = "" : flg_mode = False
        Else
            flg_mode = True
        End If
        lblCount.Text = counter
        mnuCopy1.Enabled = flg_mode
        mnuCopy2.Enabled = flg_mode
        mnuSort.Enabled = flg_mode
        mnuUpdate.Enabled = flg_mode
        mnuDelete.Enabled = flg_mode
        mnuPrint.Enabled = flg_mode
        mnuDataPrint.Enabled = flg_mode
        mnuPreview.Enabled = flg_mode
        mnuName.Enabled = flg_mode
        mnuSave.Enabled = flg_mode
        mnuSaveZip.Enabled = flg_mode
        mnuExpXml.Enabled = flg_mode
        mnuNameOld.Enabled = flg_mode
        mnuPdf.Enabled = flg_mode
        ' ToolBar1 buttons 1 to 4 map to Save, Print, Preview and Copy (see ToolBar1_ButtonClick);
        ' button 0, Open, stays enabled.
        ToolBar1.Buttons.Item(1).Enabled = flg_mode
        ToolBar1.Buttons.Item(2).Enabled = flg_mode
        ToolBar1.Buttons.Item(3).Enabled = flg_mode
        ToolBar1.Buttons.Item(4).Enabled = flg_mode
        ' ToolBar2 button 1 opens the update window; button 0, Write, stays enabled so the first
        ' record can be added.
        ToolBar2.Buttons.Item(1).Enabled = flg_mode
        Me.Text = frm_caption()
    End Sub


    ''' <summary>
    ''' Fills the input controls from the shared arrays. frm_act is 1 for the whole fill so that
    ''' setting chkHenshin or the radio buttons does not run their handlers halfway through.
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
        ' Values are formatted with float_to_str(value, 0) and written into the combos' Text, so a
        ' value not in the cboFc list is still shown.
        cboFc.Text = float_to_str(datf(17), 0)
        cboGamma.Text = float_to_str(datf(18), 0)

        txtDati0.Value = dati1(0)
        txtDati1.Value = dati1(1)

        cboBar0.SelectedIndex = dati2(1)
        cboBar1.SelectedIndex = dati2(2)
        chkHenshin.Checked = int_to_bool(dati2(3))
        chkXY.Checked = int_to_bool(dati2(4))
        chkPitch.Checked = Not int_to_bool(dati2(5))
        chkHook.Checked = int_to_bool(dati2(6))
        chkWeight1.Checked = int_to_bool(dati2(7))
        chkWeight2.Checked = int_to_bool(dati2(8))
        chkWeight3.Checked = int_to_bool(dati2(9))
        chkFuchaku.Checked = int_to_bool(dati2(13))
        cboXY.SelectedIndex = dati2(10)

        txtTitle.Text = title

        frm_act = 0
    End Sub

    ''' <summary>
    ''' Formats the calculation results into the 54 labels of lblResf. Base base_a_dsp fills dsp_f
    ''' with one flag per label and leaves the display strings in m_dsp. A nonzero flag turns its
    ''' value red. The array is declared with upper bound 53, giving 54 slots for indexes 0 to 53.
    ''' </summary>
    Private Sub show_res()
        Dim dsp_f(53) As Integer
        Dim i As Integer
        base_a_dsp(datf, dati2, resf, resi, ls, dsp_f, 53)
        For i = 0 To 53
            lblResf(i).Text = m_dsp(i)
            If dsp_f(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
        ' dati2(13) comes from chkFuchaku. When it is set, the headings switch to the τa2 and
        ' 0.8fa forms; otherwise both pairs show τa1 and fa.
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
    ''' Shows the record update window, first saving the main window position into cur_left and
    ''' cur_top. While load0 is 0 the window is shown for the first time; after that the existing
    ''' instance is made visible and brought to the front.
    ''' </summary>
    Private Sub show_update()

        cur_left = Me.Left
        cur_top = Me.Top
        If load0 = 0 Then
            frmUpdate.Show()
        Else
            frmUpdate.Visible = True
            frmUpdate.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes menu state and hides the update window once no records remain, but only if that
    ''' window has already been loaded.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Paints the picture box white through a temporary Graphics object that is disposed at once.
    ''' Nothing is kept, so callers follow with Refresh to let picShape_Paint draw the proper
    ''' content.
    ''' </summary>
    Private Sub pic_clear()
        Dim objGr As System.Drawing.Graphics
        objGr = picShape.CreateGraphics
        objGr.Clear(System.Drawing.Color.White)
        objGr.Dispose()
    End Sub


    '<=======================================================================>
    '   frmMain イベント処理系
    '<=======================================================================>

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Sets up the job identity, dialogs, control arrays, tooltips, combo contents and default
        ' inputs, then processes any command-line file. The order matters: the defaults are set
        ' while frm_act is 1 and set_ctr runs before frm_act returns to 0.
        Dim i As Integer

        job_id = 10
        mode = 0
        job_name = "独立基礎の設計"
        pr_caption = job_name

        ext_def()

        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top

        ' Base.dllから呼ばれるProject側のルーチンをセット
        Base.frmMain = Me

        ' Open File Dialオブジェクトのディレクトリとフィルターをセット 
        OpenFileDialog1.InitialDirectory = cur_dir
        ' Both file dialogs share the job's extension filter from get_ext_name, while the XML
        ' import and PDF export dialogs use fixed filters.
        SaveFileDialog1.InitialDirectory = cur_dir
        OpenFileDialog1.Filter = get_ext_name()
        OpenFileDialog1.FilterIndex = 1
        SaveFileDialog1.Filter = get_ext_name()
        SaveFileDialog1.FilterIndex = 1
        OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
        OpenFileDialog2.FilterIndex = 1
        SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
        SaveFileDialog2.FilterIndex = 1

        'データ出力項目 
        lblResf(0) = lblResf0
        ' Collecting the designer labels into lblResf lets do_calc, show_res and mnuWrite address
        ' all 54 result labels by index in a loop.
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
        For i = 0 To 53
            lblResf(i).Text = ""
        Next i

        ' Tooltips are set for lblDatf0 to lblDatf9 and lblDatf11 to lblDatf16; lblDatf10 gets
        ' none.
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

        ' Both bar combos get the same 11 entries, Base.bar_d_c(0) to bar_d_c(10). As a result,
        ' the SelectedIndex values in dati2(1) and dati2(2) are positions in that list.
        For i = 0 To 10
            cboBar0.Items.Add(Base.bar_d_c(i))
            cboBar1.Items.Add(Base.bar_d_c(i))
        Next
        cboFc.Items.Clear()
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")
        ' Sets only the text, so the strength value starts as "21" with the list offered for other
        ' choices; get_val reads cboFc.Text, not the selected index.
        cboFc.Text = "21"

        frm_act = 1
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        ' txtDatf8 starts at "80". mnuWrite never clears it, so it carries over from one record to
        ' the next.
        txtDatf8.Text = "80"
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf12.Text = ""
        txtDatf13.Text = ""
        txtDatf14.Text = ""
        txtDatf15.Text = ""
        txtDatf16.Text = ""
        cboBar0.SelectedIndex = 1
        cboBar1.SelectedIndex = 1
        cboXY.SelectedIndex = 0
        chkHenshin.Checked = True
        chkXY.Checked = True
        chkPitch.Checked = True
        picDirX1.Image = ImageList3.Images(0)
        picDirY1.Image = ImageList3.Images(1)
        radPic0.Checked = True
        set_ctr()
        frm_act = 0

        ' kei_mat is filled before any command-line import, because base_a_200 receives it along
        ' with the data arrays.
        get_kei_mat(kei_mat)

        Dim tmpFile As String
        ' An XML path on the command line is imported exactly as in mnuImpXML_Click. A positive
        ' count from base_a_200 becomes counter, and cur_name is cleared so the imported data is
        ' saved under a new name.
        If get_command_line_xml(tmpFile) Then
            XmlFileName = tmpFile
            Dim tmpcnt As Integer = Base.base_a_200(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            If tmpcnt > 0 Then
                counter = tmpcnt
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        Else
            If get_command_line() Then
                'ファイルを新規開始した場合
                show_update()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each return to the main window resets mode and refreshes menus. This picks up any change to
    ''' counter made elsewhere, for example in the update window, and hides that window when no
    ''' records remain.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        mode = 0
        update_stat()
    End Sub

    ''' <summary>
    ''' Saves the window position for the next start, then disposes the update window along with the
    ''' main one.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        put_win_pos(Me.Left, Me.Top, 0, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' Asks about unsaved records only when t_count is above zero. An answer of 0 saves first; the
    ''' close is still cancelled if no file name resulted, for example when the Save As dialog was
    ''' dismissed. An answer of -1 cancels the close, and any other answer closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ans As Integer
        If t_count > 0 Then
            ans = inf_100(9)
            If ans = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                If cur_name = "" Then Cancel = True
            ElseIf ans = -1 Then
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    '<=======================================================================>
    '   frmMain Menu処理系
    '<=======================================================================>

    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        ' Clearing starts a new job. If unsaved records exist and inf_100(10) returns 0, nothing
        ' happens; otherwise t_count is reset, so the closing prompt no longer fires for discarded
        ' records.
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        ' counter = 0 makes update_stat disable the record commands, clear cur_name and hide the
        ' update window.
        counter = 0
        current = 0
        update_stat()
    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click

        ' Uses the same discard prompt as New, but leaves t_count unchanged.
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        'ファイラーの初期ディレクトリセット
        OpenFileDialog1.InitialDirectory = cur_dir
        ' File name, name and directory are taken over only when read_data reports a positive
        ' result; a failed read keeps the previous file identity.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both Save As items, telling them apart by the sender's menu text; that late-bound
    ''' .text access relies on Option Strict Off. For the old format, base_a_old_file is called with
    ''' 1 before writing and with 2 after the recent-file list is updated.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim old As Integer
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            old = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If old = 1 Then Base.base_a_old_file(1)
            write_data(SaveFileDialog1.FileName, old, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)

            RC6Mod.put_recent_file()

            If old = 1 Then Base.base_a_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' A job without a name goes through Save As. Otherwise the target is checked with QueryZip:
    ''' for an archive the data is written to the temporary FilTmp and then put back into the
    ''' existing zip; for anything else it is written in place.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If (cur_name = "") Then
            mnuName_Click(eventSender, eventArgs)
        Else
            If QueryZip(cur_path) Then
                write_data(FilTmp, 0, 2)
                Dim wzip As New frmWriteZip
                Call wzip.OverwriteZipFile(cur_path, cur_name)
                wzip.Dispose()
            Else
                write_data(cur_path, 0, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' frmReadZip supplies the extracted data in FilTmp when nStat is positive. cur_path then
    ''' points at the archive itself, while cur_name comes from the file inside it. The temporary
    ''' file is deleted whether or not read_data accepted it.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        Dim zip As New frmReadZip
        Call zip.OpenZipFile()
        If zip.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = zip.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(zip.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            System.IO.File.Delete(FilTmp)
        End If
        zip.Dispose()
    End Sub

    ''' <summary>
    ''' The data is written to FilTmp before frmWriteZip asks for a destination, so the archive can
    ''' be built from that file. The file identity changes only if nStat comes back positive.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        write_data(FilTmp, 0, 2)
        Dim wzip As New frmWriteZip
        Call wzip.SaveZipFile()
        If wzip.nStat > 0 Then
            cur_path = wzip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(wzip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        wzip.Dispose()
    End Sub

    ''' <summary>
    ''' Export requires at least one stored record; with none, err_100(12, 0) reports it. base_a_190
    ''' runs only after load_exp_xml returns a positive result.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() > 0 Then
            Base.base_a_190(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If
        ' The dialog starts in the folder of the last imported XML file.
        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' base_a_200 takes no file name, so it depends on XmlFileName being set on the line
            ' before.
            Dim tmpcnt As Integer = Base.base_a_200(datf, dati1, dati2, resf, resi, ls, title, kei_mat)
            ' A positive count becomes counter; cur_name is cleared so the imported records are
            ' not saved over the previously opened file.
            If tmpcnt > 0 Then
                counter = tmpcnt
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocked in trial mode. Otherwise the chosen path is kept in PdfFileName, which base_a_pdf
    ''' uses because it receives no arguments, and which sets the starting folder next time.
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            Base.base_a_pdf()
        End If
    End Sub

    ''' <summary>
    ''' Blocked in trial mode. Each call starts from fresh PrinterSettings, and the page and data
    ''' counters are reset to 1 before the job starts.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pr_page_count = 1 : pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Shows a modal preview of PrintDocument1. Closing it with OK goes through mnuPrint_Click, so
    ''' the trial check and print dialog still apply.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim mina As New frmPreview()
        pr_page_count = 1 : pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        mina.PrintPreviewControl1.Document = PrintDocument1
        If mina.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        mina.Dispose()
    End Sub

    ''' <summary>
    ''' job_flg is preset to -1 and set by load_print_data. A value of 1 prints directly; anything
    ''' else goes to preview. pr_some_data is 1 only during that call and is reset on every path.
    ''' </summary>
    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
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
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the last stored record, index counter, back into the inputs; set_ctr runs afterwards
    ''' because show_dat suppresses the chkHenshin handler.
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' load_title leaves the chosen record number in job_flg, which was preset to -1; that record
    ''' is then loaded like in mnuCopy1.
    ''' </summary>
    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        job_flg = -1
        If load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a successful deletion job_flg holds the new record count, which becomes counter before
    ''' the menus are refreshed.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If load_delete() > 0 Then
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
        do_calc()
    End Sub

    ''' <summary>
    ''' Appends the current inputs as record counter + 1. On success the per-record inputs are
    ''' cleared, while settings carry over: txtDatf8, txtDatf10, the combos and the checkboxes.
    ''' </summary>
    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        Dim i As Integer
        get_val()
        If do_write(counter + 1) > 0 Then
            counter = counter + 1
            title = ""
            txtDatf0.Text = ""
            txtDatf1.Text = ""
            txtDatf2.Text = ""
            txtDatf3.Text = ""
            txtDatf4.Text = ""
            txtDatf5.Text = ""
            txtDatf6.Text = ""
            txtDatf7.Text = ""
            txtDatf9.Text = ""
            txtDatf11.Text = ""
            txtDatf12.Text = ""
            txtDatf13.Text = ""
            txtDatf14.Text = ""
            txtDatf15.Text = ""
            txtDatf16.Text = ""
            txtDati0.Value = 0
            txtDati1.Value = 0

            ' Zeroes datf(0) to datf(16) except indexes 8 and 10, keeping the array in step with
            ' the two text boxes left filled.
            For i = 0 To 16
                If i <> 8 And i <> 10 Then datf(i) = 0
            Next i

            For i = 0 To 53
                lblResf(i).Text = ""
            Next i

            ' Each successful write raises t_count, which later triggers the unsaved-data prompts.
            txtTitle.Text = title : t_count = t_count + 1
            update_stat()
            ' In shape view the display returns to the explanatory figure. pic_flag is reset by
            ' hand while frm_act is 1, so the radio handler does not run during the change.
            If pic_flag = 1 Then
                frm_act = 1 : pic_flag = 0 : radPic0.Checked = True
                frm_act = 0 : pic_clear()
                picShape.Refresh()
            End If

        End If
    End Sub

    '<=======================================================================>
    '   frmMain Toolbar処理系
    '<=======================================================================>

    Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
        load_mat2()
    End Sub

    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
        If help_file <> "" Then
            System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are dispatched by position, so reordering ToolBar1 also requires changing these
        ' cases and the indexes in set_stat.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                mnuOpen_Click(Sender, e)
            Case 1
                mnuSave_Click(Sender, e)
            Case 2
                mnuPrint_Click(Sender, e)
            Case 3
                mnuPreview_Click(Sender, e)
            Case 4
                mnuCopy1_Click(Sender, e)
        End Select
    End Sub

    Private Sub ToolBar2_ButtonClick(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
        Select Case ToolBar2.Buttons.IndexOf(e.Button)
            Case 0
                mnuWrite_Click(Sender, e)
            Case 1
                mnuUpdate_Click(Sender, e)
        End Select
    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        mnuCalc_Click(eventSender, eventArgs)
    End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
        load_mat1(kei_mat)
    End Sub

    ''' <summary>
    ''' Paints the explanatory figure when pic_flag is 0; otherwise it paints the shape built from
    ''' the current datf values.
    ''' </summary>
    Private Sub picShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picShape.Paint
        Dim objGr As System.Drawing.Graphics
        If pic_flag = 0 Then
            objGr = e.Graphics()
            Base.base_a_draw_exp(objGr)
        Else
            objGr = e.Graphics()
            Base.base_a_draw_shape(objGr, datf)
        End If
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons, so it runs for the one that unchecks and the one that checks.
    ''' The result is the same each time because it only reads radPic0. get_val runs before
    ''' switching to shape view so datf reflects the inputs being drawn.
    ''' </summary>
    Private Sub radPic0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radPic0.CheckedChanged, radPic1.CheckedChanged
        If frm_act = 0 Then
            If radPic0.Checked = True Then
                pic_flag = 0
            Else
                pic_flag = 1 : get_val()
            End If
            pic_clear()
            picShape.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the enable rules when the user toggles the box, but not while show_dat or the load
    ''' code is filling controls.
    ''' </summary>
    Private Sub chkHenshin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHenshin.CheckedChanged
        If frm_act = 0 Then set_ctr()
    End Sub

End Class
