' Collects one design case from the form's controls into the shared arrays datf, dati, datf2 and
' addi and the string title, passes them to the base_s_ routines to calculate, store, read, export
' and import cases, and shows the results in colour-coded labels. It also runs the file, zip, XML,
' print and PDF menu commands for the list of stored cases. get_val copies controls into the
' arrays and show_dat copies them back, so get_val must run before a calculation or a write, and
' show_dat after a read. counter holds the number of stored cases and decides which commands
' set_stat enables. t_count grows with each write and makes New, Open, Import and Close ask
' through inf_100 first. frm_act is held at 1 while the code fills controls itself.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBase_s
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns 1 when base_s_calc reports a positive flag and 0 otherwise; mnuCalc ignores the
	''' value. On success the results are shown and, if a picture is on screen (pic_flag 1), the
	''' picture box is wiped and repainted so it follows the new data.
	''' </summary>
	Private Function do_calc() As Integer
		Dim flg, i As Integer
		
		get_val()
		' base_s_calc works on the arrays get_val has just filled and writes its results into resf
		' and resf2.
		flg = base_s_calc(datf, dati, resf, addi, datf2, resf2)
		If flg > 0 Then
			show_res()
			If pic_flag = 1 Then
				pic_clear()
				' Refresh raises a repaint after the white fill, so the control is redrawn from
				' the new state rather than left blank.
				picShape.Refresh()
			End If
			do_calc = 1
			Exit Function
		End If
		
		' On failure all 21 primary result labels are emptied, so results from an earlier run are
		' not left beside inputs that failed.
		For i = 0 To 20
			lblResf(i).Text = ""
		Next 
		If pic_flag = 1 Then pic_clear()
		do_calc = 0
		
	End Function
	
	''' <summary>
	''' Loads stored case n into the shared arrays and title through base_s_ref and passes its
	''' result back. Callers call show_dat only when the result is positive.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		
		do_read = base_s_ref(datf, dati, resf, addi, datf2, resf2, title, n)

    End Function

    ''' <summary>
    ''' Stores the current arrays and title as case n through base_s_170, with a constant 0 as the
    ''' last argument. mnuWrite passes counter + 1, so each write appends after the last case.
    ''' </summary>
    Private Function do_write(ByVal n As Integer) As Integer
        do_write = base_s_170(datf, dati, resf, addi, datf2, resf2, title, n, 0)

    End Function

    ''' <summary>
    ''' The mapping from controls to array slots is not in index order. txtDatf2 to txtDatf5 go to
    ''' datf(3), datf(4), datf(5) and datf(10), txtFc goes to datf(2), and txtSvf10 to txtSvf15 go
    ''' to datf(6) to datf(9), datf(11) and datf(12). show_dat uses the same mapping in reverse, so
    ''' a change here must be made there too.
    ''' </summary>
    Private Sub get_val()
        Dim i As Integer

        dati(0) = cboShape.SelectedIndex
        datf(0) = str_to_float((txtDatf0.Text))
        datf(1) = str_to_float((txtDatf1.Text))
        datf(3) = str_to_float((txtDatf2.Text))
        datf(4) = str_to_float((txtDatf3.Text))
        datf(5) = str_to_float((txtDatf4.Text))
        datf(10) = str_to_float((txtDatf5.Text))
        dati(3) = str_to_int((txtDati2.Text), 0)
        dati(4) = str_to_int((txtDati3.Text), 0)
        dati(5) = str_to_int((txtDati4.Text), 0)
        dati(6) = str_to_int((txtDati5.Text), 0)
        dati(7) = str_to_int((txtDati6.Text), 0)
        dati(8) = str_to_int((txtDati7.Text), 0)
        dati(10) = str_to_int((txtDati8.Text), 0)
        dati(11) = str_to_int((txtDati9.Text), 0)
        datf(6) = str_to_float((txtSvf10.Text))
        datf(7) = str_to_float((txtSvf11.Text))
        datf(8) = str_to_float((txtSvf12.Text))
        datf(9) = str_to_float((txtSvf13.Text))
        datf(11) = str_to_float((txtSvf14.Text))
        datf(12) = str_to_float((txtSvf15.Text))

        datf2(0) = str_to_float((txtDatf6.Text))
        datf2(1) = str_to_float((txtDatf7.Text))
        datf2(2) = str_to_float((txtDatf8.Text))

        For i = 0 To 5
            addi(i) = str_to_int((txtAddi(i).Text), 0)
        Next

        ' dati(9), dati(13), dati(14), dati(16), dati(17) and dati(18) hold check-box states as
        ' integers through bool_to_int. dati(15) holds the material combo index.
        dati(9) = bool_to_int(chkRib.Checked)
        ' The three option buttons become one code: radSvi10 gives 0, radSvi11 gives 1, and
        ' anything else gives 2, including the case where no button is checked.
        If radSvi10.Checked Then
            dati(12) = 0
        ElseIf radSvi11.Checked Then
            dati(12) = 1
        Else : dati(12) = 2
        End If
        dati(17) = bool_to_int(chkFs.Checked)
        dati(18) = bool_to_int(chkFt.Checked)
        dati(13) = bool_to_int(chkHoyu.Checked)
        dati(14) = bool_to_int(chkBolt.Checked)
        dati(16) = bool_to_int(chkAlpha.Checked)
        dati(15) = cboMat.SelectedIndex
        datf(2) = str_to_float((txtFc.Text))
        title = txtTitle.Text

    End Sub

    ''' <summary>
    ''' Enables or disables inputs to match the current shape, option buttons and check boxes. It
    ''' reads only controls, not the arrays. Boxes that it disables are also emptied in some
    ''' branches, so get_val then reads them as blank.
    ''' </summary>
    Private Sub set_ctr()
        Dim i As Integer
        Dim b As Boolean

        i = cboShape.SelectedIndex
        ' Shape indexes 0 to 2 use five section labels and need the width-related inputs. Indexes
        ' 3 and up use three labels (sd, t, r) and switch off txtAddi(3), txtAddi(4) and txtDati5.
        If i < 3 Then
            lblSection0.Text = "sd"
            lblSection1.Text = "sb"
            lblSection2.Text = "tw"
            lblSection3.Text = "tf"
            lblSection4.Text = "r"
            txtAddi(3).Enabled = True
            txtAddi(4).Enabled = True
            LabelB.Enabled = True
            txtDati5.Enabled = True
            ' Under Option Strict Off the Integer converts to Boolean, and any nonzero value is
            ' True. Shapes 1 and 2 therefore enable txtDati7, and shape 0 clears and disables it.
            ' A SelectedIndex of -1 is below 3 and nonzero, so it takes the enabled branch.
            If i Then
                LabelG.Enabled = True
                txtDati7.Enabled = True
            Else
                LabelG.Enabled = False
                txtDati7.Text = ""
                txtDati7.Enabled = False
            End If
        Else
            lblSection0.Text = "sd"
            lblSection1.Text = "t"
            lblSection2.Text = "r"
            lblSection3.Text = ""
            lblSection4.Text = ""
            txtAddi(3).Enabled = False
            txtAddi(4).Enabled = False
            LabelB.Enabled = False
            txtDati5.Text = ""
            txtDati5.Enabled = False
            LabelG.Enabled = True
            txtDati7.Enabled = True
        End If

        b = chkRib.Checked
        LabelRibT.Enabled = b
        LabelRibH.Enabled = b
        txtDati8.Enabled = b
        txtDati9.Enabled = b

        ' The radSvi11 group is enabled only while that option is chosen. When chkFs is also
        ' ticked, txtSvf10 is turned off again, so the typed value is ignored while the box is
        ' ticked.
        b = radSvi11.Checked
        LabelFs.Enabled = b
        txtSvf10.Enabled = b
        chkFs.Enabled = b
        chkFt.Enabled = b
        If b AndAlso chkFs.Checked Then
            LabelFs.Enabled = False
            txtSvf10.Enabled = False
        End If

        ' radSvi12 enables the two inputs whose labels carry the width and depth tooltips of the
        ' encased column.
        b = radSvi12.Checked
        LabelConB.Enabled = b
        LabelConD.Enabled = b
        txtSvf11.Enabled = b
        txtSvf12.Enabled = b

        ' This is a nested rule under chkHoyu. If Bolt is ticked, txtSvf15 is off, and txtSvf14 is
        ' also off when Alpha is ticked. If Bolt is clear, txtSvf14 and chkAlpha are both off. For
        ' example, Hoyu on, Bolt on and Alpha off leaves txtSvf13 and txtSvf14 enabled and
        ' txtSvf15 disabled.
        b = chkHoyu.Checked
        chkBolt.Enabled = b
        LabelGamma.Enabled = b
        txtSvf13.Enabled = b
        LabelAlpha.Enabled = b
        txtSvf14.Enabled = b
        LabelBolt.Enabled = b
        txtSvf15.Enabled = b
        chkAlpha.Enabled = b
        If chkHoyu.Checked Then
            If chkBolt.Checked Then
                LabelBolt.Enabled = False
                txtSvf15.Enabled = False
                If chkAlpha.Checked Then
                    LabelAlpha.Enabled = False
                    txtSvf14.Enabled = False
                End If
            Else
                LabelAlpha.Enabled = False
                txtSvf14.Enabled = False
                chkAlpha.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' An empty list (counter 0) clears cur_name and disables every command that needs stored
    ''' cases. The caption is rebuilt last, so it reflects a cur_name that was just cleared.
    ''' </summary>
    Private Sub set_stat()
        Dim data_ent As Boolean

        If counter = 0 Then
            cur_name = ""
            data_ent = False
        Else
            data_ent = True
        End If

        lblCount.Text = CStr(counter)
        mnuCopy1.Enabled = data_ent
        mnuCopy2.Enabled = data_ent
        mnuSort.Enabled = data_ent
        mnuUpdate.Enabled = data_ent
        mnuDelete.Enabled = data_ent

        mnuPrint.Enabled = data_ent
        mnuDataPrint.Enabled = data_ent
        mnuPreview.Enabled = data_ent

        mnuName.Enabled = data_ent
        mnuSave.Enabled = data_ent
        mnuSaveZip.Enabled = data_ent
        mnuExpXml.Enabled = data_ent
        mnuNameOld.Enabled = data_ent
        mnuPdf.Enabled = data_ent
        ' Buttons 1 to 4 of ToolBar1 and button 1 of ToolBar2 follow the same rule as the data
        ' menus. Button 0 of each bar is left as it is.
        ToolBar1.Buttons(1).Enabled = data_ent
        ToolBar1.Buttons(2).Enabled = data_ent
        ToolBar1.Buttons(3).Enabled = data_ent
        ToolBar1.Buttons(4).Enabled = data_ent
        ToolBar2.Buttons(1).Enabled = data_ent
        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' Writes the arrays back into the controls using get_val's mapping in reverse. frm_act stays
    ''' at 1 throughout, so the control changes made here are marked as coming from code.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer

        frm_act = 1

        ' dati(0) and dati(15) go straight into SelectedIndex, which throws on a value that is
        ' neither -1 nor a valid item index. Stored cases must hold valid indexes.
        cboShape.SelectedIndex = dati(0)

        txtDatf0.Text = float_to_str((datf(0)), 0)
        txtDatf1.Text = float_to_str((datf(1)), 0)
        txtDatf2.Text = float_to_str((datf(3)), 0)
        txtDatf3.Text = float_to_str((datf(4)), 0)
        txtDatf4.Text = float_to_str((datf(5)), 0)
        txtDatf5.Text = float_to_str((datf(10)), 0)
        txtDati2.Text = CStr(dati(3))
        txtDati3.Text = CStr(dati(4))
        txtDati4.Text = CStr(dati(5))
        txtDati5.Text = CStr(dati(6))
        txtDati6.Text = CStr(dati(7))
        txtDati7.Text = CStr(dati(8))
        txtDati8.Text = CStr(dati(10))
        txtDati9.Text = CStr(dati(11))
        txtSvf10.Text = float_to_str((datf(6)), 0)
        txtSvf11.Text = float_to_str((datf(7)), 0)
        txtSvf12.Text = float_to_str((datf(8)), 0)
        txtSvf13.Text = float_to_str((datf(9)), 0)
        txtSvf14.Text = float_to_str((datf(11)), 0)
        txtSvf15.Text = float_to_str((datf(12)), 0)

        txtDatf6.Text = float_to_str((datf2(0)), 0)
        txtDatf7.Text = float_to_str((datf2(1)), 0)
        txtDatf8.Text = float_to_str((datf2(2)), 0)

        For i = 0 To 5
            ' A stored 0 in addi is shown as an empty box, while the dati fields show 0 as "0".
            If addi(i) = 0 Then
                txtAddi(i).Text = ""
            Else : txtAddi(i).Text = CStr(addi(i))
            End If
        Next

        chkRib.Checked = int_to_bool(dati(9))
        ' Codes 0 and 1 select the first two option buttons, and any other stored value selects
        ' radSvi12, which matches get_val's else branch.
        If dati(12) = 0 Then
            radSvi10.Checked = True
        ElseIf dati(12) = 1 Then
            radSvi11.Checked = True
        Else : radSvi12.Checked = True
        End If
        chkFs.Checked = int_to_bool(dati(17))
        chkFt.Checked = int_to_bool(dati(18))
        chkHoyu.Checked = int_to_bool(dati(13))
        chkBolt.Checked = int_to_bool(dati(14))
        chkAlpha.Checked = int_to_bool(dati(16))
        cboMat.SelectedIndex = dati(15)

        txtFc.Text = float_to_str((datf(2)), 0)

        txtTitle.Text = title

        frm_act = 0

    End Sub

    ''' <summary>
    ''' base_s_dsp fills m_dsp with display text and the status array with a code per item. Status 0
    ''' shows black, -1 shows blue, and any other value shows red. A second pass is run for the
    ''' second load set only when one is entered.
    ''' </summary>
    Private Sub show_res()
        Dim i As Integer
        Dim f1(12) As Single
        Dim i1(MAX_RESF) As Integer
        Dim f0 As Single
        Dim i0(MAX_RESF) As Integer

        base_s_dsp(datf, dati, resf, i1, MAX_RESF)
        For i = 0 To MAX_RESF
            lblResf(i).Text = m_dsp(i)
            If i1(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            ElseIf i1(i) = -1 Then
                lblResf(i).ForeColor = System.Drawing.Color.Blue
            Else : lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
        ' txtDati3 is rewritten from dati(4) after display, so whatever value the routines left in
        ' dati(4) appears in its box.
        txtDati3.Text = CStr(dati(4))

        ' A second load set counts as entered when the sum of the absolute values of datf2 exceeds
        ' 0.1. For example, values 0, 0 and 0.05 sum to 0.05, so the second panel is cleared
        ' instead.
        f0 = System.Math.Abs(datf2(0)) + System.Math.Abs(datf2(1)) + System.Math.Abs(datf2(2))
        If f0 > 0.1 Then

            ' f1 has 13 elements to match datf(0) to datf(12). The copy keeps every first-case
            ' input and then replaces slots 10, 4 and 5 (the slots get_val fills from txtDatf5,
            ' txtDatf3 and txtDatf4) with the three second-set values, so the display runs as if
            ' those loads were swapped.
            For i = 0 To 12
                f1(i) = datf(i)
            Next

            f1(10) = datf2(0)
            f1(4) = datf2(1)
            f1(5) = datf2(2)

            ' Only the first 17 items of the second pass are shown in lblResf_2.
            base_s_dsp(f1, dati, resf2, i0, MAX_RESF)
            For i = 0 To 16
                lblResf_2(i).Text = m_dsp(i)
                If i0(i) = 0 Then
                    lblResf_2(i).ForeColor = System.Drawing.Color.Black
                ElseIf i0(i) = -1 Then
                    lblResf_2(i).ForeColor = System.Drawing.Color.Blue
                Else : lblResf_2(i).ForeColor = System.Drawing.Color.Red
                End If
            Next

            ' For items 18 to 20, status 1 from the second pass overwrites the primary label with
            ' the second pass's text in red. A failing check in the second set is therefore
            ' visible in the main panel. Other statuses leave the primary result unchanged.
            For i = 18 To 20
                If i0(i) = 1 Then
                    lblResf(i).Text = m_dsp(i)
                    lblResf(i).ForeColor = System.Drawing.Color.Red
                End If
            Next

        Else
            For i = 0 To 16
                lblResf_2(i).Text = ""
            Next
        End If

    End Sub

    ''' <summary>
    ''' The main window's position is stored in cur_left and cur_top before frmUpdate opens. When
    ''' load0 is 0 the form is shown; otherwise the existing one is made visible and brought
    ''' forward.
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
    ''' Besides refreshing the menus, this hides frmUpdate once the list is empty. The hide happens
    ''' only when load0 is nonzero.
    ''' </summary>
    Private Sub update_stat()

        set_stat()
        If counter = 0 And load0 <> 0 Then
            frmUpdate.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The white fill is drawn on a temporary Graphics and does not persist; the next repaint of
    ''' picShape replaces it. The Graphics is disposed to release its device context.
    ''' </summary>
    Private Sub pic_clear()
        Dim g As System.Drawing.Graphics

        g = picShape.CreateGraphics
        g.Clear(System.Drawing.Color.White)
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Sets up the job identifiers, file filters, control arrays and default inputs, then opens a
    ''' file named on the command line if one is given. The control arrays are filled here, so
    ''' anything that uses lblResf, lblResf_2 or txtAddi must run after Load.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim fn As String
        Dim i As Integer

        ' job_name is also copied into pr_caption for printing.
        job_id = 8
        mode = 0
        job_name = "露出柱脚の設計"
        pr_caption = job_name

        ' ext_def runs before get_ext_name is used for the dialog filters, and before set_stat
        ' builds the caption.
        ext_def()
        set_stat()

        Me.Left = cur_left
        Me.Top = cur_top

        ' The form stores itself in the shared frmMain variable so that other modules can reach
        ' it.
        frmMain = Me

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

        For i = 0 To 20
            lblResf(i).Text = ""
        Next

        lblResf_2(0) = lblResf2_0
        lblResf_2(1) = lblResf2_1
        lblResf_2(2) = lblResf2_2
        lblResf_2(3) = lblResf2_3
        lblResf_2(4) = lblResf2_4
        lblResf_2(5) = lblResf2_5
        lblResf_2(6) = lblResf2_6
        lblResf_2(7) = lblResf2_7
        lblResf_2(8) = lblResf2_8
        lblResf_2(9) = lblResf2_9
        lblResf_2(10) = lblResf2_10
        lblResf_2(11) = lblResf2_11
        lblResf_2(12) = lblResf2_12
        lblResf_2(13) = lblResf2_13
        lblResf_2(14) = lblResf2_14
        lblResf_2(15) = lblResf2_15
        lblResf_2(16) = lblResf2_16

        For i = 0 To 16
            lblResf_2(i).Text = ""
        Next

        txtAddi(0) = txtAddi0
        txtAddi(1) = txtAddi1
        txtAddi(2) = txtAddi2
        txtAddi(3) = txtAddi3
        txtAddi(4) = txtAddi4
        txtAddi(5) = txtAddi5

        For i = 0 To 5
            txtAddi(i).Text = ""
        Next

        ToolTip1.SetToolTip(LabelT, "ベースプレートの厚さ")
        ToolTip1.SetToolTip(LabelD, "ベースプレートのせい")
        ToolTip1.SetToolTip(LabelB, "ベースプレートの幅")
        ToolTip1.SetToolTip(LabelA, "アンカーボルトの縁端距離")
        ToolTip1.SetToolTip(LabelG, "アンカーボルト中心からリブプレートまでの距離")
        ToolTip1.SetToolTip(LabelRibT, "リブプレートの厚さ")
        ToolTip1.SetToolTip(LabelRibH, "リブプレートのせい")
        ToolTip1.SetToolTip(LabelNL, "長期の軸力")
        ToolTip1.SetToolTip(LabelNE, "地震時の軸力")
        ToolTip1.SetToolTip(LabelMS, "短期の曲げ")
        ToolTip1.SetToolTip(LabelQS, "短期のせん断力")
        ToolTip1.SetToolTip(LabelNE2, "地震時の軸力")
        ToolTip1.SetToolTip(LabelMS2, "短期の曲げ")
        ToolTip1.SetToolTip(LabelQS2, "短期のせん断力")
        ToolTip1.SetToolTip(LabelConB, "根巻き柱の幅")
        ToolTip1.SetToolTip(LabelConD, "根巻き柱のせい")

        frm_act = 1

        ' Both of the first two inputs start from steel_si(0). txtSvf10 and txtSvf13 start at 175
        ' and 2, and the rest start blank.
        txtDatf0.Text = CStr(steel_si(0))
        txtDatf1.Text = CStr(steel_si(0))
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""

        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""

        txtDati2.Text = ""
        txtDati3.Text = ""
        txtDati4.Text = ""
        txtDati5.Text = ""
        txtDati6.Text = ""
        txtDati7.Text = ""
        txtDati8.Text = ""
        txtDati9.Text = ""

        txtSvf10.Text = "175"
        txtSvf11.Text = ""
        txtSvf12.Text = ""
        txtSvf13.Text = "2"
        txtSvf14.Text = ""
        txtSvf15.Text = ""

        cboShape.SelectedIndex = 0
        radSvi10.Checked = True
        chkHoyu.Checked = True
        chkBolt.Checked = True
        chkAlpha.Checked = True
        cboMat.SelectedIndex = 0
        radPic0.Checked = True

        ' set_ctr runs after the default selections so that the enabled states match them from the
        ' start.
        set_ctr()

        frm_act = 0

        ' When a file name comes from the command line, it is read; a result of 1 gets
        ' base_s_convert, as in mnuOpen. The update form is then opened.
        If Not (get_command_line_new(fn)) Then Exit Sub
        i = read_data(fn, 1)
        If i = 1 Then base_s_convert()
        show_update()


    End Sub

    ''' <summary>
    ''' mode is reset and the status refreshed each time the form gains focus, so a counter changed
    ''' in another window shows up here.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        mode = 0

        update_stat()

    End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        put_win_pos(Me.Left, Me.Top, 0)
        frmUpdate.Dispose()
    End Sub


    ''' <summary>
    ''' This runs only when t_count is positive. An inf_100 result of 0 saves first, -1 cancels
    ''' closing, and any other value closes without saving. If the save leaves cur_name empty, for
    ''' example because the Save As dialog was dismissed, closing is cancelled.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim flg As Integer

        If t_count > 0 Then
            flg = inf_100(9)
            If flg = 0 Then
                mnuSave_Click(eventSender, eventArgs)
                If cur_name = "" Then eventArgs.Cancel = True
            ElseIf flg = -1 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
        do_calc()
    End Sub

    ''' <summary>
    ''' When help_file is empty, the menu command does nothing.
    ''' </summary>
    Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
        If help_file = "" Then Exit Sub
        System.Windows.Forms.Help.ShowHelp(Me, help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
    End Sub

    ''' <summary>
    ''' Loads the last stored case (index counter) into the inputs.
    ''' </summary>
    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' job_flg is preset to -1. load_title leaves the chosen case number in job_flg, and do_read
    ''' then uses that number.
    ''' </summary>
    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click

        job_flg = -1
        If load_title() <= 0 Then
            Exit Sub
        End If

        If do_read(job_flg) > 0 Then
            show_dat()
            set_ctr()
        End If

    End Sub

    ''' <summary>
    ''' load_print_data leaves 1 in job_flg to print directly; any other value opens the preview.
    ''' pr_some_data is 1 only during that call and is reset to 0 on every path.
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
    ''' <summary>
    ''' load_delete leaves the new number of cases in job_flg, which becomes counter.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click

        job_flg = -1
        If load_delete() <= 0 Then
            Exit Sub
        End If
        counter = job_flg
        set_stat()
    End Sub

    Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With no stored cases, err_100(12, 0) is shown instead of opening the export dialog.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click

        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If
        If load_exp_xml() <= 0 Then Exit Sub
        base_s_190(datf, dati, resf, addi, datf2, resf2, title)

    End Sub

    ''' <summary>
    ''' Importing replaces the list. A positive count from base_s_200 becomes counter, and cur_name
    ''' is cleared so that a later Save asks for a file name.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click

        Dim i As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then
                Exit Sub
            End If
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If
        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            i = base_s_200(datf, dati, resf, addi, datf2, resf2, title)
            If i > 0 Then
                counter = i
                current = 0
                cur_name = ""
                Me.Text = frm_caption()
                show_update()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles both Save As items. The sender's caption is compared with a fixed string, so that
    ''' item writes with typ 2 and the other with 0. Renaming the menu caption changes which type is
    ''' written.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click

        '「名前を付けて保存」
        '--------------------
        Dim typ As Integer

        typ = 0
        If eventSender.text = "旧版の形式で保存(&L)..." Then
            typ = 2
        End If
        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' cur_path, cur_name and cur_dir are updated after writing, and the recent-file list and
        ' caption follow them.
        write_data(SaveFileDialog1.FileName, typ, 1)
        cur_path = SaveFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()

    End Sub

    ''' <summary>
    ''' An inf_100 result of 0 keeps the current list. Otherwise t_count is reset and the list is
    ''' emptied, and update_stat then hides frmUpdate. The input boxes keep their text.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        '「新規作成」
        '------------
        Dim flg As Integer

        If t_count > 0 Then
            flg = inf_100(10)
            If flg = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If
        counter = 0
        current = 0
        update_stat()

    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        Dim flg As Integer

        '「ファイルを開く」
        '------------
        If t_count > 0 Then
            flg = inf_100(10)
            If flg = 0 Then
                Exit Sub
            End If
        End If
        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' A result of 1 means the file needs base_s_convert. A result of 0 or less returns before
        ' cur_path changes, so the current name survives a failed read.
        flg = read_data(OpenFileDialog1.FileName, 1)
        If flg = 1 Then base_s_convert()
        If flg <= 0 Then Exit Sub

        cur_path = OpenFileDialog1.FileName
        cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
        cur_dir = System.IO.Path.GetDirectoryName(cur_path)
        put_recent_file()
        Me.Text = frm_caption()
        show_update()

    End Sub

    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        Dim flg As Integer

        '「圧縮ファイルを開く」
        '------------
        If t_count > 0 Then
            flg = inf_100(10)
            If flg = 0 Then
                Exit Sub
            End If
        End If

        ' frmReadZip extracts the chosen entry to FilTmp, which is read like a plain file.
        ' cur_path takes the zip path and cur_name the inner file's name. The temporary file is
        ' deleted whether or not the read succeeded.
        Dim frmZip As New frmReadZip
        Call frmZip.OpenZipFile()
        If frmZip.nStat > 0 Then

            flg = read_data(FilTmp, 1)
            If flg = 1 Then base_s_convert()
            If flg > 0 Then
                cur_path = frmZip.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmZip.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            System.IO.File.Delete(FilTmp)
        End If

        frmZip.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click

        '圧縮プロジェクト保存
        write_data(FilTmp, 0, 1)

        Dim frmZip As New frmWriteZip
        Call frmZip.SaveZipFile()

        If frmZip.nStat > 0 Then
            cur_path = frmZip.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmZip.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If

        frmZip.Dispose()

    End Sub

    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click

        ' In trial mode (bTrial), PDF output and printing are refused with err_100(99, 1).
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            base_s_pdf()
        End If

    End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim frmP As frmPreview

        frmP = New frmPreview()

        '印刷イベントを発生させる
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        frmP.PrintPreviewControl1.Document = PrintDocument1

        ' Confirming the preview dialog runs the full print command, including the trial check and
        ' the printer dialog.
        If frmP.ShowDialog = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        frmP.Dispose()

    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        '印刷の設定をし,印刷する
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        '印刷部数指定
        pr_page_count = 1
        pr_data_count = 1
        'PrintDocument に PrinterSettings セット
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        '印刷イベントを発生させる
        PrintDocument1.DocumentName = cur_name
        PrintDocument1.Print()

    End Sub

    Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click

        load_prn_style()
    End Sub


    ''' <summary>
    ''' Without a current name this falls through to Save As. A zip path is saved by writing FilTmp
    ''' and letting frmWriteZip replace the entry named cur_name in the archive.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        '「上書き保存」
        '--------------
        If cur_name = "" Then

            mnuName_Click(eventSender, eventArgs)
        Else
            If Not (QueryZip(cur_path)) Then
                write_data(cur_path, 0, 1)
            Else
                write_data(FilTmp, 0, 1)
                Dim frmZip As New frmWriteZip
                Call frmZip.OverwriteZipFile(cur_path, cur_name)
                frmZip.Dispose()
            End If
        End If

    End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click

        job_flg = -1
        ' The menus are refreshed only when load_sort reports a positive result.
        If load_sort() <= 0 Then Exit Sub
        set_stat()

    End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    ''' <summary>
    ''' Appends the current inputs as case counter + 1. counter grows only when base_s_170 reports
    ''' success. Afterwards the case-specific boxes, datf(0) to datf(12), dati(0) to dati(18) and
    ''' the primary result labels are cleared. txtDatf0, txtDatf1, txtDatf6 to txtDatf8, the txtSvf
    ''' boxes and the selections keep their values for the next case.
    ''' </summary>
    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
        Dim i As Integer

        get_val()
        If do_write(counter + 1) <= 0 Then
            Exit Sub
        End If
        counter = counter + 1
        '現図形を初期化
        title = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""

        txtDati2.Text = ""
        txtDati3.Text = ""
        txtDati4.Text = ""
        txtDati5.Text = ""
        txtDati6.Text = ""
        txtDati7.Text = ""
        txtDati8.Text = ""
        txtDati9.Text = ""
        For i = 0 To 5
            txtAddi(i).Text = ""
        Next

        For i = 0 To 12
            datf(i) = 0
        Next
        For i = 0 To 18
            dati(i) = 0
        Next
        For i = 0 To 20
            lblResf(i).Text = ""
        Next
        txtTitle.Text = title
        ' Each successful write raises t_count, which makes New, Open, Import and Close ask before
        ' discarding data.
        t_count = t_count + 1
        update_stat()
        ' When a picture is showing, the picture option is switched back to radPic0 with frm_act
        ' held at 1, so the change is marked as coming from code. The box is then wiped and
        ' repainted.
        If pic_flag = 1 Then
            frm_act = 1
            pic_flag = 0
            radPic0.Checked = True
            frm_act = 0
            pic_clear()
            picShape.Refresh()
        End If

    End Sub


End Class
