' Moves beam input between the form's controls and the shared arrays datf, dati and opt, runs the
' calculation and shows the results, and handles the file, import, export and print menus. get_val
' reads the controls into the arrays, show_dat writes the arrays back to the controls, and set_ctr
' enables or disables inputs from the current check boxes. Both directions use the same datf_ind
' index map and the same scalings, so a value survives a round trip. File and menu handlers keep
' cur_path, cur_name, cur_dir and counter current, then call set_stat or update_stat so menus,
' toolbar and caption match whether any records exist. The control arrays lblResf, txtDatf and
' txtDati are filled in frmMain_Load, and every other method indexes into them, so the load
' handler must run first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBeam
	Inherits System.Windows.Forms.Form

	'計算
	Private Function do_calc(Optional ByVal method As Integer = 0) As Integer
		' The screen is read into the arrays first, so the calculation always uses what is
		' currently shown rather than what was last loaded.
		get_val()
		' With method 1, dati slots 0 to 17 are zeroed except where i Mod 6 = 4, so slots 4, 10
		' and 16 keep their values. For example, i = 10 gives 10 Mod 6 = 4 and is kept, while i =
		' 9 gives 3 and is cleared.
		If method = 1 Then
			Dim i As Integer
			For i = 0 To 17
				If i Mod 6 <> 4 Then
					dati(i) = 0
				End If
			Next 
        End If
        ' A positive status from beam_150 fills the result labels and returns 1. A zero or
        ' negative status falls through, blanks all 32 labels and returns 0.
        Dim ks As Integer = beam_150(datf, dati, resf, opt, ud, kei_mat)
        If ks > 0 Then
            show_res()
            Return 1
        End If
        ' The labels are cleared so that figures from an earlier successful run are not left next
        ' to inputs that failed.
        Dim i2 As Integer
        For i2 = 0 To 31
            lblResf(i2).Text = ""
        Next i2
        Return 0
	End Function
	''' <summary>
	''' Returns the status of beam_ref for record n unchanged. Callers treat a positive value as
	''' success and only then call show_dat and set_ctr.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
        Dim ks As Integer = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, n)
        Return ks
	End Function
	''' <summary>
	''' Passes record n to beam_170 with a fixed trailing 0 and returns its status unchanged.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
        Dim ks As Integer = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, n, 0)
        Return ks
	End Function

	Private Sub get_val()
		Dim i As Integer
		For i = 0 To 17
			' Text box i is stored in slot datf_ind(i), not slot i. show_dat and set_ctr use the
			' same map, so the text boxes and the datf slots stay aligned.
			datf(datf_ind(i)) = str_to_float(txtDatf(i).Text)
		Next 
		datf(30) = str_to_float(cboFc.Text)
		datf(31) = str_to_float(txtKaburi.Text)
		datf(32) = str_to_float(txtQs0.Text)
		datf(33) = str_to_float(txtQs1.Text)
		' These three boxes are scaled by 0.1 on the way in, and show_dat multiplies by 10 on the
		' way out. Typing 25 stores 2.5 and shows 25 again.
		datf(2) = 0.1 * str_to_float(txtDt0.Text)
		datf(12) = 0.1 * str_to_float(txtDt1.Text)
		datf(22) = 0.1 * str_to_float(txtDt2.Text)
		For i = 0 To 17
			dati(i) = CInt(txtDati(i).Value)
		Next 
		dati(22) = CInt(txtDati18.Value)
		opt(1) = CInt(str_to_float(txtSt0.Text))
		opt(2) = CInt(str_to_float(txtSt1.Text))
		' SelectedIndex is stored as is, so a combo with nothing selected stores -1.
		dati(18) = cboBar1.SelectedIndex
		dati(19) = cboBar2.SelectedIndex
		dati(23) = cboBar3.SelectedIndex
		l_name = cboTanbu0.Text
		r_name = cboTanbu1.Text
		opt(8) = bool_to_int(chkHunch.Checked)
		' opt(7) is inverted: it is 1 when chkTanki is unchecked, and show_dat applies Not to
		' restore the box.
		opt(7) = bool_to_int((chkTanki.Checked = False))
        ' The two check boxes become opt(9). Neither checked gives 2, only chkTanbu1 gives 1, and
        ' only chkTanbu2 or both give 0. show_dat maps 0 back to both boxes checked.
        Select Case (bool_to_int((chkTanbu1.Checked)) + bool_to_int((chkTanbu2.Checked)))
            Case 0
                opt(9) = 2
            Case 1
                If chkTanbu1.Checked Then
                    opt(9) = 1
                Else
                    opt(9) = 0
                End If
            Case 2
                opt(9) = 0
        End Select
		If optFace0.Checked Then
			opt(4) = 0
		Else
			opt(4) = 1
		End If
		' opt(0) becomes 1 to 3 for the first three buttons, and any other state (optQs3 or none)
		' gives 4.
		If optQs0.Checked Then
			opt(0) = 1
		ElseIf optQs1.Checked Then 
			opt(0) = 2
		ElseIf optQs2.Checked Then 
			opt(0) = 3
		Else
			opt(0) = 4
		End If
		opt(5) = bool_to_int(chkDt.Checked)
		opt(3) = bool_to_int(chkChuo.Checked)
		opt(6) = bool_to_int(chkGamma.Checked)
		dati(24) = bool_to_int(chkSnow.Checked)
		dati(25) = bool_to_int(chkQAL.Checked)
		dati(20) = CInt(txtXi.Value)
		datf(34) = str_to_float(txtXf0.Text)
		datf(35) = str_to_float(txtXf1.Text)
		dati(21) = cboXpos.SelectedIndex
		' When chkHunch is off, slots 10, 11, 20 and 21 are copied from slots 0 and 1, so all
		' three positions share the first pair of values. set_ctr disables boxes 2 to 5 in that
		' state.
		If opt(8) = 0 Then
			datf(10) = datf(0)
			datf(11) = datf(1)
			datf(20) = datf(0)
			datf(21) = datf(1)
		End If
		title = txtTitle.Text
	End Sub

	''' <summary>
	''' Only the Enabled state of controls changes here, never data. The rules are worked out in
	''' IsEnabled first and applied in a single loop.
	''' </summary>
	Private Sub set_ctr()
		Dim b As Boolean
		Dim IsEnabled(17) As Boolean
		Dim i As Integer
		For i = 0 To 17
			IsEnabled(i) = True
		Next 
		If chkHunch.Checked = False Then
			For i = 2 To 5
				IsEnabled(i) = False
			Next 
		End If
		' With chkTanki off, boxes 9 to 17 are disabled except 12 and 13.
		If chkTanki.Checked = False Then
			For i = 9 To 17
				If Not (i = 12) And Not (i = 13) Then
					IsEnabled(i) = False
				End If
			Next 
		End If
        Dim t_t As Integer
        ' t_t uses the same mapping that get_val uses for opt(9), but it is computed from the live
        ' check boxes so the screen reacts before any data is read.
        Select Case (bool_to_int((chkTanbu1.Checked)) + bool_to_int((chkTanbu2.Checked)))
            Case 0
                t_t = 2
            Case 1
                If chkTanbu1.Checked Then
                    t_t = 1
                Else
                    t_t = 0
                End If
            Case 2
                t_t = 0
        End Select
		For i = 0 To 17
			' A datf box is disabled when its mapped slot is 20 or above, when t_t is 2, or when
			' t_t is 1 and the slot is 10 or above (box 15 is exempt from that last rule only).
			' Example: t_t = 1 with a box mapped to slot 12 is disabled. This step can only turn
			' boxes off, so earlier disables stay in force.
			If (t_t > 0 And (datf_ind(i) >= 10) And Not (i = 15)) Or datf_ind(i) >= 20 Or t_t = 2 Then
				IsEnabled(i) = False
			End If
			txtDatf(i).Enabled = IsEnabled(i)
			' The integer boxes follow opt(9)-style ranges: t_t 1 disables 12 to 17, and t_t 2
			' disables 6 to 17. show_res skips the same ranges when it writes dati back.
			If (t_t > 0 And i >= 12) Or (t_t = 2 And i >= 6) Then
				txtDati(i).Enabled = False
			Else
				txtDati(i).Enabled = True
			End If
		Next 
		b = chkDt.Checked
		lblDt0.Enabled = b
		lblDt1.Enabled = b
		lblDt2.Enabled = b
		txtDt0.Enabled = b
		txtDt1.Enabled = b
		txtDt2.Enabled = b
		' This group follows chkTanki. The seven controls from lblQs0 to cboBar3 are then set
		' again below.
		b = chkTanki.Checked
		optFace0.Enabled = b
		optFace1.Enabled = b
		optQs0.Enabled = b
		optQs1.Enabled = b
		optQs2.Enabled = b
		txtQs0.Enabled = b
		txtQs1.Enabled = b
		lblQs0.Enabled = b
		lblQs1.Enabled = b
		lblMy.Enabled = b
		txtDati18.Enabled = b
		cboBar3.Enabled = b
		' This second pass overrides the one above for lblQs0, lblQs1, lblMy, txtQs0, txtQs1,
		' txtDati18 and cboBar3. These depend only on optQs3, so they come back on even with
		' chkTanki unchecked, while the optFace and optQs buttons keep the chkTanki state.
		' Swapping the two blocks changes the result.
		If optQs3.Checked Then
			b = False
		Else
			b = True
		End If
		lblQs0.Enabled = b
		lblQs1.Enabled = b
		lblMy.Enabled = b
		txtQs0.Enabled = b
		txtQs1.Enabled = b
		txtDati18.Enabled = b
		cboBar3.Enabled = b
	End Sub

	'画面ステータス

	Private Sub set_stat()
		' A counter of zero disables every record-dependent menu and toolbar button and clears
		' cur_name, so a later Save falls through to Save As.
		Dim b As Boolean

		If counter = 0 Then
			cur_name = ""
            b = False
        Else
			b = True
		End If

		lblCount.Text = CStr(counter)

		mnuCopy1.Enabled = b
		mnuCopy2.Enabled = b
        mnuSort.Enabled = b
        mnuUpdate.Enabled = b
        mnuDelete.Enabled = b

		mnuPrint.Enabled = b
		mnuDataPrint.Enabled = b
		mnuPreview.Enabled = b

		mnuName.Enabled = b
		mnuSave.Enabled = b
		mnuSaveZip.Enabled = b
		mnuExpXML.Enabled = b
		mnuNameOld.Enabled = b

		mnuPdf.Enabled = b

		' Only toolbar buttons 1 to 4 of ToolBar1 and button 1 of ToolBar2 follow the record
		' count; the other buttons keep their state.
		ToolBar1.Buttons.Item(1).Enabled = b
		ToolBar1.Buttons.Item(2).Enabled = b
		ToolBar1.Buttons.Item(3).Enabled = b
		ToolBar1.Buttons.Item(4).Enabled = b

		ToolBar2.Buttons.Item(1).Enabled = b

        Me.Text = frm_caption()
    End Sub

	'データをコントロールに転送する

	Private Sub show_dat()
		' This is the inverse of get_val. frm_act is 1 while the controls are being filled and
		' returns to 0 at the end.
		Dim i As Integer

		frm_act = 1

		For i = 0 To 17
			txtDatf(i).Text = float_to_str(datf(datf_ind(i)), 0)
		Next 
		cboFc.Text = float_to_str(datf(30), 0)
		txtKaburi.Text = float_to_str(datf(31), 0)
		txtQs0.Text = float_to_str(datf(32), 0)
		txtQs1.Text = float_to_str(datf(33), 0)
		' Multiplying by 10 undoes the 0.1 scaling applied in get_val.
		txtDt0.Text = float_to_str(datf(2) * 10#, 0)
		txtDt1.Text = float_to_str(datf(12) * 10#, 0)
		txtDt2.Text = float_to_str(datf(22) * 10#, 0)

		For i = 0 To 17
			txtDati(i).Value = dati(i)
		Next 
		txtDati18.Value = dati(22)
		txtSt0.Text = CStr(opt(1))
		txtSt1.Text = CStr(opt(2))
		cboBar1.SelectedIndex = dati(18)
		cboBar2.SelectedIndex = dati(19)
		cboBar3.SelectedIndex = dati(23)
		cboTanbu0.Text = l_name
		cboTanbu1.Text = r_name
		chkHunch.Checked = int_to_bool(opt(8))
		chkTanki.Checked = Not int_to_bool(opt(7))
		' An opt(9) value outside 0 to 2 leaves both check boxes as they were.
		Select Case (opt(9))
            Case 0
                chkTanbu1.Checked = True
                chkTanbu2.Checked = True
            Case 1
                chkTanbu1.Checked = True
                chkTanbu2.Checked = False
            Case 2
                chkTanbu1.Checked = False
                chkTanbu2.Checked = False
        End Select
		If opt(4) = 0 Then
			optFace0.Checked = True
		Else
			optFace1.Checked = True
		End If
		' Any opt(0) outside 1 to 3 selects optQs3, matching the value 4 that get_val writes.
		Select Case opt(0)
            Case 1
                optQs0.Checked = True
            Case 2
                optQs1.Checked = True
            Case 3
                optQs2.Checked = True
            Case Else
                optQs3.Checked = True
        End Select
		chkDt.Checked = int_to_bool(opt(5))
		chkChuo.Checked = int_to_bool(opt(3))
		chkGamma.Checked = int_to_bool(opt(6))
		chkSnow.Checked = int_to_bool(dati(24))
		chkQAL.Checked = int_to_bool(dati(25))

		' When opt(5) is 0, the three boxes filled a few lines earlier are blanked again. Their
		' datf values are untouched until the next get_val.
		If opt(5) = 0 Then
			txtDt0.Text = ""
			txtDt1.Text = ""
			txtDt2.Text = ""
		End If

		txtXi.Value = dati(20)
		txtXf0.Text = float_to_str(datf(34), 0)
		txtXf1.Text = float_to_str(datf(35), 0)
		cboXpos.SelectedIndex = dati(21)

		txtTitle.Text = title

		frm_act = 0
	End Sub

	'結果表示
	Private Sub show_res()
		Dim i As Integer
		' beam_dsp fills nn with one flag per result slot 0 to 31, and the text is taken from
		' m_dsp. A nonzero flag turns that label red.
		Dim nn(31) As Integer
		beam_dsp(datf, dati, resf, opt, ud, nn, 31)
		For i = 0 To 31
			lblResf(i).Text = m_dsp(i)
			If nn(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next 
		LabelPos1.Text = l_name & "端"
		LabelPos3.Text = r_name & "端"
		' Values from the calculation are copied back only into the integer boxes that set_ctr
		' leaves enabled for the same opt(9) value. opt(9) 1 skips 12 to 17, and 2 skips 6 to 17.
		For i = 0 To 17
			If Not (i >= 12 And opt(9) > 0) And Not (i >= 6 And opt(9) = 2) Then
				txtDati(i).Value = dati(i)
			End If
		Next 
	End Sub

	Private Sub show_update()

		' The main form's position is saved in cur_left and cur_top before frmUpdate appears. When
		' load0 is nonzero the existing frmUpdate is reused rather than shown anew.
		cur_left = Me.Left
		cur_top = Me.Top
		If load0 = 0 Then
			frmUpdate.Show()
		Else
			frmUpdate.Visible = True
			frmUpdate.Activate()
		End If

	End Sub

	Private Sub update_stat()

		' frmUpdate is hidden when the record count drops to zero, but only if load0 shows it has
		' been loaded.
		set_stat()
		If counter = 0 And Not (load0 = 0) Then
			frmUpdate.Visible = False
		End If

	End Sub

	'外端部付：寸法体系はmmでXサイズが異なる．
	'内端部付：寸法体系はcmでXサイズが同一(Opt.Xsize)．

	' Frm_Act = 0，は並列動作．非依存．
	' Frm_Act = 1，は直接操作で，他から影響受ける．
	' Frm_Act = 2，は直接操作で，他から影響受けない．

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		Dim i As Integer

		job_id = 2
		mode = 0

		job_name = "梁の設計"
		pr_caption = job_name
		' ext_def runs before get_ext_name supplies the file dialog filters below.
		ext_def()

		' set_stat runs before any record exists, so the form opens with record menus disabled.
		set_stat()

		Me.Left = cur_left
		Me.Top = cur_top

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

        ' The designer controls are gathered into index-addressed arrays here. do_calc, get_val,
        ' show_dat, set_ctr and show_res all depend on this exact order.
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
        For i = 0 To 31
            lblResf(i).Text = ""
        Next i

		txtDatf(0) = txtDatf0
		txtDatf(1) = txtDatf1
		txtDatf(2) = txtDatf2
		txtDatf(3) = txtDatf3
		txtDatf(4) = txtDatf4
		txtDatf(5) = txtDatf5
		txtDatf(6) = txtDatf6
		txtDatf(7) = txtDatf7
		txtDatf(8) = txtDatf8
		txtDatf(9) = txtDatf9
		txtDatf(10) = txtDatf10
		txtDatf(11) = txtDatf11
		txtDatf(12) = txtDatf12
		txtDatf(13) = txtDatf13
		txtDatf(14) = txtDatf14
		txtDatf(15) = txtDatf15
		txtDatf(16) = txtDatf16
		txtDatf(17) = txtDatf17
        For i = 0 To 17
            txtDatf(i).Text = ""
        Next i

        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        txtDati(6) = txtDati6
        txtDati(7) = txtDati7
        txtDati(8) = txtDati8
        txtDati(9) = txtDati9
        txtDati(10) = txtDati10
        txtDati(11) = txtDati11
        txtDati(12) = txtDati12
        txtDati(13) = txtDati13
        txtDati(14) = txtDati14
        txtDati(15) = txtDati15
        txtDati(16) = txtDati16
        txtDati(17) = txtDati17

        ToolTip1.SetToolTip(lblDatf0, "梁の幅")
        ToolTip1.SetToolTip(lblDatf1, "梁のせい")
        ToolTip1.SetToolTip(lblDatf2, "長期の曲げ")
        ToolTip1.SetToolTip(lblDatf3, "地震時の曲げ")
        ToolTip1.SetToolTip(lblDatf4, "長期のせん断力")
        ToolTip1.SetToolTip(lblDatf5, "地震時のせん断力")
        ToolTip1.SetToolTip(lblDatf6, "左右端から断面計算位置までの距離")

        cboTanbu0.Items.Add("両")
        cboTanbu0.Items.Add("全")
        cboTanbu0.Items.Add("外")
        cboTanbu0.Items.Add("内")
        cboTanbu0.Items.Add("基")

        cboTanbu1.Items.Add("内")
        cboTanbu1.Items.Add("外")
        cboTanbu1.Items.Add("他")
        cboTanbu1.Items.Add("先")

        cboTanbu0.Text = ""
        cboTanbu1.Text = ""

        ' Each bar combo gets the 11 entries bar_d_c(0) to bar_d_c(10), and cboBar2 gets a twelfth
        ' entry. So index 11 is valid only for dati(19).
        For i = 0 To 10
            cboBar1.Items.Add(bar_d_c(i))
            cboBar2.Items.Add(bar_d_c(i))
            cboBar3.Items.Add(bar_d_c(i))
        Next i
        cboBar2.Items.Add("高強度")

        cboBar1.SelectedIndex = 4
        cboBar2.SelectedIndex = 0
        cboBar3.SelectedIndex = 0

        cboXpos.SelectedIndex = 0

        cboFc.Items.Clear()

        ' The list offers fixed values, but get_val parses cboFc.Text, so a typed value is
        ' accepted too.
        cboFc.Items.Add("18")
        cboFc.Items.Add("21")
        cboFc.Items.Add("24")
        cboFc.Items.Add("27")
        cboFc.Items.Add("30")
        cboFc.Items.Add("33")
        cboFc.Items.Add("36")

        cboFc.Text = "21"

        ' frm_act stays 1 while defaults are written and set_ctr runs, then returns to 0.
        frm_act = 1

        txtKaburi.Text = "40"
        txtSt0.Text = "100"
        txtSt1.Text = "200"
        txtQs0.Text = "1.5"
        txtQs1.Text = "1"

        txtDt0.Text = ""
        txtDt1.Text = ""
        txtDt2.Text = ""
        txtXf0.Text = ""
        txtXf1.Text = ""

        chkTanki.Checked = True
        chkTanbu0.Checked = True
        chkTanbu1.Checked = True
        chkTanbu2.Checked = True
        optFace0.Checked = True
        optQs0.Checked = True

        set_ctr()

        frm_act = 0

        ' kei_mat is filled once here and then passed to every beam_ routine that calculates,
        ' reads, writes, imports or exports.
        get_kei_mat(kei_mat)

        ' When get_command_line returns True, the update window opens at once.
        If get_command_line() Then
            show_update()
        End If
    End Sub

    Private Sub frmMain_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

		' mode is reset and menus are refreshed every time the form regains focus, so changes made
		' in other windows show up.
		mode = 0
		update_stat()

	End Sub

    Private Sub frmMain_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed

		' The window position is saved before frmUpdate is disposed.
		put_win_pos((Me.Left), (Me.Top), 0, 0)
		frmUpdate.Dispose()

	End Sub

    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ks As Integer

        ' inf_100(9) decides the close. 0 saves, and the close is cancelled if cur_name is still
        ' empty (the Save As dialog was dismissed). -1 cancels outright, and any other value
        ' closes without saving.
        If t_count > 0 Then
            ks = inf_100(9)
            If ks = 0 Then
                mnuSave_Click(sender, e)
                If cur_name = "" Then e.Cancel = True
            ElseIf ks = -1 Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub mnuNew_Click(sender As System.Object, e As System.EventArgs) Handles mnuNew.Click
        Dim ks As Integer

        ' A zero answer from inf_100(10) aborts. Any other answer discards by resetting t_count,
        ' and update_stat then hides frmUpdate because counter is zero.
        If t_count > 0 Then
            ks = inf_100(10)
            If ks = 0 Then
                Exit Sub
            Else
                t_count = 0
            End If
        End If

        counter = 0
        current = 0

        update_stat()

    End Sub

    Private Sub mnuOpen_Click(sender As System.Object, e As System.EventArgs) Handles mnuOpen.Click
        Dim ks As Integer

        ' This uses the same guard as mnuNew, but t_count is left for read_data and the routines
        ' it calls.
        If t_count > 0 Then
            ks = inf_100(10)
            If ks = 0 Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = cur_dir
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ks = read_data(OpenFileDialog1.FileName, 2)
            If ks > 0 Then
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
    ''' Two menu items share this handler and are told apart by the sender's caption. Renaming the
    ''' mnuNameOld item in the designer silently turns the old-format save into a normal one.
    ''' </summary>
    Private Sub mnuName_Click(sender As System.Object, e As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
        Dim i_old As Integer

        i_old = 0
        If sender.text = "旧版の形式で保存(&L)..." Then i_old = 1

        SaveFileDialog1.InitialDirectory = cur_dir
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' beam_old_file(1) and beam_old_file(2) bracket the write and the path updates when
            ' saving in the old format.
            If i_old = 1 Then beam_old_file(1)
            write_data(SaveFileDialog1.FileName, i_old, 2)
            cur_path = SaveFileDialog1.FileName
            cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            If i_old = 1 Then beam_old_file(2)
            Me.Text = frm_caption()
        End If
    End Sub

    Private Sub mnuSave_Click(sender As System.Object, e As System.EventArgs) Handles mnuSave.Click

        ' With no current name this becomes Save As. An archive path is rewritten by writing
        ' FilTmp and letting frmWriteZip overwrite cur_path.
        If cur_name = "" Then
            Call mnuName_Click(sender, e)
        Else
            If QueryZip(cur_path) Then
                write_data(FilTmp, 0, 2)

                Dim frmSave As New frmWriteZip
                frmSave.OverwriteZipFile(cur_path, cur_name)
                frmSave.Dispose()
            Else
                write_data(cur_path, 0, 2)
            End If

        End If

    End Sub

    Private Sub mnuOpenZip_Click(sender As System.Object, e As System.EventArgs) Handles mnuOpenZip.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim frmOpen As New frmReadZip()
        frmOpen.OpenZipFile()

        ' cur_path becomes the archive path, while cur_name comes from the entry name strFile.
        ' FilTmp is deleted whenever nStat is positive, even if read_data failed.
        If frmOpen.nStat > 0 Then

            If read_data(FilTmp, 2) > 0 Then

                cur_path = frmOpen.strZip
                cur_name = System.IO.Path.GetFileNameWithoutExtension(frmOpen.strFile)
                cur_dir = System.IO.Path.GetDirectoryName(cur_path)

                put_recent_file()
                Me.Text = frm_caption()
                show_update()
            End If

            System.IO.File.Delete(FilTmp)
        End If

        frmOpen.Dispose()

    End Sub

    Private Sub mnuSaveZip_Click(sender As System.Object, e As System.EventArgs) Handles mnuSaveZip.Click

        ' FilTmp is written before the dialog opens, so it is written even when the user cancels.
        ' The cur_ fields change only when nStat is positive.
        write_data(FilTmp, 0, 2)

        Dim frmSave As New frmWriteZip
        frmSave.SaveZipFile()

        If frmSave.nStat > 0 Then
            cur_path = frmSave.strZip
            cur_name = System.IO.Path.GetFileNameWithoutExtension(frmSave.strFile)
            cur_dir = System.IO.Path.GetDirectoryName(cur_path)
            put_recent_file()
            Me.Text = frm_caption()
        End If

        frmSave.Dispose()

    End Sub

    Private Sub mnuExpXML_Click(sender As System.Object, e As System.EventArgs) Handles mnuExpXml.Click
        ' Exporting with no records reports err_100(12, 0) and stops.
        If counter = 0 Then
            err_100(12, 0)
            Exit Sub
        End If

        Dim i_sts As Integer
        i_sts = load_exp_xml()

        If i_sts > 0 Then beam_190(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)

    End Sub

    Private Sub mnuImpXML_Click(sender As System.Object, e As System.EventArgs) Handles mnuImpXml.Click

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        Dim ks As Integer
        ' The dialog opens in the folder of the last XML file used.
        If XmlFileName <> "" Then OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            XmlFileName = OpenFileDialog2.FileName
            ' beam_200 returns the number of records imported, which becomes counter. cur_name is
            ' cleared so the next Save asks for a name.
            ks = beam_200(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
            If ks > 0 Then
                counter = ks
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuByText_Click(sender As System.Object, e As System.EventArgs) Handles mnuByText.Click
        Dim ks As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtFileName = OpenFileDialog3.FileName
            ' beam_300 reads the file named by the shared TxtFileName, which is why that is set
            ' first.
            ks = beam_300(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
            If ks > 0 Then
                counter = ks
                cur_name = ""
                current = 0
                Me.Text = frm_caption()
                show_update()
            End If
        End If
    End Sub

    Private Sub mnuByXML_Click(sender As System.Object, e As System.EventArgs) Handles mnuByXml.Click
        Dim ks As Integer

        If t_count > 0 Then
            If inf_100(10) = 0 Then Exit Sub
        End If

        If XmlFileName <> "" Then
            OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
        End If

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' TxtFileName is pointed at FilTmp so that beam_300 reads the text XmlToText produced.
            ' It is restored and FilTmp deleted whether or not the conversion and import
            ' succeeded.
            Dim cur As String
            cur = TxtFileName
            TxtFileName = FilTmp

            XmlFileName = OpenFileDialog2.FileName
            ks = XmlToText(0)
            If ks > 0 Then

                ks = beam_300(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)

                If ks > 0 Then
                    counter = ks
                    cur_name = ""
                    current = 0
                    Me.Text = frm_caption()
                    show_update()
                End If
            End If

            TxtFileName = cur
            System.IO.File.Delete(FilTmp)
        End If

    End Sub

    Private Sub mnuPdf_Click(sender As System.Object, e As System.EventArgs) Handles mnuPdf.Click

        ' When bTrial is set, the PDF and print commands stop at err_100(99, 1). Preview is not
        ' gated, but printing from the preview goes through mnuPrint_Click and is stopped there.
        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        If PdfFileName <> "" Then
            SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
        End If

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PdfFileName = SaveFileDialog2.FileName
            beam_pdf()
        End If
    End Sub

    Private Sub mnuPrint_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrint.Click

        If bTrial Then
            Call err_100(99, 1)
            Exit Sub
        End If

        ' New PrinterSettings are created each time, so the dialog starts from the defaults and
        ' not from the last job.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '印刷中(処理中)に印刷範囲を変更できない処置
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = cur_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub mnuPreview_Click(sender As System.Object, e As System.EventArgs) Handles mnuPreview.Click
        Dim ResultOK As Integer

        Dim PreviewDlg As New frmPreview
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = cur_name
        PreviewDlg.PrintPreviewControl1.Document = PrintDocument1
        ResultOK = PreviewDlg.ShowDialog()
        ' Only an OK result from the preview goes on to print, and it still passes the print
        ' dialog and the trial check.
        If ResultOK = System.Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(sender, e)
        End If
        PreviewDlg.Dispose()

    End Sub

    Private Sub mnuDataPrint_Click(sender As System.Object, e As System.EventArgs) Handles mnuDataPrint.Click

        ' load_print_data sets job_flg: 1 prints directly, and any other value previews.
        ' pr_some_data is 1 only for the duration of that job.
        job_flg = -1
        If load_print_data() > 0 Then
            pr_some_data = 1
            If job_flg = 1 Then
                mnuPrint_Click(sender, e)
            Else
                mnuPreview_Click(sender, e)
            End If
        End If

        pr_some_data = 0

    End Sub

    Private Sub mnuPrnset_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrnset.Click
        Call load_prn_style()
    End Sub

    Private Sub mnuEnd_Click(sender As System.Object, e As System.EventArgs) Handles mnuEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuCopy1_Click(sender As System.Object, e As System.EventArgs) Handles mnuCopy1.Click
        Dim ks As Integer

        ' The record whose number equals counter is loaded into the arrays and shown, then set_ctr
        ' matches the enabled inputs to the loaded check boxes.
        ks = do_read(counter)
        If ks > 0 Then
            show_dat()
            set_ctr()
        End If
    End Sub

    Private Sub mnuCopy2_Click(sender As System.Object, e As System.EventArgs) Handles mnuCopy2.Click
        Dim ks As Integer

        ' load_title returns the chosen record number in job_flg, which do_read then loads.
        job_flg = -1
        ks = load_title()
        If ks > 0 Then
            ks = do_read(job_flg)
            If ks > 0 Then
                show_dat()
                set_ctr()
            End If
        End If
    End Sub

    Private Sub mnuDelete_Click(sender As System.Object, e As System.EventArgs) Handles mnuDelete.Click
        Dim ks As Integer

        ' After a delete, load_delete leaves the new record count in job_flg, and set_stat updates
        ' menus and the count label from it.
        job_flg = -1
        ks = load_delete()
        If ks > 0 Then
            counter = job_flg
            set_stat()
        End If
    End Sub

    Private Sub mnuSort_Click(sender As System.Object, e As System.EventArgs) Handles mnuSort.Click
        Dim ks As Integer

        job_flg = -1
        ks = load_sort()
        If ks > 0 Then
            set_stat()
        End If
    End Sub

    Private Sub mnuUpdate_Click(sender As System.Object, e As System.EventArgs) Handles mnuUpdate.Click
        show_update()
    End Sub

    Private Sub mnuCalc0_Click(sender As System.Object, e As System.EventArgs) Handles mnuCalc0.Click
        ' The default method 0 keeps every dati value typed on the screen.
        do_calc()
    End Sub

    Private Sub mnuCalc1_Click(sender As System.Object, e As System.EventArgs) Handles mnuCalc1.Click
        ' Method 1 zeroes dati 0 to 17 except slots 4, 10 and 16 before calculating.
        do_calc(1)
    End Sub

End Class
