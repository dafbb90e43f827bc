' Form logic for entering, calculating and storing slab design records, with the numeric work
' delegated to the Slab and RC6Mod modules. Input flows from the text boxes and combo boxes
' through get_val into the shared arrays datf, opt, bound and title; do_calc passes those arrays
' with resf, bar_pla and kei_mat to Slab.slab_150, and show_res paints the outcome. Stored records
' are counted by RC6Mod.counter, and RC6Mod.t_count counts writes not yet saved; these two
' counters drive set_stat's menu enabling and the save prompts in the closing and new/open
' handlers. The event handlers mostly route through the same few calls, so the toolbar buttons,
' btnCalc and the reinforcement links all reach do_calc via mnuCalc_Click.
Option Strict Off
Option Explicit On

Imports C1.C1Pdf
Imports System.Xml

Partial Public Class frmSlab
	Inherits System.Windows.Forms.Form

#Region "基本処理(5)"
	'スラブの応力解析と断面計算

	Private Function do_calc() As Integer
		' Refreshes the arrays from the controls first, so a calculation always uses what is
		' currently on screen.
		Dim i As Integer

		'ＯＫ？
		get_val()

		' A result of zero or less counts as failure: the 28 result labels are blanked and both
		' reinforcement links stay as they were, so stale results are never shown beside new
		' input.
		If Slab.slab_150(datf, resf, bar_pla, opt, kei_mat, bound) <= 0 Then
			For i = 0 To 27
				lblResf(i).Text = ""
			Next
			do_calc = 0

			Exit Function
		End If

		' Only a successful calculation enables LinkBar1 and LinkBar2; mnuWrite_Click disables
		' them again, so the reinforcement tools need a fresh result.
		show_res()
		LinkBar1.Enabled = True
		LinkBar2.Enabled = True
		do_calc = 1
	End Function

	''' <summary>
	''' n is the record number passed straight to Slab.slab_ref; the caller treats a return of zero
	''' or less as failure and leaves the form untouched.
	''' </summary>
	Private Function do_read(ByVal n As Integer) As Integer
		do_read = Slab.slab_ref(datf, resf, bar_pla, opt, title, kei_mat, bound, n)
	End Function

	''' <summary>
	''' Saves the current arrays as record n; mnuWrite_Click passes counter + 1 so that a new record
	''' is appended after the last one.
	''' </summary>
	Private Function do_write(ByVal n As Integer) As Integer
		do_write = Slab.slab_170(datf, resf, bar_pla, opt, title, kei_mat, bound, n, 0)
	End Function

	Private Sub get_val()
		' Text box numbers do not follow datf indices: txtDatf2 feeds datf(5), txtDatf3 datf(6),
		' txtDatf4 datf(2), txtDatf5 datf(4), txtDatf6 datf(7). show_dat uses the inverse mapping,
		' and both must change together.
		datf(0) = RC6Mod.str_to_float(txtDatf0.Text)
		datf(1) = RC6Mod.str_to_float(txtDatf1.Text)
		datf(5) = RC6Mod.str_to_float(txtDatf2.Text)
		datf(6) = RC6Mod.str_to_float(txtDatf3.Text)
		datf(2) = RC6Mod.str_to_float(txtDatf4.Text)
		datf(4) = RC6Mod.str_to_float(txtDatf5.Text)
		datf(7) = RC6Mod.str_to_float(txtDatf6.Text)
		opt(15) = RC6Mod.str_to_int(txtDatf7.Text, 0)
		bound = cboBound.SelectedIndex

		' The combo's last entry, index 3, is stored as opt(13) = 0, and the others are stored
		' one-based: index 1 becomes 2. show_dat maps 0 back to index 3.
		If cboChuo.SelectedIndex = 3 Then
			opt(13) = 0
		Else
			opt(13) = cboChuo.SelectedIndex + 1
		End If
		' opt(12) is stored one-based, while opt(14) and bound keep the raw combo index.
		opt(12) = cboTanbu.SelectedIndex + 1
		opt(14) = cboLoad.SelectedIndex

		datf(8) = RC6Mod.str_to_float(cboFc.Text)
		datf(11) = RC6Mod.str_to_float(cboGamma.Text)
		title = txtTitle.Text
	End Sub

	''' <summary>
	''' Enables only the inputs that the selected boundary case uses; a disabled field is also
	''' emptied, so get_val reads an empty string for it.
	''' </summary>
	Private Sub set_ctr()
		Dim idx As Integer

		idx = cboBound.SelectedIndex
		' Only boundary index 2 uses txtDatf5, whose label tooltip is the tip load of a cantilever
		' floor.
		If idx = 2 Then
			lblDatf5.Enabled = True
			txtDatf5.Enabled = True
		Else
			lblDatf5.Enabled = False
			txtDatf5.Text = ""
			txtDatf5.Enabled = False
		End If

		' Boundary indices 2 and 3 do not use the long-side length in txtDatf1.
		Select Case cboBound.SelectedIndex
			Case 2, 3
				lblDatf1.Enabled = False
				txtDatf1.Text = ""
				txtDatf1.Enabled = False
			Case Else
				lblDatf1.Enabled = True
				txtDatf1.Enabled = True
		End Select

	End Sub

	'       *************************************************
	Private Sub set_stat()
		Dim stat_flag As Boolean

		' With no records left, the current file name is cleared so that saving falls back to the
		' Save As dialog.
		If RC6Mod.counter = 0 Then
			RC6Mod.cur_name = ""
			stat_flag = False
		Else
			stat_flag = True
		End If

		lblCount.Text = CStr(RC6Mod.counter)

		mnuCopy1.Enabled = stat_flag
		mnuCopy2.Enabled = stat_flag
		mnuSort.Enabled = stat_flag
		mnuUpdate.Enabled = stat_flag
		mnuDelete.Enabled = stat_flag
		mnuPrint.Enabled = stat_flag
		mnuDataPrint.Enabled = stat_flag
		mnuPreview.Enabled = stat_flag
		mnuName.Enabled = stat_flag
		mnuSave.Enabled = stat_flag
		mnuSaveZip.Enabled = stat_flag
		mnuExpXml.Enabled = stat_flag
		mnuNameOld.Enabled = stat_flag
		mnuPdf.Enabled = stat_flag

		' ToolBar1 button 0 (Open) stays enabled; buttons 1 to 4 are Save, Print, Preview and
		' Copy, matching ToolBar1_ButtonClick. ToolBar2 button 1 is Update.
		ToolBar1.Buttons(1).Enabled = stat_flag
		ToolBar1.Buttons(2).Enabled = stat_flag
		ToolBar1.Buttons(3).Enabled = stat_flag
		ToolBar1.Buttons(4).Enabled = stat_flag
		ToolBar2.Buttons(1).Enabled = stat_flag

		Me.Text = RC6Mod.frm_caption()
	End Sub

	'       *************************************************
	Private Sub show_dat()
		' RC6Mod.frm_act is held at 1 while the controls are filled from the arrays and returns to
		' 0 at the end; frmMain_Load does the same around its defaults.
		RC6Mod.frm_act = 1
		'データの表示
		txtDatf0.Text = RC6Mod.float_to_str(datf(0), 0)
		txtDatf1.Text = RC6Mod.float_to_str(datf(1), 0)
		txtDatf2.Text = RC6Mod.float_to_str(datf(5), 0)
		txtDatf3.Text = RC6Mod.float_to_str(datf(6), 0)
		txtDatf4.Text = RC6Mod.float_to_str(datf(2), 0)
		txtDatf5.Text = RC6Mod.float_to_str(datf(4), 0)
		txtDatf6.Text = RC6Mod.float_to_str(datf(7), 0)
		txtDatf7.Text = CStr(opt(15))

		cboFc.Text = RC6Mod.float_to_str(datf(8), 0)
		cboGamma.Text = RC6Mod.float_to_str(datf(11), 0)

		cboBound.SelectedIndex = bound

		' Reverses the one-based storage used by get_val: opt(12) = 1 selects index 0.
		cboTanbu.SelectedIndex = opt(12) - 1

		If opt(13) > 0 Then
			cboChuo.SelectedIndex = opt(13) - 1
		Else
			cboChuo.SelectedIndex = 3
		End If

		cboLoad.SelectedIndex = opt(14)
		txtTitle.Text = title
		RC6Mod.frm_act = 0
	End Sub

	'       *************************************************
	Private Sub show_res()
		Dim idx As Integer
		Dim m_dsp() As String
		Dim col() As Integer

		' Both arrays hold 28 entries, one per result label, indexed 0 to 27.
		m_dsp = New String(27) {}
		col = New Integer(27) {}


		'表示の作成
		Slab.slab_dsp(datf, resf, bar_pla, opt, bound, col, 27, 0)

		'内部文字変数を文字変数へ
		For idx = 0 To 27
			' Slab.slab_dsp leaves the formatted strings in Slab.m_dsp; they are copied out before
			' use.
			m_dsp(idx) = Slab.m_dsp(idx)
		Next

		For idx = 0 To 27
			lblResf(idx).Text = m_dsp(idx)
			' A nonzero col shows the value in red.
			If col(idx) = 0 Then
				lblResf(idx).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(idx).ForeColor = System.Drawing.Color.Red
			End If
		Next

		' bar_pla holds three blocks of eight: positions 0–7 are "set" flags, 8–15 diameter
		' indices and 16–23 pitch indices. A negative datf(2) selects the upper four of each block
		' (cnt = 1).
		Dim cnt As Integer
		cnt = 0
		If datf(2) < 0 Then
			cnt = cnt + 1
		End If

		For idx = 0 To 3
			' An unset row shows the blank entries, which are index 9 for diameter and 11 for
			' pitch. With datf(2) = -5 and idx = 2, the flag is read from bar_pla(6), the diameter
			' from bar_pla(14) and the pitch from bar_pla(22).
			If bar_pla(idx + cnt * 4) <= 0 Then
				cboBarKei(idx).SelectedIndex = 9
				cboBarPitch(idx).SelectedIndex = 11
			Else
				cboBarKei(idx).SelectedIndex = bar_pla(8 + idx + cnt * 4)
				' The pitch index is capped at 11, the blank entry, so a larger stored value
				' cannot exceed the combo's range.
				cboBarPitch(idx).SelectedIndex = Math.Min(bar_pla(16 + idx + cnt * 4), 11)
			End If
		Next

	End Sub

	Private Sub show_update()
		' The form position is stored before showing frmUpdate, so the update form can be placed
		' relative to it.
		RC6Mod.cur_left = Me.Left
		RC6Mod.cur_top = Me.Top
		' While RC6Mod.load0 is 0, frmUpdate is shown; otherwise the existing instance is made
		' visible and brought to the front.
		If RC6Mod.load0 = 0 Then
			frmUpdate.Show()
		Else
			frmUpdate.Visible = True
			frmUpdate.Activate()
		End If
	End Sub

	Private Sub update_stat()
		set_stat()
		' frmUpdate is hidden when the last record is gone, but only once load0 is nonzero.
		If RC6Mod.counter = 0 And RC6Mod.load0 <> 0 Then
			frmUpdate.Visible = False
		End If
	End Sub
