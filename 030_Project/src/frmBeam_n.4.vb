' Runs the input, calculation and file handling for a beam design form. get_val copies the form's
' controls into the shared arrays datf1, datf2, dati and opt and the string title, and show_dat
' copies them back. Calculation, record read and record write work only on those arrays, so
' get_val must run before do_calc or do_write, and show_dat then set_ctr must run after a record
' is read. counter holds the number of stored records and t_count the number of writes not yet
' saved; set_stat and update_stat turn counter into menu and toolbar state. frm_act is set to 1
' around every block that changes controls from code.
Option Strict Off
Option Explicit On
Partial Public Class frmBeam_n
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls get_val so beam_n_150 sees the current inputs; a positive result shows the results and
    ''' returns 1, otherwise all 28 result labels are blanked and 0 is returned, so no result from
    ''' an earlier run stays on screen.
    ''' </summary>
    Private Function do_calc() As Integer
        get_val()
        If Beam_n.beam_n_150(datf1, datf2, dati, opt, resf, resi) > 0 Then
            show_res()
            do_calc = 1
        Else
            For i As Integer = 0 To 27
                lblResf(i).Text = ""
            Next i
            do_calc = 0
        End If
    End Function

    ''' <summary>
    ''' Loads record n into the shared arrays and title through beam_n_ref and passes its result on;
    ''' callers treat a positive value as success and only then refresh the form.
    ''' </summary>
    Private Function do_read(ByVal n As Integer) As Integer
        do_read = beam_n_ref(datf1, datf2, dati, opt, resf, resi, title, n)
    End Function

    ''' <summary>
    ''' Stores the arrays as record n through beam_n_170; mnuWrite_Click passes counter + 1, so each
    ''' new record goes after the last one.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = beam_n_170(datf1, datf2, dati, opt, resf, resi, title, n, 0)
    End Function

    ''' <summary>
    ''' With counter at zero, every menu item and toolbar button that needs a stored record is
    ''' disabled. cur_name is cleared, so mnuSave_Click will ask for a file name. The caption is
    ''' refreshed last because frm_frm_caption can depend on cur_name.
    ''' </summary>
    Private Sub set_stat()
        Dim is_enable As Boolean

        If counter = 0 Then
            cur_name = ""
            is_enable = False
        Else
            is_enable = True
        End If
        lblCount.Text = counter
        mnuCopy1.Enabled = is_enable
        mnuCopy2.Enabled = is_enable
        mnuSort.Enabled = is_enable
        mnuUpdate.Enabled = is_enable
        mnuDelete.Enabled = is_enable
        mnuPrint.Enabled = is_enable
        mnuDataPrint.Enabled = is_enable
        mnuPreview.Enabled = is_enable
        mnuName.Enabled = is_enable
        mnuSave.Enabled = is_enable
        mnuSaveZip.Enabled = is_enable
        mnuExpXml.Enabled = is_enable
        mnuNameOld.Enabled = is_enable
        mnuPdf.Enabled = is_enable
        ToolBar1.Buttons(1).Enabled = is_enable
        ToolBar1.Buttons(2).Enabled = is_enable
        ToolBar1.Buttons(3).Enabled = is_enable
        ToolBar1.Buttons(4).Enabled = is_enable
        ToolBar2.Buttons(1).Enabled = is_enable
        Me.Text = frm_caption()
    End Sub

    ''' <summary>
    ''' Copies the form into the arrays in one direction only; any change here must be mirrored in
    ''' show_dat, which reads the same slots back.
    ''' </summary>
    Private Sub get_val()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        For i = 0 To 12
            datf1(i) = str_to_float(txtDatf1(i).Text)
        Next i
        ' The six txtSvf boxes go to datf1 slots 14 to 19, not in box order (txtSvf10 to 16,
        ' txtSvf12 to 14, txtSvf13 to 15). Slot 13 is never read from a control.
        datf1(16) = str_to_float(txtSvf10.Text)
        datf1(14) = str_to_float(txtSvf12.Text)
        datf1(15) = str_to_float(txtSvf13.Text)
        datf1(17) = str_to_float(txtSvf14.Text)
        datf1(18) = str_to_float(txtSvf15.Text)
        datf1(19) = str_to_float(txtSvf16.Text)

        dati(11) = cboInpShape.SelectedIndex
        dati(12) = cboInpSize.SelectedIndex
        ' Both checkboxes are stored inverted: checked gives 0 and unchecked gives 1; show_dat
        ' inverts them back.
        dati(9) = bool_to_int(Not chkWeb.Checked)
        dati(10) = bool_to_int(Not chkJoint.Checked)
        opt(6) = cboBoltNum.SelectedIndex

        opt(7) = bool_to_int(chkSnow.Checked)
        opt(0) = cboSteelMat0.SelectedIndex
        opt(5) = cboSteelMat1.SelectedIndex
        opt(4) = cboBolt.SelectedIndex
        ' The scallop flag is stored as a number: 1.1 when checked, 0 when not. show_dat tests for
        ' more than 1, so any stored value of 1 or less reads back as unchecked.
        If chkScallop.Checked Then
            datf1(20) = 1.1
        Else
            datf1(20) = 0
        End If

        ' dati(i) is member i's shape index and dati(3 + i) its index in the full section list,
        ' shp_num(shape) + combo index - 1. For example, shp_num = 24 with combo index 3 gives 26;
        ' show_dat reverses this with dati(3 + i) - shp_num + 1.
        For i = 0 To 2
            dati(i) = cboShape(i).SelectedIndex
            dati(3 + i) = shp_num(dati(i)) + cboMem(i).SelectedIndex - 1
        Next i
        ' Mode 2 in either combo gives all three members member 0's shape, and mode 1 copies it to
        ' member 2 only. Because a shared size is tested as well, sharing sizes always forces the
        ' shapes to be shared.
        If dati(11) = 2 Or dati(12) = 2 Then
            dati(1) = dati(0)
            dati(2) = dati(0)
        ElseIf dati(11) = 1 Or dati(12) = 1 Then
            dati(2) = dati(0)
        End If
        ' The same sharing rule, applied to the section indices in slots 3 to 5.
        If dati(12) = 1 Then
            dati(5) = dati(3)
        ElseIf dati(12) = 2 Then
            dati(4) = dati(3)
            dati(5) = dati(3)
        End If

        ' Row i of datf2 is cleared and then filled from source row k: row i itself, row 0 when
        ' sizes are fully shared, or row 0 for member 2 in size mode 1. Shape 3 takes four typed
        ' values from row k's text boxes, and shape 5 takes five values from hp_shape at section
        ' dati(3 + k); any other shape leaves zeros. For example, with dati(12) = 1 and i = 2, a
        ' shape-3 member 2 takes txtDatf2(0, 0..3).
        For i = 0 To 2
            For j = 0 To 4
                datf2(i, j) = 0
            Next j
            k = i
            If dati(12) = 1 And i = 2 Then
                k = 0
            ElseIf dati(12) = 2 Then
                k = 0
            End If
            If dati(i) = 3 Then
                For j = 0 To 3
                    datf2(i, j) = str_to_float(txtDatf2(k, j).Text)
                Next j
            ElseIf dati(i) = 5 Then
                For j = 0 To 4
                    datf2(i, j) = hp_shape(dati(3 + k), j)
                Next j
            End If
        Next i

        title = txtTitle.Text

    End Sub

    ''' <summary>
    ''' Sets which controls are enabled from the combos and the shape array, not from dati. vis
    ''' covers the shape combos and vis2 the member combos, following the sharing modes used in
    ''' get_val: mode 2 turns off members 1 and 2, and mode 1 turns off member 2. Shape 4 on member
    ''' 0 counts as mode 2 for both.
    ''' </summary>
    Private Sub set_ctr()
        Dim vis(2) As Boolean
        Dim vis2(2) As Boolean
        Dim b As Boolean
        Dim i As Integer
        Dim j As Integer

        For i = 0 To 2
            vis(i) = True
            vis2(i) = True
        Next i
        If cboInpShape.SelectedIndex = 2 Or shape(0) = 4 Then
            vis(1) = False
            vis(2) = False
        ElseIf cboInpShape.SelectedIndex = 1 Then
            vis(2) = False
        End If
        If cboInpSize.SelectedIndex = 2 Or shape(0) = 4 Then
            vis2(1) = False
            vis2(2) = False
        ElseIf cboInpSize.SelectedIndex = 1 Then
            vis2(2) = False
        End If

        For i = 0 To 2
            cboShape(i).Enabled = vis(i)
            cboMem(i).Enabled = vis2(i)
            b = vis2(i)
            ' Dimension boxes are enabled only when that member's combo is enabled and its shape
            ' is 3. Disabled boxes are emptied, which matches get_val reading them only for shape
            ' 3.
            If b And shape(i) <> 3 Then
                b = False
            End If
            For j = 0 To 3
                txtDatf2(i, j).Enabled = b
                If Not b Then txtDatf2(i, j).Text = ""
            Next j
        Next i

        ' Shape 4 on member 0 forces both modes to 2 and locks both combos. frm_act is held at 1
        ' during these selections, the same bracket used in show_dat and set_memb_list.
        If shape(0) = 4 Then
            frm_act = 1
            cboInpShape.SelectedIndex = 2
            cboInpSize.SelectedIndex = 2
            cboInpShape.Enabled = False
            cboInpSize.Enabled = False
            frm_act = 0
        Else
            cboInpShape.Enabled = True
            cboInpSize.Enabled = True
        End If

        ' With shape 4 on member 0, all joint, bolt and extra load inputs are disabled; their text
        ' stays, and get_val still reads it.
        If shape(0) <> 4 Then
            b = True
        Else
            b = False
        End If
        txtDatf11.Enabled = b
        txtDatf12.Enabled = b
        LabelLj1.Enabled = b
        LabelLj2.Enabled = b
        cboSteelMat1.Enabled = b
        LabelSteelMat1.Enabled = b
        cboBolt.Enabled = b
        LabelBolt.Enabled = b
        txtSvf10.Enabled = b
        LabelBoltHole.Enabled = b
        txtSvf12.Enabled = b
        LabelSvf12.Enabled = b
        txtSvf13.Enabled = b
        LabelSvf13.Enabled = b
        txtSvf14.Enabled = b
        LabelNL.Enabled = b
        txtSvf15.Enabled = b
        LabelNE.Enabled = b
        txtSvf16.Enabled = b
        LabelSvf16.Enabled = b
        LabelComment.Enabled = b
        chkWeb.Enabled = b
        chkJoint.Enabled = b
        cboBoltNum.Enabled = b
        LabelBoltNum.Enabled = b

        ' Because this runs last, the scallop checkbox alone decides whether txtSvf12 is enabled.
        If chkScallop.Checked Then
            txtSvf12.Enabled = False
        Else
            txtSvf12.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reverses get_val, with frm_act held at 1 for the whole refresh.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer
        Dim j As Integer

        frm_act = 1
        For i = 0 To 12
            txtDatf1(i).Text = float_to_str(datf1(i), 0)
        Next i
        txtSvf10.Text = float_to_str(datf1(16), 0)
        txtSvf12.Text = float_to_str(datf1(14), 0)
        txtSvf13.Text = float_to_str(datf1(15), 0)
        txtSvf14.Text = float_to_str(datf1(17), 0)
        txtSvf15.Text = float_to_str(datf1(18), 0)
        txtSvf16.Text = float_to_str(datf1(19), 0)

        cboInpShape.SelectedIndex = dati(11)
        cboInpSize.SelectedIndex = dati(12)
        chkWeb.Checked = Not int_to_bool(dati(9))
        chkJoint.Checked = Not int_to_bool(dati(10))
        cboBoltNum.SelectedIndex = opt(6)

        chkSnow.Checked = int_to_bool(opt(7))
        cboSteelMat0.SelectedIndex = opt(0)
        cboSteelMat1.SelectedIndex = opt(5)
        cboBolt.SelectedIndex = opt(4)
        ' Matches the 1.1 or 0 that get_val writes to datf1(20).
        If datf1(20) > 1 Then
            chkScallop.Checked = True
        Else
            chkScallop.Checked = False
        End If

        ' The shape array is updated before set_memb_list because that routine builds the list
        ' from shape(i). set_memb_list sets frm_act back to 0 when it returns, so it is raised
        ' again on the next line.
        For i = 0 To 2
            cboShape(i).SelectedIndex = dati(i)
            shape(i) = dati(i)
            set_memb_list(i)
            frm_act = 1
            ' For a listed shape, the combo index is recovered from the section index. Shape 3 has
            ' only a blank list entry, so its typed dimensions are restored instead.
            If dati(i) <> 3 Then
                cboMem(i).SelectedIndex = dati(3 + i) - shp_num(dati(i)) + 1
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next j
            Else
                For j = 0 To 3
                    txtDatf2(i, j).Text = float_to_str(datf2(i, j), 0)
                Next j
            End If
        Next i

        txtTitle.Text = title
        frm_act = 0
    End Sub

    ''' <summary>
    ''' beam_n_dsp fills m_dsp and one flag per slot from 0 to MAX_RESF; a nonzero flag paints that
    ''' label red. The loop relies on MAX_RESF not being more than 27, the last entry in lblResf.
    ''' </summary>
    Private Sub show_res()
        Dim i As Integer
        Dim flg(MAX_RESF) As Integer

        beam_n_dsp(resf, resi, flg, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If flg(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds member combo n for shape(n). Shape 3 gets one blank entry and returns early. Every
    ''' other shape gets shp_list(0) first and then a contiguous range: 1..23, 24..48, 49..73,
    ''' 74..shp_num(6) - 1, or h_pat entries from shp_num(6). Combo index m &gt; 0 therefore shows
    ''' shp_list(i1 + m - 1); for example, shape 1 with index 2 shows shp_list(25).
    ''' </summary>
    Private Sub set_memb_list(ByVal n As Integer)
        Dim i As Integer
        Dim i1 As Integer
        Dim i2 As Integer

        frm_act = 1
        cboMem(n).Items.Clear()
        If shape(n) = 3 Then
            cboMem(n).Items.Add(" ")
            frm_act = 0
            Exit Sub
        Else
            cboMem(n).Items.Add(shp_list(0))
        End If

        Select Case shape(n)
            Case 0
                i1 = 1
                i2 = 23
            Case 1
                i1 = 24
                i2 = 48
            Case 2
                i1 = 49
                i2 = 73
            Case 4
                i1 = 74
                i2 = shp_num(6) - 1
            Case 5
                i1 = shp_num(6)
                i2 = i1 + h_pat - 1
        End Select

        For i = i1 To i2
            cboMem(n).Items.Add(shp_list(i))
        Next
        cboMem(n).SelectedIndex = 0

        frm_act = 0
    End Sub

    ''' <summary>
    ''' Saves this form's position in cur_left and cur_top before showing frmUpdate. A load0 of 0
    ''' means frmUpdate has not been shown yet, so it is shown; otherwise it is made visible and
    ''' brought forward.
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
    ''' Once frmUpdate has been loaded, it is hidden when no records remain.
    ''' </summary>
    Private Sub update_stat()
        set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the job identity and file extension, restores the window position and builds the
    ''' control arrays from the designer fields. The control arrays must exist before any routine
    ''' above runs. Defaults are then set with frm_act at 1, and set_ctr sets the enabled states.
    ''' Last, an XML argument on the command line is imported, or a plain command line is handled
    ''' through shape_check.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim s As String
        Dim i As Integer

        job_id = 5
        mode = KMODE.u_mode
        job_name = "大梁の設計"
        pr_caption = job_name

        ext_def()
        set_stat()
        Me.Left = cur_left
        Me.Top = cur_top

        ' Publishes this instance in the shared frmMain reference.
        frmMain = Me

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

        ' The label order must match the result slots that beam_n_dsp fills.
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

        For i = 0 To 27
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

        For i = 0 To 12
            txtDatf1(i).Text = ""
        Next i

        ' Rows are members and columns are the four typed dimensions; datf2's fifth column is
        ' filled only from hp_shape.
        txtDatf2(0, 0) = txtDatf20
        txtDatf2(0, 1) = txtDatf21
        txtDatf2(0, 2) = txtDatf22
        txtDatf2(0, 3) = txtDatf23
        txtDatf2(1, 0) = txtDatf24
        txtDatf2(1, 1) = txtDatf25
        txtDatf2(1, 2) = txtDatf26
        txtDatf2(1, 3) = txtDatf27
        txtDatf2(2, 0) = txtDatf28
        txtDatf2(2, 1) = txtDatf29
        txtDatf2(2, 2) = txtDatf210
        txtDatf2(2, 3) = txtDatf211

        Dim j As Integer
        For i = 0 To 2
            For j = 0 To 3
                txtDatf2(i, j).Text = ""
            Next j
        Next i

        ' Defaults for the fields that get_val stores in datf1 slots 16, 14 and 15.
        txtSvf10.Text = "2"
        txtSvf12.Text = "1"
        txtSvf13.Text = "1"
        txtSvf14.Text = ""
        txtSvf15.Text = ""
        txtSvf16.Text = ""

        cboShape(0) = cboShape0
        cboShape(1) = cboShape1
        cboShape(2) = cboShape2
        cboMem(0) = cboMem0
        cboMem(1) = cboMem1
        cboMem(2) = cboMem2

        ' The extra shape entry is added after the items set in the designer, so its index comes
        ' after theirs.
        For i = 0 To 2
            cboShape(i).Items.Add("H-特殊")
        Next i

        ' This caption must match, character for character, the text that mnuName_Click compares
        ' against, because that handler chooses its mode by menu text.
        mnuSaveMat.Text = "形鋼リストを含めて保存(&T)..."

        For i = 0 To 4
            cboBolt.Items.Add(blt_c(i))
        Next i

        ' Presets slots 13 to 15 to 1. get_val later overwrites 14 and 15 from txtSvf12 and
        ' txtSvf13, but never 13.
        For i = 13 To 15
            datf1(i) = 1
        Next i
        ToolTip1.SetToolTip(LabelL, "スパン長")
        ToolTip1.SetToolTip(LabelLb, "圧縮フランジの支点間距離")
        ToolTip1.SetToolTip(LabelML, "長期の曲げモーメント")
        ToolTip1.SetToolTip(LabelME, "地震時の曲げモーメント")
        ToolTip1.SetToolTip(LabelQL, "長期のせん断力")
        ToolTip1.SetToolTip(LabelNL, "長期の軸力")
        ToolTip1.SetToolTip(LabelNE, "地震時の軸力")

        frm_act = 1
        For i = 0 To 2
            cboShape(i).SelectedIndex = 0
            set_memb_list(i)
        Next i
        cboInpShape.SelectedIndex = 0
        cboInpSize.SelectedIndex = 0
        chkWeb.Checked = True
        chkJoint.Checked = True
        cboBoltNum.SelectedIndex = 0
        cboSteelMat0.SelectedIndex = 0
        cboSteelMat1.SelectedIndex = 0
        ' Selects the third of the five bolt entries added from blt_c above.
        cboBolt.SelectedIndex = 2
        chkScallop.Checked = True
        set_ctr()
        frm_act = 0

        ' A positive count from beam_n_200 becomes counter. cur_name is cleared so the first save
        ' asks for a file name.
        If get_command_line_xml(s) Then
            XmlMod.XmlFileName = s
            i = beam_n_200()
            If i > 0 Then
                counter = i
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        ElseIf get_command_line() Then
            shape_check()
            show_update()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the menus from counter each time the form is activated.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        mode = KMODE.u_mode
        update_stat()
    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed

        ' Stores the window position in slot 0 and then disposes frmUpdate.
        put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()
    End Sub

    ''' <summary>
    ''' With unsaved writes, inf_100(9) decides. A result of 0 saves, and the close is cancelled if
    ''' cur_name is still empty, meaning the save dialog was dismissed. A result of -1 cancels the
    ''' close. Any other value closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim n As Integer

        If t_count > 0 Then
            n = inf_100(9)
            If n = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf n = -1 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' A result of 0 from inf_100(10) keeps the unsaved writes and stops; any other result discards
    ''' them by resetting t_count. Records are then cleared and the user shape tables reloaded.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        counter = 0
        current = 0
        update_stat()
        new_jis = 1
        new_fb = 1
        read_user_shape()
        set_hp_shape()
        set_h_list()
    End Sub

    ''' <summary>
    ''' Handles three menus and tells them apart by the sender's Text, which late binding allows
    ''' under Option Strict Off. The old-format entry passes n = 1 to write_data, and the shape-list
    ''' entry passes j from get_user_shape.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveMat.Click, mnuName.Click, mnuNameOld.Click
        Dim n As Integer
        Dim j As Integer

        n = 0
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            n = 1
        End If

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            j = 0
            If eventSender.text = "形鋼リストを含めて保存(&T)..." Then
                j = get_user_shape()
            End If
            write_data(SaveFileDialog1.FileName, n, 0, j)
            ' A successful save records the path, name and folder. A non-empty cur_name then lets
            ' Save write without asking.
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
    End Sub

    ''' <summary>
    ''' Without a name, this falls through to Save As. A zip path is written to FilTmp first, and
    ''' frmWriteZip then overwrites the archive; any other path is written directly.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If cur_name = "" Then
            mnuName_Click(eventSender, eventArgs)
        Else
            If QueryZip(cur_path) Then
                write_data(FilTmp, 0, 0, 0)
                Dim frm As New frmWriteZip
                frm.OverwriteZipFile(cur_path, cur_name)
                frm.Dispose()
            Else
                write_data(cur_path, 0, 0, 0)
            End If
        End If
    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' set_h_list and shape_check run after a successful read and before the path and
            ' caption are updated.
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                set_h_list()
                shape_check()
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
    ''' After frmReadZip succeeds, read_data reads FilTmp. cur_path becomes the archive and cur_name
    ''' the inner file, so a later Save goes back through the zip branch. FilTmp is deleted whether
    ''' or not the read succeeded.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        Dim frm As New frmReadZip
        frm.OpenZipFile()

        If frm.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                shape_check()
                cur_path = frm.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            System.IO.File.Delete(FilTmp)
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        ' FilTmp is written before the dialog opens, so frmWriteZip has a file to pack.
        write_data(FilTmp, 0, 0, 0)
        Dim frm As New frmWriteZip
        frm.SaveZipFile()
        If frm.nStat > 0 Then
            cur_path = frm.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frm.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
        ' Export needs at least one record; otherwise err_100(12, 0) is shown.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If Beam_n.load_exp_xml() > 0 Then
            Beam_n.beam_n_190()
        End If
    End Sub

    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        ' The dialog opens in the folder of the last XML file.
        If XmlMod.XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)

        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            Dim i As Integer = Beam_n.beam_n_200()
            If i > 0 Then
                counter = i
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuByText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByText.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If
        If OpenFileDialog3.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' TxtFileName must be set before beam_n_300 runs, which fills the arrays and returns
            ' the record count.
            TxtFileName = OpenFileDialog3.FileName
            Dim i As Integer = Beam_n.beam_n_300(datf1, datf2, dati, opt, resf, resi, title)
            If i > 0 Then
                counter = i
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuByXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuByXml.Click
        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        If XmlMod.XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)

        If OpenFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' TxtFileName is pointed at FilTmp so XmlToText writes there and beam_n_300 reads the
            ' result. The previous name is restored and the temporary file deleted even when the
            ' conversion fails.
            Dim ss As String = TxtFileName
            TxtFileName = FilTmp
            XmlMod.XmlFileName = OpenFileDialog2.FileName
            If XmlMod.XmlToText(0) > 0 Then
                Dim i As Integer
                i = Beam_n.beam_n_300(datf1, datf2, dati, opt, resf, resi, title)
                If i > 0 Then
                    counter = i
                    cur_name = ""
                    current = 0
                    Me.Text = frm_caption()
                    show_update()
                End If
            End If
            TxtFileName = ss
            System.IO.File.Delete(FilTmp)
        End If
    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        ' Trial mode stops PDF output with err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)

        If SaveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            Beam_n.beam_n_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If

        ' Each print starts from new printer settings. The page and data counters are reset to 1
        ' so printing begins at the first page and record.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim Dlg As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        Dlg.PrintPreviewControl1.Document = PrintDocument1
        ' Choosing OK in the preview prints through mnuPrint_Click, which resets the counters
        ' again.
        If Dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        Dlg.Dispose()
    End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
        ' job_flg starts at -1. After load_print_data, a value of 1 means print and any other
        ' value means preview. pr_some_data is 1 only while that runs and is cleared afterwards in
        ' every case.
        job_flg = -1
        If Beam_n.load_print_data() > 0 Then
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
        Beam_n.load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        ' Copies the last stored record, number counter, into the form.
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
        ' load_title leaves the chosen record number in job_flg, which is then read into the form.
        job_flg = -1
        If Beam_n.load_title() > 0 Then
            If do_read(job_flg) > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        job_flg = -1
        If Beam_n.load_delete() > 0 Then
            ' After load_delete, job_flg holds the new record count.
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
        job_flg = -1
        If Beam_n.load_sort() > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        Dim i As Integer
        i = do_calc()
    End Sub

    ''' <summary>
    ''' Appends the form as record counter + 1. On success, it clears only the per-record inputs and
    ''' keeps the shapes, materials, bolt settings, sharing modes and the txtSvf10, 12 and 13
    ''' values. It then raises t_count so closing or opening another file asks about saving.
    ''' </summary>
    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer

        get_val()

        n = do_write(counter + 1)
        If n > 0 Then
            counter += 1
            title = ""
            For i = 0 To 12
                txtDatf1(i).Text = ""
            Next i
            txtSvf14.Text = ""
            txtSvf15.Text = ""
            txtSvf16.Text = ""

            frm_act = 1
            ' Member combos go back to their first entry with frm_act held at 1.
            For i = 0 To 2
                cboMem(i).SelectedIndex = 0
                For j = 0 To 3
                    txtDatf2(i, j).Text = ""
                Next j
            Next i
            frm_act = 0

            For i = 0 To 27
                lblResf(i).Text = ""
            Next i
            txtTitle.Text = title
            set_ctr()
            t_count += 1
            update_stat()
        End If
    End Sub
End Class
