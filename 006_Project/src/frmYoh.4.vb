' Implements the main form for one calculation job. get_val copies the input controls into the
' shared datf, opt and title values. Yoh_150 computes from these, and show_res formats the results
' through Yoh_dsp into the lblResf label array. Records are stored and fetched by number through
' Yoh_170 and Yoh_ref: counter holds how many exist, and t_count, raised on each write, makes New,
' Open and Close ask via inf_100 first. frmMain_Load must fill the lblResf and bar combo arrays
' before show_res or do_calc index them.
Option Strict Off
Option Explicit On
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmYoh
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads the controls through get_val, then runs Yoh_150 on the shared arrays. A positive
	''' return means res1..res4 and bar_pla hold results, so show_res displays them and the bar
	''' links are enabled. On failure all 31 result labels are blanked so numbers from an earlier
	''' run are not left beside the new inputs. Returns 1 on success and 0 otherwise.
	''' </summary>
	Private Function do_calc() As Integer
        get_val()
        If Yoh_150(datf, bar_pla, opt, res1, res2, res3, res4, kei_mat) > 0 Then
            show_res()
            LinkBar1.Enabled = True
            LinkBar2.Enabled = True
            ' With pic_flag = 1 the drawing area is wiped and Refresh forces picShape to repaint
            ' with the new results.
            If pic_flag = 1 Then
                pic_clear()
                picShape.Refresh()
            End If
            do_calc = 1
        Else
            For i As Integer = 0 To 30
                lblResf(i).Text = ""
            Next
            If pic_flag = 1 Then pic_clear()
            do_calc = 0
        End If
    End Function
	
	''' <summary>
	''' Loads record n into the same shared arrays and title that show_dat reads; callers treat a
	''' result above zero as success.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
        Return Yoh_ref(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, n)
    End Function
	
	''' <summary>
	''' Stores the current shared arrays and title as record n; mnuWrite passes counter + 1, so the
	''' record goes after the last one.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
        Return Yoh_170(datf, bar_pla, opt, res1, res2, res3, res4, title, kei_mat, n, 0)
    End Function
	
	''' <summary>
	''' Numbering is offset from index 19 on: datf(19) and datf(20) come from cboFc and cboGamma, so
	''' txtDatf19..txtDatf26 fill datf(21)..datf(28). For example, txtDatf19 goes to datf(21).
	''' show_dat applies the same offset in reverse, so both must change together.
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
        datf(17) = str_to_float(txtDatf17.Text)
        datf(18) = str_to_float(txtDatf18.Text)
        datf(19) = str_to_float(cboFc.Text)
        datf(20) = str_to_float(cboGamma.Text)
        datf(21) = str_to_float(txtDatf19.Text)
        datf(22) = str_to_float(txtDatf20.Text)
        datf(23) = str_to_float(txtDatf21.Text)
        datf(24) = str_to_float(txtDatf22.Text)
        datf(25) = str_to_float(txtDatf23.Text)
        datf(26) = str_to_float(txtDatf24.Text)
        datf(27) = str_to_float(txtDatf25.Text)
        datf(28) = str_to_float(txtDatf26.Text)
        ' Only opt(12)..opt(18) come from the form; opt(0)..opt(11) are read from rc_usr in
        ' frmMain_Load and are left untouched here. The check boxes are not in index order:
        ' chkOpt2 maps to opt(13), ahead of chkOpt0 and chkOpt1 at 15 and 16.
        opt(14) = cboStyle.SelectedIndex
        opt(12) = cboKa.SelectedIndex
        opt(15) = bool_to_int(chkOpt0.Checked)
        opt(16) = bool_to_int(chkOpt1.Checked)
        opt(13) = bool_to_int(chkOpt2.Checked)
        opt(17) = bool_to_int(chkOpt3.Checked)
        opt(18) = bool_to_int(chkOpt4.Checked)
        title = txtTitle.Text
    End Sub
	
	''' <summary>
	''' Sets which inputs are usable from the current cboKa, cboStyle and check box choices. Some
	''' fields that become disabled are blanked so their old values do not reach get_val.
	''' </summary>
	Private Sub set_ctr()
		Dim enable_flg As Boolean
		
		' cboKa index 0 enables txtDatf0 and disables txtDatf17, chkOpt0 and txtDatf19; any other
		' index reverses this and clears txtDatf0. txtDatf19 is set again further down from
		' chkOpt0, and that later assignment is the one that stands.
		If cboKa.SelectedIndex = 0 Then
			enable_flg = True
		Else
			enable_flg = False
		End If
		lblDatf0.Enabled = enable_flg
		txtDatf0.Enabled = enable_flg
		lblDatf17.Enabled = Not enable_flg
		txtDatf17.Enabled = Not enable_flg
		chkOpt0.Enabled = Not enable_flg
		txtDatf19.Enabled = Not enable_flg
		If Not enable_flg Then
			txtDatf0.Text = ""
		End If
		
		' txtDatf25 is usable only when cboKa index 3 is selected.
		If cboKa.SelectedIndex = 3 Then
			enable_flg = True
		Else
			enable_flg = False
		End If
		lblDatf25.Enabled = enable_flg
		txtDatf25.Enabled = enable_flg
		
		' Style index 0 enables the datf 6, 7 and 10-14 fields, the bar links and chkOpt2. Other
		' styles clear five of those fields, while txtDatf12 and txtDatf13 keep their text.
		If cboStyle.SelectedIndex = 0 Then
			enable_flg = True
		Else
			enable_flg = False
		End If
		lblDatf6.Enabled = enable_flg
		lblDatf7.Enabled = enable_flg
		lblDatf10.Enabled = enable_flg
		lblDatf11.Enabled = enable_flg
		lblDatf12.Enabled = enable_flg
		lblDatf13.Enabled = enable_flg
		lblDatf14.Enabled = enable_flg
		txtDatf6.Enabled = enable_flg
		txtDatf7.Enabled = enable_flg
		txtDatf10.Enabled = enable_flg
		txtDatf11.Enabled = enable_flg
		txtDatf12.Enabled = enable_flg
		txtDatf13.Enabled = enable_flg
		txtDatf14.Enabled = enable_flg
		If Not enable_flg Then
			txtDatf6.Text = ""
			txtDatf7.Text = ""
			txtDatf10.Text = ""
			txtDatf11.Text = ""
			txtDatf14.Text = ""
		End If
		LinkBar1.Enabled = enable_flg
		LinkBar2.Enabled = enable_flg
		chkOpt2.Enabled = enable_flg
		
		txtDatf19.Enabled = chkOpt0.Checked
		txtDatf20.Enabled = chkOpt1.Checked
		txtDatf21.Enabled = chkOpt1.Checked
		txtDatf22.Enabled = chkOpt1.Checked
		' txtDatf23 is needed when either chkOpt2 or chkOpt3 is ticked; txtDatf24 only with
		' chkOpt3.
		If (chkOpt2.Checked) Or (chkOpt3.Checked) Then
			txtDatf23.Enabled = True
		Else
			txtDatf23.Enabled = False
		End If
		If chkOpt3.Checked Then
			txtDatf24.Enabled = True
		Else
			txtDatf24.Enabled = False
		End If
		' Each label copies its text box's state, so these lines must stay after the text box
		' assignments above.
		lblDatf19.Enabled = txtDatf19.Enabled
		lblDatf20.Enabled = txtDatf20.Enabled
		lblDatf21.Enabled = txtDatf21.Enabled
		lblDatf22.Enabled = txtDatf22.Enabled
		lblDatf23.Enabled = txtDatf23.Enabled
		lblDatf24.Enabled = txtDatf24.Enabled
		
	End Sub
	
	''' <summary>
	''' counter is the number of stored records. At zero, every record-dependent command is disabled
	''' and cur_name is reset, so a later mnuSave_Click goes through the Save As path.
	''' </summary>
	Private Sub set_stat()
		Dim flag As Boolean
		
		If counter = 0 Then
			cur_name = ""
			flag = False
		Else
			flag = True
		End If
		lblCount.Text = CStr(counter)
		
		mnuCopy1.Enabled = flag
		mnuCopy2.Enabled = flag
		mnuSort.Enabled = flag
		mnuUpdate.Enabled = flag
		mnuDelete.Enabled = flag
		mnuPrint.Enabled = flag
        mnuDataPrint.Enabled = flag
        mnuPreview.Enabled = flag
		mnuName.Enabled = flag
		mnuSave.Enabled = flag
        mnuSaveZip.Enabled = flag
        mnuExpXml.Enabled = flag
        mnuNameOld.Enabled = flag
        mnuPdf.Enabled = flag
        ' Toolbar buttons are addressed by position, so reordering them in the designer changes
        ' which ones are switched.
        ToolBar1.Buttons(1).Enabled = flag
		ToolBar1.Buttons(2).Enabled = flag
        ToolBar1.Buttons(3).Enabled = flag
        ToolBar1.Buttons(4).Enabled = flag
        ToolBar2.Buttons(1).Enabled = flag
		Me.Text = frm_caption()
		
	End Sub
	
	''' <summary>
	''' Reverse of get_val, using the same index offsets; for example, datf(21) goes to txtDatf19
	''' and datf(19) to cboFc. frm_act is 1 while the controls are filled and is reset to 0 at the
	''' end.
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
        txtDatf17.Text = float_to_str(datf(17), 0)
        txtDatf18.Text = float_to_str(datf(18), 0)
        txtDatf19.Text = float_to_str(datf(21), 0)
        txtDatf20.Text = float_to_str(datf(22), 0)
        txtDatf21.Text = float_to_str(datf(23), 0)
        txtDatf22.Text = float_to_str(datf(24), 0)
        txtDatf23.Text = float_to_str(datf(25), 0)
        txtDatf24.Text = float_to_str(datf(26), 0)
        txtDatf25.Text = float_to_str(datf(27), 0)
        txtDatf26.Text = float_to_str(datf(28), 0)
        cboFc.Text = float_to_str(datf(19), 0)
        cboGamma.Text = float_to_str(datf(20), 0)
        ' opt(14) and opt(12) must be valid indexes for cboStyle and cboKa, or setting
        ' SelectedIndex throws.
        cboStyle.SelectedIndex = opt(14)
        cboKa.SelectedIndex = opt(12)
        chkOpt0.Checked = int_to_bool(opt(15))
        chkOpt1.Checked = int_to_bool(opt(16))
        chkOpt2.Checked = int_to_bool(opt(13))
        chkOpt3.Checked = int_to_bool(opt(17))
        chkOpt4.Checked = int_to_bool(opt(18))
        txtTitle.Text = title
        frm_act = 0
    End Sub
	
	''' <summary>
	''' Yoh_dsp fills m_dsp with the 31 display strings and sets err_flg per item; items with a
	''' nonzero flag are shown in red. load_flag chooses the source pair: 0 uses res1/res2 with mode
	''' 0, and 1 uses res3/res4 with mode 1.
	''' </summary>
	Private Sub show_res()
        Dim err_flg(30) As Integer
        ' load_flag 1 relabels the first row and hides the PV label together with lblResf(7).
        If load_flag = 0 Then
            LabelPH1.Text = "PH '"
            LabelPV1.Text = "PV '"
            LabelPV1.Visible = True
            lblResf(7).Visible = True
        Else
            LabelPH1.Text = "PE"
            LabelPV1.Visible = False
            lblResf(7).Visible = False
        End If
        If load_flag = 0 Then
            Yoh_dsp(datf, bar_pla, opt, res1, res2, 0, err_flg, 30)
        Else
            Yoh_dsp(datf, bar_pla, opt, res3, res4, 1, err_flg, 30)
        End If
        For i As Integer = 0 To 30
            lblResf(i).Text = m_dsp(i)
            If err_flg(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.Red
            End If
        Next
        ' bar_pla(0..3) marks whether each of four bar rows is used. When it is positive,
        ' bar_pla(4+i) and bar_pla(8+i) are list indexes; for row i = 2 these are bar_pla(6) and
        ' bar_pla(10). Otherwise indexes 9 and 11 are selected, which are the blank entries added
        ' last in frmMain_Load.
        For i As Integer = 0 To 3
            If (bar_pla(i) <= 0) Then
                cboBarKei(i).SelectedIndex = 9
                cboBarPitch(i).SelectedIndex = 11
            Else
                cboBarKei(i).SelectedIndex = bar_pla(4 + i)
                cboBarPitch(i).SelectedIndex = bar_pla(8 + i)
            End If
        Next
    End Sub
	
	''' <summary>
	''' Saves this form's position into cur_left and cur_top before showing frmUpdate. load0 = 0
	''' takes the Show path; otherwise the existing instance is made visible and activated.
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
	''' After refreshing the menus, hides frmUpdate when no records remain and load0 is nonzero.
	''' </summary>
	Private Sub update_stat()
		set_stat()
		If (counter = 0) And (load0 <> 0) Then
			frmUpdate.Visible = False
		End If
	End Sub
	
	''' <summary>
	''' Paints picShape white through a temporary Graphics that is disposed at once. Drawing made
	''' this way does not persist and is lost on the next repaint.
	''' </summary>
	Private Sub pic_clear()
		Dim grp As System.Drawing.Graphics
		
		grp = picShape.CreateGraphics()
		grp.Clear(System.Drawing.Color.White)
		grp.Dispose()
	End Sub
	
	''' <summary>
	''' Sets the job identity and file filters, builds the control arrays, fills the combo lists and
	''' resets the inputs. It then reads opt(0)..opt(11) from rc_usr and may open frmUpdate.
	''' </summary>
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		job_id = 14
		mode = 0
        job_name = "擁壁の設計"
        pr_caption = job_name
        ext_def()
        set_stat()
		Me.Left = cur_left
		Me.Top = cur_top
		
        ' Publishes this instance through frmMain.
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
		
		' lblResf must be filled before anything loops over indexes 0 to 30, including the
		' clearing loop below, show_res and do_calc.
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
		
		For i As Integer = 0 To 30
            lblResf(i).Text = ""
        Next
		
		ToolTip1.SetToolTip(lblDatf16, "背面地盤の傾斜角")
		ToolTip1.SetToolTip(lblDatf25, "背面地盤のかさ上げ高さ")
		ToolTip1.SetToolTip(LabelKa, "土圧係数")
		ToolTip1.SetToolTip(LabelMt, "転倒モーメント")
		ToolTip1.SetToolTip(LabelMr, "転倒抵抗モーメント")
		ToolTip1.SetToolTip(Labeld, "底版前端から合力作用位置までの距離")
		ToolTip1.SetToolTip(Labele, "合力作用位置と底版図心のずれ")
		ToolTip1.SetToolTip(LabeleL, "eを底版幅Lで割った値")
		ToolTip1.SetToolTip(LabelSigma, "最大接地圧")
		
		LabelCol1.Text = LabelCol1.Text & vbLf & "(at)"
		
		cboBarKei(0) = cboBarKei0
		cboBarKei(1) = cboBarKei1
		cboBarKei(2) = cboBarKei2
		cboBarKei(3) = cboBarKei3
		cboBarPitch(0) = cboBarPitch0
		cboBarPitch(1) = cboBarPitch1
		cboBarPitch(2) = cboBarPitch2
		cboBarPitch(3) = cboBarPitch3
		
		' Each kei combo gets nine entries plus a blank at index 9, and each pitch combo gets
		' eleven entries plus a blank at index 11. show_res relies on these blank indexes for
		' unused rows, so changing the counts means changing it too.
		For i As Integer = 0 To 3
            For j As Integer = 0 To 8
                cboBarKei(i).Items.Add(kei(j))
            Next
            cboBarKei(i).Items.Add("      ")
            cboBarKei(i).SelectedIndex = 9
            For j As Integer = 0 To 10
                cboBarPitch(i).Items.Add(at_n(j))
            Next
            cboBarPitch(i).Items.Add("    ")
            cboBarPitch(i).SelectedIndex = 11
        Next
		' Seven preset values with 21 shown; get_val reads cboFc.Text, so a typed value is also
		' accepted.
		cboFc.Items.Clear()
		cboFc.Items.Add("18")
		cboFc.Items.Add("21")
		cboFc.Items.Add("24")
		cboFc.Items.Add("27")
		cboFc.Items.Add("30")
		cboFc.Items.Add("33")
		cboFc.Items.Add("36")
		cboFc.Text = "21"
		
		' PanelBar sits over picShape at the same position and starts hidden; the bar links stay
		' disabled until a calculation succeeds.
		PanelBar.BringToFront()
		PanelBar.Left = picShape.Left
		PanelBar.Top = picShape.Top
		PanelBar.Visible = False
        LinkBar1.Enabled = False
        LinkBar2.Enabled = False
		
		' Fills defaults, selects style 0 and cboKa index 1, then lets set_ctr apply the matching
		' enabled states, all while frm_act is 1.
		frm_act = 1
        txtDatf0.Text = ""
        txtDatf1.Text = ""
        txtDatf2.Text = ""
        txtDatf3.Text = ""
        txtDatf4.Text = ""
        txtDatf5.Text = ""
        txtDatf6.Text = ""
        txtDatf7.Text = ""
        txtDatf8.Text = ""
        txtDatf9.Text = ""
        txtDatf10.Text = ""
        txtDatf11.Text = ""
        txtDatf12.Text = "50"
        txtDatf13.Text = "50"
        txtDatf14.Text = "0.5"
        txtDatf15.Text = ""
        txtDatf16.Text = ""
        txtDatf17.Text = ""
        txtDatf18.Text = ""
        txtDatf19.Text = ""
        txtDatf20.Text = ""
        txtDatf21.Text = ""
        txtDatf22.Text = ""
        txtDatf23.Text = ""
        txtDatf24.Text = ""
        txtDatf25.Text = ""
        txtDatf26.Text = ""
        cboStyle.SelectedIndex = 0
		cboResult.SelectedIndex = 0
		cboKa.SelectedIndex = 1
		radPic0.Checked = True
		set_ctr()
		frm_act = 0
		
		' kei_mat is prepared here because do_calc, do_read and do_write all pass it on.
		get_kei_mat(kei_mat)
        ' Reads twelve Short values into opt(0)..opt(11). The first FileGet seeks to the 1-based
        ' byte position &H1495, and the rest continue sequentially at two bytes each. File number
        ' 1 is hard-coded, so it must not already be open at this point.
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read)
        Dim ss As Short
        For i As Integer = 0 To 11
            If i = 0 Then
                FileGet(1, ss, &H1495)
            Else
                FileGet(1, ss)
            End If
            opt(i) = ss
        Next
        FileClose(1)
        ' When get_command_line returns True, frmUpdate is shown straight away.
        If get_command_line() Then show_update()
    End Sub
	
	''' <summary>
	''' Each activation resets mode to 0 and refreshes the menus from counter.
	''' </summary>
	Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		mode = 0
		update_stat()
	End Sub
	
	''' <summary>
	''' Saves the window position through put_win_pos and disposes frmUpdate along with this form.
	''' </summary>
	Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		put_win_pos(Me.Left, Me.Top, 0, 0)
		frmUpdate.Dispose()
	End Sub
	
	''' <summary>
	''' With t_count &gt; 0, inf_100(9) decides the outcome: 0 saves through mnuSave_Click, -1
	''' cancels the close, and any other answer closes without saving.
	''' </summary>
	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim ans As Integer
		
		If t_count > 0 Then
			ans = inf_100(9)
			If ans = 0 Then
                mnuSave_Click(eventSender, eventArgs)
			ElseIf ans = -1 Then 
				Cancel = True
			End If
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' When t_count &gt; 0, answer 0 from inf_100(10) aborts; otherwise t_count is reset and the
	''' record set is emptied by setting counter and current to 0.
	''' </summary>
	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		Dim ans As Integer
		
		If t_count > 0 Then
			ans = inf_100(10)
			If ans = 0 Then Exit Sub
			t_count = 0
		End If
		counter = 0
		current = 0
		update_stat()
	End Sub
	
	''' <summary>
	''' Path, name, directory, recent list and caption are updated only when read_data returns a
	''' positive value.
	''' </summary>
	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		Dim ans As Integer
		
		If t_count > 0 Then
			ans = inf_100(10)
			If ans = 0 Then Exit Sub
		End If
		OpenFileDialog1.InitialDirectory = cur_dir
		If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
			
            If read_data(OpenFileDialog1.FileName, 0) > 0 Then
                cur_path = OpenFileDialog1.FileName
                cur_name = Path.GetFileNameWithoutExtension(cur_path)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
		End If
	End Sub
	
	''' <summary>
	''' Handles both save-as items. The local mode hides the form-level mode and becomes 1 when the
	''' sender's caption equals the old-format item text, so renaming that item breaks the check. In
	''' that case Yoh_old_file(1) and Yoh_old_file(2) bracket the write.
	''' </summary>
	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim mode As Integer = 0
		
		If eventSender.text = "旧版の形式で保存(&L)..." Then mode = 1
		
		SaveFileDialog1.InitialDirectory = cur_dir
		If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			
            If mode = 1 Then Yoh_old_file(1)
            write_data(SaveFileDialog1.FileName, mode, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            If mode = 1 Then Yoh_old_file(2)
            Me.Text = frm_caption()
        End If
	End Sub
	
	''' <summary>
	''' With no name yet, it falls back to Save As. For a zip path, the data is first written to
	''' FilTmp, then frmWriteZip.OverwriteZipFile is given cur_path and cur_name.
	''' </summary>
	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		If cur_name = "" Then ' ファイル名が決まってない時
            mnuName_Click(eventSender, eventArgs)
        ElseIf Not QueryZip(cur_path) Then
            write_data(cur_path, 0, 2)
        Else
            write_data(FilTmp, 0, 2)
            Dim fs As New frmWriteZip
            fs.OverwriteZipFile(cur_path, cur_name)
            fs.Dispose()
        End If
	End Sub
	
	''' <summary>
	''' frmReadZip.OpenZipFile sets nStat, and read_data then reads FilTmp. FilTmp is deleted
	''' whether or not reading succeeded. cur_path becomes the zip path, while cur_name comes from
	''' the file name inside it.
	''' </summary>
	Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
        Dim ans As Integer

        If t_count > 0 Then
            ans = inf_100(10)
            If ans = 0 Then Exit Sub
        End If
        Dim fs As New frmReadZip
        fs.OpenZipFile()
        If fs.nStat > 0 Then
            If read_data(FilTmp, 0) > 0 Then
                cur_path = fs.strZip
                cur_name = Path.GetFileNameWithoutExtension(fs.strFile)
                cur_dir = Path.GetDirectoryName(cur_path)
                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If
            File.Delete(FilTmp)
        End If
        fs.Dispose()
    End Sub
	
	''' <summary>
	''' FilTmp is written before the dialog runs; path and caption change only when nStat &gt; 0.
	''' </summary>
	Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
        write_data(FilTmp, 0, 2)
        Dim fs As New frmWriteZip
        fs.SaveZipFile()
        If fs.nStat > 0 Then
            cur_path = fs.strZip
            cur_name = Path.GetFileNameWithoutExtension(fs.strFile)
            cur_dir = Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If
        fs.Dispose()
    End Sub
	
	''' <summary>
	''' Export needs at least one record, otherwise err_100(12, 0) is shown; Yoh_190 runs only when
	''' load_exp_xml returns a positive value.
	''' </summary>
	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		If counter = 0 Then
            err_100(12, 0)
        ElseIf load_exp_xml() > 0 Then
            Yoh_190()
        End If
	End Sub
	
	''' <summary>
	''' Yoh_200 returns the number of imported records. On success counter takes that number and
	''' cur_name is cleared, so the next Save asks for a file name.
	''' </summary>
	Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
		Dim n As Integer
		Dim ans As Integer
		
		If t_count > 0 Then
			ans = inf_100(10)
			If ans = 0 Then Exit Sub
		End If
		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = Path.GetDirectoryName(XmlFileName)
		End If
		If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            n = Yoh_200()
            If n > 0 Then
                counter = n
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
	End Sub
	
	''' <summary>
	''' Trial mode is refused through err_100(99, 1); the dialog opens in the folder of the last
	''' PDF.
	''' </summary>
	Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
        If bTrial Then
            err_100(99, 1)
            Exit Sub
        End If
        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = Path.GetDirectoryName(PdfFileName)
        End If
        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            Yoh_pdf()
        End If

    End Sub
    ''' <summary>
    ''' set_pr_index and both counters start at 1 before each Print, so every print job starts from
    ''' its first page.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		If bTrial Then
			Call err_100(99, 1)
			Exit Sub
		End If
		
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            set_pr_index()
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' The preview reuses PrintDocument1; OK in the preview prints through mnuPrint_Click, which
    ''' applies the trial check again.
    ''' </summary>
    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
        Dim fs As New frmPreview

        set_pr_index()
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        fs.PrintPreviewControl1.Document = PrintDocument1
        If fs.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
        End If
        fs.Dispose()
    End Sub
	
	''' <summary>
	''' load_print_data returns the user's choice in job_flg: 1 prints, and any other value
	''' previews. pr_some_data is 1 only during that call and is reset to 0 afterwards.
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
	''' Reads the last stored record, number counter, into the inputs and reapplies set_ctr.
	''' </summary>
	Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
        If do_read(counter) > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    ''' <summary>
    ''' load_title leaves the chosen record number in job_flg, which is then read into the form.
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
	''' load_delete leaves the remaining record count in job_flg.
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
	
	''' <summary>
	''' The success value from do_calc is not used here.
	''' </summary>
	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		Dim fl As Integer
		
		fl = do_calc()
	End Sub
	
	''' <summary>
	''' Appends the inputs as record counter + 1. On success it clears datf 4-11, 14, 15 and 28, all
	''' results and bar_pla, but keeps datf 0-3, 12, 13, 16-27 and the options for the next record.
	''' </summary>
	Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
		Dim i As Integer
		Dim j As Integer
		Dim fl As Integer
		
		get_val()
        fl = do_write(counter + 1)
        If fl > 0 Then
            counter = counter + 1
            title = ""
            datf(4) = 0
            datf(5) = 0
            datf(6) = 0
            datf(7) = 0
            datf(8) = 0
            datf(9) = 0
            datf(10) = 0
            datf(11) = 0
            datf(14) = 0
            datf(15) = 0
            datf(28) = 0
            txtDatf4.Text = ""
            txtDatf5.Text = ""
            txtDatf6.Text = ""
            txtDatf7.Text = ""
            txtDatf8.Text = ""
            txtDatf9.Text = ""
            txtDatf10.Text = ""
            txtDatf11.Text = ""
            txtDatf14.Text = ""
            txtDatf15.Text = ""
            txtDatf26.Text = ""
            For i = 0 To 37
                res1(i) = 0
                res3(i) = 0
            Next
            For j = 0 To 5
                For i = 0 To 3
                    res2(j, i) = 0
                    res4(j, i) = 0
                Next
            Next
            For i = 0 To 11
                bar_pla(i) = 0
            Next
            For i = 0 To 30
                lblResf(i).Text = ""
            Next
            txtTitle.Text = title
            ' Raising t_count makes Close, New and Open ask about saving.
            t_count = t_count + 1
            update_stat()
            LinkBar1.Enabled = False
            LinkBar2.Enabled = False
            ' If the drawing or the second result set was showing, the view radio and result combo
            ' are reset with frm_act set to 1 around them, and the picture is wiped.
            If (pic_flag = 1) Or (load_flag = 1) Then
                frm_act = 1
                pic_flag = 0
                load_flag = 0
                radPic0.Checked = True
                cboResult.SelectedIndex = 0
                frm_act = 0
                pic_clear()
                picShape.Refresh()
            End If
        End If
	End Sub
End Class