#End Region

#Region "イベントハンドラ(34) *4"

	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, j As Integer
		Dim op1 As Short
		Dim strXmlFileName As String

		RC6Mod.job_id = 1
		RC6Mod.mode = 0                 '計算モード
		RC6Mod.job_name = "スラブの設計"
		RC6Mod.pr_caption = RC6Mod.job_name
		Slab.ext_def()
		set_stat()
		Me.Left = RC6Mod.cur_left
		Me.Top = RC6Mod.cur_top
		Slab.frmMain = Me        'メインフォームのオブジェクト
		OpenFileDialog1.InitialDirectory = RC6Mod.cur_dir
		SaveFileDialog1.InitialDirectory = RC6Mod.cur_dir
		OpenFileDialog1.Filter = RC6Mod.get_ext_name()
		OpenFileDialog1.FilterIndex = 1
		SaveFileDialog1.Filter = RC6Mod.get_ext_name()
		SaveFileDialog1.FilterIndex = 1
		OpenFileDialog2.Filter = "XMLファイル(*.XML)|*.XML|すべてのファイル(*.*)|*.*"
		OpenFileDialog2.FilterIndex = 1
		SaveFileDialog2.Filter = "PDFファイル(*.PDF)|*.PDF"
		SaveFileDialog2.FilterIndex = 1

		' Binds the 28 designer labels into the lblResf array used by do_calc, show_res and
		' mnuWrite_Click; these handlers depend on this array being filled.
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
		Next


		' Adds 15 boundary names, so valid bound values run from 0 to 14.
		For i = 0 To 14
			cboBound.Items.Add(Slab.bound_name(i))
		Next

		ToolTip1.SetToolTip(lblDatf0, "短辺方向の長さ")
		ToolTip1.SetToolTip(lblDatf1, "長辺方向の長さ")
		ToolTip1.SetToolTip(lblDatf2, "スラブの厚さ")
		ToolTip1.SetToolTip(lblDatf3, "コンクリート縁から引張鉄筋重心までの距離")
		ToolTip1.SetToolTip(lblDatf4, "全荷重")
		ToolTip1.SetToolTip(lblDatf5, "片持床の先端荷重")

		cboBarKei(0) = cboBarKei0
		cboBarKei(1) = cboBarKei1
		cboBarKei(2) = cboBarKei2
		cboBarKei(3) = cboBarKei3

		cboBarPitch(0) = cboBarPitch0
		cboBarPitch(1) = cboBarPitch1
		cboBarPitch(2) = cboBarPitch2
		cboBarPitch(3) = cboBarPitch3

		' Each diameter combo gets nine sizes plus a blank at index 9, and each pitch combo gets
		' eleven pitches plus a blank at index 11. show_res, LinkBarOK_LinkClicked and
		' LinkBarClose_LinkClicked all depend on these blank indices.
		For i = 0 To 3
			For j = 0 To 8
				cboBarKei(i).Items.Add(Slab.kei(j))
			Next
			cboBarKei(i).Items.Add("      ")
			cboBarKei(i).SelectedIndex = 9
			For j = 0 To 10
				cboBarPitch(i).Items.Add(Slab.at_n(j))
			Next
			cboBarPitch(i).Items.Add("    ")
			cboBarPitch(i).SelectedIndex = 11
		Next

		'fc
		cboFc.Items.Clear()
		cboFc.Items.Add("18")
		cboFc.Items.Add("21")
		cboFc.Items.Add("24")
		cboFc.Items.Add("27")
		cboFc.Items.Add("30")
		cboFc.Items.Add("33")
		cboFc.Items.Add("36")
		cboFc.Text = "21"
		' The reinforcement panel is stacked over PanelResult2 at the same position and stays
		' hidden until LinkBar2 is clicked.
		PanelBar.BringToFront()
		PanelBar.Left = PanelResult2.Left
		PanelBar.Top = PanelResult2.Top
		PanelBar.Visible = False

		LinkBar1.Enabled = False
		LinkBar2.Enabled = False

		RC6Mod.frm_act = 1

		txtDatf0.Text = ""
		txtDatf1.Text = ""
		txtDatf2.Text = ""
		txtDatf3.Text = "40"
		txtDatf4.Text = ""
		txtDatf5.Text = ""
		txtDatf6.Text = "1"
		txtDatf7.Text = "16"


		cboBound.SelectedIndex = 0


		cboLoad.SelectedIndex = 0
		cboTanbu.SelectedIndex = 0
		cboChuo.SelectedIndex = 0
		set_ctr()
		RC6Mod.frm_act = 0

		RC6Mod.get_kei_mat(kei_mat)

		' Reads twelve 16-bit values into opt(0) to opt(11). In Binary mode the first read seeks
		' to byte position 5125, and the rest follow in sequence. mnuBar_Click writes them back at
		' the same position.
		FileOpen(1, RC6Mod.rc_usr, OpenMode.Binary, OpenAccess.Read)
		For i = 0 To 11
			If i = 0 Then
				FileGet(1, op1, 5125)
			Else
				FileGet(1, op1)
			End If
			opt(i) = op1
		Next i
		FileClose(1)

		'XML
		If RC6Mod.get_command_line_xml(strXmlFileName) Then
			XmlMod.XmlFileName = strXmlFileName
			Dim nCount As Integer
			nCount = Slab.slab_200()
			If nCount > 0 Then
				RC6Mod.counter = nCount
				RC6Mod.cur_name = ""
				RC6Mod.current = 0
				Me.Text = RC6Mod.frm_caption()
				show_update()
			End If
		ElseIf RC6Mod.get_command_line() Then
			show_update()
		End If
	End Sub

	Private Sub frmMain_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		RC6Mod.mode = 0
		update_stat()
	End Sub

	Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		RC6Mod.put_win_pos(Me.Left, Me.Top, 0, 0)
		frmUpdate.Dispose()
	End Sub

	Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Dim nAns As Integer

		' Unsaved writes trigger a prompt. Answer 0 saves, and closing is cancelled if the file is
		' still unnamed (the Save As dialog was dismissed). Answer -1 cancels; any other answer
		' closes without saving.
		If t_count > 0 Then
			nAns = inf_100(9)
			If nAns = 0 Then
				mnuSave_Click(eventSender, eventArgs)
				If RC6Mod.cur_name = "" Then eventArgs.Cancel = True
			ElseIf nAns = -1 Then
				eventArgs.Cancel = True
				Exit Sub
			End If
		End If
	End Sub

	Private Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		Dim yn As Integer

		' Answer 0 to the discard prompt keeps the current records; otherwise the unsaved count is
		' reset before clearing.
		If t_count > 0 Then
			yn = inf_100(10)
			If yn = 0 Then
				Exit Sub
			End If
			t_count = 0
		End If

		counter = 0
		current = 0
		update_stat()
	End Sub

	Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		Dim nAns As Integer
		If RC6Mod.t_count > 0 Then
			nAns = RC6Mod.inf_100(10)
			If nAns = 0 Then Return
		End If
		OpenFileDialog1.InitialDirectory = RC6Mod.cur_dir
		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			If RC6Mod.read_data(OpenFileDialog1.FileName, 0) > 0 Then
				RC6Mod.cur_path = OpenFileDialog1.FileName
				RC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(RC6Mod.cur_path)
				RC6Mod.cur_dir = System.IO.Path.GetDirectoryName(RC6Mod.cur_path)
				RC6Mod.put_recent_file()
				Me.Text = RC6Mod.frm_caption()
				show_update()
			End If
		End If
	End Sub

	Private Sub mnuName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNameOld.Click, mnuName.Click
		Dim old_flag As Integer
		old_flag = 0
		' The old-format save is recognised by the menu item's caption text, so renaming that menu
		' item changes this behaviour.
		If eventSender.text = "旧版の形式で保存(&L)..." Then old_flag = 1

		SaveFileDialog1.InitialDirectory = RC6Mod.cur_dir
		If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' slab_old_file is called with 1 before writing and 2 after it, around the old-format
			' write.
			If old_flag = 1 Then slab_old_file(1)
			RC6Mod.write_data(SaveFileDialog1.FileName, old_flag, 2)
			RC6Mod.cur_path = SaveFileDialog1.FileName
			RC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(RC6Mod.cur_path)
			RC6Mod.cur_dir = System.IO.Path.GetDirectoryName(RC6Mod.cur_path)
			RC6Mod.put_recent_file()
			If old_flag = 1 Then slab_old_file(2)
			Me.Text = RC6Mod.frm_caption()
		End If
	End Sub

	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		Dim path As String
		Dim frmWriteZip As Project.frmWriteZip
		If RC6Mod.cur_name = "" Then
			mnuName_Click(eventSender, eventArgs)
		Else
			path = RC6Mod.cur_path
			' A zip target is written to the temporary file RC6Mod.FilTmp first, and that file is
			' then packed over the existing zip.
			If Not RC6Mod.QueryZip(path) Then
				RC6Mod.write_data(path, 0, 2)
			Else
				RC6Mod.write_data(RC6Mod.FilTmp, 0, 2)
				frmWriteZip = New Project.frmWriteZip
				frmWriteZip.OverwriteZipFile(path, RC6Mod.cur_name)
				frmWriteZip.Dispose()
			End If
		End If
	End Sub

	Private Sub mnuOpenZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenZip.Click
		Dim frmReadZip As Project.frmReadZip
		Dim nAns As Integer
		If RC6Mod.t_count > 0 Then
			nAns = RC6Mod.inf_100(10)
			If nAns = 0 Then Return
		End If

		frmReadZip = New Project.frmReadZip
		frmReadZip.OpenZipFile()
		If frmReadZip.nStat > 0 Then
			' The archive is unpacked to RC6Mod.FilTmp, which is deleted afterwards whether or not
			' it could be read. The path is the zip, while the name comes from the entry inside
			' it.
			If RC6Mod.read_data(RC6Mod.FilTmp, 0) > 0 Then
				RC6Mod.cur_path = frmReadZip.strZip
				RC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(frmReadZip.strFile)
				RC6Mod.cur_dir = System.IO.Path.GetDirectoryName(RC6Mod.cur_path)
				RC6Mod.put_recent_file()
				Me.Text = RC6Mod.frm_caption()
				show_update()
			End If
			System.IO.File.Delete(RC6Mod.FilTmp)
		End If
		frmReadZip.Dispose()
	End Sub

	Private Sub mnuSaveZip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveZip.Click
		Dim frmWriteZip As Project.frmWriteZip
		RC6Mod.write_data(RC6Mod.FilTmp, 0, 2)
		frmWriteZip = New Project.frmWriteZip
		frmWriteZip.SaveZipFile()
		If frmWriteZip.nStat > 0 Then
			RC6Mod.cur_path = frmWriteZip.strZip
			RC6Mod.cur_name = System.IO.Path.GetFileNameWithoutExtension(frmWriteZip.strFile)
			RC6Mod.cur_dir = System.IO.Path.GetDirectoryName(RC6Mod.cur_path)
			RC6Mod.put_recent_file()
			Me.Text = RC6Mod.frm_caption()
		End If
		frmWriteZip.Dispose()

	End Sub

	Private Sub mnuExpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExpXml.Click

		' Export with no records shows message 12 and stops.
		If RC6Mod.counter = 0 Then
			Call RC6Mod.err_100(12, 0)
			Exit Sub
		End If

		If Slab.load_exp_xml() > 0 Then
			Slab.slab_190()
		End If

	End Sub

	Private Sub mnuImpXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImpXML.Click
		Dim nAns As Integer
		If RC6Mod.t_count > 0 Then
			nAns = RC6Mod.inf_100(10)
			If nAns = 0 Then Return
		End If

		If XmlMod.XmlFileName <> "" Then
			' Starts the dialog in the folder of the last XML file used.
			OpenFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(XmlMod.XmlFileName)
		End If

		If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
			XmlMod.XmlFileName = OpenFileDialog2.FileName
			Dim nCount As Integer
			nCount = Slab.slab_200()
			If nCount > 0 Then
				RC6Mod.counter = nCount
				RC6Mod.cur_name = ""
				RC6Mod.current = 0
				Me.Text = RC6Mod.frm_caption()
				show_update()
			End If
		End If

	End Sub

	Private Sub mnuPdf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPdf.Click
		' Trial mode blocks PDF output with message 99.
		If RC6Mod.bTrial = True Then
			RC6Mod.err_100(99, 1)
			Return
		End If

		If RC6Mod.PdfFileName <> "" Then
			SaveFileDialog2.InitialDirectory = System.IO.Path.GetDirectoryName(RC6Mod.PdfFileName)
		End If

		If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
			RC6Mod.PdfFileName = SaveFileDialog2.FileName
			'印刷
			slab_pdf()
		End If
	End Sub

	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		If bTrial = True Then
			err_100(99, 1)
			Return
		End If

		PrintDialog1.PrinterSettings = New Printing.PrinterSettings
		If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' The page and data counters restart at 1 so that each print job begins on the first
			' page and the first record.
			pr_page_count = 1
			pr_data_count = 1
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.DocumentName = cur_name
			PrintDocument1.Print()
		End If
	End Sub

	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		Dim frmPreview As Project.frmPreview
		frmPreview = New Project.frmPreview
		pr_page_count = 1
		pr_data_count = 1
		PrintDocument1.DocumentName = cur_name
		frmPreview.PrintPreviewControl1.Document = PrintDocument1
		' Choosing OK in the preview goes on to the print dialog and is still subject to the trial
		' check there.
		If frmPreview.ShowDialog() = Windows.Forms.DialogResult.OK Then mnuPrint_Click(eventSender, eventArgs)
		frmPreview.Dispose()
	End Sub

	Private Sub mnuPrnset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrnset.Click
		Slab.load_prn_style()
	End Sub

	Private Sub mnuDataPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataPrint.Click
		' job_flg is set to -1 before the dialog; it is read back afterwards to choose printing
		' (1) or preview (any other value). pr_some_data is 1 only during that call.
		job_flg = -1
		If slab.load_print_data() <= 0 Then
			pr_some_data = 0
			Exit Sub
		End If
		pr_some_data = 1
		If job_flg = 1 Then
			mnuPrint_Click(eventSender, eventArgs)
		Else
			mnuPreview_Click(eventSender, eventArgs)
		End If
		pr_some_data = 0
	End Sub

	Private Sub mnuEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd.Click
		Me.Close()
	End Sub

	Private Sub mnuCopy1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy1.Click
		' Loads the last stored record (number counter) back into the form as a starting point for
		' new input.
		If do_read(counter) <= 0 Then
			Exit Sub
		End If
		show_dat()
		set_ctr()
	End Sub

	Private Sub mnuCopy2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy2.Click
		Dim n As Integer
		job_flg = -1
		' load_title leaves the chosen record number in job_flg, which is then read by do_read.
		n = slab.load_title()
		If n <= 0 Then
			Exit Sub
		End If
		If do_read(job_flg) <= 0 Then
			Exit Sub
		End If
		show_dat()
		set_ctr()
	End Sub

	Private Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		Dim ret As Integer

		job_flg = -1
		ret = slab.load_delete()
		If ret <= 0 Then
			Exit Sub
		End If
		' After a deletion, job_flg holds the new record count.
		counter = job_flg
		set_stat()
	End Sub


	Private Sub mnuSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSort.Click
		Dim ret As Integer

		job_flg = -1
		ret = slab.load_sort()
		If ret <= 0 Then
			Exit Sub
		End If
		set_stat()
	End Sub

	Private Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
		Call show_update()
	End Sub

	Private Sub mnuCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalc.Click
		do_calc()
	End Sub

	Private Sub mnuWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWrite.Click
		Dim i As Integer

		' The record is stored at counter + 1; the counter and the unsaved count only rise if that
		' write succeeds.
		get_val()
		If do_write(RC6Mod.counter + 1) <= 0 Then
			Exit Sub
		End If
		RC6Mod.counter = RC6Mod.counter + 1
		title = ""
		' Clears lengths and loads (datf 0–4, 9, 10), results and all reinforcement. Thickness,
		' cover, the txtDatf6 and txtDatf7 values, fc, gamma and opt are kept as defaults for the
		' next record.
		For i = 0 To 4
			datf(i) = 0
		Next i
		datf(9) = 0
		datf(10) = 0

		For i = 0 To 20
			resf(i) = 0
		Next i

		For i = 0 To 23
			bar_pla(i) = 0
		Next

		txtDatf0.Text = ""
		txtDatf1.Text = ""
		txtDatf4.Text = ""
		txtDatf5.Text = ""

		For i = 0 To 27
			lblResf(i).Text = ""
		Next

		txtTitle.Text = title
		RC6Mod.t_count = RC6Mod.t_count + 1
		update_stat()
		LinkBar1.Enabled = False
		LinkBar2.Enabled = False

	End Sub

	Private Sub mnuBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBar.Click
		Dim i As Integer
		Dim bar As frmSlab1
		' Options 0–11 are handed to frmSlab1 through svi1 and copied back only on OK, so
		' cancelling leaves opt unchanged.
		For i = 0 To 11
			svi1(i) = opt(i)
		Next i

		RC6Mod.cur_left = Me.Left
		RC6Mod.cur_top = Me.Top

		bar = New frmSlab1
		If bar.ShowDialog() = Windows.Forms.DialogResult.OK Then
			For i = 0 To 11
				opt(i) = svi1(i)
			Next i

			Dim op2 As Short
			' The accepted options are written to the settings file at the position frmMain_Load
			' reads from, so they carry over to the next session.
			FileOpen(1, RC6Mod.rc_usr, OpenMode.Binary, OpenAccess.Write)
			For i = 0 To 11
				op2 = CShort(opt(i))
				If i = 0 Then
					FilePut(1, op2, 5125)
				Else
					FilePut(1, op2)
				End If
			Next i
			FileClose(1)
		End If
		bar.Dispose()
	End Sub

	Private Sub mnuUserMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUserMat.Click
		Slab.load_mat2()
	End Sub

	Private Sub mnuContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContents.Click
		If RC6Mod.help_file <> "" Then
			Help.ShowHelp(Me, RC6Mod.help_file, System.Windows.Forms.HelpNavigator.TableOfContents)
		End If
	End Sub

	Private Sub mnuSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSearch.Click
		If RC6Mod.help_file <> "" Then
			Help.ShowHelp(Me, RC6Mod.help_file, System.Windows.Forms.HelpNavigator.KeywordIndex)
		End If
	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

		Select Case ToolBar1.Buttons.IndexOf(eventArgs.Button)
			Case 0  'Open
				mnuOpen_Click(eventSender, eventArgs)
			Case 1  'Save
				mnuSave_Click(eventSender, eventArgs)
			Case 2  'Print
				mnuPrint_Click(eventSender, eventArgs)
			Case 3  'Preview
				mnuPreview_Click(eventSender, eventArgs)
			Case 4  'Copy
				mnuCopy1_Click(eventSender, eventArgs)
		End Select

	End Sub

	Private Sub ToolBar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar2.ButtonClick
		Select Case ToolBar2.Buttons.IndexOf(eventArgs.Button)
			Case 0  '書込み
				mnuWrite_Click(eventSender, eventArgs)
			Case 1  '変更
				mnuUpdate_Click(eventSender, eventArgs)
		End Select
	End Sub

	'材料メニュー
	Private Sub LinkBarMat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarMat.LinkClicked
		Slab.load_mat1(kei_mat)
	End Sub

	'==============================
	' 配筋の入力（追加）
	'       *************************************************
	Private Sub LinkBar2_LinkClicked1(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar2.LinkClicked
		' Shows the reinforcement panel over the results; its combos already hold the values set
		' by show_res.
		PanelBar.Visible = True
	End Sub

	'--------------------------------------------------------------
	Private Sub LinkBarOK_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarOK.LinkClicked
		Dim i, cnt As Integer

		'入力チェック
		For i = 0 To 3
			' All four rows need both a diameter and a pitch; a blank in any row aborts without
			' changing bar_pla.
			If cboBarKei(i).SelectedIndex = 9 Then Exit Sub
			If cboBarPitch(i).SelectedIndex = 11 Then Exit Sub
		Next i

		'再計算で使用．
		cnt = 0
		If datf(2) < 0 Then
			cnt = cnt + 1
		End If

		' Writes the choices into the block picked by cnt and marks each row as set, then
		' recalculates with them.
		For i = 0 To 3
			bar_pla(i + cnt * 4) = 1
			bar_pla(8 + i + cnt * 4) = cboBarKei(i).SelectedIndex
			bar_pla(16 + i + cnt * 4) = cboBarPitch(i).SelectedIndex
		Next i
		mnuCalc_Click(eventSender, eventArgs)
	End Sub

	Private Sub LinkBarClose_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBarClose.LinkClicked
		Dim i, cnt As Integer
		' Hiding the panel resets the combos from bar_pla, so edits not applied with OK are
		' discarded.
		PanelBar.Visible = False

		'再計算で使用．
		cnt = 0
		If datf(2) < 0 Then
			cnt = cnt + 1
		End If

		For i = 0 To 3
			If bar_pla(i + cnt * 4) <= 0 Then
				cboBarKei(i).SelectedIndex = 9
				cboBarPitch(i).SelectedIndex = 11
			Else
				cboBarKei(i).SelectedIndex = bar_pla(8 + i + cnt * 4)
				cboBarPitch(i).SelectedIndex = Math.Min(bar_pla(16 + i + cnt * 4), 11)
			End If
		Next i
	End Sub

	'==============================
	'   配筋参考図の入力
	'       *************************************************

	Private Sub LinkBar1_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBar1.LinkClicked
		Dim i, j As Integer
		Dim cnt As Integer

		'short slab or long short slab
		If datf(2) >= 0 Then
			cnt = 0
		Else
			cnt = 1
		End If
		' Packs three values per row into svi1: j = 0 is the flag, 1 the diameter and 2 the pitch.
		' With i = 2 and cnt = 1, svi1(6), svi1(7) and svi1(8) come from bar_pla(6), bar_pla(14)
		' and bar_pla(22).
		For i = 0 To 3
			For j = 0 To 2
				svi1(3 * i + j) = bar_pla(8 * j + i + 4 * cnt)
			Next
			'short slab moment and cut
			svf1(i) = resf(4 + i)
			' svf2 and svf3 take resf 12–15 and 16–19 for the same four rows, next to svf1 from
			' resf 4–7.
			svf2(i) = resf(12 + i)
			svf3(i) = resf(16 + i)
		Next

		' When svf1(0) and svf1(1) are both below 0.001, message 31 is shown and the tool does not
		' open.
		If svf1(0) < 0.001 And svf1(1) < 0.001 Then
			Call RC6Mod.err_100(31, 0)
			Exit Sub
		End If

		load_case = opt(14)

		RC6Mod.set_bar_ft1(Slab.bar_ft, 0)
		bar_310(kei_mat)


		' On success the edited svi1 values go back into bar_pla at the same positions, and only
		' svf3 is copied back into resf, before recalculating.
		If load_bar1() > 0 Then
			'short slab or long short slab
			For i = 0 To 3
				For j = 0 To 2
					bar_pla(8 * j + i + 4 * cnt) = svi1(3 * i + j)
				Next
				'short slab moment and cut
				resf(16 + i) = svf3(i)
			Next
			mnuCalc_Click(eventSender, eventArgs)
		Else
			Exit Sub
		End If
	End Sub

	''' <summary>
	''' Same path as the Calculate menu command.
	''' </summary>
	Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
		mnuCalc_Click(eventSender, eventArgs)
	End Sub
#End Region

End Class
