' Runs the main input form for one calculation job. Input controls are copied into the shared
' arrays datf, dati, opt1 and title, and these are passed with opt2, bar_pla, resf and kei_mat to
' kai_150 to calculate, or to kai_170 and kai_ref to store and recall numbered records. Results
' are then painted back into labels and bar combo boxes. All handlers share module-level state:
' counter holds the number of stored records, t_count counts writes not yet saved and triggers the
' save prompts, cur_path, cur_name and cur_dir track the current file, and frm_act is set to 1
' while code fills the controls. The Load handler builds the lblResf, cboBarKei and cboBarPitch
' arrays and reads opt2 from rc_usr, and the later handlers use these.
Option Strict Off
Option Explicit On

Imports System
Imports VB = Microsoft.VisualBasic


Partial Public Class frmKai
	Inherits System.Windows.Forms.Form
	'MEMO: 09/4/13 フォームを継承するよう変更
	Private Function do_calc() As Integer
		' get_val runs first so the calculation uses what is on screen now, not values left over
		' from the last record loaded or shown.
		get_val()
		' kai_150 reports success with a positive value. Only then are results shown and the bar
		' links enabled; otherwise all 26 result labels are blanked.
		If kai_150(datf, dati, bar_pla, opt1, opt2, resf, kei_mat) > 0 Then
			show_res()
			LinkBar1.Enabled = True
			LinkBar2.Enabled = True
			' While the drawing is selected (pic_flag = 1), the picture box is cleared and
			' refreshed so it is redrawn from the new results; on failure it is only cleared.
			If pic_flag = 1 Then pic_clear() : picShape.Refresh()
			do_calc = 1
		Else
			Dim i As Integer
			For i = 0 To 25
				lblResf(i).Text = ""
			Next i
			If pic_flag = 1 Then pic_clear()
			do_calc = 0
		End If
	End Function

	''' <summary>
	''' Loads record n into the shared arrays and returns kai_ref's status unchanged; every caller
	''' treats a positive status as success.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		Dim i As Integer
		i = kai_ref(datf, dati, bar_pla, opt1, opt2, resf, title, kei_mat, n)
		do_read = i
	End Function

	''' <summary>
	''' Stores the shared arrays as record n with a trailing 0 argument. mnuWrite passes counter +
	''' 1, so each write adds a record after the last one.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		Dim i As Integer
		i = kai_170(datf, dati, bar_pla, opt1, opt2, resf, title, kei_mat, n, 0)
		do_write = i
	End Function

    ''' <summary>
    ''' Copies every input control into the shared arrays. datf(13) and dati(2) are not set here. A
    ''' combo box with nothing selected stores -1.
    ''' </summary>
    Private Sub get_val() ' テキスト/ステータス->変数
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
        dati(0) = CInt(txtDati.Value)
		opt1(0) = cboOpt10.SelectedIndex
		opt1(1) = cboOpt11.SelectedIndex
		opt1(2) = cboOpt12.SelectedIndex
		dati(1) = cboBar.SelectedIndex
		' The concrete strength is read from cboFc.Text, not from its index, so a value typed into
		' the combo is used as entered.
		datf(14) = str_to_float(cboFc.Text)
		' Check boxes become integers through bool_to_int so they fit in the integer array opt1.
		opt1(3) = bool_to_int(chkOpt.Checked)
		'add 2007.04.28
		opt1(4) = bool_to_int(chkGamma.Checked)	'Ver.3.0
		title = txtTitle.Text
	End Sub

	Private Sub set_ctr() ' コントロールの使用可/不可
		Dim stat As Boolean
		' The first test compares the stored opt1(2) with the live cboOpt12 index. After get_val
		' or show_dat they match, so in practice the group depends on cboOpt10 being at index 1.
		If opt1(2) = cboOpt12.SelectedIndex And cboOpt10.SelectedIndex = 1 Then
			stat = True
		Else
			stat = False
		End If
		lblDatf10.Enabled = stat
		txtDatf10.Enabled = stat
		lblDati1.Enabled = stat
		lblDati2.Enabled = stat
		txtDati.Enabled = stat
		cboBar.Enabled = stat
		' cboOpt12 is enabled only when the two indices add up to 2. For example, indices 1 and 1
		' enable it, and 1 and 0 disable it.
		If cboOpt10.SelectedIndex + cboOpt11.SelectedIndex = 2 Then
			cboOpt12.Enabled = True
		Else
			cboOpt12.Enabled = False
		End If
		If cboOpt10.SelectedIndex = 0 Then
			lblDatf12.Enabled = True
			txtDatf12.Enabled = True
		Else
			lblDatf12.Enabled = False
			txtDatf12.Enabled = False
			' When txtDatf12 is disabled it is forced to "1", so the next get_val reads 1 into
			' datf(12) instead of a leftover value.
			txtDatf12.Text = "1"
		End If
	End Sub

	''' <summary>
	''' With no records, every record-dependent menu and button is disabled and cur_name is cleared,
	''' so the next Save goes through the Save As path. Toolbar1 button 0 and Toolbar2 button 0 are
	''' never disabled here.
	''' </summary>
	Private Sub set_stat()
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
		mnuNameOld.Enabled = stat 'add 2008/11/01
		mnuPdf.Enabled = stat 'add 2008/12/26 Ver3.0改
		ToolBar1.Buttons(1).Enabled = stat
		ToolBar1.Buttons(2).Enabled = stat
		ToolBar1.Buttons(3).Enabled = stat
		ToolBar1.Buttons(4).Enabled = stat
		ToolBar2.Buttons(1).Enabled = stat
		Me.Text = frm_caption()
	End Sub

	''' <summary>
	''' Reverses get_val. frm_act stays 1 while the controls are filled and returns to 0 at the end;
	''' Load and mnuWrite follow the same pattern.
	''' </summary>
	Private Sub show_dat() ' 変数->テキスト/ステータス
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
        txtDati.Value = dati(0)
		cboOpt10.SelectedIndex = opt1(0)
		cboOpt11.SelectedIndex = opt1(1)
		cboOpt12.SelectedIndex = opt1(2)
		cboBar.SelectedIndex = dati(1)
		cboFc.Text = float_to_str(datf(14), 0)
		chkOpt.Checked = int_to_bool(opt1(3))
		'add 2007.04.28
		chkGamma.Checked = int_to_bool(opt1(4))	'Ver.3.0
		txtTitle.Text = title
		frm_act = 0
	End Sub

	''' <summary>
	''' kai_dsp fills flag and m_dsp for indices 0 to MAX_RESF. Labels with a nonzero flag are drawn
	''' red. Because lblResf has 26 entries, MAX_RESF must not exceed 25.
	''' </summary>
	Private Sub show_res()
		Dim flag(MAX_RESF) As Integer
		kai_dsp(dati, bar_pla, resf, flag, MAX_RESF)
		Dim i As Integer
		For i = 0 To MAX_RESF
			lblResf(i).Text = m_dsp(i)
			If flag(i) = 0 Then
				lblResf(i).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(i).ForeColor = System.Drawing.Color.Red
			End If
		Next i
		' dati(2) = -1 means there is no bar layout (mnuWrite sets it). In that case the bar
		' combos keep their current selections.
		If dati(2) = -1 Then Exit Sub
		If dati(2) < 2 Then
			txtDati.Value = dati(0)
		End If
		Dim j As Integer
		For j = 0 To 7
			' refr(dati(2), j) = 1 means bar position j applies to the current layout. Positions
			' that do not apply, or whose bar_pla(j) is 0 or less, show the blank items at index 9
			' and 11 that Load appends. Otherwise the size comes from bar_pla(8 + j) and the pitch
			' from bar_pla(16 + j); for j = 2 that is bar_pla(10) and bar_pla(18).
			If refr(dati(2), j) <> 1 Or bar_pla(j) <= 0 Then
				cboBarKei(j).SelectedIndex = 9
				cboBarPitch(j).SelectedIndex = 11
			Else
				cboBarKei(j).SelectedIndex = bar_pla(8 + j)
				cboBarPitch(j).SelectedIndex = bar_pla(16 + j)
			End If
			If refr(dati(2), j) <> 1 Then
				cboBarKei(j).Enabled = False
				cboBarPitch(j).Enabled = False
			Else
				cboBarKei(j).Enabled = True
				cboBarPitch(j).Enabled = True
			End If
		Next j
	End Sub

	''' <summary>
	''' Saves this form's position in cur_left and cur_top before showing frmUpdate. load0 = 0 means
	''' frmUpdate has not been loaded yet, so it is shown; otherwise it is unhidden and activated.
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
	''' frmUpdate is hidden when no records remain, but only if it has been loaded (load0 &lt;&gt;
	''' 0).
	''' </summary>
	Private Sub update_stat() ' 状態->各処理／テキスト／ステータス
		set_stat()
		If counter = 0 And load0 <> 0 Then
			frmUpdate.Visible = False
		End If
	End Sub

	''' <summary>
	''' Paints directly through a temporary Graphics object that is disposed right away. This
	''' painting is not part of the control's Paint handling, so it lasts only until the control
	''' repaints.
	''' </summary>
	Private Sub pic_clear()
		Dim myGraphics As System.Drawing.Graphics
        myGraphics = picShape.CreateGraphics()
		myGraphics.Clear(System.Drawing.Color.White)
		myGraphics.Dispose()
	End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, j As Integer
		job_id = 13
		mode = 0
		job_name = "階段の設計"
		pr_caption = job_name
		' ext_def runs before get_ext_name is used for the dialog filters below.
		ext_def()
		set_stat()
        Me.Left = cur_left
        Me.Top = cur_top
		' Stores this form in frmMain so other modules can reach it through that shared variable.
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
		' The control arrays must be built here, before do_calc, show_res or mnuWrite index into
		' them.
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
		For i = 0 To 25
			lblResf(i).Text = ""
		Next i
		ToolTip1.SetToolTip(lblDatf0, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf1, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf2, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf3, "凡例図参照")
		ToolTip1.SetToolTip(lblDatf4, "段部の幅")
		ToolTip1.SetToolTip(lblDatf5, "段部の高さ")
		ToolTip1.SetToolTip(lblDatf6, "スラブ厚")
		ToolTip1.SetToolTip(lblDatf7, "コンクリート縁から引張り鉄筋重心まで")
		ToolTip1.SetToolTip(lblDatf8, "段床部分の全荷重")
		ToolTip1.SetToolTip(lblDatf9, "踊場部分の全荷重")
		ToolTip1.SetToolTip(lblDatf10, "手すりの重量")
		' Adds a second caption line to each label by appending vbLf.
		LabelPos1.Text = LabelPos1.Text & vbLf & "上端筋"
		LabelPos2.Text = LabelPos2.Text & vbLf & "下端筋"
		LabelPos3.Text = LabelPos3.Text & vbLf & "上端筋"
		LabelPos4.Text = LabelPos4.Text & vbLf & "下端筋"
		LabelPos5.Text = LabelPos5.Text & vbLf & "上端筋"
		LabelPos6.Text = LabelPos6.Text & vbLf & "下端筋"
		LabelPos7.Text = LabelPos7.Text & vbLf & "上端筋"
		LabelPos8.Text = LabelPos8.Text & vbLf & "下端筋"
		LabelCol1.Text = LabelCol1.Text & vbLf & "(at)"
		cboBarKei(0) = cboBarKei0
		cboBarKei(1) = cboBarKei1
		cboBarKei(2) = cboBarKei2
		cboBarKei(3) = cboBarKei3
		cboBarKei(4) = cboBarKei4
		cboBarKei(5) = cboBarKei5
		cboBarKei(6) = cboBarKei6
		cboBarKei(7) = cboBarKei7
		cboBarPitch(0) = cboBarPitch0
		cboBarPitch(1) = cboBarPitch1
		cboBarPitch(2) = cboBarPitch2
		cboBarPitch(3) = cboBarPitch3
		cboBarPitch(4) = cboBarPitch4
		cboBarPitch(5) = cboBarPitch5
		cboBarPitch(6) = cboBarPitch6
		cboBarPitch(7) = cboBarPitch7
		' Each size combo gets nine entries from kei(0..8) plus a blank at index 9. Each pitch
		' combo gets eleven entries from at_n(0..10) plus a blank at index 11. show_res selects
		' these blank indices for unused positions.
		For i = 0 To 7
			For j = 0 To 8
				cboBarKei(i).Items.Add(kei(j))
			Next j
			cboBarKei(i).Items.Add("      ")
			cboBarKei(i).SelectedIndex = 9
			For j = 0 To 10
				cboBarPitch(i).Items.Add(at_n(j))
			Next j
			cboBarPitch(i).Items.Add("    ")
			cboBarPitch(i).SelectedIndex = 11
		Next i
		' Fixed list of strengths with "21" as the default text; any other typed value is still
		' accepted through cboFc.Text.
		cboFc.Items.Clear()
		cboFc.Items.Add("18")
		cboFc.Items.Add("21")
		cboFc.Items.Add("24")
		cboFc.Items.Add("27")
		cboFc.Items.Add("30")
		cboFc.Items.Add("33") 'add 2008/11/01
		cboFc.Items.Add("36") 'add 2008/11/01※コマンドからの移送
		cboFc.Text = "21"
		' PanelBar sits exactly over picShape and stays hidden until LinkBar2 is clicked.
		PanelBar.BringToFront()
		PanelBar.Left = picShape.Left
		PanelBar.Top = picShape.Top
		PanelBar.Visible = False
		LinkBar1.Enabled = False
		LinkBar2.Enabled = False
		' Sets the input defaults. txtDatf7, txtDatf11 and txtDatf12 get values that mnuWrite
		' later leaves in place.
		frm_act = 1
		txtDatf0.Text = ""
		txtDatf1.Text = ""
		txtDatf2.Text = ""
		txtDatf3.Text = ""
		txtDatf4.Text = ""
		txtDatf5.Text = ""
		txtDatf6.Text = ""
		txtDatf7.Text = "40"
		txtDatf8.Text = ""
		txtDatf9.Text = ""
		txtDatf10.Text = ""
		txtDatf11.Text = "1"
		txtDatf12.Text = "1"
		cboOpt10.SelectedIndex = 1
		cboOpt11.SelectedIndex = 0
		cboOpt12.SelectedIndex = 0
		cboBar.SelectedIndex = 0
		radPic0.Checked = True
		' set_ctr runs after the combos have their defaults, so enabling matches them.
		set_ctr()
		frm_act = 0
		get_kei_mat(kei_mat)
        ' Reads 24 Short values into opt2. The first is at byte position 5221 and the rest follow
        ' in sequence (-1 means the current position). mnuBar writes the same layout.
        FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Read) '添字変更
		For j = 0 To 23
			Dim vs As Short
			If j = 0 Then
				FileGet(1, vs, 5221)
			Else
				FileGet(1, vs, -1)
			End If
			opt2(j) = vs
		Next j
		FileClose(1)
		' When get_command_line returns True, the update form opens immediately.
		If get_command_line() Then show_update()
	End Sub

    ''' <summary>
    ''' Each time the form becomes active, mode is reset to 0 and the menu state is refreshed, for
    ''' example after another form has changed counter.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		mode = 0
		update_stat()
	End Sub

    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		Call put_win_pos(Me.Left, Me.Top, 0, 0)
		frmUpdate.Dispose()
	End Sub

    ''' <summary>
    ''' Prompts only when there are unsaved writes. If inf_100(9) returns 0, the data is saved, and
    ''' closing is cancelled if no file name resulted (Save As was dismissed). A return of -1
    ''' cancels closing. Any other value closes without saving.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		If t_count > 0 Then
			Dim r As Integer
			r = inf_100(9)
			If r = 0 Then
				mnuSave_Click(eventSender, eventArgs)
				If cur_name = "" Then eventArgs.Cancel = True
			ElseIf r = -1 Then
				eventArgs.Cancel = True
				Exit Sub
			End If
		End If
	End Sub

    ''' <summary>
    ''' inf_100(10) returning 0 aborts. Otherwise all records are discarded and the counters are
    ''' reset.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
			t_count = 0
		End If
		counter = 0
		current = 0
		update_stat()
	End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		OpenFileDialog1.InitialDirectory = cur_dir
		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' The file fields change only when read_data reports success. cur_name drops the
			' extension for the caption.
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
    ''' Serves both save menus and tells them apart by the sender's text, read late-bound under
    ''' Option Strict Off. When reached from mnuSave through the toolbar, the sender is the toolbar,
    ''' so fStat stays 0.
    ''' </summary>
    Private Sub mnuName_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuName.Click, mnuNameOld.Click
		Dim fStat As Integer = 0
		If eventSender.text = "旧版の形式で保存(&L)..." Then
			fStat = 1
		End If
		SaveFileDialog1.InitialDirectory = cur_dir
		If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' kai_old_file(1) before writing and kai_old_file(2) after it surround the save in the
			' older file format.
			If fStat = 1 Then kai_old_file(1)
			write_data(SaveFileDialog1.FileName, fStat, 2)
			cur_path = SaveFileDialog1.FileName
			cur_name = System.IO.Path.GetFileNameWithoutExtension(cur_path)
			cur_dir = System.IO.Path.GetDirectoryName(cur_path)
			put_recent_file()
			If fStat = 1 Then kai_old_file(2)
			Me.Text = frm_caption()
		End If
	End Sub

    ''' <summary>
    ''' No name means Save As. An archive path (QueryZip) is written to FilTmp first and then packed
    ''' over cur_path by frmWriteZip. Any other path is written directly.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		If cur_name = "" Then
			mnuName_Click(eventSender, eventArgs)
		ElseIf Not QueryZip(cur_path) Then
			write_data(cur_path, 0, 2)
		Else
			write_data(FilTmp, 0, 2)
			Dim frm As New frmWriteZip()
			frm.OverwriteZipFile(cur_path, cur_name)
			frm.Dispose()
		End If
	End Sub

    ''' <summary>
    ''' cur_path becomes the archive and cur_name the inner file name, so a later Save goes back
    ''' through the archive path. FilTmp is deleted whenever extraction succeeded, even if read_data
    ''' failed.
    ''' </summary>
    Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		Dim frm As New frmReadZip
		frm.OpenZipFile()
		If frm.nStat > 0 Then
			If read_data(FilTmp, 0) > 0 Then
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

    ''' <summary>
    ''' Writes FilTmp first because frmWriteZip packs from that file.
    ''' </summary>
    Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
		write_data(FilTmp, 0, 2)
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

    ''' <summary>
    ''' Export is refused with err_100(12, 0) when there are no records.
    ''' </summary>
    Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click
		If counter = 0 Then
			err_100(12, 0)
		Else
			If load_exp_xml() > 0 Then kai_190()
		End If
	End Sub

    ''' <summary>
    ''' The dialog starts in the folder of the last XML file. A positive result from kai_200 is the
    ''' new record count; cur_name is cleared so the next Save asks for a name.
    ''' </summary>
    Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXml.Click
		If t_count > 0 Then
			If inf_100(10) = 0 Then Exit Sub
		End If
		If XmlFileName <> "" Then
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlFileName)
		End If
		If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
			XmlFileName = OpenFileDialog2.FileName
			Dim i As Integer
			i = kai_200()
			If i > 0 Then
				counter = i
				cur_name = ""
				current = 0
				Me.Text = frm_caption()
				show_update()
			End If
		End If
	End Sub

    ''' <summary>
    ''' PDF output is blocked in trial mode with err_100(99, 1).
    ''' </summary>
    Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
		If bTrial Then
			err_100(99, 1)
		Else
			If PdfFileName <> "" Then
				SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(PdfFileName)
			End If
			If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
				PdfFileName = SaveFileDialog2.FileName
				kai_pdf()
			End If
		End If
	End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		If bTrial Then
			err_100(99, 1)
		Else
			' A fresh PrinterSettings object each time means an earlier dialog choice is not kept.
			' The page and data counters are reset to 1 before each job.
			PrintDialog1.PrinterSettings = New Drawing.Printing.PrinterSettings
			If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
				pr_page_count = 1
				pr_data_count = 1
				PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
				PrintDocument1.DocumentName = cur_name
				PrintDocument1.Print()
			End If
		End If
	End Sub

    Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		Dim frm As frmPreview = New frmPreview
		pr_page_count = 1
		pr_data_count = 1
		PrintDocument1.DocumentName = cur_name
		frm.PrintPreviewControl1.Document = PrintDocument1
		' An OK result chains into mnuPrint_Click, which resets the counters again.
		If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mnuPrint_Click(eventSender, eventArgs)
		End If
		frm.Dispose()
	End Sub

    Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
		' job_flg is preset to -1. The print dialog sets it to 1 to print directly; any other
		' value leads to the preview. pr_some_data is 1 only during this call and is reset to 0
		' whatever the outcome.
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
		Me.Close() 'update by 2007/2/27
	End Sub

    Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
		' Loads the last record (number counter) back into the controls.
		If do_read(counter) > 0 Then
			show_dat()
			set_ctr()
		End If
	End Sub

    Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
		job_flg = -1
		' load_title leaves the chosen record number in job_flg.
		If load_title() > 0 Then
			If do_read(job_flg) > 0 Then
				show_dat()
				set_ctr()
			End If
		End If
	End Sub

    Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		job_flg = -1
		If load_delete() > 0 Then
			' After a deletion, job_flg holds the remaining record count.
			counter = job_flg
			set_stat()
		End If
	End Sub

    Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		job_flg = -1
		If load_sort() > 0 Then set_stat()
	End Sub

    Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
		show_update()
	End Sub

    Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		Call do_calc()
	End Sub

    Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
		get_val()
		' The new record is numbered counter + 1. On success the per-member inputs are cleared,
		' but datf(7), datf(11), datf(12), the option combos and the strength are kept for the
		' next entry.
		If do_write(counter + 1) > 0 Then
			counter += 1
			title = ""
            Dim j As Integer
			For j = 0 To 10
				If j <> 7 Then datf(j) = 0
			Next j
			txtDatf0.Text = ""
			txtDatf1.Text = ""
			txtDatf2.Text = ""
			txtDatf3.Text = ""
			txtDatf4.Text = ""
			txtDatf5.Text = ""
			txtDatf6.Text = ""
			txtDatf8.Text = ""
			txtDatf9.Text = ""
			txtDatf10.Text = ""
            Dim i As Integer
			For i = 0 To 4
				For j = 0 To 7
					resf(i, j) = 0
				Next j
			Next i
			For i = 0 To 23
				bar_pla(i) = 0
			Next i
			dati(0) = 0
			' dati(2) = -1 marks "no bar layout", so show_res leaves the bar combos alone until
			' the next calculation.
			dati(2) = -1
			txtDati.Value = 0
			For i = 0 To 25
				lblResf(i).Text = ""
			Next i
			txtTitle.Text = title
			' Each write increments t_count, which triggers the save prompts in Closing, New and
			' Open.
			t_count += 1
			update_stat()
			LinkBar1.Enabled = False
			LinkBar2.Enabled = False
			' If the drawing was shown, the view switches back to radPic0 with frm_act raised and
			' the picture is cleared.
			If pic_flag = 1 Then
				frm_act = 1
				pic_flag = 0
				radPic0.Checked = True
				frm_act = 0
				pic_clear()
				picShape.Refresh()
			End If
		End If
	End Sub

    Private Sub mnuBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBar.Click
		Dim frm As frmKai1
		Dim i As Integer
		' opt2 is copied into svi1 for frmKai1 to edit. Only OK copies it back and rewrites the 24
		' Shorts at position 5221 of rc_usr; cancelling leaves opt2 and the file unchanged. A
		' value outside the Short range makes CShort throw.
		For i = 0 To 23
			svi1(i) = opt2(i)
		Next i
		cur_left = Me.Left
		cur_top = Me.Top
		frm = New frmKai1
		If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
			For i = 0 To 23
				opt2(i) = svi1(i)
			Next i

			FileOpen(1, rc_usr, OpenMode.Binary, OpenAccess.Write)
			For i = 0 To 23
				Dim vs As Short
				vs = CShort(opt2(i))
				If i = 0 Then
					FilePut(1, vs, 5221) '復活
				Else
					FilePut(1, vs) '復活
				End If
			Next i
			FileClose(1)


		End If
		frm.Dispose()
	End Sub

	Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
		load_mat2()
    End Sub
	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		' Help opens only when a help file name has been set.
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.TableOfContents)
		End If
	End Sub
	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		If help_file <> "" Then
			System.Windows.Forms.Help.ShowHelp(Me, help_file, HelpNavigator.KeywordIndex)
		End If
	End Sub

    Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Toolbar buttons are mapped by position to the matching menu handlers.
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

    Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
			Case 0
                mnuWrite_Click(eventSender, eventArgs)
			Case 1
                mnuUpdate_Click(eventSender, eventArgs)
		End Select
	End Sub

    Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
		load_mat1(kei_mat)
	End Sub

    ''' <summary>
    ''' LinkBar2 is enabled only after a successful calculation; it shows the bar panel over the
    ''' picture.
    ''' </summary>
    Private Sub LinkBar2_LinkClicked1(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar2.LinkClicked
		PanelBar.Visible = True
	End Sub

End Class
